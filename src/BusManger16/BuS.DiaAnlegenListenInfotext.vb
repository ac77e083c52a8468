' These BuS form methods create a new object's DWG and WMF thumbnail by running a generated Lisp
' routine in a CAD instance. They also load the folder list (SVL) from the registry and the
' save-name list (SNL) from AskPbl text files, and read and write a per-object .INFO text. Further
' methods step through the thumbnails in the SLD grid and switch toolbar and border modes. The
' selected thumbnail's Tag is the base path to which .DWG, .ASK, .INFO and .WMF are appended.
' Several methods save the shared aktuall flag, clear it while changing controls, and restore it
' afterwards. SN_ListeAK reads whichever SVL row VN_ListeAK left selected.
Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form


    'Thumbnail(Wmf) und DWG eines neuen Objektes er
    Sub DiaAnlegen(ByVal obj As PictureBox)


        Dim minPunkt(2) As Double, maxPunkt(2) As Double
        Dim polyliniePunkt(2) As Double, kreisMitte(2) As Double
        ' Files with these four extensions under the currently selected object's base path are
        ' deleted below, while the new files are written under obj's Tag path.
        Dim SelObjPfad As String = DiaSelectObj.Tag.ToString

        Dim Lisp As String
        Dim endungen As Short
        Dim endung() As String = {".DWG", ".ASK", ".INFO", ".WMF"}
        Dim CadIsStarted As Boolean = False
        Dim LispGestartet As Boolean = False

        Dim ZielPfad As String = Reg.Lesen("Pfad", "App").Replace("\", "/")
        ' A double-quote character, concatenated around every string argument in the Lisp code
        ' built below.
        Dim AN As String = Chr(34)

        ' With VersionsNr 0 the CAD is started only if InternetOk succeeds; otherwise a message is
        ' shown and the rest of the method, including the menu refresh, is skipped.
        If VersionsNr = 0 Then
            If InternetOk() Then
                CadIsStarted = True
            Else
                MsgBox(Fe(9), vbInformation + vbSystemModal + vbMsgBoxSetForeground, Sp.BuS(0))
            End If
        Else
            CadIsStarted = True
        End If

        If CadIsStarted Then
            Try
                If CAD.Start(CadNr, True, True) Then
                    CAD.StatusAnzeige(Sp.BuS(3))
                    ' The form is hidden while the user works in the CAD unless mnuTsFix is
                    ' checked; the Catch block makes it visible again.
                    If Not mnuTsFix.Checked Then Me.Visible = False

                    'Vorhandene DWG, Wmf, Ask, Info Löschen
                    For endungen = 0 To 3
                        ' Old files go to the recycle bin; if the user cancels, ThrowException
                        ' sends control to the outer Catch, so no Lisp is run.
                        If IO.File.Exists(SelObjPfad & endung(endungen)) Then _
                            My.Computer.FileSystem.DeleteFile(SelObjPfad & endung(endungen), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
                    Next


                    ' Backslashes become forward slashes because backslash is the escape character
                    ' inside Lisp strings.
                    Dim Pfad = obj.Tag.ToString.Replace("\", "/")
                    Dim PfadDWG As String = Pfad & ".DWG"
                    ' The routine sets an undo mark, selects everything (asA) and the user's picks
                    ' (asW), and asks for a base point. It deletes all unpicked entities, moves
                    ' the picks so the base point lands at 0,0,0, writes them with _wblock to
                    ' PfadDWG, and brings them back with _OOPS.
                    Dim PfadWmf As String = Pfad & ".Wmf"

                    'CAD Lisp Steuerung für DWG erstellung
                    Lisp = "(defun BS_MakeBlock(/ KEY MSG T1 ASA ASW EP I EN)" _
                          & " (command" & AN & "_undo" & AN & AN & "_M" & AN & AN & "DISPSILH" & AN & "1" & AN & "WMFFOREGND" & AN & "1" & AN & "WMFBKGND" & AN & "1)" _
                          & " (command" & AN & "_LIMITS" & AN & AN & "_OF" & AN & ")" _
                          & " (command" & AN & "_shademode" & AN & AN & "_2D" & AN & ")" _
                          & " (setq asA(ssget" & AN & "X" & AN & "))" _
                          & " (setq asW(ssget))" _
                          & " (setq ep(getpoint" & AN & Sp.CAD(34) & AN & "))" _
                          & " (setvar" & AN & "osmode" & AN & "0)" _
                          & " (setq I 0) (while(< I(sslength asW)) " _
                          & " (ssdel(ssname asw I)asA) " _
                          & " (setq I(+ I 1)) )" _
                          & " (setq I 0) (while(< I(sslength asA)) " _
                          & " (setq en(ssname asa I)) " _
                          & " (entdel en) " _
                          & " (setq I(+ I 1)) )" _
                          & " (command" & AN & "_move" & AN & " asW " & AN & AN & " ep (list 0 0 0))" _
                          & " (command" & AN & "_wblock" & AN & " " & AN & PfadDWG & AN & " " & AN & AN & " (list 0 0 0) asW " & AN & AN & ")" _
                          & " (command" & AN & "_OOPS" & AN & ")"

                    'Evt.noch alle Attributedefinitionen löschen

                    If Not CAD_AttinVor.Checked Then
                        ' Attribute definitions are deleted only after the _wblock, so the DWG
                        ' keeps them and only the WMF thumbnail omits them.
                        Lisp &= " (setq I 0) (while(< I(sslength asW)) " _
                              & " (setq en(ssname asw I)) " _
                              & " (if(=" & AN & "ATTDEF" & AN & "(cdr(assoc 0(entget en))))(entdel en)) " _
                              & " (setq I(+ I 1)) )"
                    End If

                    ' Zoom extents, 2D shading and hide are applied so the exported WMF shows the
                    ' whole block with hidden lines removed.
                    Lisp &= " (command" & AN & "_zoom" & AN & AN & "_e" & AN & AN & "_SHADEMODE" & AN & AN & "_2D" & AN & AN & "_hide" & AN & ")"

                    ' The two CAD numbers take different _WMFOUT argument sequences; any other
                    ' CadNr produces no WMF, and InfoTextMnuAnzeigen then leaves the info panel
                    ' disabled.
                    Select Case CadNr
                        Case 1
                            Lisp &= "(COMMAND" & AN & "_WMFOUT" & AN & AN & PfadWmf & AN & AN & "_all" & AN & AN & AN & ") "
                        Case 2
                            Lisp &= "(COMMAND" & AN & "_WMFOUT" & AN & AN & PfadWmf & AN & ") "
                    End Select

                    ' Undoing back to the mark set at the start restores the drawing the user had
                    ' before the routine ran; the final princ keeps the command line free of a
                    ' return value.
                    Lisp &= " (command" & AN & "_undo" & AN & AN & "_b" & AN & ")" _
                          & " (princ))"

                    CAD.BksSichernWsetzen()
                    ' LispGestartet is set only after the launch, so the Catch undoes to the mark
                    ' only when the Lisp has actually been started.
                    CAD.LispCodeStart(Lisp, "(BS_MakeBlock)", False)
                    LispGestartet = True
                    CAD.BksSetzen()

                    DIA_ListeAk()

                    CAD.Prompt(Sp.BuS(5), 0)
                    CAD.StatusAnzeige("")
                    BuSinVordergrund()

                End If
            Catch ex As Exception
                ' Any failure, including a cancelled delete, lands here; the form is shown again
                ' because it may have been hidden above.
                FehlerMeldung(Sp.BuS(0) & " #4")
                Me.Visible = True
                Try
                    CAD.StatusAnzeige("")
                    ' Rolls back to the undo mark in case the Lisp failed partway; before the Lisp
                    ' has run there is no mark of its own to go back to. Errors here are ignored.
                    If LispGestartet Then CAD.CommandSend("_undo _B ", False)
                Catch
                End Try
            End Try

            ' Runs even when CAD.Start returned False, so the menu items always reflect which
            ' .INFO and .WMF files exist now.
            InfoTextMnuAnzeigen()
            If VersionsNr = 0 Then
                HilfeDateiStart("*INFO*")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the folder grid SVL from the registry when asked, then shows or hides the dependent
    ''' lists and refills the dropdown. Returns True only if at least one folder row exists and no
    ''' step threw.
    ''' </summary>
    Private Function VN_ListeAK(ByVal vonRegEinlesn As Boolean) As Boolean

        ' aktuall is restored from this copy on every path, including the Catch.
        Dim aktuallSc As Boolean = aktuall
        aktuall = False
        Dim indexObj, SvlActInd As Short
        Dim liste, itemT As Array
        Dim aktuallRet As Boolean

        Try

            If vonRegEinlesn Then
                SVL.Rows.Clear()
                ' Format: entries separated by "♪", fields by "|" as name|path|selected save name.
                ' "A|C:\x|S1♪B|\\srv\y|S2" gives two rows; an empty registry value splits into one
                ' empty string and loads no rows.
                liste = Reg.Lesen(Key, "VerzeichnisListe").ToString.Split("♪"c)
                itemT = Nothing

                'Einlesen String ausspalten und in Tabelle laden 
                If liste(0) <> "" Then
                    For indexObj = 0 To liste.Length - 1
                        itemT = liste(indexObj).ToString.Split("|"c)
                        SvlActInd = SVL.Rows.Add()
                        SVL.Rows(SvlActInd).Cells("SVL_Bezeichnung").Value = itemT(0)
                        SVL.Rows(SvlActInd).Cells("SVL_Pfad").Value = itemT(1)
                        SVL.Rows(SvlActInd).Cells("SVL_SNgewählt").Value = itemT(2)
                        ' Rows whose path starts with "\\" (a network share path) are shaded
                        ' WhiteSmoke.
                        If itemT(1).ToString.StartsWith("\\") Then
                            SVL.Rows(SvlActInd).DefaultCellStyle.BackColor = Color.WhiteSmoke
                        End If
                    Next

                    'Listeposition Einspeisen
                    SvlActInd = CShort(Reg.Lesen(Key, "VerzeichnisListeIndex"))

                    ' A stored index beyond the last row is clamped to the last row and written
                    ' back, e.g. index 5 with 3 rows selects row 2.
                    If SvlActInd < SVL.Rows.Count Then
                        SVL.Rows(SvlActInd).Selected = True
                    Else
                        SVL.Rows(SVL.Rows.Count - 1).Selected = True
                        Reg.Schreiben(Key, "VerzeichnisListeIndex", SVL.Rows.Count - 1)
                    End If

                    ' Selection is applied before sorting by the first column, so the selected row
                    ' keeps its selection but may move position.
                    If Reg.Lesen(Key, "SVL_Sort") = "Descending" Then
                        SVL.Sort(SVL.Columns(0), ComponentModel.ListSortDirection.Descending)
                    Else
                        SVL.Sort(SVL.Columns(0), ComponentModel.ListSortDirection.Ascending)
                    End If

                End If
            End If

            'Liste abdecken wenn keine Verzeichniseinträge
            If SVL.Rows.Count = 0 Then
                ' With no folders the save-name list, the thumbnail grid, LG and the info panel
                ' are all hidden or disabled.
                SNL.Visible = False
                SLD.Visible = False
                aktuallRet = False
                LG.Visible = False
                InfoEditPanel.Enabled = False
            Else
                SNL.Visible = True
                SLD.Visible = True
                aktuallRet = True
            End If

            'Dropdown 
            VN_mnuTsSVL_DropdownAK()
            ' With no selected row, SelectedRows(0) throws and the Catch returns False.
            mnuTsSVL.Text = SVL.SelectedRows(0).Cells("SVL_Bezeichnung").Value


        Catch
            aktuallRet = False
        End Try

        aktuall = aktuallSc
        Return aktuallRet

    End Function

    ''' <summary>
    ''' Writes SVL back in the format VN_ListeAK reads: rows "A","C:\x","S1" and "B","D:\y","S2"
    ''' give "A|C:\x|S1♪B|D:\y|S2".
    ''' </summary>
    Private Sub VN_EinträgeSichern()
        Dim i As Short
        Dim Einträge As String = ""
        For i = 0 To SVL.Rows.Count - 1
            Einträge &= SVL.Rows(i).Cells("SVL_Bezeichnung").Value & "|" & SVL.Rows(i).Cells("SVL_Pfad").Value & "|" & SVL.Rows(i).Cells("SVL_SNgewählt").Value & "♪"
        Next

        ' Trim drops the trailing separator the loop leaves after the last row, and any leading
        ' one.
        Reg.Schreiben(Key, "VerzeichnisListe", Einträge.Trim("♪"c))

    End Sub

    ''' <summary>
    ''' The dropdown items follow the current row order of SVL, so calling this after sorting gives
    ''' sorted items.
    ''' </summary>
    Private Sub VN_mnuTsSVL_DropdownAK()
        Dim i As Short
        mnuTsSVL.Items.Clear()
        For i = 0 To SVL.Rows.Count - 1
            mnuTsSVL.Items.Add(SVL.Rows(i).Cells("SVL_Bezeichnung").Value.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Fills SNL from the AskPbl_*.TXT files in the selected folder, selects the entry whose name
    ''' matches the folder's stored save name, and refills the dropdown. Returns True only if
    ''' entries were found and nothing threw.
    ''' </summary>
    Private Function SN_ListeAK() As Boolean

        'Einlesen Save-Names im Verzeichnis
        'Kongruenz mit Verzeichnisname und Index |(Save1)|Save1.Pbr..>>

        Dim aktuallSc As Boolean = aktuall
        Dim Pfad As String
        Dim ItmP As String
        Dim GriffRow As DataGridViewRow
        Dim PbrAll As Array
        Dim itmIndex As Short
        Dim PbrTxt, PbrDaten As Array
        Dim aktuallret As Boolean
        Dim fehler1, fehler2, fehler3 As Exception

        Try

            aktuall = False
            SNL.Rows.Clear()

            ' Needs a selected SVL row; without one the exception goes to the Catch and False is
            ' returned.
            Pfad = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value
            ' A folder row without a path can be removed after confirmation; SNL stays empty, so
            ' the lists below are hidden.
            If Pfad = "" Then
                ItmP = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Bezeichnung").Value.ToString()
                If MsgBox(Fe(7) & vbCr & vbCr & "( " & Pfad & " )" & vbCr & vbCr & Ln(21) & vbCrLf & vbCrLf & vbTab & "(" & ItmP & ")", vbYesNo + vbQuestion + vbSystemModal + vbMsgBoxSetForeground, Sp.BuS(0)) = vbYes Then
                    GriffRow = SVL.SelectedRows(0)
                    SVL.Rows.Remove(GriffRow)
                    SVL.ClearSelection()
                End If
            Else


                If IO.Directory.Exists(Pfad) Then

                    PbrAll = IO.Directory.GetFiles(Pfad, "AskPbl_*.TXT")
                    For itmIndex = 0 To PbrAll.Length - 1
                        ' The whole path is split on "_" and the second-to-last piece is the name,
                        ' e.g. "C:\P\AskPbl_Kitchen_A.TXT" gives "Kitchen"; a name containing "_"
                        ' is cut down to its last part.
                        PbrTxt = PbrAll(itmIndex).ToString().Split("_"c)
                        PbrDaten = IO.File.ReadAllLines(PbrAll(itmIndex))
                        Dim indexZ As Short = SNL.Rows.Add(PbrTxt(PbrTxt.Length - 2))
                        SNL.Rows(indexZ).Cells("SNL_SP2").Value = CBool(PbrDaten(2))
                        SNL.Rows(indexZ).Cells("SNL_SP3").Value = CBool(PbrDaten(3))
                        SNL.Rows(indexZ).Cells("SNL_SP4").Value = CBool(PbrDaten(4))
                        SNL.Rows(indexZ).Cells("SNL_SP5").Value = PbrDaten(5)
                        SNL.Rows(indexZ).Cells("SNL_SP6").Value = PbrDaten(6)

                        Try
                            SNL.Rows(indexZ).Cells("SNL_SP7").Value = CBool(PbrDaten(7))
                        Catch fehler1
                            SNL.Rows(indexZ).Cells("SNL_SP7").Value = "true"
                        End Try
                        Try
                            SNL.Rows(indexZ).Cells("SNL_SP8").Value = PbrDaten(8)
                        Catch fehler2
                            SNL.Rows(indexZ).Cells("SNL_SP8").Value = "0"
                        End Try
                        Try
                            SNL.Rows(indexZ).Cells("SNL_SP9").Value = CBool(PbrDaten(9))
                        Catch fehler3
                            SNL.Rows(indexZ).Cells("SNL_SP9").Value = False
                        End Try

                    Next

                    ' The sort direction is read from the registry, like the folder list's.
                    If Reg.Lesen(Key, "SNL_Sort") = "Descending" Then
                        SNL.Sort(SNL.Columns("SNL_SP1"), ComponentModel.ListSortDirection.Descending)
                    Else
                        SNL.Sort(SNL.Columns("SNL_SP1"), ComponentModel.ListSortDirection.Ascending)
                    End If

                End If
            End If

            If SNL.Rows.Count = 0 Then
                SLD.Visible = False
                InfoEditPanel.Enabled = False
                LG.Visible = False
            Else
                SLD.Visible = True

                'Markieren des ausgewählten Eintrages
                Dim TextZ As String = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_SNgewählt").Value.ToString
                ' Only the first row whose name equals the folder's SVL_SNgewählt value is
                ' selected; if none matches, nothing is selected and LG keeps its previous
                ' visibility.
                Dim i As Short = 0
                For i = 0 To SNL.Rows.Count - 1
                    If SNL.Rows(i).Cells("SNL_SP1").Value.ToString = TextZ Then
                        SNL.Rows(i).Selected = True
                        SNL.Rows(i).Cells("SNL_SP1").Selected = True
                        ' LG's visibility follows the SP3 flag of the matched entry.
                        LG.Visible = CBool(SNL.Rows(i).Cells("SNL_SP3").Value)
                        Exit For
                    End If
                Next

                aktuallret = True

            End If
            ' Called on both branches, so the dropdown is emptied when SNL has no rows.
            SN_mnuTsSNL_DropdownAK()
        Catch
            aktuallret = False
        End Try

        aktuall = aktuallSc
        Return aktuallret

    End Function

    ''' <summary>
    ''' Copies SNL names into mnuTsSNL and sets its text to the name in the selected SNL_SP1 cell,
    ''' or to an empty string if none is selected.
    ''' </summary>
    Private Sub SN_mnuTsSNL_DropdownAK()

        Dim i As Short
        Dim nachSchritt As String = ""

        mnuTsSNL.Items.Clear()
        For i = 0 To SNL.Rows.Count - 1
            mnuTsSNL.Items.Add(SNL.Rows(i).Cells("SNL_SP1").Value.ToString)
            If SNL.Rows(i).Cells("SNL_SP1").Selected Then
                nachSchritt = SNL.Rows(i).Cells("SNL_SP1").Value.ToString
            End If
        Next

        ' aktuall is kept False only while the dropdown text is set, then restored.
        Dim aktuall_ = aktuall
        aktuall = False
        mnuTsSNL.Text = nachSchritt
        aktuall = aktuall_
    End Sub

    'Sicher Dialogobjekt "InfoTextCode
    Private Sub InfoTextSichern()

        ' Saves the edit fields to the selected object's .INFO file after confirmation; if the
        ' user declines, the file contents are reloaded, discarding the edits.
        Dim infoTextDatei As String
        Dim infoTextText As String


        Try
            If InfoTextGeändert Then

                'Warnung vor Überschreiben
                If MsgBox(Te(8), vbYesNo + vbQuestion + vbSystemModal + vbMsgBoxSetForeground) = vbYes Then
                    infoTextDatei = DiaSelectObj.Tag.ToString() & ".INFO"

                    ' Stored as "text|part number|dimension", the order InfoTextLesen splits back
                    ' into the three fields.
                    infoTextText = InfoEditTeileText.Text & "|" & InfoEditTeileNr.Text & "|" & InfoEditTeileMaß.Text
                    IO.File.WriteAllText(infoTextDatei, infoTextText)
                Else
                    InfoTextLesen()
                End If
                ' The changed flag is cleared whether the user saved or reverted.
                InfoTextGeändert = False
            End If
        Catch ex As Exception
            FehlerMeldung(Sp.BuS(0) & " #2")
        End Try

    End Sub

    'Lesen in edit box seleckted text
    Private Sub InfoTextLesen()

        ' SinA is always True, so the second Case matches exactly when the .INFO file exists.
        Dim SinA As Boolean = True
        Dim aktProSave As Boolean = aktuall
        Dim infoTextDatei As String
        Dim infoTextText As Array

        'Lesen Info_Text
        Try
            infoTextDatei = DiaSelectObj.Tag & ".INFO"
            ' The delete menu item is enabled only when there is a file to delete.
            mnuTeLöschen.Enabled = IO.File.Exists(infoTextDatei)

            aktuall = False


            Select Case System.IO.File.Exists(infoTextDatei)
                Case Is = False
                    InfoEditTeileNr.Text = ""
                    InfoEditTeileMaß.Text = ""
                    InfoEditTeileText.Text = ""
                    ToolTip1.SetToolTip(InfoEditTeileText, Te(9))
                Case Is = SinA
                    ' A file with fewer than three fields fills the missing boxes with empty
                    ' strings; extra fields are ignored.
                    infoTextText = IO.File.ReadAllText(infoTextDatei).Split("|"c)
                    InfoEditTeileText.Text = infoTextText(0)
                    ' A SelectionStart past the text length is clamped by the TextBox, so the
                    ' caret lands at the end of the text.
                    InfoEditTeileText.SelectionStart = 1000
                    If infoTextText.Length > 1 Then
                        InfoEditTeileNr.Text = infoTextText(1)
                    Else
                        InfoEditTeileNr.Text = ""
                    End If
                    If infoTextText.Length > 2 Then
                        InfoEditTeileMaß.Text = infoTextText(2)
                    Else
                        InfoEditTeileMaß.Text = ""
                    End If
            End Select

            aktuall = aktProSave
        Catch ex As Exception
            aktuall = aktProSave
        End Try

    End Sub

    ''' <summary>
    ''' Sets the save item from the change flag and the delete item and edit panel from the .INFO
    ''' and .WMF files of the selected object; exceptions here leave the states as they were.
    ''' </summary>
    Public Sub InfoTextMnuAnzeigen()
        mnuTeSichern.Enabled = InfoTextGeändert
        If DiaSelectObj Is Nothing Then
            mnuTeLöschen.Enabled = False
        Else
            Try
                If IO.File.Exists(DiaSelectObj.Tag & ".INFO") Then mnuTeLöschen.Enabled = True Else mnuTeLöschen.Enabled = False
                ' The info panel is usable only once a WMF thumbnail exists for the object.
                If IO.File.Exists(DiaSelectObj.Tag & ".WMF") Then InfoEditPanel.Enabled = True Else InfoEditPanel.Enabled = False
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Saves pending edits, then moves the selection to the next or previous picture in the SLD
    ''' grid, skipping cells whose PictureBox has no image.
    ''' </summary>
    Private Sub InfoTextVorZurück(ByVal vor As Boolean)

        InfoTextSichern()

        Dim bildX As PictureBox = Nothing
        Dim Img As Image = Nothing
        Dim zähler As Integer = 0
        Dim objF As Control = DiaSelectObj
        Dim zh, sp As Short
        Dim zv As Short = SLD.GetRow(objF)
        Dim sv As Short = SLD.GetColumn(objF)

        ' The grid size comes from the selected save entry: SP5 gives the column count and SP6 the
        ' row count.
        zh = SNL.SelectedCells(0).RowIndex
        sp = SNL.Rows(zh).Cells("SNL_SP5").Value
        zh = SNL.Rows(zh).Cells("SNL_SP6").Value

        Dim COLb As Color = Color.FromArgb(Reg.Lesen("Einstellungen", "HFB"))
        Dim COLf As Color = Color.FromArgb(Reg.Lesen("Einstellungen", "HFF"))


        ' Row-major forward walk: with 3 columns and 2 rows, from column 2 row 1 it goes to column
        ' 0 row 2, which exceeds the last row and wraps to 0,0.
        If vor Then
            While Img Is Nothing
                If sv = sp - 1 Then
                    sv = 0
                    zv += 1
                Else
                    sv += 1
                End If
                If zv > zh - 1 Then
                    sv = 0
                    zv = 0
                End If
                bildX = SLD.GetControlFromPosition(sv, zv)
                Img = bildX.Image
                zähler += 1
                ' After 100 steps without an image the method returns without changing the
                ' selection.
                If zähler > 100 Then Exit Sub
            End While
        Else
            ' Backward walk: from 0,0 the column becomes 2 and the row -1, which wraps to column 2
            ' row 1, the last cell.
            While Img Is Nothing
                If sv > 0 Then
                    sv -= 1
                Else
                    sv = sp - 1
                    zv -= 1
                End If
                If zv < 0 Then
                    sv = sp - 1
                    zv = zh - 1
                End If
                bildX = SLD.GetControlFromPosition(sv, zv)
                Img = bildX.Image
                zähler += 1
                If zähler > 100 Then Exit Sub
            End While
        End If


        ' DiaMarkieren is called only when the loop ended on a cell with an image.
        If Not bildX Is Nothing Then DiaMarkieren(bildX)

    End Sub

    ''' <summary>
    ''' The registry flag switches between two modes: Panel2 shown with the Ein, Text and Inf
    ''' buttons, or Panel2 collapsed with the SVL and SNL dropdowns shown instead.
    ''' </summary>
    Sub mnuTsErwAk()
        If CBool(Reg.Lesen(Key, "TsErw")) Then
            mnuTsErw.Image = My.Resources.mnuTsErw1
            SC1.Panel2Collapsed = False
            mnuTsEin.Visible = True
            mnuTsText.Visible = True
            mnuTsInf.Visible = True
            mnuTsSVL.Visible = False
            mnuTsSNL.Visible = False
        Else
            mnuTsErw.Image = My.Resources.mnuTsErw0
            SC1.Panel2Collapsed = True
            mnuTsEin.Visible = False
            mnuTsText.Visible = False
            mnuTsInf.Visible = False
            mnuTsSVL.Visible = True
            mnuTsSNL.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' TsFix makes the form borderless. In Normal state it is enlarged by 16 by 36 pixels, and the
    ''' sizable branch shrinks it by the same amounts.
    ''' </summary>
    Private Sub mnuTsFixAk()
        If CBool(Reg.Lesen(Key, "TsFix")) Then
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            If WindowState = FormWindowState.Normal Then
                Me.Width = Me.Width + 16
                Me.Height = Me.Height + 36
            End If
            ' Toggling Normal then Maximized makes a maximized form re-maximize with its new
            ' border style.
            If WindowState = FormWindowState.Maximized Then
                WindowState = FormWindowState.Normal
                WindowState = FormWindowState.Maximized
            End If
            mnuTsFix.Image = My.Resources.mnuTsFix1
        Else

            ' Size is reduced only when the style actually changes, so repeated calls in sizable
            ' mode do not keep shrinking the form.
            If FormBorderStyle <> Windows.Forms.FormBorderStyle.Sizable Then
                FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                If WindowState = FormWindowState.Normal Then
                    Me.Width = Me.Width - 16
                    Me.Height = Me.Height - 36
                End If
            End If

            mnuTsFix.Image = My.Resources.mnuTsFix0

        End If
    End Sub


End Class
End Namespace
