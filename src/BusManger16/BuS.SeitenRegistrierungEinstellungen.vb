' Handles the main form's events for the page list SNL, the settings tabs and the registration
' fields. Each page of the folder selected in SVL is one text file, named from the folder path,
' DateiKennung, the page name and "_.TXT". Page handlers change a cell of SNL, rewrite that row's
' file through SNLsichen, and refresh the lists with SN_ListeAK and DIA_ListeAk. Settings handlers
' store the new value through Reg and most apply it to the form at once. Most handlers act only
' while the shared flag aktuall is True, so values set while it is False are neither stored nor
' applied; page creation and deletion clear it while they work.
Imports System.IO
Imports System.Management
Imports Microsoft.Win32

Namespace BusManger16
Partial Friend Class BuS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The eight menu items carry their value in Tag, and that value goes into the selected cell of
    ''' SNL. Only the columns SNL_SP5, SNL_SP6 and SNL_SP8 react. When the cell already holds the
    ''' value, nothing is written, so picking the current entry again neither rewrites the file nor
    ''' redraws.
    ''' </summary>
    Private Sub mnuListeSeite1_Click(sender As Object, _
                           e As EventArgs) Handles mnuSeite1.Click, mnuSeite2.Click, mnuSeite3.Click,
                                                   mnuSeite4.Click, mnuSeite5.Click, mnuSeite6.Click, mnuSeite7.Click,
                                                   mnuSeite8.Click
        ' A cell must be selected: with none, SelectedCells(0) throws.
        Dim zelle As DataGridViewTextBoxCell = SNL.SelectedCells(0)
        Dim wert As String = sender.tag

        Select Case SNL.Columns(zelle.ColumnIndex).Name

            ' These two columns also change what DIA_ListeAk shows, so the display is rebuilt
            ' after saving; SNL_SP8 only saves.
            Case "SNL_SP5", "SNL_SP6"
                If zelle.Value <> wert Then
                    zelle.Value = wert
                    SNL.SelectedCells(0).Value = wert
                    SNLsichen(zelle.RowIndex)
                    DIA_ListeAk()
                End If

            Case "SNL_SP8"
                ' The menu number 1 to 8 becomes an angle in 45-degree steps, (n - 1) * 45. For
                ' example, Tag "3" gives (3 - 1) * 45 = 90. Any other Tag passes through
                ' unchanged.
                Select Case wert
                    Case "1"
                        wert = "0"
                    Case "2"
                        wert = "45"
                    Case "3"
                        wert = "90"
                    Case "4"
                        wert = "135"
                    Case "5"
                        wert = "180"
                    Case "6"
                        wert = "225"
                    Case "7"
                        wert = "270"
                    Case "8"
                        wert = "315"
                End Select

                If zelle.Value <> wert Then
                    zelle.Value = wert
                    SNL.SelectedCells(0).Value = wert
                    SNLsichen(zelle.RowIndex)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Toggles one Boolean flag column of the selected row and then saves the row. The new value is
    ''' the inverse of the menu item's Checked state as the click sees it, so the check marks must
    ''' mirror the row's flags when the menu opens. This handler does not change Checked itself.
    ''' </summary>
    Private Sub mnuSeiteOpD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSeiteOpD.Click, mnuSeiteOpE.Click, mnuSeiteOpL.Click, mnuSeiteOpF.Click, mnuSeiteOpX.Click
        Dim row As Int16 = SNL.SelectedCells(0).RowIndex
        Dim Zeile As DataGridViewRow
        Dim wert As Boolean

        Zeile = SNL.Rows(row)
        wert = sender.Checked
        If wert Then
            wert = False
        Else
            wert = True
        End If

        ' The item is found by control name: D sets SNL_SP7, E sets SNL_SP2, L sets SNL_SP3, F
        ' sets SNL_SP4 and X sets SNL_SP9. A renamed item falls through the Select, and the
        ' unchanged row is saved again.
        Select Case sender.name
            Case "mnuSeiteOpD"
                Zeile.Cells("SNL_SP7").Value = wert
            Case "mnuSeiteOpE"
                Zeile.Cells("SNL_SP2").Value = wert
            Case "mnuSeiteOpL"
                Zeile.Cells("SNL_SP3").Value = wert
            Case "mnuSeiteOpF"
                Zeile.Cells("SNL_SP4").Value = wert
            Case "mnuSeiteOpX"
                Zeile.Cells("SNL_SP9").Value = wert
        End Select
        SNLsichen(row)
    End Sub

    ''' <summary>
    ''' Writes row index of SNL to its page file as ten lines: the page name, the current timestamp,
    ''' then columns SNL_SP2 to SNL_SP9 in order. The position of a line is the only key for its
    ''' value. The folder comes from the row selected in SVL and is joined to the file name without
    ''' a separator, so the stored path must end with one.
    ''' </summary>
    Private Sub SNLsichen(ByVal index As Int16)
        Dim f As String
        Dim f0 As String
        Dim s(9) As String
        Dim seite As String

        f0 = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value.ToString
        seite = SNL.Rows(index).Cells("SNL_SP1").Value.ToString

        f = f0 & DateiKennung & seite & "_.TXT"

        s(0) = seite
        ' Date.Now.ToString uses the current culture's format, so the timestamp text depends on
        ' the machine's settings.
        s(1) = Date.Now.ToString
        s(2) = SNL.Rows(index).Cells("SNL_SP2").Value
        s(3) = SNL.Rows(index).Cells("SNL_SP3").Value
        s(4) = SNL.Rows(index).Cells("SNL_SP4").Value
        s(5) = SNL.Rows(index).Cells("SNL_SP5").Value
        s(6) = SNL.Rows(index).Cells("SNL_SP6").Value
        s(7) = SNL.Rows(index).Cells("SNL_SP7").Value
        s(8) = SNL.Rows(index).Cells("SNL_SP8").Value
        s(9) = SNL.Rows(index).Cells("SNL_SP9").Value

        If IO.File.Exists(f) Then
            IO.File.Delete(f)
        End If
        IO.File.WriteAllLines(f, s)
    End Sub

    ''' <summary>
    ''' Creates a new page file in the folder selected in SVL, after checking how many pages
    ''' VersionsNr allows. Both the menu entry and the toolbar button mnuTsNeu lead here.
    ''' </summary>
    Private Sub mnuListeNeueSeiteErstellen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListeNeueSeiteErstellen.Click, mnuTsNeu.Click
        Dim f As String
        Dim f0 As String
        Dim si, su As String
        Dim so As String

        Dim shortA As Array
        Dim shortB As Array
        Dim fIndex As Int16

        Dim sl() As String
        Dim sliv, sliv6 As Int16
        Dim ok As Boolean = False

        ' VersionsNr -1, 0, 11 or 21 allow a new page while SNL has fewer than 2 rows, 1 while it
        ' has fewer than 4, and 2, 12 or 22 without limit. Any other VersionsNr leaves ok False,
        ' so nothing happens and no message appears.
        Select Case VersionsNr
            Case -1, 0, 11, 21
                If SNL.Rows.Count >= 2 Then
                    MsgBox(Sp.Ln(26), MsgBoxStyle.Information, Sp.BuS(0))
                    ok = False
                Else
                    ok = True
                End If

            Case 1
                If SNL.Rows.Count >= 4 Then
                    MsgBox(Sp.Ln(26), MsgBoxStyle.Information, Sp.BuS(0))
                    ok = False
                Else
                    ok = True
                End If

            Case 2, 12, 22
                ok = True

        End Select

        If ok Then
            ' aktuall stays False until the page is written, so the handlers guarded by it ignore
            ' the changes made in between. If the folder does not exist, nothing is written and
            ' aktuall is set back to True all the same.
            aktuall = False
            f0 = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value.ToString

            ' A missing folder ends here with no file and no message.
            If IO.Directory.Exists(f0) Then
                ' The file names of the folder are stripped of their path and joined into one
                ' string after a leading space, which the search below scans.
                shortA = IO.Directory.GetFiles(f0, "*.*")
                si = " "
                For fIndex = 0 To shortA.Length - 1
                    shortB = (shortA(fIndex).ToString.Split("\"))
                    si = si & shortB(shortB.Length - 1).ToString
                Next

                ' Looks for the lowest free number n for a default name made of Sp.Ln(15) and n,
                ' ignoring case. For example, with files for 0 and 1 present, the loop tries 0 and
                ' 1, finds no 2, and names the page Sp.Ln(15) & "2".
                fIndex = 0
                Do
                    su = si.ToUpper
                    ' ToUpper here applies only to the literal "_.TXT"; CompareMethod.Text handles
                    ' case for the whole comparison.
                    so = DateiKennung & Sp.Ln(15) & fIndex.ToString & "_.TXT".ToUpper
                    If InStr(su, so, CompareMethod.Text) > 0 Then
                        fIndex += 1
                    Else
                        si = Sp.Ln(15) & fIndex.ToString
                        Exit Do
                    End If
                Loop

                Select Case VersionsNr
                    Case -1, 0, 11, 21
                        sliv = 2
                        sliv6 = 2
                    Case 1
                        sliv = 4
                        sliv6 = 4
                    Case 2, 12, 22
                        sliv = 6
                        sliv6 = 6
                End Select

                ' The new file has seven lines: the name, a timestamp, three "False" flags in the
                ' places of SNL_SP2 to SNL_SP4, then the two numbers. SNLsichen later writes all
                ' ten lines. Trim drops underscores at either end of the name.
                sl = {si.Trim("_"), Date.Now.ToString, "False", "False", "False",
                                      CStr(sliv), CStr(sliv6)}

                ' The new page becomes the chosen page of the selected SVL row before the lists
                ' are rebuilt.
                SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_SNgewählt").Value = sl(0)

                f = f0 & DateiKennung & sl(0) & "_.TXT"
                If System.IO.File.Exists(f) Then
                    System.IO.File.Delete(f)
                End If
                IO.File.WriteAllLines(f, sl)

                ' DIA_ListeAk runs only when SN_ListeAK returns True.
                If SN_ListeAK() Then DIA_ListeAk()
                aktuall = True

            Else
                aktuall = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a confirmation, moves every file of the selected page to the recycle bin and then
    ''' removes its grid row. aktuall is False the whole time and is set back on each way out.
    ''' </summary>
    Private Sub mnuListeSeiteLöschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListeSeiteLöschen.Click
        Dim seite As String                    'Seitenname der Liste
        Dim f0 As String
        Dim Filenames As Array
        Dim i As Int16

        aktuall = False
        seite = SNL.SelectedCells(0).Value.ToString
        f0 = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value.ToString
        'Frage 
        If MsgBox(Sp.Ln(16) & vbCrLf & vbCrLf &
                  vbTab & "(" & seite & ")", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, Sp.BuS(0)) <> MsgBoxResult.No Then

            ' Any answer other than No goes ahead. The pattern with "_*.*" takes all files of the
            ' page, not only its "_.TXT" file.
            Filenames = IO.Directory.GetFiles(f0, DateiKennung & seite & "_*.*")
            Try
                For i = 0 To Filenames.Length - 1
                    ' Cancelling in the delete dialog throws and ends the deletion here. The row
                    ' then stays, although files already handled are in the recycle bin.
                    My.Computer.FileSystem.DeleteFile(Filenames(i),
                                   Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                   Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
                                   Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                Next
            Catch ex As OperationCanceledException
                aktuall = True
                Exit Sub
            End Try

            ' The row removed is the one selected now; it is read again here, after the dialogs,
            ' and not taken from before them.
            SNL.Rows.Remove(SNL.Rows(SNL.SelectedCells(0).RowIndex))
            aktuall = True

            ' Cell 2 of the selected SVL row gets the first remaining page name as the chosen
            ' page, or an empty string when no page is left.
            If SNL.Rows.Count > 0 Then SVL.SelectedCells(2).Value = SNL.Rows(0).Cells("SNL_SP1").Value Else SVL.SelectedCells(2).Value = ""
            If SN_ListeAK() Then DIA_ListeAk()
        Else
            aktuall = True
        End If
    End Sub

    ''' <summary>
    ''' Starts editing the name cell SNL_SP1 of the selected row. While the edit runs, mnuSNL and
    ''' SLD are disabled, and this method does not enable them again.
    ''' </summary>
    Private Sub mnuListeUmbenennen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListeUmbenennen.Click
        Dim row As Int16

        row = SNL.SelectedCells(0).RowIndex
        SNL.Rows(row).Cells("SNL_SP1").Selected = True

        SNL.BeginEdit(False)
        mnuSNL.Enabled = False
        SLD.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens in Explorer, with the folder pane, the folder named after the selected SVL_Bezeichnung
    ''' under the registry path "Pfad"/"Block". Any exception, such as one from a missing SVL
    ''' selection, only shows a fixed message.
    ''' </summary>
    Private Sub mnuListeSeiteÖffnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListeSeiteÖffnen.Click
        Try
            Dim neuerlink, Sucher As String
            Dim DialogDirektorium As DirectoryInfo
            Dim Seite As String

            Seite = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Bezeichnung").Value.ToString

            Sucher = Reg.Lesen("Pfad", "Block") & Seite & "\"
            ' Environment.SystemDirectory is normally the System32 folder, so its parent is the
            ' Windows folder that holds explorer.exe.
            DialogDirektorium = New DirectoryInfo(Environment.SystemDirectory)
            neuerlink = DialogDirektorium.Parent.FullName

            Shell(neuerlink & "\explorer.exe /e," & Sucher, AppWinStyle.NormalFocus)

        Catch ex As Exception
            MsgBox("Fehler beim Öffnen des Verezeichnisses", MsgBoxStyle.Information Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
        End Try


    End Sub

    ''' <summary>
    ''' Flips the extended-columns setting and stores it. When LSN_ErweiterteSpaltenEin.Checked
    ''' changes state, its CheckedChanged handler runs too: while aktuall is True, it writes the
    ''' same value and calls ErweiterteSpaltenEIN a second time.
    ''' </summary>
    Private Sub mnuAlleSpaltenEin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlleSpaltenEin.Click
        Dim w As Boolean

        w = mnuAlleSpaltenEin.Checked

        If w Then
            w = False
        Else
            w = True
        End If

        Reg.Schreiben("Einstellungen", "ErweiterteSpaltenEin", w)
        mnuAlleSpaltenEin.Checked = w
        LSN_ErweiterteSpaltenEin.Checked = w
        ErweiterteSpaltenEIN(w)
    End Sub

    Private Sub mnuListeSeiteHilfe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListeSeiteHilfe.Click
        HilfeDateiStart("seitennamenliste.html")
    End Sub

    Private Sub LG_Wert_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LG_Wert.ValueChanged
        ' The value is stored under the form's Key only while aktuall is True, so values put into
        ' the control while it is False are not written back.
        If aktuall Then Reg.Schreiben(Key, "LG", LG_Wert.Value)
    End Sub

    Private Sub LG_Messen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LG_Messen.Click
        If aktuall Then CAD.Eingabe_Messen(Me, Me.LG_Wert)
    End Sub

    ''' <summary>
    ''' The registration fields form an Enter-key chain: Firma, Anrede, Vornamen, Namen, Strasse,
    ''' PLZ, Ort, Land, eMail, Haendler, Bem. Each KeyPress handler moves focus to the next field
    ''' when Enter is pressed.
    ''' </summary>
    Private Sub regFirmaW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regFirmaW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regAnredeW.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Each registration TextChanged handler writes on every change, keystroke by keystroke,
    ''' through Reg.AskSchreiben under section "REG", with one value name per field.
    ''' </summary>
    Private Sub regFirmaW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regFirmaW.TextChanged
        If aktuall Then _
           Reg.AskSchreiben("REG", "Firma", regFirmaW.Text)
    End Sub


    Private Sub regAnredeW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regAnredeW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regVornamenW.Focus()
        End If
    End Sub


    Private Sub regAnredeW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regAnredeW.TextChanged
        If aktuall Then Reg.AskSchreiben("REG", "Anrede", regAnredeW.Text)
    End Sub


    Private Sub regVornamenW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regVornamenW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regNamenW.Focus()
        End If
    End Sub


    Private Sub regVornamenW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regVornamenW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Vornamen", regVornamenW.Text)
        End If
    End Sub


    Private Sub regNamenW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regNamenW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regStrasseW.Focus()
        End If
    End Sub


    Private Sub regNamenW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regNamenW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Namen", regNamenW.Text)
        End If
    End Sub


    Private Sub regStrasseW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regStrasseW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regPzlW.Focus()
        End If
    End Sub


    Private Sub regStrasseW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regStrasseW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Strasse", regStrasseW.Text)
        End If
    End Sub


    Private Sub regPzlW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regPzlW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regOrtW.Focus()
        End If
    End Sub


    Private Sub regPzlW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regPzlW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "PLZ", regPzlW.Text)
        End If
    End Sub


    Private Sub regOrtW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regOrtW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regLandW.Focus()
        End If
    End Sub


    Private Sub regOrtW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regOrtW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Ort", regOrtW.Text)
        End If
    End Sub


    Private Sub regLandW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regLandW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regEmailW.Focus()
        End If
    End Sub


    Private Sub regLandW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regLandW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Land", regLandW.Text)
        End If
    End Sub


    Private Sub regEmailW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regEmailW.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            regHaendlerW.Focus()
        End If
    End Sub


    Private Sub regEmailW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regEmailW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "eMail", regEmailW.Text)
        End If
    End Sub


    ''' <summary>
    ''' Unlike the other fields, the step from Haendler to Bem also needs aktuall to be True.
    ''' </summary>
    Private Sub regHaendlerW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles regHaendlerW.KeyPress
        If aktuall Then
            If e.KeyChar = ControlChars.Cr Then
                regBemW.Focus()
            End If
        End If
    End Sub


    Private Sub regHaendlerW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regHaendlerW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Haendler", regHaendlerW.Text)
        End If
    End Sub


    Private Sub regBemW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regBemW.TextChanged
        If aktuall Then
            Reg.AskSchreiben("REG", "Bem", regBemW.Text)
        End If
    End Sub


    ''' <summary>
    ''' The code is stored under Key as "RECODE". VersionsArt runs before VersionsNr is tested, so
    ''' the test sees whatever VersionsArt sets. The texts are refreshed only when the result is 1.
    ''' </summary>
    Private Sub regRegCodeW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regRegCodeW.TextChanged
        If aktuall Then
            Reg.Schreiben(Key, "RECODE", regRegCodeW.Text)
            VersionsArt()
            If VersionsNr = 1 Then SprachUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Red text is cleared when the mouse rests on the field, and the field takes focus for a new
    ''' entry. Clearing the text raises TextChanged, which stores the empty code while aktuall is
    ''' True.
    ''' </summary>
    Private Sub regRegCodeW_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles regRegCodeW.MouseHover
        If regRegCodeW.ForeColor = Color.Red Then
            regRegCodeW.ForeColor = Color.Black
            regRegCodeW.Text = ""
            regRegCodeW.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works like the registration code: it is stored as "AKCODE", and the texts are refreshed only
    ''' when VersionsNr becomes 2.
    ''' </summary>
    Private Sub regAkCodeW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles regAkCodeW.TextChanged
        If aktuall Then
            Reg.Schreiben(Key, "AKCODE", regAkCodeW.Text)
            VersionsArt()
            If VersionsNr = 2 Then SprachUpdate()
        End If
    End Sub

    Private Sub regAkCodeW_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles regAkCodeW.MouseHover
        If regAkCodeW.ForeColor = Color.Red Then
            regAkCodeW.ForeColor = Color.Black
            regAkCodeW.Text = ""
            regAkCodeW.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The three buttons store which request eMailAnzeige is for, "ANG", "REG" or "AKA", under Key
    ''' as "Anzeige". Close comes first, so an instance that is already open is closed before
    ''' ShowDialog shows the form modally.
    ''' </summary>
    Private Sub regAngB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles regAngB.Click
        Reg.Schreiben(Key, "Anzeige", "ANG")
        eMailAnzeige.Close()
        eMailAnzeige.ShowDialog()
    End Sub

    Private Sub regRegB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles regRegB.Click
        Reg.Schreiben(Key, "Anzeige", "REG")
        eMailAnzeige.Close()
        eMailAnzeige.ShowDialog()
    End Sub

    Private Sub regAkaB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles regAkaB.Click
        Reg.Schreiben(Key, "Anzeige", "AKA")
        eMailAnzeige.Close()
        eMailAnzeige.ShowDialog()
    End Sub

    ''' <summary>
    ''' An edit in any of the three info fields marks the info text as changed and refreshes the
    ''' menu through InfoTextMnuAnzeigen.
    ''' </summary>
    Private Sub InfoEditTeileNr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoEditTeileNr.TextChanged
        If aktuall Then
            InfoTextGeändert = True
            InfoTextMnuAnzeigen()
        End If
    End Sub

    Private Sub InfoEditTeileMaß_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoEditTeileMaß.TextChanged
        If aktuall Then
            InfoTextGeändert = True
            InfoTextMnuAnzeigen()
        End If
    End Sub

    Private Sub InfoEdit_Text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoEditTeileText.TextChanged
        If aktuall Then
            InfoTextGeändert = True
            InfoTextMnuAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' The chosen tab index is stored, and the panel height is set to suit that tab.
    ''' </summary>
    Private Sub Einstellung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Einstellung.SelectedIndexChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "TabIndex", Einstellung.SelectedIndex)
            TabEinstellHöhe()
        End If
    End Sub

    ''' <summary>
    ''' Sets a fixed panel height for tabs 0 to 5; any other index keeps the current height.
    ''' </summary>
    Private Sub TabEinstellHöhe()
        Select Case Einstellung.SelectedIndex
            Case 0 : EinTabPanel.Height = 90
            Case 1 : EinTabPanel.Height = 330
            Case 2 : EinTabPanel.Height = 150
            Case 3 : EinTabPanel.Height = 90
            Case 4 : EinTabPanel.Height = 115
            Case 5 : EinTabPanel.Height = 300
        End Select
    End Sub

    ''' <summary>
    ''' Radio buttons also raise CheckedChanged for the one being cleared; the Checked test lets
    ''' only the newly chosen one act. SpracheNr is stored before AktuelleSpracheEinlesen runs, and
    ''' the texts of this form, Hilfe and ZoomWmf are updated after it.
    ''' </summary>
    Private Sub Sprache_D_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sprache_D.CheckedChanged
        If aktuall And Sprache_D.Checked Then
            SpracheNr = 0
            Reg.Schreiben("Einstellungen", "SpracheNr", SpracheNr)
            AktuelleSpracheEinlesen()
            SprachUpdate()
            Hilfe.SprachUpdate()
            ZoomWmf.SprachUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Works like Sprache_D but with SpracheNr 1, in the same order of steps.
    ''' </summary>
    Private Sub Sprache_E_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sprache_E.CheckedChanged
        If aktuall And Sprache_E.Checked Then
            SpracheNr = 1
            Reg.Schreiben("Einstellungen", "SpracheNr", SpracheNr)
            AktuelleSpracheEinlesen()
            SprachUpdate()
            Hilfe.SprachUpdate()
            ZoomWmf.SprachUpdate()
        End If
    End Sub

    ''' <summary>
    ''' CadNr 0 disables the CAD start button and menu entry; CadNr 1 and 2, set by the other two
    ''' radio buttons, enable them.
    ''' </summary>
    Private Sub CAD_KCAD_W_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_KCAD_W.CheckedChanged
        If aktuall And CAD_KCAD_W.Checked Then
            CadNr = 0
            Reg.Schreiben("Einstellungen", "CadNr", 0)
            CAD_Start.Enabled = False
            CAD_Menü.Enabled = False
        End If
    End Sub

    Private Sub CAD_ACAD_W_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_ACAD_W.CheckedChanged
        If aktuall And CAD_ACAD_W.Checked Then
            CadNr = 1
            Reg.Schreiben("Einstellungen", "CadNr", 1)
            CAD_Start.Enabled = True
            CAD_Menü.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The selected index becomes ACadVersion and is stored. The entry in AcadSchlüsselNamen is
    ''' split at "|", so it must contain one, and its second part is used as a key under
    ''' HKEY_CLASSES_ROOT. When GetValue finds no CLSID default there, it returns Nothing and an
    ''' error is reported. Any index other than 0 adds a second message, so both messages can appear
    ''' for one change.
    ''' </summary>
    Private Sub CAD_VL1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_VL1.SelectedIndexChanged
        Dim dummy As Array

        If aktuall Then
            ACadVersion = CAD_VL1.SelectedIndex
            Reg.Schreiben("CAD", "AcadVersion", ACadVersion)

            dummy = AcadSchlüsselNamen(ACadVersion).Split("|")
            If My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" & dummy(1) & "\CLSID", "", Nothing) Is Nothing Then
                Fehler(Sp.CAD(41), Sp.Fe(2))
            End If
            If ACadVersion <> 0 Then
                Fehler(Sp.CAD(42), Sp.Fe(3))
            End If
        End If
    End Sub

    Private Sub CAD_BCAD_W_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_BCAD_W.CheckedChanged
        If aktuall And CAD_BCAD_W.Checked Then
            CadNr = 2
            Reg.Schreiben("Einstellungen", "CadNr", 2)
            CAD_Start.Enabled = True
            CAD_Menü.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the same check as CAD_VL1 for BCadVersion, using BcadSchlüsselNamen and the value name
    ''' "BcadVersion".
    ''' </summary>
    Private Sub CAD_VL2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_VL2.SelectedIndexChanged
        Dim dummy As Array

        If aktuall Then
            BCadVersion = CAD_VL2.SelectedIndex
            Reg.Schreiben("CAD", "BcadVersion", BCadVersion)

            dummy = BcadSchlüsselNamen(BCadVersion).Split("|")
            If My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" & dummy(1) & "\CLSID", "", Nothing) Is Nothing Then
                Fehler(Sp.CAD(41), Sp.Fe(2))
            End If
            If BCadVersion <> 0 Then
                Fehler(Sp.CAD(42), Sp.Fe(3))
            End If
        End If
    End Sub

    ''' <summary>
    ''' einheit keeps its default of 0, so ScaleT and ScaleW are enabled only when the first unit in
    ''' the list is chosen and disabled for every other unit. The index is stored either way.
    ''' </summary>
    Private Sub InsUnits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsUnits.SelectedIndexChanged
        Dim einheit As Int16

        If aktuall Then
            If einheit = InsUnits.SelectedIndex Then
                ScaleT.Enabled = True
                ScaleW.Enabled = True
            Else
                ScaleT.Enabled = False
                ScaleW.Enabled = False
            End If
            Reg.Schreiben("CAD", "InsUnits", InsUnits.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' When CAD.ObjektSuchen returns 2, the drawing's INSUNITS value is read and used directly as
    ''' an index into InsUnits.Items, so the list order has to follow the INSUNITS numbers.
    ''' Otherwise a message chosen by CadNr appears; CadNr 0 shows none.
    ''' </summary>
    Private Sub InsUnitsAK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsUnitsAK.Click
        Dim Insunit As Object
        Dim iu As String

        If CAD.ObjektSuchen() = 2 Then
            Insunit = CAD.ParameterGet("INSUNITS")
            iu = InsUnits.Items(Insunit).ToString
            MsgBox("Aktuelle Einfügeeinheit der Zeichnung ist:" & vbCrLf & vbCrLf & vbTab &
                   iu & " (" & Insunit.ToString & ")", MsgBoxStyle.Information Or MsgBoxStyle.SystemModal Or
                                                                             MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
        Else
            Select Case CadNr
                Case 1
                    MsgBox(Sp.BuS(6), MsgBoxStyle.Information Or MsgBoxStyle.SystemModal Or _
                                                  MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
                Case 2
                    MsgBox(Sp.BuS(7), MsgBoxStyle.Information Or MsgBoxStyle.SystemModal Or _
                           MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
            End Select
        End If
    End Sub

    Private Sub Scale_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScaleW.ValueChanged
        If aktuall Then
            Reg.Schreiben("CAD", "Scale", ScaleW.Value)
        End If
    End Sub

    Private Sub CAD_Layer0Ein_Checked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_Layer0Ein.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "Layer0", CAD_Layer0Ein.Checked)
        End If
    End Sub

    Private Sub CAD_AttEditAnzeigen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_AttEditAnzeigen.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "AttEditAnzeigen", CAD_AttEditAnzeigen.Checked)
        End If
    End Sub

    Private Sub CAD_AttinVor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_AttinVor.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "AttinVor", CAD_AttinVor.Checked)
        End If
    End Sub

    Private Sub CAD_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_Start.Click
        If aktuall Then CAD.Starten(CadNr)
    End Sub

    Private Sub CAD_Menü_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAD_Menü.Click
        If aktuall Then
            ' The menu is built only when CAD.Start reports success.
            If CAD.Start(CadNr, True, False) Then CAD.MenüErstellen()
        End If
    End Sub

    Private Sub DIA_InfoEinAus_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DIA_InfoEinAus.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "InfoEin", DIA_InfoEinAus.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the neighbouring settings, the value is also kept in the field BilderVerschieben,
    ''' besides being stored.
    ''' </summary>
    Private Sub DIA_BilderVerschieben_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DIA_BilderVerschieben.CheckedChanged
        If aktuall Then
            BilderVerschieben = DIA_BilderVerschieben.Checked
            Reg.Schreiben("Einstellungen", "BilderVerschieben", BilderVerschieben)
        End If
    End Sub

    ''' <summary>
    ''' Belegt sets HFB (filled slots and the grid's background), Frei sets HFF (empty slots). The
    ''' grid is rebuilt so the new colour shows at once.
    ''' </summary>
    Private Sub DIA_HintergrundFarbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DIA_HintergrundFarbeBelegt.Click, DIA_HintergrundFarbeFrei.Click
        If aktuall Then
            Dim Muster As PictureBox = If(sender Is DIA_HintergrundFarbeBelegt, DIA_AnzeigeFarbeBelegt, DIA_AnzeigeFarbeFrei)
            Dim Farbe As New ColorDialog
            Farbe.Color = Muster.BackColor
            If Farbe.ShowDialog() = DialogResult.OK Then
                Muster.BackColor = Farbe.Color
                ' The colour is stored as an ARGB integer. The panel background is reset from the
                ' Belegt sample whichever button was used.
                Reg.Schreiben("Einstellungen", If(sender Is DIA_HintergrundFarbeBelegt, "HFB", "HFF"), Farbe.Color.ToArgb)
                SC1.Panel1.BackColor = DIA_AnzeigeFarbeBelegt.BackColor
                If SN_ListeAK() Then DIA_ListeAk()
            End If
        End If
    End Sub

    Private Sub LVN_PfadSpalteEin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVN_PfadSpalteEin.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "PfadSpalteEin", LVN_PfadSpalteEin.Checked)
            ' Column 1 of SVL is shown or hidden at once to match the stored value.
            SVL.Columns(1).Visible = LVN_PfadSpalteEin.Checked
        End If
    End Sub

    Private Sub LSN_ErweiterteSpaltenEin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LSN_ErweiterteSpaltenEin.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "ErweiterteSpaltenEin", LSN_ErweiterteSpaltenEin.Checked)
            ErweiterteSpaltenEIN(LSN_ErweiterteSpaltenEin.Checked)
        End If
    End Sub

    Private Sub PgFensterVordergrund_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PgFensterVordergrund.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "FensterVorne", PgFensterVordergrund.Checked)
            ' TopMost keeps the form above other windows while the box is checked.
            TopMost = PgFensterVordergrund.Checked
        End If
    End Sub

    Private Sub PgBeimStartPrüfen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PgBeimStartPrüfen.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "BeimStartPrüfen", PgBeimStartPrüfen.Checked)
        End If
    End Sub

    Private Sub PgButtonSOBAnzeigen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PgButtonSOBAnzeigen.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Einstellungen", "ButtonSOBAnzeigen", PgButtonSOBAnzeigen.Checked)
            StartOnlineBibliothek.Visible = PgButtonSOBAnzeigen.Checked
        End If
    End Sub

    Private Sub UpdatePrüfen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdatePrüfen.CheckedChanged
        If aktuall Then
            Reg.Schreiben("Update", "Prüfen", UpdatePrüfen.Checked)
        End If
    End Sub

    Private Sub UpdateDatenEinmalPrüfen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateDatenEinmalPrüfen.Click
        ' Runs a single check at once through PrüfenUpdate(True); the stored UpdatePrüfen setting
        ' is not changed.
        If aktuall Then PrüfenUpdate(True)
    End Sub

End Class
End Namespace
