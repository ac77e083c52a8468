Namespace BusManger16

''' <summary>
''' All texts the program shows, in German (SpracheNr 0) and English (SpracheNr 1).
''' AktuelleSpracheEinlesen fills the arrays for the current SpracheNr; SprachUpdate then puts
''' them on the controls. The index of an entry is the number the code uses (Sp.Ln(15) ...).
''' Nothing marks an index that no code uses; German and English lists have the same length.
''' </summary>
Module Sp

    ''' <summary>
    ''' Fifteen string arrays, one per area of the program, declared with a single trailing As
    ''' String, so every name here is a String array. Each one stays Nothing until
    ''' AktuelleSpracheEinlesen has run, and reading an entry before then throws a
    ''' NullReferenceException. _start_Load therefore calls it before BuS.Show. An index past the
    ''' end of a list throws an IndexOutOfRangeException. A Nothing entry joined with &amp; gives an
    ''' empty string. The shown callers write the names qualified, as in Sp.BuS(0), which keeps the
    ''' array Sp.BuS apart from the form BuS.
    ''' </summary>
    Public AT(), BuS(), CAD(), Dia(), Ein(), Fe(), Info(), Lg(), Ln(), Lv(), OB(), Regist(), Si(), Te(), Ts() As String

    ''' <summary>
    ''' Builds new arrays from the literals on every call, replacing all fifteen at once. A
    ''' reference to an old array that code keeps elsewhere still shows the previous language. The
    ''' forms' SprachUpdate methods, such as ZoomWmf.SprachUpdate, read the arrays fresh each time,
    ''' so they have to run after this method to pick up a language change. SpracheNr must already
    ''' hold the chosen number when this is called. _start_Load calls it after BsFu.Init and
    ''' VersionsArt, and before any form is shown or the Temp and Block folders are created.
    ''' </summary>
    Public Sub AktuelleSpracheEinlesen()
        ' SpracheNr is read once and its range is not checked. Only 1 selects English. Every other
        ' value, whether 0, 2 or -1, takes the Case Else branch and gets German, so the arrays are
        ' always filled and never left Nothing by an unknown number.
        Select Case SpracheNr
            ' English lists. An entry added here needs its German entry at the same index in Case
            ' Else, otherwise the index is valid in one language and out of range in the other.
            ' For example, Ln runs 0 to 39 in both branches. Its Nothing entries at 22-25 and 27
            ' only hold places. Unit names follow the INSUNITS mapping in the comments, so unit n
            ' is CAD(13 + n): INSUNITS 4 gives CAD(17), "Millimeters", and 20 gives CAD(33),
            ' "Parsecs". Trailing spaces, as in AT(8) and in the prompts 34-40, are part of the
            ' text.
            Case 1 '---------------------------------------------------------------- English
                ' Attribute list window
                AT = {
                    "Attribute list", ' 0
                    "Read all blocks of the drawing", ' 1
                    "Pick blocks in the drawing and read them", ' 2
                    "Insert the list as a table into the drawing", ' 3
                    "Attributes whose name begins with this text are left out.", ' 4
                    "Empty: all attributes are listed.", ' 5
                    "Read all blocks of the drawing now?", ' 6
                    "Right click removes this column and the row.", ' 7
                    "Attribute ", ' 8
                    "No blocks with attributes found.", ' 9
                    "Attribute list", ' 10
                    "Each block reference with its attributes", ' 11
                    "Blocks counted by name"} ' 12
                ' Main window and messages
                BuS = {
                    "B&S Manager 16", ' 0
                    Nothing, Nothing,
                    "Please wait ...", ' 3
                    Nothing,
                    "Symbol created.", ' 5
                    "AutoCAD is not running or has no drawing open.", ' 6
                    "BricsCAD is not running or has no drawing open.", ' 7
                    Nothing, Nothing,
                    "AutoCAD is being started.", ' 10
                    "BricsCAD is being started.", ' 11
                    "A new version is available. Open the update settings?", ' 12
                    "Update", ' 13
                    "Last checked:", ' 14
                    Nothing, Nothing, Nothing, Nothing,
                    "Online library", ' 19
                    "Load a folder from the online library", ' 20
                    "Show path column", ' 21
                    "A newer version is available:", ' 22
                    "The program is up to date.", ' 23
                    "No connection to the update server."} ' 24
                ' CAD messages, prompts (no quotes or backslashes: they go into LISP strings)
                CAD = {
                    Nothing, Nothing,
                    "No CAD program is chosen.", ' 2
                    "Start CAD", ' 3
                    "Edit attributes after inserting", ' 4
                    "AutoCAD **** is not running or cannot be reached. Start AutoCAD **** or choose another version in the CAD settings.", ' 5
                    "BricsCAD **** is not running or cannot be reached. Start BricsCAD **** or choose another version in the CAD settings.", ' 6
                    "CAD **** is busy. End the running command and try again.", ' 7
                    "Choose a CAD program in the CAD settings.", ' 8
                    "Show toolbar", ' 9
                    "Starts the symbol library", ' 10
                    "Shows the toolbar of the symbol library", ' 11
                    "The menu could not be created.", ' 12
                    "Unitless", "Inches", "Feet", "Miles", "Millimeters", "Centimeters", "Meters", ' 13 - 19 (INSUNITS 0 - 6)
                    "Kilometers", "Microinches", "Mils", "Yards", "Angstroms", "Nanometers", ' 20 - 25 (INSUNITS 7 - 12)
                    "Microns", "Decimeters", "Decameters", "Hectometers", "Gigameters", ' 26 - 30 (INSUNITS 13 - 17)
                    "Astronomical units", "Light years", "Parsecs", ' 31 - 33 (INSUNITS 18 - 20)
                    "Specify insertion point: ", ' 34
                    "Specify direction: ", ' 35
                    "Specify rotation angle: ", ' 36
                    "The symbol file has an unknown format.", ' 37
                    "The symbol file was made by a newer version of the program.", ' 38
                    "Specify first point: ", ' 39
                    "Specify second point: ", ' 40
                    "This version is not installed on this computer.", ' 41
                    "This is not the newest version; not every function is tested with it.", ' 42
                    "The menu was created in AutoCAD.", ' 43
                    "The menu was created in BricsCAD.", ' 44
                    "Create menu in CAD", ' 45
                    "Bring attributes to the front", ' 46
                    "Show the insertion unit of the open drawing"} ' 47
                ' Picture context menu
                Dia = {
                    "Insert", ' 0
                    "Zoom", ' 1
                    "Delete", ' 2
                    "Create from CAD selection", ' 3
                    "Delete this symbol?", ' 4
                    "Open drawing", ' 5
                    "Move pictures with the mouse"} ' 6
                ' Settings panel
                Ein = {
                    "Language", ' 0
                    "German", ' 1
                    "English", ' 2
                    "CAD", ' 3
                    "Update", ' 4
                    Nothing,
                    "Check now", ' 6
                    "Check for updates at start", ' 7
                    Nothing,
                    "No CAD", ' 9
                    "AutoCAD", ' 10
                    "BricsCAD", ' 11
                    "Insert on layer 0", ' 12
                    "Insertion unit:", ' 13
                    "Pictures", ' 14
                    "Show info text at the picture", ' 15
                    "Background of used slots", ' 16
                    "Background of free slots", ' 17
                    Nothing,
                    "Lists", ' 19
                    "Show path column", ' 20
                    "Show all columns", ' 21
                    "Program", ' 22
                    "Window always on top", ' 23
                    "Check at start", ' 24
                    "Scale:", ' 25
                    "Show the ", ' 26
                    "button"} ' 27
                ' Errors
                Fe = {
                    "Error", ' 0
                    Nothing,
                    "Note", ' 2
                    "Description", ' 3
                    "Error number", ' 4
                    Nothing,
                    "This symbol can only be inserted with the full version.", ' 6
                    "The path of this folder is missing.", ' 7
                    "Drawing not found:", ' 8
                    "No internet connection."} ' 9
                ' Info panel
                Info = {
                    Nothing,
                    "Version", ' 1
                    "All rights reserved.", ' 2
                    "Maker:", ' 3
                    "Folders:", ' 4
                    "Program:", ' 5
                    "Help:", ' 6
                    "Libraries:", ' 7
                    "This program keeps libraries of CAD symbols and inserts them into AutoCAD or BricsCAD.", ' 8
                    "Use at your own risk.", ' 9
                    "Trademarks:", ' 10
                    "AutoCAD and BricsCAD are trademarks of their owners.", ' 11
                    "All other names are trademarks of their owners.", ' 12
                    "Help: click the question mark in the toolbar."} ' 13
                ' Height panel
                Lg = {
                    "Height:", ' 0
                    "Measure the height in the drawing"} ' 1
                ' Page list
                Ln = {
                    "Page", ' 0
                    "Align", ' 1
                    "After inserting, pick a point for the direction", ' 2
                    "Height", ' 3
                    "Give the inserted objects the height from the height field", ' 4
                    "Solid", ' 5
                    "Extrude the contours into a solid with holes", ' 6
                    "Columns", ' 7
                    "Number of pictures side by side", ' 8
                    "Rows", ' 9
                    "Number of pictures one below the other", ' 10
                    "Rename page", ' 11
                    "New page", ' 12
                    "Delete page", ' 13
                    "A page with this name already exists.", ' 14
                    "Page", ' 15
                    "Delete this page with all its symbols?", ' 16
                    "Rotate", ' 17
                    "After inserting, ask for the rotation angle", ' 18
                    "Angle", ' 19
                    "Rotation angle when inserting (degrees)", ' 20
                    "Remove the entry from the folder list?", ' 21
                    Nothing, Nothing, Nothing, Nothing,
                    "This version allows no more pages.", ' 26
                    Nothing,
                    "Open page folder", ' 28
                    "Explode", ' 29
                    "Explode the block after inserting", ' 30
                    "To change the value:", ' 31
                    "1. click the cell", ' 32
                    "2. press the right mouse button", ' 33
                    "3. choose the value in the menu", ' 34
                    "column", ' 35
                    "columns", ' 36
                    "row", ' 37
                    "rows", ' 38
                    "degrees"} ' 39
                ' Folder list
                Lv = {
                    "Folder", ' 0
                    "Path", ' 1
                    "Remove folder from the list", ' 2
                    "Add folder", ' 3
                    "Remove this folder from the list?", ' 4
                    "This version allows at most 2 folders.", ' 5
                    "This version allows at most 4 folders.", ' 6
                    "Choose a folder", ' 7
                    "Open folder", ' 8
                    "Restore the standard list", ' 9
                    "Remove folders that no longer exist"} ' 10
                ' Online library
                OB = {
                    "Online library", ' 0
                    "Load folder", ' 1
                    "No connection to the online library.", ' 2
                    "Choose a folder and load it.", ' 3
                    "Loading failed:", ' 4
                    "Loaded into"} ' 5
                ' Registration panel
                Regist = {
                    "Company:", ' 0
                    "Title:", ' 1
                    "First name:", ' 2
                    "Name:", ' 3
                    "Postcode:", ' 4
                    "Town:", ' 5
                    "Street:", ' 6
                    "Country:", ' 7
                    "E-mail:", ' 8
                    "Remark:", ' 9
                    "Dealer:", ' 10
                    "Request code:", ' 11
                    "Registration code:", ' 12
                    "Activation code:", ' 13
                    "Offer", ' 14
                    "Register", ' 15
                    "Activate", ' 16
                    "Request an offer by e-mail", ' 17
                    "Request the registration code by e-mail", ' 18
                    "Request the activation code by e-mail", ' 19
                    "Enter the registration code you received", ' 20
                    "Enter registration code", ' 21
                    "Enter the activation code you received", ' 22
                    "Enter activation code", ' 23
                    "Request for an offer", ' 24
                    "Request for registration", ' 25
                    "Request for activation", ' 26
                    "No e-mail program found. Please send the text to:", ' 27
                    "No printer found.", ' 28
                    "Send e-mail", ' 29
                    "Print"} ' 30
                ' Licence states (Sicherheit.Versionstext)
                Si = {
                    "Demo version", ' 0
                    "Demo version", ' 1
                    "Registered version", ' 2
                    "Full version", ' 3
                    "Demo version PM", ' 4
                    "Full version PM", ' 5
                    "Demo version AM", ' 6
                    "Full version AM", ' 7
                    "The trial period has expired."} ' 8
                ' Info text panel
                Te = {
                    "Text", ' 0
                    "Part no.", ' 1
                    "Dimension", ' 2
                    "Previous picture", ' 3
                    "Next picture", ' 4
                    "Save info text", ' 5
                    "Delete info text", ' 6
                    "Reload pictures", ' 7
                    "The info text was changed. Save it?", ' 8
                    "No info text yet: type it here.", ' 9
                    Nothing,
                    "Copy info text", ' 11
                    "Paste info text"} ' 12
                ' Toolbar
                Ts = {
                    "Registration", ' 0
                    "Extended view on/off", ' 1
                    "Window without frame", ' 2
                    "Settings", ' 3
                    "Info", ' 4
                    "Edit info text", ' 5
                    "Help", ' 6
                    "Minimize", ' 7
                    "Maximize / restore", ' 8
                    "Close", ' 9
                    "Insert symbol", ' 10
                    Nothing, Nothing, Nothing,
                    "Attribute list", ' 14
                    "New page", ' 15
                    "Remove folders that no longer exist", ' 16
                    "Back", ' 17
                    "Forward", ' 18
                    "Home"} ' 19

            ' German lists, also used for every SpracheNr other than 1. Each list keeps exactly
            ' the index layout of its English twin, Nothing entries included. Si 0 and 1 both read
            ' "Demoversion", and Ln 0 and 15 both read "Seite", so each index still yields a text.
            ' The unit names at CAD 13-33 stay in INSUNITS order. Ein 26 and 27 split their phrase
            ' differently from English ("Schaltfläche ", "anzeigen" against "Show the ",
            ' "button"), while each language keeps its trailing space on 26. Texts in the CAD list
            ' must keep out quotes and backslashes here as well.
            Case Else '------------------------------------------------------------- Deutsch
                ' Attributliste
                AT = {
                    "Attributliste", ' 0
                    "Alle Blöcke der Zeichnung einlesen", ' 1
                    "Blöcke in der Zeichnung wählen und einlesen", ' 2
                    "Liste als Tabelle in die Zeichnung einfügen", ' 3
                    "Attribute, deren Name so beginnt, werden nicht gelistet.", ' 4
                    "Leer: alle Attribute werden gelistet.", ' 5
                    "Alle Blöcke der Zeichnung jetzt einlesen?", ' 6
                    "Rechtsklick entfernt diese Spalte und die Zeile.", ' 7
                    "Attribut ", ' 8
                    "Keine Blöcke mit Attributen gefunden.", ' 9
                    "Attributliste", ' 10
                    "Jede Blockreferenz mit ihren Attributen", ' 11
                    "Blöcke nach Namen gezählt"} ' 12
                ' Hauptfenster und Meldungen
                BuS = {
                    "B&S Manager 16", ' 0
                    Nothing, Nothing,
                    "Bitte warten ...", ' 3
                    Nothing,
                    "Symbol wurde erstellt.", ' 5
                    "AutoCAD läuft nicht oder hat keine Zeichnung offen.", ' 6
                    "BricsCAD läuft nicht oder hat keine Zeichnung offen.", ' 7
                    Nothing, Nothing,
                    "AutoCAD wird gestartet.", ' 10
                    "BricsCAD wird gestartet.", ' 11
                    "Eine neue Version ist verfügbar. Update-Einstellungen öffnen?", ' 12
                    "Update", ' 13
                    "Zuletzt geprüft:", ' 14
                    Nothing, Nothing, Nothing, Nothing,
                    "Online-Bibliothek", ' 19
                    "Verzeichnis aus der Online-Bibliothek laden", ' 20
                    "Pfadspalte anzeigen", ' 21
                    "Eine neuere Version ist verfügbar:", ' 22
                    "Das Programm ist auf dem neuesten Stand.", ' 23
                    "Keine Verbindung zum Update-Server."} ' 24
                ' CAD-Meldungen, Eingabeaufforderungen (ohne Anführungszeichen und Backslash: sie stehen in LISP-Texten)
                CAD = {
                    Nothing, Nothing,
                    "Es ist kein CAD-Programm gewählt.", ' 2
                    "CAD starten", ' 3
                    "Attribute nach dem Einfügen bearbeiten", ' 4
                    "AutoCAD **** läuft nicht oder ist nicht erreichbar. Bitte AutoCAD **** starten oder in den CAD-Einstellungen eine andere Version wählen.", ' 5
                    "BricsCAD **** läuft nicht oder ist nicht erreichbar. Bitte BricsCAD **** starten oder in den CAD-Einstellungen eine andere Version wählen.", ' 6
                    "CAD **** ist beschäftigt. Bitte den laufenden Befehl beenden und es erneut versuchen.", ' 7
                    "Bitte in den CAD-Einstellungen ein CAD-Programm wählen.", ' 8
                    "Werkzeugkasten anzeigen", ' 9
                    "Startet die Symbolbibliothek", ' 10
                    "Zeigt den Werkzeugkasten der Symbolbibliothek", ' 11
                    "Das Menü konnte nicht erstellt werden.", ' 12
                    "Ohne Einheit", "Zoll", "Fuß", "Meilen", "Millimeter", "Zentimeter", "Meter", ' 13 - 19 (INSUNITS 0 - 6)
                    "Kilometer", "Mikrozoll", "Mil", "Yard", "Angström", "Nanometer", ' 20 - 25 (INSUNITS 7 - 12)
                    "Mikrometer", "Dezimeter", "Dekameter", "Hektometer", "Gigameter", ' 26 - 30 (INSUNITS 13 - 17)
                    "Astronomische Einheiten", "Lichtjahre", "Parsec", ' 31 - 33 (INSUNITS 18 - 20)
                    "Einfügepunkt angeben: ", ' 34
                    "Richtung angeben: ", ' 35
                    "Drehwinkel angeben: ", ' 36
                    "Die Symboldatei hat ein unbekanntes Format.", ' 37
                    "Die Symboldatei stammt von einer neueren Programmversion.", ' 38
                    "Ersten Punkt angeben: ", ' 39
                    "Zweiten Punkt angeben: ", ' 40
                    "Diese Version ist auf diesem Rechner nicht installiert.", ' 41
                    "Dies ist nicht die neueste Version; nicht jede Funktion ist mit ihr getestet.", ' 42
                    "Das Menü wurde in AutoCAD erstellt.", ' 43
                    "Das Menü wurde in BricsCAD erstellt.", ' 44
                    "Menü im CAD erstellen", ' 45
                    "Attribute in den Vordergrund", ' 46
                    "Einfügeeinheit der offenen Zeichnung anzeigen"} ' 47
                ' Kontextmenü der Bilder
                Dia = {
                    "Einfügen", ' 0
                    "Vergrößern", ' 1
                    "Löschen", ' 2
                    "Aus CAD-Auswahl erstellen", ' 3
                    "Dieses Symbol löschen?", ' 4
                    "Zeichnung öffnen", ' 5
                    "Bilder mit der Maus verschieben"} ' 6
                ' Einstellungen
                Ein = {
                    "Sprache", ' 0
                    "Deutsch", ' 1
                    "Englisch", ' 2
                    "CAD", ' 3
                    "Update", ' 4
                    Nothing,
                    "Jetzt prüfen", ' 6
                    "Beim Start auf Updates prüfen", ' 7
                    Nothing,
                    "Kein CAD", ' 9
                    "AutoCAD", ' 10
                    "BricsCAD", ' 11
                    "Auf Layer 0 einfügen", ' 12
                    "Einfügeeinheit:", ' 13
                    "Bilder", ' 14
                    "Infotext am Bild anzeigen", ' 15
                    "Hintergrund belegter Felder", ' 16
                    "Hintergrund freier Felder", ' 17
                    Nothing,
                    "Listen", ' 19
                    "Pfadspalte anzeigen", ' 20
                    "Alle Spalten anzeigen", ' 21
                    "Programm", ' 22
                    "Fenster immer im Vordergrund", ' 23
                    "Beim Start prüfen", ' 24
                    "Maßstab:", ' 25
                    "Schaltfläche ", ' 26
                    "anzeigen"} ' 27
                ' Fehler
                Fe = {
                    "Fehler", ' 0
                    Nothing,
                    "Hinweis", ' 2
                    "Beschreibung", ' 3
                    "Fehlernummer", ' 4
                    Nothing,
                    "Dieses Symbol kann nur mit der Vollversion eingefügt werden.", ' 6
                    "Der Pfad dieses Verzeichnisses fehlt.", ' 7
                    "Zeichnung nicht gefunden:", ' 8
                    "Keine Internetverbindung."} ' 9
                ' Info
                Info = {
                    Nothing,
                    "Version", ' 1
                    "Alle Rechte vorbehalten.", ' 2
                    "Hersteller:", ' 3
                    "Verzeichnisse:", ' 4
                    "Programm:", ' 5
                    "Hilfe:", ' 6
                    "Bibliotheken:", ' 7
                    "Dieses Programm verwaltet Bibliotheken von CAD-Symbolen und fügt sie in AutoCAD oder BricsCAD ein.", ' 8
                    "Die Nutzung geschieht auf eigene Gefahr.", ' 9
                    "Marken:", ' 10
                    "AutoCAD und BricsCAD sind Marken ihrer Inhaber.", ' 11
                    "Alle anderen Namen sind Marken ihrer Inhaber.", ' 12
                    "Hilfe: Fragezeichen in der Symbolleiste anklicken."} ' 13
                ' Höhe
                Lg = {
                    "Höhe:", ' 0
                    "Höhe in der Zeichnung messen"} ' 1
                ' Seitenliste
                Ln = {
                    "Seite", ' 0
                    "Ausrichten", ' 1
                    "Nach dem Einfügen einen Punkt für die Richtung wählen", ' 2
                    "Höhe", ' 3
                    "Den eingefügten Objekten die Höhe aus dem Höhenfeld geben", ' 4
                    "Körper", ' 5
                    "Die Konturen zu einem Körper mit Löchern extrudieren", ' 6
                    "Spalten", ' 7
                    "Anzahl der Bilder nebeneinander", ' 8
                    "Zeilen", ' 9
                    "Anzahl der Bilder untereinander", ' 10
                    "Seite umbenennen", ' 11
                    "Neue Seite", ' 12
                    "Seite löschen", ' 13
                    "Eine Seite mit diesem Namen gibt es schon.", ' 14
                    "Seite", ' 15
                    "Diese Seite mit allen Symbolen löschen?", ' 16
                    "Drehen", ' 17
                    "Nach dem Einfügen den Drehwinkel abfragen", ' 18
                    "Winkel", ' 19
                    "Drehwinkel beim Einfügen (Grad)", ' 20
                    "Eintrag aus der Verzeichnisliste entfernen?", ' 21
                    Nothing, Nothing, Nothing, Nothing,
                    "In dieser Version sind keine weiteren Seiten möglich.", ' 26
                    Nothing,
                    "Ordner der Seite öffnen", ' 28
                    "Auflösen", ' 29
                    "Den Block nach dem Einfügen auflösen", ' 30
                    "So ändern Sie den Wert:", ' 31
                    "1. Zelle anklicken", ' 32
                    "2. rechte Maustaste drücken", ' 33
                    "3. Wert im Menü wählen", ' 34
                    "Spalte", ' 35
                    "Spalten", ' 36
                    "Zeile", ' 37
                    "Zeilen", ' 38
                    "Grad"} ' 39
                ' Verzeichnisliste
                Lv = {
                    "Verzeichnis", ' 0
                    "Pfad", ' 1
                    "Verzeichnis aus der Liste entfernen", ' 2
                    "Verzeichnis hinzufügen", ' 3
                    "Dieses Verzeichnis aus der Liste entfernen?", ' 4
                    "In dieser Version sind höchstens 2 Verzeichnisse möglich.", ' 5
                    "In dieser Version sind höchstens 4 Verzeichnisse möglich.", ' 6
                    "Verzeichnis wählen", ' 7
                    "Verzeichnis öffnen", ' 8
                    "Standardliste wiederherstellen", ' 9
                    "Nicht mehr vorhandene Verzeichnisse entfernen"} ' 10
                ' Online-Bibliothek
                OB = {
                    "Online-Bibliothek", ' 0
                    "Verzeichnis laden", ' 1
                    "Keine Verbindung zur Online-Bibliothek.", ' 2
                    "Verzeichnis wählen und laden.", ' 3
                    "Fehler beim Laden:", ' 4
                    "Geladen nach"} ' 5
                ' Registrierung
                Regist = {
                    "Firma:", ' 0
                    "Anrede:", ' 1
                    "Vorname:", ' 2
                    "Name:", ' 3
                    "PLZ:", ' 4
                    "Ort:", ' 5
                    "Straße:", ' 6
                    "Land:", ' 7
                    "E-Mail:", ' 8
                    "Bemerkung:", ' 9
                    "Händler:", ' 10
                    "Anfragecode:", ' 11
                    "Registriercode:", ' 12
                    "Aktivierungscode:", ' 13
                    "Angebot", ' 14
                    "Registrieren", ' 15
                    "Aktivieren", ' 16
                    "Angebot per E-Mail anfordern", ' 17
                    "Registriercode per E-Mail anfordern", ' 18
                    "Aktivierungscode per E-Mail anfordern", ' 19
                    "Hier den erhaltenen Registriercode eingeben", ' 20
                    "Registriercode eingeben", ' 21
                    "Hier den erhaltenen Aktivierungscode eingeben", ' 22
                    "Aktivierungscode eingeben", ' 23
                    "Angebotsanfrage", ' 24
                    "Registrieranfrage", ' 25
                    "Aktivierungsanfrage", ' 26
                    "Kein E-Mail-Programm gefunden. Bitte senden Sie den Text an:", ' 27
                    "Kein Drucker gefunden.", ' 28
                    "E-Mail senden", ' 29
                    "Drucken"} ' 30
                ' Lizenzstand (Sicherheit.Versionstext)
                Si = {
                    "Demoversion", ' 0
                    "Demoversion", ' 1
                    "Registrierte Version", ' 2
                    "Vollversion", ' 3
                    "Demoversion PM", ' 4
                    "Vollversion PM", ' 5
                    "Demoversion AM", ' 6
                    "Vollversion AM", ' 7
                    "Die Testzeit ist abgelaufen."} ' 8
                ' Infotext
                Te = {
                    "Text", ' 0
                    "Teile-Nr.", ' 1
                    "Maß", ' 2
                    "Vorheriges Bild", ' 3
                    "Nächstes Bild", ' 4
                    "Infotext speichern", ' 5
                    "Infotext löschen", ' 6
                    "Bilder neu laden", ' 7
                    "Der Infotext wurde geändert. Speichern?", ' 8
                    "Noch kein Infotext: hier eingeben.", ' 9
                    Nothing,
                    "Infotext kopieren", ' 11
                    "Infotext einfügen"} ' 12
                ' Symbolleiste
                Ts = {
                    "Registrierung", ' 0
                    "Erweiterte Ansicht ein/aus", ' 1
                    "Fenster ohne Rahmen", ' 2
                    "Einstellungen", ' 3
                    "Info", ' 4
                    "Infotext bearbeiten", ' 5
                    "Hilfe", ' 6
                    "Minimieren", ' 7
                    "Maximieren / Wiederherstellen", ' 8
                    "Schließen", ' 9
                    "Symbol einfügen", ' 10
                    Nothing, Nothing, Nothing,
                    "Attributliste", ' 14
                    "Neue Seite", ' 15
                    "Nicht mehr vorhandene Verzeichnisse entfernen", ' 16
                    "Zurück", ' 17
                    "Vor", ' 18
                    "Startseite"} ' 19
        End Select
    End Sub

End Module

End Namespace
