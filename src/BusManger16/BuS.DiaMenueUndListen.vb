' Handles the context menus and grid events for three linked views: a directory list (SVL), the
' page list of the selected directory (SNL), and the selected slide picture (DiaSelectObj). When
' the directory or page selection changes, the views are refreshed in a fixed chain: VN_ListeAK
' first, then SN_ListeAK only if that returned True, then DIA_ListeAk only if that also returned
' True. The shared flag aktuall gates both selection handlers, so code that changes rows or files
' itself clears the flag first and sets it back afterwards. Page settings and page renames are
' written straight to files in the directory named by the selected SVL row's SVL_Pfad cell. Sort
' orders, list contents and display switches are kept through Reg.Schreiben and Reg.Lesen.
Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------------- Timer zum löschen der Infotexte
    Private Sub TimerTooltipDia_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTooltipDia.Tick
        ' Stopping the timer inside its own tick makes it fire once per Start, so the info text is
        ' hidden once and is not hidden again on later intervals.
        TimerTooltipDia.Stop()
        SLD_InfoText.Visible = False
    End Sub '--------------------------------------------------------------- Timerende

    '----------------------------------------------------------------- Kontextmenü für die Diasicht
    Private Sub mnuDia_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuDia.Opening
        ' The menu depends only on whether the selected slide holds a picture. Without one, create
        ' is the only entry shown. With one, insert, open, zoom, delete and the separator mnuDiaS0
        ' are shown, and create is hidden.
        If DiaSelectObj.Image Is Nothing Then '------------------------------------------- kein Bild vorhanden
            mnuDiaEinfügen.Visible = False
            mnuDiaÖffnen.Visible = False
            mnuDiaZoom.Visible = False
            mnuDiaLöschen.Visible = False
            mnuDiaErstellen.Visible = True
            mnuDiaS0.Visible = False
        Else '---------------------------------------------------------------------------------------- Bild vorhanden
            mnuDiaEinfügen.Visible = True
            mnuDiaÖffnen.Visible = True
            mnuDiaZoom.Visible = True
            mnuDiaLöschen.Visible = True
            mnuDiaErstellen.Visible = False
            mnuDiaS0.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Both the menu entry and the toolbar button mnuTsOK run this handler, so both insert into the
    ''' same selected slide object. SNL_SelectionChanged enables or disables mnuTsOK.
    ''' </summary>
    Private Sub mnuDiaEinfügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiaEinfügen.Click, mnuTsOK.Click
        DiaEinfügen(DiaSelectObj)
    End Sub

    Private Sub mnuÖffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiaÖffnen.Click
        DiaÖffnen(DiaSelectObj)
    End Sub

    Private Sub mnuDiaZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiaZoom.Click
        ZoomWmf.Show()
        ' Tag holds the slide path without its extension, and ".WMF" is added here. The picture is
        ' read from memory, so the file is not held open while it is shown.
        ZoomWmf.Bild.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes((DiaSelectObj.Tag & ".WMF").Replace("\", "/"))))
        ' The stored setting is passed to Color.FromArgb, so it is read back as a packed ARGB
        ' integer.
        ZoomWmf.Bild.BackColor = Color.FromArgb(Reg.Lesen("Einstellungen", "HFB"))
    End Sub

    Private Sub mnuDiaLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiaLöschen.Click
        DiaLöschen(DiaSelectObj)
    End Sub

    Private Sub mnuDiaErstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDiaErstellen.Click
        ' Only the slide list is rebuilt after creating the slide, not the directory or page
        ' lists, because neither of those changes here.
        DiaAnlegen(DiaSelectObj)
        DIA_ListeAk()
    End Sub

    Private Sub Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmuDiaHilfe.Click
        ' Opens the help page for the slide view. The directory list uses its own page in
        ' mnuSVLhilfe_Click.
        BsFu.HilfeDateiStart("bildliste.html")
    End Sub

    '----------------------------------------------------------------------- Kontextmenü nur aktiv bei der Anzeige in New VerzeichnissListe
    Private Sub SVL_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SVL.ColumnHeaderMouseClick
        ' The sort order is stored as the enum name ("Ascending", "Descending" or "None") under
        ' the form's Key. The toolbar dropdown is then rebuilt so that it follows the grid's new
        ' order.
        Reg.Schreiben(Key, "SVL_Sort", SVL.SortOrder.ToString)
        VN_mnuTsSVL_DropdownAK()
    End Sub

    '----------------------------------------------------------------- prüft ob das Verzeichnis vorhanden ist und löscht ein nicht mehr existierendes Verzeichnis 
    Private Sub SVL_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SVL.SelectionChanged
        ' Other handlers set aktuall to False while they change rows themselves, so the selection
        ' changes caused by that work do not trigger a reload here. Mono's grid also reports the
        ' moment a click clears the old selection, with no row selected yet.
        If aktuall = True And SVL.SelectedRows.Count > 0 Then
            Dim PfadNachPlanen As String
            ' The path comes from the first selected row. Directory.Exists also returns False when
            ' the path cannot be reached or read, which is why the message below offers two
            ' causes.
            PfadNachPlanen = SVL.SelectedRows(0).Cells("SVL_Pfad").Value.ToString
            Dim Existiert As Boolean
            Existiert = System.IO.Directory.Exists(PfadNachPlanen)
            If Existiert = True Then '-------------------------------------------------------------- ist Verzeichnis vorhanden 
                InfoTextSichern() '------------------------------------------------- den A-RInfotext sichern - befor das nächste Verz. angewählt wird
                '--------------------------------------------------------- finde den Index der Angeklickten Zeile 
                If SVL.SelectedRows.Count > 0 Then
                    ' The stored value is the row's position in the grid as it is currently
                    ' sorted, not its path.
                    Reg.Schreiben(Key, "VerzeichnisListeIndex", SVL.SelectedRows(0).Index)
                    ' Each list is refreshed only if the previous refresh returned True, so a
                    ' failed directory refresh stops the page and slide refreshes.
                    If VN_ListeAK(False) = True Then '--------------------------------------------------- Listendarstellung aktualisieren
                        If SN_ListeAK() = True Then
                            DIA_ListeAk()
                        End If
                    End If
                End If
            Else '------------------------------------------------------------------------- Verzeichnis nicht vorhanden 
                ' The prompt and the rebuild change the selection themselves, and Mono raises
                ' SelectionChanged several times for one click: the handler stays quiet until the
                ' click is done, so each answer is asked for once and acted on once.
                aktuall = False
                ' The prompt is system-modal and brought to the foreground, so it stays visible
                ' while the selection handler is frozen.
                Dim MbxErg As Microsoft.VisualBasic.MsgBoxResult
                MbxErg = MsgBox("Fehler: Falsches Verzeichnis!" & vbNewLine &
                 vbTab & "1. Das Verzeichnis wurde gelöscht" & vbNewLine &
                 vbTab & "2. Sie haben keinen Zugriffsrechte (Netzwerk)!" & vbNewLine & vbNewLine &
                 "Möchten Sie den Eintrag aus der Liste löschen?",
                 MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Me.Text)
                If MbxErg = MsgBoxResult.Yes Then '----------------------------------------- Löschen
                    ' The missing entry is removed from the grid and VN_EinträgeSichern is called
                    ' before the lists are rebuilt.
                    SVL.Rows.Remove(SVL.SelectedRows(0))
                    VN_EinträgeSichern()
                    If VN_ListeAK(False) = True Then '--------------------------------------------- Listendarstellung aktualisieren
                        If SN_ListeAK() = True Then
                            DIA_ListeAk()
                        End If
                    End If
                Else '--------------------------------------------- Verzeichnis nur prüfen
                    ' Answering No keeps the entry, but the same refresh chain still runs, so the
                    ' views are rebuilt for the current selection either way.
                    If VN_ListeAK(False) = True Then
                        If SN_ListeAK() = True Then
                            DIA_ListeAk()
                        End If
                    End If
                End If
                ' BeginInvoke posts the reset to the form's message queue. aktuall therefore
                ' becomes True only after this handler returns and the selection events already
                ' queued ahead of it have been handled.
                BeginInvoke(Sub() aktuall = True)
            End If '--------------------------------------------------------------------------------------- auf Verzeichnis prüfen Ende
        End If '------------------------------------------------------------ aktuall Ende
    End Sub

    Private Sub StartOnlineBibliothek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartOnlineBibliothek.Click, mnuTsOnlineBil.Click
        ' Opens the online library as a modal dialog. The directory-list menu entry in
        ' mnuSVLoBibi_Click does the same.
        OnlineBibliothek.ShowDialog()
    End Sub

    Private Sub mnuSVL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuSVL.Opening
        ' Delete is offered only when the list has rows. The path-column check mark is cleared and
        ' then set from the stored setting, so it shows the saved value rather than the item's
        ' last clicked state.
        If SVL.Rows.Count > 0 Then
            mnuSVLlöschen.Visible = True
            mnuSVLpfad.Checked = False
            mnuSVLpfad.Checked = Reg.Lesen("Einstellungen", "PfadSpalteEin")
        Else
            mnuSVLlöschen.Visible = False
        End If
    End Sub
    '----------------------------------------------------------------------- Kontextmenü 
    Private Sub mnuSVLoBibi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLoBibi.Click
        OnlineBibliothek.ShowDialog()
    End Sub

    Private Sub mnuSVLhinzu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLhinzu.Click
        Dim SVLhinzu As Boolean = False
        Select Case VersionsNr
            ' The allowed number of list entries depends on VersionsNr: for -1, 0, 11 and 21 at
            ' most 2, for 1 at most 4, and for 2, 12 and 22 no limit. For example, with VersionsNr
            ' 0 and 2 rows, Count >= 2 holds, Sp.Lv(5) is shown and nothing is added. With 1 row
            ' the folder dialog opens. Any other VersionsNr leaves SVLhinzu False, so nothing is
            ' added and no message appears.
            Case -1, 0, 11, 21 '----------------------------------------------- Version kostenlos (SVL max. 2 Eintäge erlaubt)  
                If SVL.Rows.Count >= 2 Then
                    MsgBox(Sp.Lv(5), Microsoft.VisualBasic.MsgBoxStyle.OkOnly + Microsoft.VisualBasic.MsgBoxStyle.Information, Sp.BuS(0))
                    SVLhinzu = False
                Else
                    SVLhinzu = True
                End If
            Case 1 '-------------------------------------------------------- Version normal (SVL max. 4 Eintäge erlaubt)  
                If SVL.Rows.Count >= 4 Then
                    MsgBox(Sp.Lv(6), Microsoft.VisualBasic.MsgBoxStyle.OkOnly + Microsoft.VisualBasic.MsgBoxStyle.Information, Sp.BuS(0))
                    SVLhinzu = False
                Else
                    SVLhinzu = True
                End If
            Case 2, 12, 22 '------------------------------------------------------ Version Profi  (SVL nicht limitiert) 
                SVLhinzu = True
        End Select

        If SVLhinzu = True Then
            Try
                ' aktuall stays False while the dialog is open and the entry is added, so row
                ' changes made by SeitenVerzeichnisHinzu do not run the reload in
                ' SVL_SelectionChanged. Both the normal path and the Catch set it back.
                aktuall = False
                Dim VerzeichnisAuswahl As New FolderBrowserDialog
                ' The dialog opens at the folder stored under SVLhinzuPfad.
                VerzeichnisAuswahl.SelectedPath = Reg.Lesen(Key, "SVLhinzuPfad")
                VerzeichnisAuswahl.Description = Sp.BuS(0) & " - " & Sp.Lv(7)
                ' Any result other than Cancel counts as a choice.
                If VerzeichnisAuswahl.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                    SeitenVerzeichnisHinzu(VerzeichnisAuswahl.SelectedPath)
                End If
                aktuall = True
            Catch ex As Exception
                ' Err.Description holds the message of the exception just caught.
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
                aktuall = True
            End Try
        End If
    End Sub

    Private Sub mnuSVLlöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLlöschen.Click
        Try
            Dim VerzeichnisInhalt As String
            ' If no row is selected, SelectedRows(0) throws and the empty Catch ends the method
            ' with no message.
            VerzeichnisInhalt = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Bezeichnung").Value.ToString
            If MsgBox(Sp.Lv(4) & vbNewLine & vbNewLine & vbTab & "(" & VerzeichnisInhalt & ")",
             MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0)) = MsgBoxResult.Yes Then
                Dim Zeile As DataGridViewRow
                Zeile = SVL.SelectedRows(0)
                ' aktuall is off only while the row is removed, so the selection shift caused by
                ' Remove does not run the reload or the missing-directory prompt. The refresh
                ' chain below then runs once, followed by the toolbar dropdown update.
                aktuall = False
                SVL.Rows.Remove(Zeile)
                SVL.Refresh()
                aktuall = True
                If VN_ListeAK(False) = True Then
                    If SN_ListeAK() = True Then
                        DIA_ListeAk()
                        VN_mnuTsSVL_DropdownAK()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub mnuSVLöffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLöffnen.Click
        Try
            ' The folder opened is the one stored under "Pfad"/"Block", not the selected row's
            ' path.
            Dim Verzeichnis As String = Reg.Lesen("Pfad", "Block")
            Dim SysPfad0 As New System.IO.DirectoryInfo(Environment.SystemDirectory)
            ' explorer.exe is looked up in the parent of the system directory. For example, a
            ' system directory of C:\Windows\System32 gives C:\Windows\explorer.exe. The folder is
            ' quoted so paths with spaces stay one argument.
            Dim SysPfad1 As String = SysPfad0.Parent.FullName
            Shell(SysPfad1 & "\explorer.exe /e,""" & Verzeichnis & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen des Verezeichnisses", MsgBoxStyle.Information + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
        End Try
    End Sub

    Private Sub mnuSVLStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLStandard.Click
        Dim MbxErg As Microsoft.VisualBasic.MsgBoxResult
        MbxErg = MsgBox(Sp.Lv(9) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Me.Text)
        If MbxErg = MsgBoxResult.Yes Then '------------------------------------------ Alle Verzeichnisse löschen
            ' The stored list is replaced by StandardVerzeichnisListe. VN_ListeAK is called with
            ' True here and in mnuSVLNurAktuelle_Click, but with False in the selection and delete
            ' handlers.
            Reg.Schreiben(Key, "VerzeichnisListe", StandardVerzeichnisListe)
            If VN_ListeAK(True) = True Then
                If SN_ListeAK() = True Then
                    DIA_ListeAk()
                End If
            End If
        End If
    End Sub

    Private Sub mnuSVLNurAktuelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLNurAktuelle.Click, mnuTsBereinig.Click
        Dim irow As Short
        Dim pfad As String
        Dim eineNZliste As String = ""

        Dim MbxErg As Microsoft.VisualBasic.MsgBoxResult
        MbxErg = MsgBox(Sp.Lv(10) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Me.Text)
        If MbxErg = MsgBoxResult.Yes Then '------------------------------------------------ nur aktuelles Verzeichnis löschen
            ' The new stored list is built from rows whose directory still exists. Each row adds
            ' "Bezeichnung|Pfad|SNgewählt" followed by "♪", the same three cells in that order.
            ' For example, rows A (C:\x, page P1) and B (C:\y, page P2) give
            ' "A|C:\x|P1♪B|C:\y|P2♪".
            For irow = 0 To SVL.Rows.Count - 1
                pfad = SVL.Rows(irow).Cells("SVL_Pfad").Value.ToString 'Pfad aus Spalte Pfad holen
                If System.IO.Directory.Exists(pfad) = True Then '-------------------------------------------------- Verzeichnis vorhanden?
                    eineNZliste = eineNZliste & SVL.Rows(irow).Cells("SVL_Bezeichnung").Value.ToString & "|" & pfad & "|" & SVL.Rows(irow).Cells("SVL_SNgewählt").Value.ToString & "♪"
                End If
            Next
            ' Trim removes "♪" from both ends, so the trailing separator disappears. If no
            ' directory exists, an empty string is stored.
            Reg.Schreiben(Key, "VerzeichnisListe", eineNZliste.Trim("♪"))
            If VN_ListeAK(True) = True Then
                If SN_ListeAK() = True Then
                    DIA_ListeAk()
                End If
            End If
        End If
    End Sub

    Private Sub mnuSVLpfad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLpfad.Click
        ' The new value is the opposite of the current check mark. It is written to the settings
        ' and copied to LVN_PfadSpalteEin. The menu item's own check is updated from the settings
        ' the next time mnuSVL opens.
        Dim PFSE As Boolean = mnuSVLpfad.Checked
        If PFSE = True Then
            PFSE = False
        Else
            PFSE = True
        End If
        Reg.Schreiben("Einstellungen", "PfadSpalteEin", PFSE)
        LVN_PfadSpalteEin.Checked = PFSE
    End Sub

    Private Sub mnuSVLhilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVLhilfe.Click
        ' Opens the help page for the directory list.
        BsFu.HilfeDateiStart("verzeichnissliste.html")
    End Sub

    '----------------------------------------------------------------------- Kontextmenü nur aktiv bei der Anzeige in New SeitenListe
    Private Sub SNL_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SNL.ColumnHeaderMouseClick
        ' Works like SVL_ColumnHeaderMouseClick, but stores the page list's order under "SNL_Sort"
        ' and rebuilds its own dropdown.
        Reg.Schreiben(Key, "SNL_Sort", SNL.SortOrder.ToString)
        SN_mnuTsSNL_DropdownAK()
    End Sub

    Private Sub SNL_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SNL.CellClick
        ' RowIndex is -1 for a click on the header row, so header clicks change and save nothing.
        Dim R As Short = e.RowIndex
        If R >= 0 Then
            ' SeitenWerte mirrors the page's settings file line by line: index 0 is the page name,
            ' 1 a timestamp, and 2 to 9 the SP2 to SP9 cell values converted to strings. Only
            ' clicks on SP2, SP3, SP4, SP7 or SP9 flip a value. A click on any other cell still
            ' rewrites the file with the current values.
            Dim SeitenWerte(9), GanzerName, SeitenPfad, SeitenName As String
            SeitenWerte(2) = SNL.Rows(R).Cells("SNL_SP2").Value '-------- Schalter SP2 als Boolean
            SeitenWerte(3) = SNL.Rows(R).Cells("SNL_SP3").Value '-------- Schalter SP3 als Boolean
            SeitenWerte(4) = SNL.Rows(R).Cells("SNL_SP4").Value '-------- Schalter SP4 als Boolean
            SeitenWerte(5) = SNL.Rows(R).Cells("SNL_SP5").Value '-------- Schalter SP5 als Boolean
            SeitenWerte(6) = SNL.Rows(R).Cells("SNL_SP6").Value '-------- Schalter SP6 als Boolean
            SeitenWerte(7) = SNL.Rows(R).Cells("SNL_SP7").Value '-------- Schalter SP7 als Boolean
            SeitenWerte(8) = SNL.Rows(R).Cells("SNL_SP8").Value '-------- Schalter SP8 als Boolean
            SeitenWerte(9) = SNL.Rows(R).Cells("SNL_SP9").Value '-------- Schalter SP9 als Boolean  
            SeitenName = SNL.Rows(R).Cells("SNL_SP1").Value.ToString
            ' The file goes into the directory of the row selected in SVL.
            SeitenPfad = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value.ToString
            Dim SpC As String = SNL.Columns(e.ColumnIndex).Name
            Select Case SpC
                Case 0
                Case "SNL_SP2"
                    ' Each toggle flips the string between "True" and "False" and writes it back
                    ' to the cell, so the grid and the file written below hold the same value.
                    If SeitenWerte(2) = True Then '------------------------- Inhalt bearbeitbar
                        SeitenWerte(2) = False
                    Else '---------------------------------------- Inhalt nicht bearbeitbar
                        SeitenWerte(2) = True
                    End If
                    SNL.Rows(R).Cells("SNL_SP2").Value = SeitenWerte(2)
                Case "SNL_SP3"
                    If SeitenWerte(3) = True Then '------------------------  Automatische Zuteilung der Bildhöhe
                        SeitenWerte(3) = False
                    Else '---------------------------------------- Bildgröße wird nicht automatisch zugeteilt
                        SeitenWerte(3) = True
                    End If
                    SNL.Rows(R).Cells("SNL_SP3").Value = SeitenWerte(3)
                Case "SNL_SP4"
                    If SeitenWerte(4) = True Then '------------------------- Anzeige mit Rahmen
                        SeitenWerte(4) = False
                    Else '---------------------------------------- Anzeige ohne Rahmen
                        SeitenWerte(4) = True
                    End If
                    SNL.Rows(R).Cells("SNL_SP4").Value = SeitenWerte(4)
                Case "SNL_SP7"
                    If SeitenWerte(7) = True Then '------------------------- Anzeige als Dia-Bild (anhalten für Soundfunktion)
                        SeitenWerte(7) = False
                    Else '---------------------------------------- Anzeige als normales (ohne stoppen Bild)
                        SeitenWerte(7) = True
                    End If
                    SNL.Rows(R).Cells("SNL_SP7").Value = SeitenWerte(7)
                Case "SNL_SP9"
                    If SeitenWerte(9) = True Then '------------------------- Anzeige mit Prozentwert am Bild
                        SeitenWerte(9) = False
                    Else '---------------------------------------- Anzeige ohne Prozentwert am Bild
                        SeitenWerte(9) = True
                    End If
                    SNL.Rows(R).Cells("SNL_SP9").Value = SeitenWerte(9)
            End Select
            ' LG shows the current SP3 value, including a change made by this click.
            LG.Visible = SeitenWerte(3) '------------------------------------------------------- LG(Leerzeile) bei Autosize zur Info einblenden
            '---------------------------------------------------------------------------------------- Seiteneinstellungen sichern
            GanzerName = SeitenPfad & DateiKennung & SeitenName & "_.TXT"
            ' The file name is the directory, DateiKennung, the page name and "_.TXT". For a page
            ' "Intro", the name therefore ends in "Intro_.TXT". The old file is deleted and the
            ' whole file is written again.
            If System.IO.File.Exists(GanzerName) = True Then
                System.IO.File.Delete(GanzerName)
            End If
            SeitenWerte(0) = SeitenName
            ' The timestamp uses the current culture's date format.
            SeitenWerte(1) = Date.Now.ToString
            System.IO.File.WriteAllLines(GanzerName, SeitenWerte)
        End If
    End Sub

    '----------------------------------------------------------------------- Kontextmenü nur aktiv bei der Anzeige in New SeitenListe
    Private Sub SNL_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SNL.SelectionChanged
        ' Mono's grid reports the moment a click clears the old cell, with no cell selected yet.
        If aktuall = True And SNL.SelectedCells.Count > 0 Then
            ' The info text is saved before the selected page can change, while the old page is
            ' still current.
            InfoTextSichern() '------------------------------------------------ Infotext sichern wenn ein anderer A-R gewählt wird
            Dim ImeName, SUL As String
            ' The page is taken from the row of the first selected cell. Work is done only when
            ' that page differs from the one stored in the selected directory row's SVL_SNgewählt
            ' cell, so clicks within the same row do not rebuild the slides.
            Dim R As Short = SNL.SelectedCells(0).RowIndex
            ImeName = SNL.Rows(R).Cells("SNL_SP1").Value.ToString '--------------- Spalte Seitenname 
            SUL = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_SNgewählt").Value
            If ImeName <> SUL Then '------------------------------------------------- Gewählte Seite wechsel??
                SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_SNgewählt").Value = ImeName
                DIA_ListeAk()
                ' The LG line follows the SP3 switch of the newly chosen page.
                LG.Visible = SNL.Rows(R).Cells("SNL_SP3").Value
                '------------------------------------------------------------ anpassung der rechten Maustaste
                SN_mnuTsSNL_DropdownAK()
                ' After DIA_ListeAk has rebuilt the slide, a slide width of 1 disables mnuTsOK,
                ' the toolbar button that runs DiaEinfügen.
                If DiaSelectObj.Width = 1 Then
                    mnuTsOK.Enabled = False
                Else
                    mnuTsOK.Enabled = True    '------------------------------------------------------- Ohne Bild Seite löschen inaktiv
                End If
            End If
        End If
    End Sub

    Private Sub SNL_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles SNL.CellBeginEdit
        ' The name before editing is kept so that CellEndEdit can tell whether it changed and
        ' which files carry it.
        SeitennamenVor = SNL.Rows(e.RowIndex).Cells("SNL_SP1").Value
    End Sub
    '--------------------------------------------------------------------------------------------(Kantextmenü)
    Private Sub SNL_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SNL.CellEndEdit
        Dim Pfad, OrginalName, TempName, AKTDATEI As String
        Dim i As Short
        ' aktuall stays False for the whole rename, so rewriting cells and files does not trigger
        ' the page selection handler. Both exits set it back and re-enable mnuSNL and SLD.
        aktuall = False '----------------------------------------------------------------------------------nicht ausführen lassen wenn nicht gewollt
        Pfad = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value.ToString
        ' The file list is taken before any rename, so both loops below work on the old names.
        Dim AllDateien() As String = System.IO.Directory.GetFiles(Pfad, "*.*") '------------------------ alle Dateien im AKTUELLEN Verzeichnis
        SeitennamenNach = SNL.Rows(e.RowIndex).Cells("SNL_SP1").Value '--------------------------------- neuer Name
        If SeitennamenVor = SeitennamenNach Then
            '-------------------------------------------------------------------------------------- Name unverändert nichts machen
        Else
            ' An emptied cell ends the edit with Nothing (under Mono with ""), so the old name is
            ' put back, and the rename loop below runs with the old and new names being equal.
            If SeitennamenNach = "" Then
                SNL.Rows(e.RowIndex).Cells("SNL_SP1").Value = SeitennamenVor
                SeitennamenNach = SeitennamenVor
            Else
                ' Path separators, the colon, wildcards, angle brackets and the underscore are
                ' replaced with spaces. The underscore is replaced because file names mark the
                ' page name as "_name_" and are cut at the last underscore below. For example,
                ' "A_B/C" becomes "A B C".
                SeitennamenNach = SeitennamenNach.Replace("\", " ")
                SeitennamenNach = SeitennamenNach.Replace("/", " ")
                SeitennamenNach = SeitennamenNach.Replace(":", " ")
                SeitennamenNach = SeitennamenNach.Replace("*", " ")
                SeitennamenNach = SeitennamenNach.Replace("?", " ")
                SeitennamenNach = SeitennamenNach.Replace("<", " ")
                SeitennamenNach = SeitennamenNach.Replace(">", " ")
                SeitennamenNach = SeitennamenNach.Replace("_", " ")
                SNL.Rows(e.RowIndex).Cells("SNL_SP1").Value = SeitennamenNach
                '---------------------------------------------------------------------------------- Im akt. Verzeichnis nach dem neuen Namen suchen
                For i = 0 To AllDateien.Length - 1
                    ' The duplicate test ignores case, as the rename match below does, and
                    ' matches "_name_" anywhere in the full path. Renaming to "Intro" is refused
                    ' if any file contains "_Intro_" or "_INTRO_", unless the page renamed is
                    ' "INTRO" itself, whose files then only change case.
                    If InStr(AllDateien(i), "_" & SeitennamenNach & "_", CompareMethod.Text) <> 0 And StrComp(SeitennamenNach, SeitennamenVor, CompareMethod.Text) <> 0 Then
                        MsgBox(Sp.Ln(14), MsgBoxStyle.Information + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
                        SNL.Rows(e.RowIndex).Cells("SNL_SP1").Value = SeitennamenVor
                        aktuall = True
                        mnuSNL.Enabled = True
                        SLD.Enabled = True
                        Exit Sub
                    End If
                Next
                ' Once the new name is accepted, it becomes the selected page of the directory
                ' row.
                SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_SNgewählt").Value = SNL.Rows(e.RowIndex).Cells("SNL_SP1").Value
            End If
            '-------------------------------------------------------------------------------------- Datei umbennenen
            '--------------------------------------------------------------------------- Dateinamen bereitstellen
            AKTDATEI = Reg.Lesen("Pfad", "Temp") & "temp.ASK"

            For i = 0 To AllDateien.Length - 1
                ' Like the duplicate test, this match ignores case because both sides are
                ' upper-cased. InStr returns 0 only when the text is not found.
                If InStr(AllDateien(i).ToUpper, "_" & SeitennamenVor.ToUpper & "_", CompareMethod.Binary) <> 0 Then
                    OrginalName = AllDateien(i)
                    ' InStrRev gives the 1-based position of the last underscore, and Substring
                    ' takes a 0-based start, so the "- 1" keeps the underscore. For
                    ' "C:\P\Intro_.WMF", the last "_" is at position 11, Substring(10) is "_.WMF",
                    ' and the new name becomes Pfad, DateiKennung, the new name and "_.WMF".
                    TempName = Pfad & DateiKennung & SeitennamenNach & AllDateien(i).Substring(InStrRev(OrginalName, "_", -1, CompareMethod.Binary) - 1)
                    '----------------------------------------------------------------------- Bild austauschen
                    If IO.File.Exists(OrginalName) = True Then
                        If IO.File.Exists(AKTDATEI) = True Then
                            IO.File.Delete(AKTDATEI)
                        End If
                        ' Going through the temporary file lets the original be deleted before the
                        ' new file is written. This still works when the new name equals the old
                        ' one, or differs only in case, because both then name the same file.
                        IO.File.Copy(OrginalName, AKTDATEI, True)
                        If IO.File.Exists(OrginalName) = True Then
                            IO.File.Delete(OrginalName)
                        End If
                        IO.File.Copy(AKTDATEI, TempName, True)
                        If IO.File.Exists(AKTDATEI) = True Then
                            IO.File.Delete(AKTDATEI)
                        End If
                    End If
                End If
            Next
            ' The slide list is rebuilt so it reads the renamed files.
            DIA_ListeAk()
        End If
        aktuall = True
        mnuSNL.Enabled = True
        SLD.Enabled = True

    End Sub
    '----------------------------------------------------------------------- Kontextmenü nur aktiv bei der Anzeige in New SeitenListe
    Private Sub mnuSNL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuSNL.Opening
        ' Every optional entry is hidden first, and then only the set for the clicked column is
        ' shown, so no entry is left over from the last opening.
        mnuListeNeueSeiteErstellen.Visible = False
        mnuListeUmbenennen.Visible = False
        mnuListeSeiteLöschen.Visible = False
        mnuListeSeiteS1.Visible = False
        mnuListeSeiteÖffnen.Visible = False
        mnuSeite1.Visible = False
        mnuSeite2.Visible = False
        mnuSeite3.Visible = False
        mnuSeite4.Visible = False
        mnuSeite5.Visible = False
        mnuSeite6.Visible = False
        mnuSeite7.Visible = False
        mnuSeite8.Visible = False
        mnuSeiteOpD.Visible = False
        mnuSeiteOpE.Visible = False
        mnuSeiteOpL.Visible = False
        mnuSeiteOpF.Visible = False
        mnuSeiteOpX.Visible = False
        ' The extended-columns check is read from the settings each time the menu opens.
        Me.mnuAlleSpaltenEin.Checked = Reg.Lesen("Einstellungen", "ErweiterteSpaltenEin")
        If SNL.Rows.Count > 0 Then
            ' The column of the first selected cell decides the menu. SP5, SP6 and SP8 show eight
            ' value entries. Any other column shows the page commands and five option checks. An
            ' empty list shows only create and mnuListeSeiteS3. The menu size is set for each
            ' case.
            Dim Spalte As String = SNL.Columns(SNL.SelectedCells(0).ColumnIndex).Name
            '--------------------------------------------------------------------------------------------------- 1 - 8 Drehwerte (1+4 Zeile1)
            If Spalte = "SNL_SP5" Then
                mnuSeite1.Visible = True
                mnuSeite2.Visible = True
                mnuSeite3.Visible = True
                mnuSeite4.Visible = True
                mnuSeite5.Visible = True
                mnuSeite6.Visible = True
                mnuSeite7.Visible = True
                mnuSeite8.Visible = True
                ' Entry 1 gets the Sp.Ln(35) label and entries 2 to 8 share Sp.Ln(36). The SP6
                ' branch follows the same pattern with Sp.Ln(37) and Sp.Ln(38).
                mnuSeite1.Text = "1 " & Sp.Ln(35)
                mnuSeite2.Text = "2 " & Sp.Ln(36)
                mnuSeite3.Text = "3 " & Sp.Ln(36)
                mnuSeite4.Text = "4 " & Sp.Ln(36)
                mnuSeite5.Text = "5 " & Sp.Ln(36)
                mnuSeite6.Text = "6 " & Sp.Ln(36)
                mnuSeite7.Text = "7 " & Sp.Ln(36)
                mnuSeite8.Text = "8 " & Sp.Ln(36)
                mnuSNL.Width = 110
                mnuSNL.Height = 210
                '--------------------------------------------------------------------------------------------------- 1 - 8 SkewX  (1+4 Zeile2) 
            ElseIf Spalte = "SNL_SP6" Then
                mnuSeite1.Visible = True
                mnuSeite2.Visible = True
                mnuSeite3.Visible = True
                mnuSeite4.Visible = True
                mnuSeite5.Visible = True
                mnuSeite6.Visible = True
                mnuSeite7.Visible = True
                mnuSeite8.Visible = True
                mnuSeite1.Text = "1 " & Sp.Ln(37)
                mnuSeite2.Text = "2 " & Sp.Ln(38)
                mnuSeite3.Text = "3 " & Sp.Ln(38)
                mnuSeite4.Text = "4 " & Sp.Ln(38)
                mnuSeite5.Text = "5 " & Sp.Ln(38)
                mnuSeite6.Text = "6 " & Sp.Ln(38)
                mnuSeite7.Text = "7 " & Sp.Ln(38)
                mnuSeite8.Text = "8 " & Sp.Ln(38)
                mnuSNL.Width = 110
                mnuSNL.Height = 210
                '--------------------------------------------------------------------------------------------------- 1 - 8 SkewY  (1+4 Zeile2) 
            ElseIf Spalte = "SNL_SP8" Then
                mnuSeite1.Visible = True
                mnuSeite2.Visible = True
                mnuSeite3.Visible = True
                mnuSeite4.Visible = True
                mnuSeite5.Visible = True
                mnuSeite6.Visible = True
                mnuSeite7.Visible = True
                mnuSeite8.Visible = True
                ' The SP8 entries are labelled from 0 to 315 in steps of 45, each with the
                ' Sp.Ln(39) label.
                mnuSeite1.Text = "0 " & Sp.Ln(39)
                mnuSeite2.Text = "45 " & Sp.Ln(39)
                mnuSeite3.Text = "90 " & Sp.Ln(39)
                mnuSeite4.Text = "135 " & Sp.Ln(39)
                mnuSeite5.Text = "180 " & Sp.Ln(39)
                mnuSeite6.Text = "225 " & Sp.Ln(39)
                mnuSeite7.Text = "270 " & Sp.Ln(39)
                mnuSeite8.Text = "315  " & Sp.Ln(39)
                mnuSNL.Width = 110
                mnuSNL.Height = 210
            Else
                mnuListeUmbenennen.Visible = True
                mnuListeNeueSeiteErstellen.Visible = True
                mnuListeSeiteLöschen.Visible = True
                Dim R As DataGridViewRow = SNL.Rows(SNL.SelectedCells(0).RowIndex)
                mnuSeiteOpD.Visible = True
                ' The checks mirror the row's cells: OpD shows SP7, OpE shows SP2, OpL shows SP3,
                ' OpF shows SP4, and OpX shows SP9.
                mnuSeiteOpD.Checked = R.Cells("SNL_SP7").Value
                mnuSeiteOpE.Visible = True
                mnuSeiteOpE.Checked = R.Cells("SNL_SP2").Value
                mnuSeiteOpL.Visible = True
                mnuSeiteOpL.Checked = R.Cells("SNL_SP3").Value
                mnuSeiteOpF.Visible = True
                mnuSeiteOpF.Checked = R.Cells("SNL_SP4").Value
                mnuSeiteOpX.Visible = True
                mnuSeiteOpX.Checked = R.Cells("SNL_SP9").Value
                mnuSNL.Width = 245
                mnuSNL.Height = 240
            End If
        Else
            ' With no pages, creating a new page is the only command offered, shown with the
            ' separator mnuListeSeiteS3.
            mnuListeNeueSeiteErstellen.Visible = True
            mnuListeSeiteS3.Visible = True
            mnuSNL.Width = 245
            mnuSNL.Height = 85
        End If
    End Sub

End Class
End Namespace
