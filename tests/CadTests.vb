''' <summary>
''' The CAD jobs, run through the program against the CAD stand-in (stubs/CadStandIn): AutoCAD is
''' CadNr 1, BricsCAD 2.
''' </summary>
Public Class CadTests

    ''' <summary>
    ''' Starts the program on a new stand-in drawing, chooses CAD Nr in the settings and starts
    ''' it there. Returns the running CAD.
    ''' </summary>
    Private Shared Function Starten(ByVal Nr As Short) As Anwendung
        Ui.Start()
        Zeichnung.Neu()
        Ui.Run(Sub()
                   Ui.Main.EinstellungenÖffnen()
                   ' The array is indexed by Nr: 0 is the no-CAD choice, 1 the AutoCAD choice and
                   ' 2 the BricsCAD choice. For example, Nr = 2 checks CAD_BCAD_W.
                   Dim Wahl = {Ui.Main.CAD_KCAD_W, Ui.Main.CAD_ACAD_W, Ui.Main.CAD_BCAD_W}(Nr)
                   Wahl.Checked = True
               End Sub)
        ' The answer is set up before the start click, so the message box that the click raises
        ' can be read afterwards through box.Text.
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Ui.Main.CAD_Start.PerformClick())
        ' The start message depends on the CAD. Nr 1 expects Sp.BuS(10) and Nr 2 expects
        ' Sp.BuS(11).
        Assert.Equal(Sp.BuS(9 + Nr), box.Text)
        ' Single throws unless exactly one CAD is running, so a start that launched nothing, or
        ' launched a second instance, fails here.
        Return Zeichnung.Laufende.Values.Single()
    End Function

    ''' <summary>A folder with page "S" of 2 × 2 slots, added to the folder list; slot 0 has a DWG.</summary>
    Private Shared Function Bibliothek() As String
        Dim ordner As String = Ui.NewFolder()
        ' Every file of the page shares this prefix. The page description is prefix & ".TXT", and
        ' slot files append a five-digit slot number, with 00000 for slot 0.
        Dim seite As String = ordner & BuS.DateiKennung & "S_"
        ' The last two lines give the 2 × 2 slot layout named in the summary. The other values are
        ' written as the program reads them.
        IO.File.WriteAllLines(seite & ".TXT", {"S", Date.Now.ToString, "False", "False", "False", "2", "2"})
        ' Slot 0's preview is a copy of the program's Error.wmf, so it is a readable image without
        ' any file of the test's own.
        IO.File.Copy(Reg.Lesen("Pfad", "App") & "Error.wmf", seite & "00000.WMF")
        ' Slot 0's drawing file only has to exist. Its content is left empty.
        IO.File.WriteAllText(seite & "00000.DWG", "")
        ' NewFolder returns a path ending in a backslash, which the file names above rely on. The
        ' folder list gets it without that backslash.
        Ui.Run(Sub() Ui.Main.SeitenVerzeichnisHinzu(ordner.TrimEnd("\"c)))
        Return seite
    End Function

    ''' <summary>A user's click on a control (also on a panel not shown).</summary>
    Private Shared Sub Klick(ByVal c As Control, Optional ByVal Doppelt As Boolean = False)
        ' OnClick and OnDoubleClick are protected members of Control, so they are reached through
        ' reflection with NonPublic Or Instance. This raises the events even on controls that are
        ' hidden or have no PerformClick.
        Dim Ereignis = Function(n As String) GetType(Control).GetMethod(n, BindingFlags.NonPublic Or BindingFlags.Instance)
        Ereignis("OnClick").Invoke(c, {EventArgs.Empty})
        ' The double click is raised after the single click, the order in which a real double
        ' click arrives.
        If Doppelt Then Ereignis("OnDoubleClick").Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The InlineData values are Short literals (1S, 2S) so that they match the Short parameter Nr.
    ''' </summary>
    <Theory, InlineData(1S), InlineData(2S)>
    Public Sub StartCadCreatesTheChosenCadAndShowsIt(ByVal Nr As Short)
        Dim Cad = Starten(Nr)
        Assert.True(Cad.Visible)
        ' The ProgId tells the two CADs apart: version 20.1 for AutoCAD and 16.0 for BricsCAD. The
        ' version texts expected later in this class match these.
        Assert.Equal(If(Nr = 1, "AutoCAD.Application.20.1", "BricscadApp.AcadApplication.16.0"), Cad.ProgId)
    End Sub

    ''' <summary>
    ''' AutoCAD runs with all options off and BricsCAD with all options on, so each option-dependent
    ''' command is checked in both states.
    ''' </summary>
    <Theory, InlineData(1S, False), InlineData(2S, True)>
    Public Sub InsertSymbolSendsTheInsertLispWithTheSettings(ByVal Nr As Short, ByVal Optionen As Boolean)
        Starten(Nr)
        Dim seite = Bibliothek()
        ' These three drawing settings (a moved UCS origin, a current layer other than "0" and a
        ' locked layer 0) are what the insert must handle. The checks after the insert show how
        ' each is left.
        Zeichnung.Variablen("UCSORG") = New Double() {5, 5, 0}
        Zeichnung.Variablen("CLAYER") = "Mauer"
        Zeichnung.Ebenen(0).Lock = True
        Ui.Run(Sub()
                   Dim m = Ui.Main
                   m.InsUnits.SelectedIndex = 0
                   m.ScaleW.Value = 2.5D
                   ' SNL_SP8 carries the rotation: "45" turns up as the last number of the insert
                   ' command. The scale 2.5 turns up twice, as the X and Y factors.
                   m.SNL.Rows(0).Cells("SNL_SP8").Value = "45"
                   ' The three columns are switched together. The checks on _ZA, _rotate and
                   ' _explode below only test whether each text is present exactly when Optionen
                   ' is True.
                   For Each sp In {"SNL_SP2", "SNL_SP7", "SNL_SP9"}
                       m.SNL.Rows(0).Cells(sp).Value = Optionen
                   Next
                   m.mnuTsOK.PerformClick()
               End Sub)
        Dim Log = Zeichnung.LogText()
        ' Backslashes in the slot path become forward slashes in the LISP text, so
        ' C:\a\S_00000.DWG is sent as C:/a/S_00000.DWG. The quotes are doubled here only because
        ' this is a VB string literal.
        Assert.Contains("(command""_insert""""" & (seite & "00000.DWG").Replace("\", "/") & """""\\"" 2.5 2.5 45)", Log)
        Assert.Equal(Optionen, Log.Contains("_ZA"))
        Assert.Equal(Optionen, Log.Contains("_rotate"))
        Assert.Equal(Optionen, Log.Contains("_explode"))
        Assert.Contains("SetVariable ATTREQ 0", Log)
        ' ATTREQ was logged as set to 0 for the insert and is expected back at 1 (as a Short) when
        ' the insert ends.
        Assert.Equal(1S, Zeichnung.Variablen("ATTREQ"))
        ' INSUNITS follows InsUnits.SelectedIndex, which is 0 here.
        Assert.Equal(0, Zeichnung.Variablen("INSUNITS"))
        ' After the insert, the current layer is "0" and layer 0 is unlocked. The earlier "Mauer"
        ' and lock are not put back.
        Assert.Equal("0", Zeichnung.Variablen("CLAYER"))
        Assert.False(Zeichnung.Ebenen(0).Lock)
        ' The active UCS is named AskBuSAlt and keeps the origin (5, 5, 0) set before the insert.
        Assert.Equal("AskBuSAlt", Zeichnung.AktivesBKS.Name)
        Assert.Equal({5.0, 5.0, 0.0}, Zeichnung.AktivesBKS.Origin)
        ' AutoCAD trusts the temp folder of the LISP files; SECURELOAD stays on.
        Assert.Equal(If(Nr = 1, Reg.Lesen("Pfad", "Temp").TrimEnd("\"c), ""), Zeichnung.Variablen("TRUSTEDPATHS"))
        Assert.DoesNotContain("SECURELOAD", Log)

        ' With the program's temp folder gone the insert fails; ATTREQ is set back all the same.
        IO.Directory.Delete(Reg.Lesen("Pfad", "Temp"), True)
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Ui.Main.mnuTsOK.PerformClick())
        ' The failure message opens with a carriage return and Sp.BuS(0), followed by the error
        ' number #1.
        Assert.StartsWith(vbCr & Sp.BuS(0) & " #1", box.Text)
        Assert.Equal(1S, Zeichnung.Variablen("ATTREQ"))
    End Sub

    <Fact>
    Public Sub InsertInAFolderWithoutPagesSendsNothing()
        Starten(2)
        Ui.Run(Sub()
                   ' The folder holds no page TXT, so there is no slot to insert.
                   Ui.Main.SeitenVerzeichnisHinzu(Ui.NewFolder().TrimEnd("\"c))
                   Ui.Main.mnuTsOK.PerformClick()
               End Sub)
        ' No ATTREQ in the log shows that the insert stops before it touches any drawing variable.
        Assert.DoesNotContain("ATTREQ", Zeichnung.LogText())
    End Sub

    <Theory, InlineData(1S, False), InlineData(2S, True)>
    Public Sub CreateSymbolSendsTheWblockLispAndDeletesTheOldFiles(ByVal Nr As Short, ByVal AttInVorschau As Boolean)
        Starten(Nr)
        Dim seite = Bibliothek()
        ' These stale files for slot 1 (PB2) must be removed when slot 1 gets a new symbol.
        IO.File.WriteAllText(seite & "00001.INFO", "alt")
        IO.File.WriteAllText(seite & "00001.ASK", "alt")
        Ui.Run(Sub()
                   Ui.Main.CAD_AttinVor.Checked = AttInVorschau
                   ' Double-clicking PB2 creates the symbol for slot 1, so every file checked
                   ' below uses the number 00001.
                   Klick(Ui.Main.PB2, Doppelt:=True)
               End Sub)
        Assert.False(IO.File.Exists(seite & "00001.INFO"))
        Assert.False(IO.File.Exists(seite & "00001.ASK"))
        Dim Pfad = (seite & "00001").Replace("\", "/")
        Dim Log = Zeichnung.LogText()
        Assert.Contains("(command""_wblock"" """ & Pfad & ".DWG"" """" (list 0 0 0) asW """")", Log)
        ' Only AutoCAD's WMFOUT gets the extra "_all" argument. For BricsCAD the command closes
        ' right after the file name.
        Assert.Contains("(COMMAND""_WMFOUT""""" & Pfad & ".Wmf""" & If(Nr = 1, """_all""""""", "") & ") ", Log)
        ' ATTDEF is sent only when CAD_AttinVor is not checked.
        Assert.Equal(Not AttInVorschau, Log.Contains("ATTDEF"))
        Assert.Contains("(BS_MakeBlock)", Log)

        ' With the temp folder gone the Lisp never runs, so no undo goes back past the user's work.
        IO.Directory.Delete(Reg.Lesen("Pfad", "Temp"), True)
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Klick(Ui.Main.PB2, Doppelt:=True))
        ' The message for this failure carries the error number #4.
        Assert.StartsWith(vbCr & Sp.BuS(0) & " #4", box.Text)
        Assert.DoesNotContain("_undo _B", Zeichnung.LogText())
    End Sub

    <Theory, InlineData(1S), InlineData(2S)>
    Public Sub OpenDwgOpensTheSlotsDrawingOrNamesTheMissingOne(ByVal Nr As Short)
        Starten(Nr)
        Dim seite = Bibliothek()
        Ui.Run(Sub() Ui.Main.mnuDiaÖffnen.PerformClick())
        ' The opened drawing becomes the last document, and its name is the full slot path.
        Assert.Equal(seite & "00000.DWG", Zeichnung.Dokumente.Last().Name)
        IO.File.Delete(seite & "00000.DWG")
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Ui.Main.mnuDiaÖffnen.PerformClick())
        ' With the DWG deleted, the message is Sp.Fe(8) followed by the missing path on its own
        ' line.
        Assert.Equal(Sp.Fe(8) & vbNewLine & seite & "00000.DWG", box.Text)
        ' Two documents are the start drawing and the one opened first. The failed second open
        ' adds none.
        Assert.Equal(2, Zeichnung.Dokumente.Count)
    End Sub

    <Theory, InlineData(1S), InlineData(2S)>
    Public Sub MeasureReadUnitsAndMenuUseTheRunningCad(ByVal Nr As Short)
        Starten(Nr)
        Zeichnung.Punkte.Enqueue({10.0, 10.0, 0.0})
        Zeichnung.Punkte.Enqueue({40.0, 50.0, 0.0})
        Ui.Run(Sub()
                   Klick(Ui.Main.LG_Messen)
                   Assert.Equal(50D, Ui.Main.LG_Wert.Value)
                   Zeichnung.Punkte.Enqueue({0.0, 0.0, 0.0})
                   ' A distance of 20000 is expected to leave LG_Wert at its Maximum instead of
                   ' the measured value.
                   Zeichnung.Punkte.Enqueue({0.0, 20000.0, 0.0})
                   Klick(Ui.Main.LG_Messen)
                   Assert.Equal(Ui.Main.LG_Wert.Maximum, Ui.Main.LG_Wert.Value)
               End Sub)

        ' The drawing's INSUNITS is 6. The message is expected to end with a tab, InsUnits item 6
        ' and " (6)".
        Zeichnung.Variablen("INSUNITS") = 6S
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub()
                   Ui.Main.InsUnitsAK.PerformClick()
                   Assert.EndsWith(vbTab & Ui.Main.InsUnits.Items(6).ToString & " (6)", box.Text)
               End Sub)

        ' A menu group named BuS_Manger is already loaded, so the menu job meets one that exists.
        Zeichnung.Menügruppen.Add(New Menügruppe("BuS_Manger"))
        box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Ui.Main.CAD_Menü.PerformClick())
        Assert.Equal(Sp.CAD(42 + Nr), box.Text)
        Dim Mns As String = Reg.Lesen("Pfad", "AppDataPfad") & "BuS_Manger16.mns"
        ' The .mns file written to the AppData path starts the program's exe. The path uses
        ' forward slashes, as in the LISP commands.
        Assert.Contains("(startapp""" & (Reg.Lesen("Pfad", "App") & "BusManger16.exe").Replace("\", "/") & """)", IO.File.ReadAllText(Mns))
        Dim Log = Zeichnung.LogText()
        ' The upper bound is the position of the MENULOAD command. The check passes only if
        ' _MENUUNLOAD appears at all and before that load, and it fails if the load text is
        ' missing (IndexOf then gives -1).
        Assert.InRange(Log.IndexOf("_MENUUNLOAD"), 0, Log.IndexOf("(command""_MENULOAD""""" & Mns.Replace("\", "/") & """) "))
    End Sub

    ''' <summary>The attribute list opened from the toolbar, answering "read all now?" with Yes.</summary>
    Private Shared Function AttListeÖffnen() As AttListe
        ' Yes answers the question Sp.AT(6), asked when the list opens, so the blocks are read at
        ' once.
        Dim box = Ui.Answer(MsgBoxResult.Yes)
        Ui.Run(Sub() Ui.Main.mnuTsAttListe.PerformClick())
        Assert.Equal(Sp.AT(6), box.Text)
        ' The default form instance is fetched on the UI thread, where the list was opened.
        Return Ui.Run(Function() Global.My.MyProject.Forms.AttListe)
    End Function

    <Theory, InlineData(1S), InlineData(2S)>
    Public Sub AttributeListReadsWritesExportsAndHighlightsTheBlocks(ByVal Nr As Short)
        Dim Cad = Starten(Nr)
        ' Each attribute is given as tag|prompt|value. The column names use the tag (NR, BREITE)
        ' and the headers use the prompt. F1 has no BREITE, and the circle is not a block
        ' reference, so it gives no row.
        Zeichnung.BlockEinfügen("Tür", "NR|Nummer|T1", "BREITE|Breite|885")
        Dim t2 = Zeichnung.BlockEinfügen("Tür", "NR|Nummer|T2", "BREITE|Breite|760")
        Zeichnung.BlockEinfügen("Fenster", "NR|Nummer|F1")
        Zeichnung.ElementEinfügen("AcDbCircle")
        t2.Attribute(1).Einzeilig = True
        Dim a = AttListeÖffnen()
        ' DataGridViewCellEventArgs takes the column first and the row second. The lambda takes
        ' (Zeile, Spalte) and swaps them when it builds the arguments.
        Dim Bearbeitet = Sub(Zeile As Integer, Spalte As Integer) GetType(DataGridView).GetMethod("OnCellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a.L, {New DataGridViewCellEventArgs(Spalte, Zeile)})
        Ui.Run(Sub()
                   Assert.Equal({"Nummer", "Breite"}, a.L.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                   ' Rows are flattened two cells at a time. F1's missing BREITE shows as Nothing.
                   Assert.Equal({"T1", "885", "T2", "760", "F1", Nothing}, a.L.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) {r.Cells(0).Value, r.Cells(1).Value}))

                   ' Setting Value alone changes no block. The raised end-of-edit event is what
                   ' writes "800" back to T2's second attribute.
                   a.L.Rows(1).Cells("BREITE").Value = "800"
                   Bearbeitet(1, 1)
                   Assert.Equal("800", t2.Attribute(1).TextString)

                   a.L.Rows(1).Selected = True
                   Assert.True(t2.Hervorgehoben)

                   a.mnuTsTabelle.PerformClick()
                   Dim Tabelle As Tabelle = Zeichnung.Modellbereich.Elemente.OfType(Of Tabelle).Single()
                   ' The table is read row by row: the title Sp.AT(10) with an empty cell, then
                   ' the headers, then the three rows with T2's edited width.
                   Assert.Equal({Sp.AT(10), Nothing, "Nummer", "Breite", "T1", "885", "T2", "800", "F1", Nothing}, Tabelle.Zellen.Cast(Of Object))
                   Assert.Contains("(defun C:BlockInsertMove", Zeichnung.LogText())
                   Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = Cad.Caption).Close()
                   Ui.Answer(MsgBoxResult.Ok)
                   a.mnuTsTabelle.PerformClick()
                   Assert.True(a.Visible)

                   Assert.Equal(150, a.Filter.Bounds.Width)
                   ' A filter of "BR" leaves only the NR column. A filter of "NR" leaves BREITE,
                   ' and F1 drops out because it has no BREITE value.
                   a.Filter.Text = "BR"
                   a.mnuTsOK1.PerformClick()
                   Assert.Equal({"NR"}, a.L.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                   a.Filter.Text = "NR"
                   a.mnuTsOK1.PerformClick()
                   Assert.Equal({"885", "800"}, a.L.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                   ' Choice 1 lists block names with their counts, sorted by name: one Fenster and
                   ' two Tür.
                   a.Wahl.SelectedIndex = 1
                   a.mnuTsOK1.PerformClick()
                   Assert.Equal({"Fenster", "1", "Tür", "2"}, a.L.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) {r.Cells(0).Value, r.Cells(1).Value}))
                   a.Wahl.SelectedIndex = 0
                   Bearbeitet(0, 0)
                   a.mnuTsOK2.PerformClick()
                   ' After OK2, the list, its grid and its tool strip must all still be enabled.
                   Assert.True(a.Visible And a.L.Enabled And a.mnuTS.Enabled)
                   a.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub WithNoCadTheButtonsAreOffAndACadJobOpensTheSettings()
        Starten(2)
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub()
                   Ui.Main.CAD_KCAD_W.Checked = True
                   Assert.False(Ui.Main.CAD_Start.Enabled)
                   Assert.False(Ui.Main.CAD_Menü.Enabled)
                   ' TabIndex is reset to 0 first, so the 1 read afterwards can only come from the
                   ' measuring job.
                   Reg.Schreiben("Einstellungen", "TabIndex", 0)
                   Klick(Ui.Main.LG_Messen)
                   Assert.Equal(1, CInt(Reg.Lesen("Einstellungen", "TabIndex")))
               End Sub)
        ' Without a CAD, the message is Sp.CAD(2), an empty line, then Sp.CAD(8).
        Assert.Equal(Sp.CAD(2) & vbCrLf & vbCrLf & Sp.CAD(8), box.Text)
    End Sub

    <Theory, InlineData(1S), InlineData(2S)>
    Public Sub ACadThatDoesNotRunIsNamedWithItsVersion(ByVal Nr As Short)
        ' The CAD is started and then ended, so the program finds no running instance of the
        ' chosen CAD.
        Starten(Nr).Beenden()
        Bibliothek()
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Ui.Main.mnuTsOK.PerformClick())
        ' The **** in Sp.CAD(4 + Nr) is filled with the CAD's version: 2016 for AutoCAD and V16
        ' for BricsCAD.
        Assert.Equal(Sp.CAD(4 + Nr).Replace("****", If(Nr = 1, "2016", "V16")), box.Text)
    End Sub

    <Fact>
    Public Sub ASymbolWithOnlyAnAskEndsInTheDemoMessage()
        Starten(2)
        Dim seite = Bibliothek()
        ' Renaming the DWG leaves slot 0 with only an .ASK file.
        IO.File.Move(seite & "00000.DWG", seite & "00000.ASK")
        Dim box = Ui.Answer(MsgBoxResult.Ok)
        Ui.Run(Sub() Ui.Main.mnuTsOK.PerformClick())
        Assert.Equal(Sp.Fe(6), box.Text)
        ' The job shows Sp.Fe(6) and creates no DWG from the ASK. ATTREQ and the AskBuSAlt UCS
        ' still end as after a normal insert.
        Assert.False(IO.File.Exists(seite & "00000.DWG"))
        Assert.DoesNotContain("_insert", Zeichnung.LogText())
        Assert.Equal(1S, Zeichnung.Variablen("ATTREQ"))
        Assert.Equal("AskBuSAlt", Zeichnung.AktivesBKS.Name)
    End Sub

    <Fact>
    Public Sub ACancelledMeasureShowsTheWindowAgainAndKeepsTheValue()
        Starten(1)
        Ui.Run(Sub()
                   ' No points are queued, so the measurement gets no points and counts as
                   ' cancelled. The earlier value 7 must survive it.
                   Ui.Main.LG_Wert.Value = 7
                   Klick(Ui.Main.LG_Messen)
                   Assert.True(Ui.Main.Visible)
                   Assert.Equal(7D, Ui.Main.LG_Wert.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub AttributeListWithoutBlockReferencesShowsItsHint()
        Starten(2)
        Zeichnung.ElementEinfügen("AcDbCircle")
        Dim a = AttListeÖffnen()
        Ui.Run(Sub()
                   ' With only a circle in the drawing there is no row, so the grid is hidden and
                   ' Sp.AT(9) is shown instead.
                   Assert.False(a.L.Visible)
                   Assert.Equal(Sp.AT(9), a.Hinweis.Text)
                   a.Close()
               End Sub)
    End Sub

End Class
