' Sets up and serves the program's shared settings and helpers. Init writes the install, help,
' template, block and temp paths into the settings store on each start, then seeds defaults for
' display, registration, CAD, list and update settings. The help, update and download routines
' later read those Pfad entries. The other routines show error messages, open help pages locally
' or online depending on a reachability check, convert user-typed numbers, detect a 64-bit
' process, and download update and data listings. The Definitionen module holds the global state
' these routines share, such as the language number, CAD versions, product name and download
' locations.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Devices
Imports System.Net
Imports System.IO
Imports System.Globalization


Imports System.Reflection


Namespace BusManger16
''' <summary>
''' All members are Shared, so callers use them through the class name without an instance.
''' </summary>
Class BsFu

    ''' <summary>
    ''' Builds the default directory list from the block folder. The pieces are separated by | and
    ''' the entries by ♪. With PfB "C:\B\" the first entry becomes "- DEMO|C:\B\- DEMO\|Attribut".
    ''' PfB should end in a backslash, because the folder names are appended directly to it.
    ''' </summary>
    Public Shared Function StandardVerzeichnisListeErstellen(ByVal PfB As String)
        Return "- DEMO|" & PfB & "- DEMO\|Attribut♪- Registriert|" & PfB & "- Registriert\|4 Drehen-3D-Länge-Festkörper"
    End Function
