''' <summary>
''' The main window's folder list, page list, slide grid and window placement, driven as a user
''' does through the running program.
''' </summary>
Public Class MainTests

    ''' <summary>
    ''' A library folder basis\name\ with page "S" of 2 × 2 slots; slot 0 holds .WMF and .DWG.
    ''' Returns the folder path (ending with "\").
    ''' </summary>
    Private Shared Function Ordner(ByVal basis As String, ByVal name As String) As String
        ' Files are named AskPbl_, then the page name and "_", then the slot's five-digit number.
        ' The page file has no number, so slot 0's picture is AskPbl_S_00000.WMF.
        Dim pfad As String = basis & name & "\"
        IO.Directory.CreateDirectory(pfad)
        ' Seven lines: the name, a timestamp, three "False" options, then 2 and 2 for the 2 × 2
        ' layout. Later option and layout changes are read back from fixed indexes of this file.
        IO.File.WriteAllLines(pfad & "AskPbl_S_.TXT", {"S", Date.Now.ToString, "False", "False", "False", "2", "2"})
        IO.File.Copy(Reg.Lesen("Pfad", "App") & "Error.wmf", pfad & "AskPbl_S_00000.WMF")
        IO.File.WriteAllText(pfad & "AskPbl_S_00000.DWG", "")
        Return pfad
    End Function

    ''' <summary>Raises a protected On… method of a control, as the user's mouse does.</summary>
    Private Shared Sub Auslösen(ByVal ziel As Object, ByVal methode As String, ByVal e As EventArgs)
        ' Reflection looks up the non-public instance method by name on the runtime type and
        ' invokes it with e, so the control's handlers run as they would on real input. A
        ' misspelled name makes GetMethod return Nothing, and Invoke then throws.
        ziel.GetType().GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ziel, {e})
    End Sub

    ''' <summary>A left click on a cell (row -1: the column header) of a grid.</summary>
    Private Shared Sub Klicken(ByVal liste As DataGridView, ByVal spalte As String, ByVal zeile As Integer)
        ' Row -1 gives the header cell's rectangle. The point 5 pixels in from the cell's top-left
        ' corner lands inside the cell. With cutOverflow False, the full cell rectangle is used.
        Dim zelle As Rectangle = liste.GetCellDisplayRectangle(liste.Columns(spalte).Index, zeile, False)
        Dim maus As New MouseEventArgs(MouseButtons.Left, 1, zelle.X + 5, zelle.Y + 5, 0)
        ' The events are raised in the order a real click produces them: down, up, then click.
        For Each methode As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            Auslösen(liste, methode, maus)
        Next
    End Sub

    Private Shared Function Namen(ByVal m As BuS) As String()
        ' The SVL_Bezeichnung value of every row is read in display order, so comparisons check
        ' both the names and their order.
        Return m.SVL.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("SVL_Bezeichnung").Value)).ToArray()
    End Function

    <Fact>
    Public Sub FolderListAddsSelectsRefusesSortsAndRemovesFolders()
        Ui.Start()
        Dim basis As String = Ui.NewFolder()
        Dim teile As String = Ordner(basis, "Teile")
        Dim normen As String = Ordner(basis, "Normen")
        ' Renaming its page file gives the Normen folder the page "N" instead of "S", so the two
        ' folders can be told apart by their first page.
        IO.File.Move(normen & "AskPbl_S_.TXT", normen & "AskPbl_N_.TXT")
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.mnuTsErw.PerformClick()
                   m.mnuTsDemo.PerformClick()
                   Dim box = Ui.Answer(MsgBoxResult.Yes)
                   ' After the expanded view, the demo item and a Yes here, the folder list has no
                   ' rows, so only folders added below are listed.
                   m.mnuSVLNurAktuelle.PerformClick()
                   Assert.Empty(Namen(m))

                   ' Adding a folder selects it, so the page list shows its "N" page.
                   m.SeitenVerzeichnisHinzu(normen.TrimEnd("\"c))
                   Assert.Equal("N", m.SNL.Rows(0).Cells("SNL_SP1").Value)
                   ' Mono's folder dialog gives "/" paths; the name is still the last segment.
                   m.SeitenVerzeichnisHinzu(teile.TrimEnd("\"c).Replace("\", "/"))
                   ' Both folders are named by their last path segment. Teile, added last, is
                   ' selected with page "S" and slot 0's picture loaded.
                   Assert.Equal({"Normen", "Teile"}, Namen(m))
                   Assert.Equal("S", m.SNL.Rows(0).Cells("SNL_SP1").Value)
                   Assert.NotNull(m.PB1.Image)
                   ' Adding Normen again creates no second row; it only selects the existing row
                   ' and shows that folder's "N" page.
                   m.SeitenVerzeichnisHinzu(normen.TrimEnd("\"c))
                   Assert.Equal({"Normen", "Teile"}, Namen(m))
                   Assert.Equal("Normen", m.SVL.SelectedRows(0).Cells("SVL_Bezeichnung").Value)
                   Assert.Equal("N", m.SNL.Rows(0).Cells("SNL_SP1").Value)

                   box = Ui.Answer(MsgBoxResult.Ok)
                   ' With Ok answered, mnuSVLhinzu shows Sp.Lv(5) and the list still has two rows.
                   m.mnuSVLhinzu.PerformClick()
                   Assert.Equal(Sp.Lv(5), box.Text)
                   Assert.Equal(2, m.SVL.Rows.Count)

                   m.mnuSVLpfad.PerformClick()
                   Assert.True(m.SVL.Columns("SVL_Pfad").Visible)

                   ' If the first header click leaves Normen first, a second click reverses the
                   ' order, so either way the list ends as Teile, Normen.
                   Klicken(m.SVL, "SVL_Bezeichnung", -1)
                   If Namen(m)(0) = "Normen" Then Klicken(m.SVL, "SVL_Bezeichnung", -1)
                   Assert.Equal({"Teile", "Normen"}, Namen(m))
               End Sub)
        ' After the restart, the sort order and the visible path column are both restored.
        Ui.Restart()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Assert.Equal({"Teile", "Normen"}, Namen(m))
                   Assert.True(m.SVL.Columns("SVL_Pfad").Visible)

                   ' Clicking row 1 (Normen) selects it and shows its page "N".
                   Klicken(m.SVL, "SVL_Bezeichnung", 1)
                   Assert.Equal("N", m.SNL.Rows(0).Cells("SNL_SP1").Value)
                   Dim box = Ui.Answer(MsgBoxResult.Yes)
                   ' The prompt names the folder in parentheses; Yes removes only that row.
                   m.mnuSVLlöschen.PerformClick()
                   Assert.Contains("(Normen)", box.Text)
                   Assert.Equal({"Teile"}, Namen(m))

                   ' A folder gone from disk: one prompt per click; No keeps it, Yes removes it.
                   IO.Directory.Delete(teile, True)
                   ' Adding Normen again makes two rows. Teile comes first, and its directory has
                   ' just been deleted.
                   m.SeitenVerzeichnisHinzu(normen.TrimEnd("\"c))
                   box = Ui.Answer(MsgBoxResult.No, 1)
                   Klicken(m.SVL, "SVL_Bezeichnung", 0)
                   Ui.Pump(1)
                   Assert.Equal(1, box.Count)
                   Assert.Equal({"Teile", "Normen"}, Namen(m))
                   ' Selecting Normen in between makes the next click on Teile a change of
                   ' selection again, so that click can prompt once more.
                   Klicken(m.SVL, "SVL_Bezeichnung", 1)
                   box = Ui.Answer(MsgBoxResult.Yes, 1)
                   Klicken(m.SVL, "SVL_Bezeichnung", 0)
                   Ui.Pump(1)
                   Assert.Equal(1, box.Count)
                   Assert.Equal({"Normen"}, Namen(m))
                   ' Once Teile is removed, the selection falls to Normen and its "N" page is
                   ' shown.
                   Assert.Equal("N", m.SNL.Rows(0).Cells("SNL_SP1").Value)

                   box = Ui.Answer(MsgBoxResult.Yes)
                   ' With Yes answered, the standard list replaces every row with exactly "-
                   ' Registriert" and "- DEMO".
                   m.mnuSVLStandard.PerformClick()
                   Assert.Equal({"- Registriert", "- DEMO"}, Namen(m))
               End Sub)
    End Sub

    <Fact>
    Public Sub PageListCreatesRenamesSetsOptionsAndDeletesPages()
        Ui.Start()
        Dim pfad As String = Ordner(Ui.NewFolder(), "Seiten")
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.SeitenVerzeichnisHinzu(pfad.TrimEnd("\"c))
                   ' The created page gets the name Sp.Ln(15) & "0" and its own page file. It is
                   ' listed after "S".
                   m.mnuListeNeueSeiteErstellen.PerformClick()
                   Dim neu As String = Sp.Ln(15) & "0"
                   Assert.True(IO.File.Exists(pfad & "AskPbl_" & neu & "_.TXT"))
                   Assert.Equal({"S", neu}, m.SNL.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("SNL_SP1").Value)).ToArray())
                   ' Clicking a page makes it the folder's selected page.
                   Klicken(m.SNL, "SNL_SP1", 0)
                   Klicken(m.SNL, "SNL_SP1", 1)
                   Assert.Equal(neu, m.SVL.SelectedRows(0).Cells("SVL_SNgewählt").Value)
                   Dim box = Ui.Answer(MsgBoxResult.Ok)
                   ' A second create, with Ok answered, shows Sp.Ln(26) and adds no page, so the
                   ' count stays at two.
                   m.mnuListeNeueSeiteErstellen.PerformClick()
                   Assert.Equal(Sp.Ln(26), box.Text)
                   Assert.Equal(2, m.SNL.Rows.Count)

                   ' Rename "S": not allowed characters become spaces, every file follows.
                   m.SNL.CurrentCell = m.SNL.Rows(0).Cells("SNL_SP1")
                   m.mnuListeUmbenennen.PerformClick()
                   ' Setting the editing control's text and calling EndEdit commits the edit as a
                   ' user would. ":" becomes a space, so "A:b" becomes "A b". The page file and
                   ' both slot files are renamed, and the list is sorted by name for comparison.
                   m.SNL.EditingControl.Text = "A:b"
                   m.SNL.EndEdit()
                   Assert.Equal("A b", m.SNL.Rows(0).Cells("SNL_SP1").Value)
                   Assert.Equal({"AskPbl_A b_.TXT", "AskPbl_A b_00000.DWG", "AskPbl_A b_00000.WMF", "AskPbl_" & neu & "_.TXT"},
                                IO.Directory.GetFiles(pfad).Select(Function(d) IO.Path.GetFileName(d)).OrderBy(Function(d) d).ToArray())
                   ' An emptied name keeps the old one, files included.
                   m.SNL.CurrentCell = m.SNL.Rows(0).Cells("SNL_SP1")
                   m.mnuListeUmbenennen.PerformClick()
                   m.SNL.EditingControl.Text = ""
                   m.SNL.EndEdit()
                   Assert.Equal("A b", m.SNL.Rows(0).Cells("SNL_SP1").Value)
                   Assert.True(IO.File.Exists(pfad & "AskPbl_A b_00000.WMF"))
                   ' A name already used, in any case, is refused.
                   m.SNL.CurrentCell = m.SNL.Rows(1).Cells("SNL_SP1")
                   m.mnuListeUmbenennen.PerformClick()
                   m.SNL.EditingControl.Text = "a B"
                   ' The refusal prompt appears during the commit, so its answer is set before
                   ' EndEdit. The row keeps its old name.
                   box = Ui.Answer(MsgBoxResult.Ok)
                   m.SNL.EndEdit()
                   Assert.Equal(Sp.Ln(14), box.Text)
                   Assert.Equal(neu, m.SNL.Rows(1).Cells("SNL_SP1").Value)
                   ' A page may change the case of its own name.
                   m.SNL.CurrentCell = m.SNL.Rows(0).Cells("SNL_SP1")
                   m.mnuListeUmbenennen.PerformClick()
                   m.SNL.EditingControl.Text = "A B"
                   m.SNL.EndEdit()
                   ' Here only the case differs from "A b", so the page's own name does not count
                   ' as a duplicate, and the files take the new case.
                   Assert.Contains("AskPbl_A B_00000.WMF", IO.Directory.GetFiles(pfad).Select(Function(d) IO.Path.GetFileName(d)))

                   ' Options: a click and the context menu toggle them, the page file follows.
                   m.mnuAlleSpaltenEin.PerformClick()
                   Assert.True(m.SNL.Columns("SNL_SP2").Visible)
                   Dim zeile As Integer = 0
                   Dim datei As String = pfad & "AskPbl_A B_.TXT"
                   ' A click on row 0's SNL_SP2 cell flips the first option, which is stored in
                   ' the page file at index 2 as "True".
                   Auslösen(m.SNL, "OnCellClick", New DataGridViewCellEventArgs(m.SNL.Columns("SNL_SP2").Index, zeile))
                   Assert.Equal("True", IO.File.ReadAllLines(datei)(2))
                   m.SNL.CurrentCell = m.SNL.Rows(zeile).Cells("SNL_SP1")
                   ' The context menu is opened before its items are clicked. OpE sets index 2
                   ' back to "False" and OpX sets index 9 to "True", so the file now has at least
                   ' ten lines.
                   m.mnuSNL.Show(m.SNL, 5, 5)
                   m.mnuSeiteOpE.PerformClick()
                   m.mnuSeiteOpX.PerformClick()
                   m.mnuSNL.Close()
                   Dim werte As String() = IO.File.ReadAllLines(datei)
                   Assert.Equal({"False", "True"}, {werte(2), werte(9)})

                   ' Columns, rows and rotation from the context menu; the grid follows.
                   m.SNL.CurrentCell = m.SNL.Rows(zeile).Cells("SNL_SP5")
                   ' The current cell's column picks the setting: with SNL_SP5 current, mnuSeite3
                   ' writes "3" at index 5. With SNL_SP8 current, mnuSeite8 writes "315" at index
                   ' 8.
                   m.mnuSNL.Show(m.SNL, 5, 5)
                   m.mnuSeite3.PerformClick()
                   m.mnuSNL.Close()
                   m.SNL.CurrentCell = m.SNL.Rows(zeile).Cells("SNL_SP8")
                   m.mnuSNL.Show(m.SNL, 5, 5)
                   m.mnuSeite8.PerformClick()
                   m.mnuSNL.Close()
                   werte = IO.File.ReadAllLines(datei)
                   Assert.Equal({"3", "315"}, {werte(5), werte(8)})
                   ' With three columns, the slide grid's third column gets 12.5, where a
                   ' two-column page leaves it at 0.
                   Assert.Equal(12.5!, m.SLD.ColumnStyles(2).Width)

                   m.mnuAlleSpaltenEin.PerformClick()
                   Assert.False(m.SNL.Columns("SNL_SP2").Visible)

                   m.SNL.CurrentCell = m.SNL.Rows(zeile).Cells("SNL_SP1")
                   ' No keeps the page, and settings are stored as before.
                   Ui.Answer(MsgBoxResult.No)
                   m.mnuListeSeiteLöschen.PerformClick()
                   ' Declining the delete keeps the page, and a change to regOrtW is written
                   ' straight to REG/Ort.
                   m.regOrtW.Text = "Ulm"
                   Assert.Equal("Ulm", Reg.AskLesen("REG", "Ort"))
                   box = Ui.Answer(MsgBoxResult.Yes)
                   m.mnuListeSeiteLöschen.PerformClick()
                   ' The prompt is Sp.Ln(16), two line breaks, a tab and the page name in
                   ' parentheses. Yes removes the page file and its slot files, leaving only the
                   ' new page's .TXT.
                   Assert.Equal(Sp.Ln(16) & vbCrLf & vbCrLf & vbTab & "(A B)", box.Text)
                   Assert.Equal({"AskPbl_" & neu & "_.TXT"}, IO.Directory.GetFiles(pfad).Select(Function(d) IO.Path.GetFileName(d)).ToArray())
                   Assert.Equal(1, m.SNL.Rows.Count)

                   ' A folder gone from disk gets no new page, and settings are still stored.
                   IO.Directory.Delete(pfad, True)
                   m.mnuListeNeueSeiteErstellen.PerformClick()
                   m.regOrtW.Text = "Bonn"
                   Assert.Equal("Bonn", Reg.AskLesen("REG", "Ort"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SlideGridShowsMarksHintsOffersAndMovesSlots()
        Ui.Start()
        Dim pfad As String = Ordner(Ui.NewFolder(), "Dias")
        ' Slot 0 gets info text. Slot 1 gets a picture only. Slot 2 gets only an .ASK file.
        Dim stamm As String = pfad & "AskPbl_S_"
        IO.File.WriteAllText(stamm & "00000.INFO", "Winkel|W-1|20")
        IO.File.Copy(stamm & "00000.WMF", stamm & "00001.WMF")
        IO.File.WriteAllText(stamm & "00002.ASK", "")
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.SeitenVerzeichnisHinzu(pfad.TrimEnd("\"c))
                   ' The colours from the HFB and HFF settings are expected as the backgrounds of
                   ' filled and empty boxes.
                   Dim belegt As Color = Color.FromArgb(CInt(Reg.Lesen("Einstellungen", "HFB")))
                   Dim frei As Color = Color.FromArgb(CInt(Reg.Lesen("Einstellungen", "HFF")))
                   ' A 2 × 2 page gives 12.5 to the first two columns and rows and 0 to the third,
                   ' so the unused track takes no space.
                   Assert.Equal({12.5!, 12.5!, 0!}, {m.SLD.ColumnStyles(0).Width, m.SLD.ColumnStyles(1).Width, m.SLD.ColumnStyles(2).Width})
                   Assert.Equal({12.5!, 12.5!, 0!}, {m.SLD.RowStyles(0).Height, m.SLD.RowStyles(1).Height, m.SLD.RowStyles(2).Height})
                   ' PB1, PB2, PB9 and PB10 hold slots 0 to 3. Slot 2 shows an image with only its
                   ' .ASK file present, while slot 3 has no image and the free colour.
                   Assert.Equal(stamm & "00002", m.PB9.Tag)
                   Assert.NotNull(m.PB1.Image)
                   Assert.Equal(belegt.ToArgb, m.PB1.BackColor.ToArgb)
                   Assert.NotNull(m.PB2.Image)
                   Assert.NotNull(m.PB9.Image)
                   Assert.Null(m.PB10.Image)
                   Assert.Equal(frei.ToArgb, m.PB10.BackColor.ToArgb)
                   Assert.All(m.SLD.Controls.OfType(Of PictureBox), Sub(p) Assert.True(p.AllowDrop))

                   ' A click selects PB10 and widens its margin to 5 while the others stay at 1.
                   ' On an empty slot, the menu offers only create.
                   Auslösen(m.PB10, "OnClick", EventArgs.Empty)
                   Assert.Same(m.PB10, m.DiaSelectObj)
                   Assert.Equal(5, m.PB10.Margin.All)
                   Assert.Equal(1, m.PB1.Margin.All)
                   m.mnuDia.Show(m, 5, 5)
                   Assert.Equal({True, False, False}, {m.mnuDiaErstellen.Available, m.mnuDiaEinfügen.Available, m.mnuDiaLöschen.Available})
                   m.mnuDia.Close()

                   ' Hovering over PB1 shows the first "|" field of its .INFO file. The hint is
                   ' hidden again after the pump.
                   Auslösen(m.PB1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
                   Assert.True(m.SLD_InfoText.Visible)
                   Assert.Equal("Winkel", m.SLD_InfoText.Text)
                   Ui.Pump(4)
                   Assert.False(m.SLD_InfoText.Visible)

                   ' With picture moving on, a filled slot dropped onto an empty one takes its files.
                   m.DIA_BilderVerschieben.Checked = True
                   ' DiaMoveObj is set directly as the drag source. The drop moves slot 0's
                   ' picture, .DWG and .INFO to stem 00003, which is PB10's slot.
                   m.DiaMoveObj = m.PB1
                   Auslösen(m.PB10, "OnDragDrop", New DragEventArgs(Nothing, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
                   Assert.Null(m.PB1.Image)
                   Assert.NotNull(m.PB10.Image)
                   Assert.True(IO.File.Exists(stamm & "00003.DWG"))
                   Assert.Equal("Winkel|W-1|20", IO.File.ReadAllText(stamm & "00003.INFO"))
                   Assert.False(IO.File.Exists(stamm & "00000.WMF"))

                   ' A click on a slot, then a right-click: the slot's menu opens.
                   Auslösen(m.PB10, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                   Auslösen(m.PB10, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
                   Assert.True(m.mnuDia.Visible)
                   Assert.Equal({False, True, True}, {m.mnuDiaErstellen.Available, m.mnuDiaEinfügen.Available, m.mnuDiaLöschen.Available})
                   m.mnuDia.Close()
                   Dim box = Ui.Answer(MsgBoxResult.Yes)
                   ' Yes removes every AskPbl_S_00003.* file and clears PB10's image.
                   m.mnuDiaLöschen.PerformClick()
                   Assert.Equal(Sp.Dia(4), box.Text)
                   Assert.Empty(IO.Directory.GetFiles(pfad, "AskPbl_S_00003.*"))
                   Assert.Null(m.PB10.Image)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowPlacementIsRestoredAndSnapsToTheScreenEdge()
        Ui.Start()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.mnuTsErw.PerformClick()
                   m.mnuTsDemo.PerformClick()
                   ' The bounds and both splitter distances set here must come back unchanged
                   ' after the restart.
                   m.Bounds = New Rectangle(150, 120, 900, 600)
                   CType(m.Controls("SC1"), SplitContainer).SplitterDistance = 500
                   m.SC2.SplitterDistance = 150
               End Sub)
        Ui.Restart()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Assert.Equal(New Rectangle(150, 120, 900, 600), m.Bounds)
                   Assert.Equal({500, 150}, {CType(m.Controls("SC1"), SplitContainer).SplitterDistance, m.SC2.SplitterDistance})
                   ' A position near the top-left corner, such as (7, 9), snaps to (0, 0).
                   m.Location = New Point(7, 9)
                   Assert.Equal(New Point(0, 0), m.Location)
                   ' This value is the Top at which the window's bottom meets the bottom of the
                   ' first screen's working area. A gap of 8 pixels snaps to it and a gap of 20
                   ' does not.
                   Dim unten As Integer = Screen.AllScreens(0).WorkingArea.Height - m.Height
                   m.Top = unten - 8
                   Assert.Equal(unten, m.Top)
                   m.Top = unten - 20
                   Assert.Equal(unten - 20, m.Top)
               End Sub)
    End Sub
End Class