#Region " Programm Start-Init "

    Shared Sub Init()
        Dim path, appPfad As String


        path = "Pfad"
        ' The path entries use Schreiben rather than Vorgabe, so they are rewritten on every start
        ' and follow the program if its folder moves.
        Reg.Schreiben(path, "App", My.Application.Info.DirectoryPath & "\")
        Reg.Schreiben(path, "PM", My.Application.Info.DirectoryPath & "\")
        Reg.Schreiben(path, "AppDataPfad", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\")

        appPfad = Reg.Lesen(path, "App")

        ' Produktnamen must be set before the next lines, because the block and temp folder names
        ' are built from it.
        If System64Bit() Then
            Produktnamen = "B&S Manager 16 - 64Bit"
        Else
            Produktnamen = "B&S Manager 16 - 32Bit"
        End If

        Reg.Schreiben(path, "Hilfe", appPfad & "Hilfe\")
        Reg.Schreiben(path, "Vorgaben", appPfad & "Vorgaben\")

        Dim pfadBlkName, pfadTempName As String
        ' Block data lives under the user's documents folder in a subfolder named after the
        ' product, so the 32-bit and 64-bit builds get separate folders.
        pfadBlkName = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Produktnamen & "\"
        Reg.Schreiben(path, "Block", pfadBlkName & "Block\")
        pfadTempName = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & Produktnamen & "\"
        Reg.Schreiben(path, "Temp", pfadTempName)


        'Einstellungen *************************************************************************
        path = "Einstellungen"
        Reg.Vorgabe(path, "Layer0", True)
        Reg.Vorgabe(path, "AttEditAnzeigen", True)
        Reg.Vorgabe(path, "AttinVor", False)
        Reg.Vorgabe(path, "InfoEin", True)
        Reg.Vorgabe(path, "HFB", Color.Black.ToArgb)
        Reg.Vorgabe(path, "HFF", Color.Gray.ToArgb)
        Reg.Vorgabe(path, "TabIndex", 1)
        Reg.Vorgabe(path, "BilderVerschieben", False)
        Reg.Vorgabe(path, "PfadSpalteEin", False)
        Reg.Vorgabe(path, "ErweiterteSpaltenEin", False)
        Reg.Vorgabe(path, "FensterVorne", False)
        Reg.Vorgabe(path, "BeimStartPrüfen", True)

        'HilfeInfo 
        path = "Hilfe"
        Reg.Vorgabe(path, "OnlineHilfeEin", True)


        'Registrierung
        path = "REG"
        ' The registration fields are seeded with empty strings through AskVorgabe.
        Reg.AskVorgabe(path, "Firma", "")
        Reg.AskVorgabe(path, "Anrede", "")
        Reg.AskVorgabe(path, "Vornamen", "")
        Reg.AskVorgabe(path, "Namen", "")
        Reg.AskVorgabe(path, "Strasse", "")
        Reg.AskVorgabe(path, "PLZ", "")
        Reg.AskVorgabe(path, "Ort", "")
        Reg.AskVorgabe(path, "Land", "")
        Reg.AskVorgabe(path, "eMail", "")
        Reg.AskVorgabe(path, "Bem", "")
        Reg.AskVorgabe(path, "Haendler", "")

        ' These two calls use the section name "Reg" written in a different case from the "REG"
        ' used above.
        Reg.AskVorgabe("Reg", "ReCode", "")
        Reg.AskVorgabe("Reg", "AkCode", "")

        'CAD
        path = "CAD"
        Reg.Vorgabe(path, "AcadVersion", 0)
        ' The CAD version defaults are seeded first and then read back into the global fields, so
        ' the fields hold either a stored value or the 0 default.
        ACadVersion = Reg.Lesen(path, "AcadVersion")
        Reg.Vorgabe(path, "BcadVersion", 0)
        BCadVersion = Reg.Lesen(path, "BcadVersion")

        Reg.Vorgabe(path, "InsUnits", 4)
        Reg.Vorgabe(path, "Scale", "1")

        'BuS
        path = "BuS"


        Dim pfadBlk As String
        ' This reads the Block path written at the top of Init. That entry must already exist
        ' here, because it feeds both SVLhinzuPfad and the standard directory list.
        pfadBlk = Reg.Lesen("Pfad", "Block")

        Reg.Vorgabe(path, "L", 100)
        Reg.Vorgabe(path, "T", 100)
        Reg.Vorgabe(path, "H", 650)
        Reg.Vorgabe(path, "W", 1000)
        Reg.Vorgabe(path, "WS", 0)
        Reg.Vorgabe(path, "SD1", 690)
        Reg.Vorgabe(path, "SD2", 120)

        Reg.Vorgabe(path, "Nr", "")

        Reg.Vorgabe(path, "Maß", "")
        Reg.Vorgabe(path, "Text", "")

        Reg.Vorgabe(path, "SVNPfadEin", False)
        Reg.Vorgabe(path, "SVLhinzuPfad", pfadBlk)

        Reg.Vorgabe(path, "SVL_Sort", "Ascending")
        Reg.Vorgabe(path, "SNL_Sort", "Ascending")

        Reg.Vorgabe(path, "ErweiterteSpaltenEin", False)

        'Standard Verzeichnis Liste
        Reg.Vorgabe(path, "VerzeichnisListeIndex", 0)

        ' The standard list is kept in the global StandardVerzeichnisListe as well as seeded as
        ' the stored default.
        StandardVerzeichnisListe = StandardVerzeichnisListeErstellen(pfadBlk)

        Reg.Vorgabe(path, "VerzeichnisListe", StandardVerzeichnisListe)

        Reg.Vorgabe(path, "LG", 10) 'Label-Grösse

        'TsWahl *******************************************************************************
        Reg.Vorgabe(path, "mnuTsWahl", 1)


        'Update
        path = "Update"
        Reg.Vorgabe(path, "Prüfen", True)
        Reg.Vorgabe(path, "Z", 0)
        ' The check date is seeded with the current local short date and time. PrüfenUpdate
        ' overwrites it after each successful read of the update file.
        Reg.Vorgabe(path, "Datum", DateTime.Now.ToShortDateString & " - " & DateTime.Now.ToShortTimeString)

    End Sub
#End Region


    ''' <summary>
    ''' Waits without freezing the window by looping on DoEvents until the time has passed. One tick
    ''' is 100 ns, so 10,000,000 ticks make a second: 0.5 s gives 5,000,000 ticks. Other UI events
    ''' can run during the wait, so handlers may re-enter code. Despite ByRef, the argument is not
    ''' changed.
    ''' </summary>
    Public Shared Sub Anhalten(ByRef VerweilZeitInSekunden As Double)

        Dim Ticks2Wait, TimeNow As Double

        Ticks2Wait = VerweilZeitInSekunden * 10000000
        TimeNow = System.DateTime.Now.Ticks

        Application.DoEvents()

        Do While System.DateTime.Now.Ticks < TimeNow + Ticks2Wait
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Shows msg as a system-modal warning box brought to the foreground, so it stays above other
    ''' windows.
    ''' </summary>
    Public Shared Sub Fehler(ByVal msg As String, ByVal Titel As String)
        MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Titel)
    End Sub

    Public Shared Sub FehlerMeldung(ByRef msg As String)
        ' The text is built from the global Err object, so this must be called while Err still
        ' holds the error that triggered it. The error number, LastDllError and source are shown
        ' on tab-indented lines.
        MsgBox(vbCr & msg & vbCr & vbCr & vbTab & Sp.Fe(3) & vbTab & Err.Description & vbCr & vbTab & Sp.Fe(4) & vbTab & Err.Number.ToString & vbCr & vbTab & Err.LastDllError & vbCr & vbTab & Err.Source, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Sp.Fe(0))
    End Sub


    ''' <summary>
    ''' The address is chosen by language and reachability. The special name "*INFO*" selects the
    ''' product info page and any other name selects a help page. Without a network the local files
    ''' under the Hilfe path are used. With a network the info page is always online, while help
    ''' pages go online only if OnlineHilfeEin is set.
    ''' </summary>
    Public Shared Sub HilfeDateiStart(ByRef htmName As String)
        Dim hilfePfad As String

        Dim psAddress, psAddress2, psName, psName2 As String
        Dim address As Object = Nothing


        hilfePfad = Reg.Lesen("Pfad", "Hilfe")
        psAddress = ""
        psName = ""
        psAddress2 = ""
        psName2 = ""

        Select Case SpracheNr
            Case 0 ' = Deutsch
                psAddress = "http://www.bus-manager.example/Info/PI/info.html"
                psAddress2 = "http://www.bus-manager.example/Info/BuS16/D/" & htmName
                psName = hilfePfad & "Info\produktinfos.html"
                psName2 = hilfePfad & "D\" & htmName

            Case 1 ' = English
                psAddress = "http://www.bus-manager.example/Info/PI/info.html"
                psAddress2 = "http://www.bus-manager.example/Info/BuS16/D/" & htmName
                psName = hilfePfad & "Info\produktinfos.html"
                psName2 = hilfePfad & "D\" & htmName

        End Select

        Select Case InternetOk()
            Case False ' = No
                Select Case htmName
                    Case "*INFO*"
                        address = psName
                    Case Else
                        address = psName2
                End Select
            Case True
                Select Case htmName
                    Case "*INFO*"
                        address = psAddress
                    Case Else
                        If Reg.Lesen("Hilfe", "OnlineHilfeEin") Then
                            address = psAddress2
                        Else
                            address = psName2
                        End If
                End Select
        End Select


        ' The help window is closed before being reconfigured. Its Tag then records which kind of
        ' page it shows, "INFO" or "HILFE".
        If Hilfe.Visible = True Then
            Hilfe.Close()
        End If
        If htmName = "*INFO*" Then
            Hilfe.WebBrowser.ScrollBarsEnabled = False
        Else
            Hilfe.WebBrowser.ScrollBarsEnabled = True
        End If
        ' A local path such as "C:\App\Hilfe\D\x.html" is accepted by Uri as a file URI, so the
        ' same Navigate call serves both the local and the online case.
        Hilfe.WebBrowser.Navigate(New Uri(CStr(address)))
        If htmName = "*INFO*" Then
            Hilfe.Tag = "INFO"
        Else
            Hilfe.Tag = "HILFE"
        End If
    End Sub


    ''' <summary>
    ''' Counts as online only when a network is present and a ping to a fixed public host answers.
    ''' Any exception from the ping, such as a timeout or name lookup failure, gives False.
    ''' </summary>
    Public Shared Function InternetOk() As Boolean
        If My.Computer.Network.IsAvailable Then
            Try
                Return My.Computer.Network.Ping("www.w3.org")
            Catch

                Return False
            End Try
        Else
            Return False
        End If

    End Function

#Region " BuS - Sonstiges"

#Region " SNL - AddList - Spalten einstellen"

    ''' <summary>
    ''' Shows or hides the extended columns SNL_SP2 through SNL_SP9 together; column SNL_SP1 is left
    ''' unchanged.
    ''' </summary>
    Public Shared Sub ErweiterteSpaltenEIN(ByVal Ein As Boolean)

        BuS.SNL.Columns("SNL_SP2").Visible = Ein
        BuS.SNL.Columns("SNL_SP3").Visible = Ein
        BuS.SNL.Columns("SNL_SP4").Visible = Ein
        BuS.SNL.Columns("SNL_SP5").Visible = Ein
        BuS.SNL.Columns("SNL_SP6").Visible = Ein
        BuS.SNL.Columns("SNL_SP7").Visible = Ein
        BuS.SNL.Columns("SNL_SP8").Visible = Ein
        BuS.SNL.Columns("SNL_SP9").Visible = Ein

    End Sub

#End Region

#End Region



#Region " Strings in Double (Long) konvertieren "
    ''' <summary>
    ''' Accepts either "." or "," as decimal mark by swapping it for the current culture's
    ''' separator. The text is then converted to Double implicitly under that culture. Example: with
    ''' a "," culture, "12.5" becomes "12,5" and then 12.5. A lone "-" gives 0, because on its own
    ''' it would not convert. If the separator is neither "." nor ",", no branch runs and 0 is
    ''' returned.
    ''' </summary>
    Public Shared Function StringInDouble(ByVal Text As String) As Double

        Dim nfinfo As NumberFormatInfo = NumberFormatInfo.CurrentInfo
        Dim DszTrennerZ As String = nfinfo.NumberDecimalSeparator

        If Text.Trim = "-" Then

            StringInDouble = 0.0
        Else
            'Der -Strich wird bei der Umwandlung als NegativVorzeichen gewertet
            If DszTrennerZ = "," Then
                StringInDouble = Replace(Text, ".", ",")
            ElseIf DszTrennerZ = "." Then
                StringInDouble = Replace(Text, ",", ".")
            End If

        End If

    End Function


#End Region
#Region ""

    ''' <summary>
    ''' The process counts as 64-bit when any loaded assembly comes from a path containing
    ''' "framework64". It returns "64 Bit" or "32 Bit" as display text, and "" if the assemblies
    ''' cannot be read.
    ''' </summary>
    Public Shared Function OS64Bit() As String

        OS64Bit = "32 Bit"

        Try
            For Each Assem As Reflection.Assembly In My.Application.Info.LoadedAssemblies
                If Assem.Location.ToLower.Contains("framework64") Then
                    OS64Bit = "64 Bit"
                    Exit For
                End If
            Next
        Catch ex As Exception
            OS64Bit = ""
        End Try

        Return OS64Bit

    End Function
    ''' <summary>
    ''' Same check as OS64Bit, but as a Boolean for logic such as choosing Produktnamen in Init.
    ''' Returns False when no assembly matches or an exception occurs.
    ''' </summary>
    Public Shared Function System64Bit() As Boolean

        Try
            For Each Assem As Reflection.Assembly In My.Application.Info.LoadedAssemblies
                If Assem.Location.ToLower.Contains("framework64") Then
                    Return True
                End If
                System64Bit = False
            Next
        Catch ex As Exception
            Return False
        End Try


    End Function
#End Region


#Region " UpDateDaten einlesen - Auswerten "
    ''' <summary>
    ''' Downloads the update file as text from UrlDatenPfad2. Any failure returns "", which
    ''' PrüfenUpdate treats as an unreadable version.
    ''' </summary>
    Public Shared Function UpdateDateiLesen() As String

        Dim Adresse As String
        Adresse = UrlDatenPfad2 & UrlDateiNamen
        Using WC As New WebClient
            Try
                Return WC.DownloadString(Adresse)
            Catch ex As Exception
                Return ""

            End Try
        End Using
    End Function

    ''' <summary>
    ''' The update file's first line names the newest version, the other lines describe it in
    ''' HTML. Returns True when that version is newer than the running one; the date is stored
    ''' only when the file could be read. With anzeigen True the outcome is also shown in a message.
    ''' </summary>
    Public Shared Function PrüfenUpdate(ByVal anzeigen As Boolean) As Boolean
        ' CR is removed before splitting on LF, so files with Windows or Unix line ends yield the
        ' same lines. An empty download yields one empty line, which leaves Neu as Nothing.
        Dim Zeilen() As String = UpdateDateiLesen().Replace(vbCr, "").Split(vbLf)
        Dim Neu As Version = Nothing
        Dim Neuer As Boolean = False
        Dim Meldung As String

        If Version.TryParse(Zeilen(0).Trim, Neu) Then
            Reg.Schreiben("Update", "Datum", DateTime.Now.ToShortDateString & " - " & DateTime.Now.ToShortTimeString)
            Neuer = Neu > My.Application.Info.Version
        End If
        If Neu Is Nothing Then
            Meldung = Sp.BuS(24)
        ElseIf Neuer Then
            Meldung = Sp.BuS(22) & " " & Neu.ToString
        Else
            Meldung = Sp.BuS(23)
        End If
        Meldung &= vbNewLine & Sp.BuS(14) & " " & Reg.Lesen("Update", "Datum").ToString

        If Neuer Then
            BuS.UpdateBeschreibung.DocumentText = String.Join(vbNewLine, Zeilen, 1, Zeilen.Length - 1)
        Else
            BuS.UpdateBeschreibung.DocumentText = "<body bgcolor=""#FFFFE1""><p style='font-size:10.0pt'>" & Meldung.Replace(vbNewLine, "<br>")
        End If
        If anzeigen Then MsgBox(Meldung, MsgBoxStyle.Information, Sp.BuS(13))
        Return Neuer
    End Function
    ''' <summary>
    ''' Downloads the directory listing from UrlDatenPfad1 into the temp folder and returns its
    ''' lines. Any download or read failure returns Nothing.
    ''' </summary>
    Public Shared Function UpdateDatenVerzeichnisLesen() As Array


        Dim tempDatei As String
        ' The listing is saved under UrlDateiNamen, the same temp file that
        ' UpdateDatenDateienLesen uses, so each download overwrites the previous one.
        tempDatei = Reg.Lesen("Pfad", "Temp") & UrlDateiNamen


        Using WC = New WebClient
            Try
                WC.DownloadFile(UrlDatenPfad1 & UrlDateiNamen, tempDatei)
                Return File.ReadAllLines(tempDatei)
            Catch ex As Exception
                Return Nothing
            End Try
        End Using

    End Function


    Public Shared Function UpdateDatenDateienLesen(ByVal Verzeichnis As String) As Array

        Dim tempDatei As String
        ' The folder name is percent-encoded before being appended, so "Neue Teile" gives
        ' ".../Neue%20Teile/".
        Dim NewUrlDatenPfad1 As String = UrlDatenPfad1 & URLEncode(Verzeichnis) & "/"
        tempDatei = Reg.Lesen("Pfad", "Temp") & UrlDateiNamen

        Using WC = New WebClient
            Try
                WC.DownloadFile(NewUrlDatenPfad1 & UrlDateiNamen, tempDatei)
                Return File.ReadAllLines(tempDatei)
            Catch ex As Exception
                Return Nothing
            End Try
        End Using

    End Function
    ''' <summary>
    ''' Encodes a folder name for a URL one character at a time. Letters, digits, "(" through ":",
    ''' "_" and "%" are kept and spaces become %20. Codes above 123 become "%" plus their hex code,
    ''' so ä (228 in the usual Western code page) becomes "%E4". Any other character shows a message
    ''' and is not appended.
    ''' </summary>
    Public Shared Function URLEncode(ByVal Text As String) As String
        'https://de.wikipedia.org/wiki/Prozentkodierung

        Dim l As Short = Text.Length
        Dim Ch As String
        Dim zeichenCode As Short
        Dim Neu As String = ""


        For i As Long = 0 To l - 1

            Ch = Text.Substring(i, 1)
            zeichenCode = Asc(Ch)

            Select Case zeichenCode

                Case Is > 123 ' {> z

                    Neu = Neu & "%" & Hex(zeichenCode)

                Case 40 To 58 ' () * + , - . / 0-9 ein Zeichen
                    Neu = Neu & Ch

                Case 65 To 90 ' A - Z
                    Neu = Neu & Ch

                Case 97 To 122 ' a - z
                    Neu = Neu & Ch

                Case 95 ' _  ein Zeichen
                    Neu = Neu & Ch

                Case 32
                    Neu = Neu & "%20"

                Case 37
                    Neu = Neu & Ch

                Case Else
                    MsgBox("Fehler im URL Pfad")
            End Select


        Next


        Return Neu

    End Function
#End Region


End Class

''' <summary>
''' Global state shared across the program, such as the active CAD objects, language, versions,
''' settings key names and download locations.
''' </summary>
Module Definitionen


    Public VersionsNr As Short


    Public ACadObj As AutoCAD.AcadApplication
    Public BCadObj As BricscadApp.AcadApplication
    ''' <summary>
    ''' These plain module fields are reachable everywhere, so any code can change them. SpracheNr
    ''' selects the help language in HilfeDateiStart, where 0 is German and 1 is English.
    ''' </summary>
    Public CadNr As Short
    Public SpracheNr As Short

    Public ACadVersion As Short 'AutoCAD
    Public BCadVersion As Short 'BricsCAD
    Public ProjekDateiNamen As String

    Public Aktualisieren As Boolean
    Public BeendenOhneAbfrage As Boolean = False

    ''' <summary>
    ''' AP bundles an error flag with the name of the active layer; AltPara holds one such record.
    ''' </summary>
    Public Structure AP
        Public Fehler As Boolean
        Public AktiveLayer As String

    End Structure

    Public AltPara As AP

    ''' <summary>
    ''' Each entry pairs a display label with a COM program identifier, separated by |, newest
    ''' first.
    ''' </summary>
    Public ReadOnly AcadSchlüsselNamen() As String = {"2016|AutoCAD.Application.20.1", _
                                "2015|AutoCAD.Application.20", _
                                            "2014|AutoCAD.Application.19.1", _
                                            "2013|AutoCAD.Application.19"}

    Public ReadOnly BcadSchlüsselNamen() As String = {"V16|BricscadApp.AcadApplication.16.0", _
                                                      "V15|BricscadApp.AcadApplication.15.0", _
                                                      "V14|BricscadApp.AcadApplication.14.0", _
                                                       "V13|BricscadApp.AcadApplication.13.0"}



    Public Const AppName1 As String = "ASK_PM_POS_NR"
    Public Const AppName2 As String = "ASK_PM_TEILE_NR"
    Public Const AppName3 As String = "ASK_PM_VIEWPORT_NR"
    Public Const AppKeyLOCAL As String = "HKEY_CURRENT_USER\"


    Public Const AppSubKey As String = "Software\ASK_BuS-Manager\16\"
    Public Const AppSubKeyPM As String = "Software\ASK_PowerMenu\16\"


    Public Const AppKeyRegName As String = "HKEY_CURRENT_USER\SOFTWARE\ASK_ELDABEX\"

    Public Produktnamen As String


    ''' <summary>
    ''' The data listings are fetched from UrlDatenPfad1 and the update file from UrlDatenPfad2,
    ''' both under the file name UrlDateiNamen.
    ''' </summary>
    Public UrlDatenPfad1 As String = "http://www.bus-manager.example/Download/BuS-Daten/"
    Public UrlDatenPfad2 As String = "http://www.bus-manager.example/Download/"
    Public UrlDateiNamen As String = "BuS.Info"

    Public Const AskBlockVersion As Byte = 16

    ''' <summary>Which CAD event ends the wait of CAD.LispBefehlSend.</summary>
    Public Enum BefehlEnde As Short
        Sofort
        LispDias
        befehlUnterbrechen
    End Enum

    ''' <summary>
    ''' Filled by Init from StandardVerzeichnisListeErstellen with the current block path.
    ''' </summary>
    Public StandardVerzeichnisListe As String


End Module
End Namespace
