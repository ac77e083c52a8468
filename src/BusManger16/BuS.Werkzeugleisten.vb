' Runs the main form's toolbar and some related panels. Four toggle buttons pick which side panel
' is shown, and the pick is stored under "mnuTsWahl" so it can be restored later and used to
' choose the help page. The window, extended-mode and pin buttons store their state and then call
' their refresh routines. The info text buttons act on the picture held in DiaSelectObj, which
' DiaMarkieren sets after saving the previous picture's text. The flag aktuall is set False around
' code-driven selection changes in SVL and SNL so their selection handlers do not react, then set
' back to True.
Imports System
Imports System.IO
Imports System.IO.Directory
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Type
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ControlChars

Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Art 0 restores the stored panel choice, and art 1 to 4 apply a button click. For 1 to 4 the
    ''' clicked button keeps whatever checked state it has at that point, the other three are
    ''' unchecked, and the matching panel's visibility follows that state. Example: art 2 with
    ''' mnuTsEin checked stores 2 and shows EinTabPanel; with it unchecked no panel is shown, and
    ''' the check at the end stores 0.
    ''' </summary>
    Public Sub mnuTsTeEiIn(ByVal art As Short)
        Select Case art
            ' All four panels are hidden first, so a stored 0, or any value outside 1 to 4, leaves
            ' every panel hidden.
            Case 0
                RegPanel.Visible = False
                EinTabPanel.Visible = False
                InfoEditPanel.Visible = False
                InfoPanel.Visible = False

                Select Case Reg.Lesen(Key, "mnuTsWahl")
                    Case 0
                    Case 1
                        mnuTsDemo.Checked = True
                        RegPanel.Visible = True
                    Case 2
                        mnuTsEin.Checked = True
                        EinTabPanel.Visible = True
                    Case 3
                        mnuTsText.Checked = True
                        InfoEditPanel.Visible = True
                    Case 4
                        mnuTsInf.Checked = True
                        InfoPanel.Visible = True
                End Select
            Case 1
                Reg.Schreiben(Key, "mnuTsWahl", 1)
                mnuTsDemo.Checked = mnuTsDemo.Checked
                mnuTsEin.Checked = False
                mnuTsText.Checked = False
                mnuTsInf.Checked = False
                RegPanel.Visible = mnuTsDemo.Checked
                EinTabPanel.Visible = False
                InfoEditPanel.Visible = False
                InfoPanel.Visible = False
                ' Only the registration choice touches extended mode. If extended mode is off, it
                ' is switched on here: the second panel of SC1 is shown, the three other panel
                ' buttons appear, both drop-downs are hidden, and the new state is stored under
                ' "TsErw".
                If mnuTsErw.Checked = False Then
                    mnuTsErw.Image = My.Resources.mnuTsErw1
                    SC1.Panel2Collapsed = False
                    mnuTsEin.Visible = True
                    mnuTsText.Visible = True
                    mnuTsInf.Visible = True
                    mnuTsSVL.Visible = False
                    mnuTsSNL.Visible = False
                    mnuTsErw.Checked = True
                    Reg.Schreiben(Key, "TsErw", mnuTsErw.Checked)
                End If
            Case 2
                Reg.Schreiben(Key, "mnuTsWahl", 2)
                mnuTsDemo.Checked = False
                mnuTsEin.Checked = mnuTsEin.Checked
                mnuTsText.Checked = False
                mnuTsInf.Checked = False
                RegPanel.Visible = False
                EinTabPanel.Visible = mnuTsEin.Checked
                InfoEditPanel.Visible = False
                InfoPanel.Visible = False
                ' TabEinstellHöhe runs only for the settings choice, after the panel visibility
                ' has been set.
                TabEinstellHöhe()
            Case 3
                Reg.Schreiben(Key, "mnuTsWahl", 3)
                mnuTsDemo.Checked = False
                mnuTsEin.Checked = False
                mnuTsText.Checked = mnuTsText.Checked
                mnuTsInf.Checked = False
                RegPanel.Visible = False
                EinTabPanel.Visible = False
                InfoEditPanel.Visible = mnuTsText.Checked
                InfoPanel.Visible = False
            Case 4
                Reg.Schreiben(Key, "mnuTsWahl", 4)
                mnuTsDemo.Checked = False
                mnuTsEin.Checked = False
                mnuTsText.Checked = False
                mnuTsInf.Checked = mnuTsInf.Checked
                RegPanel.Visible = False
                EinTabPanel.Visible = False
                InfoEditPanel.Visible = False
                InfoPanel.Visible = mnuTsInf.Checked
        End Select
        ' When no panel button is checked after the change, the stored choice falls back to 0. A
        ' later restore then shows no panel, and help opens the general page.
        If Not mnuTsDemo.Checked And Not mnuTsEin.Checked And Not mnuTsText.Checked And Not mnuTsInf.Checked Then
            Reg.Schreiben(Key, "mnuTsWahl", 0)
        End If
    End Sub

    Private Sub mnuTsHilf_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles mnuTsHilf.Click
        ' Without extended mode the general page opens whatever the stored choice is. With
        ' extended mode the page follows the stored panel choice, and for settings also the tab
        ' index stored under "Einstellungen". A value with no matching case opens no page.
        ' Example: choice 2 with tab index 3 opens "listen.html".
        If mnuTsErw.Checked Then
            ' HTMLHilfe's
            Select Case Reg.Lesen(Key, "mnuTsWahl")
                Case 0
                    BsFu.HilfeDateiStart("beschreibung.htm")
                Case 1
                    BsFu.HilfeDateiStart("registrierung.htm")
                Case 2
                    Select Case Reg.Lesen("Einstellungen", "TabIndex")
                        Case 0
                            BsFu.HilfeDateiStart("sprache.html")
                        Case 1
                            BsFu.HilfeDateiStart("cad.html")
                        Case 2
                            BsFu.HilfeDateiStart("bild.html")
                        Case 3
                            BsFu.HilfeDateiStart("listen.html")
                        Case 4
                            BsFu.HilfeDateiStart("programm.html")
                        Case 5
                            BsFu.HilfeDateiStart("update.html")
                    End Select
                Case 3
                    BsFu.HilfeDateiStart("infotext.html")
                Case 4
                    BsFu.HilfeDateiStart("info.htm")
            End Select
        Else
            ' HTMLHilfe
            BsFu.HilfeDateiStart("beschreibung.htm")
        End If

    End Sub

    Private Sub mnuTsMin_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub mnuTsMax_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles mnuTsMax.Click
        ' Only Maximized and Normal are swapped, and a minimized window keeps its state.
        ' mnuTsMaxAk runs in every case.
        Select Case Me.WindowState

            Case FormWindowState.Maximized
                Me.WindowState = FormWindowState.Normal

            Case FormWindowState.Normal
                Me.WindowState = FormWindowState.Maximized

        End Select
        '--- MaxAktualisieren
        mnuTsMaxAk()

    End Sub

    Private Sub mnuTsAus_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsAus.Click
        Me.Close()
    End Sub

    Private Sub mnuTsErw_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsErw.Click
        ' The checked state is stored before mnuTsErwAk applies it.
        Reg.Schreiben(Key, "TsErw", mnuTsErw.Checked)
        mnuTsErwAk()
    End Sub

    Private Sub mnuTsFix_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsFix.Click
        ' The pin state is stored the same way before mnuTsFixAk applies it.
        Reg.Schreiben(Key, "TsFix", mnuTsFix.Checked)
        mnuTsFixAk()
    End Sub

    ''' <summary>
    ''' The four panel buttons in the order of mnuTsTeEiIn: 1 registration, 2 settings, 3 info
    ''' text, 4 info.
    ''' </summary>
    Private Sub mnuTsDemo_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsDemo.Click, mnuTsEin.Click, mnuTsText.Click, mnuTsInf.Click
        ' IndexOf gives 0 to 3 for the four buttons, so adding 1 yields the art values 1 to 4. A
        ' sender that is not in the array gives -1 + 1 = 0, which restores the stored choice
        ' instead.
        mnuTsTeEiIn(Array.IndexOf({mnuTsDemo, mnuTsEin, mnuTsText, mnuTsInf}, sender) + 1)
    End Sub

    Private Sub mnuTsAttListe_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsAttListe.Click
        AttListe.Show()
    End Sub

    ''' <summary>
    ''' The drop-downs list the rows of SVL and SNL in their order. Rebuilding a list clears it
    ''' (index -1) and sets its text while aktuall is False, so only a user's choice acts here. The row
    ''' is selected quietly, and the list's own selection handler then loads it once.
    ''' </summary>
    Private Sub mnuTsSVL_SelectedIndexChanged(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsSVL.SelectedIndexChanged
        ' The drop-down index is used directly as a row index of SVL, so both must list their rows
        ' in the same order.
        If aktuall And mnuTsSVL.SelectedIndex >= 0 Then
            aktuall = False
            SVL.ClearSelection()
            SVL.Rows(mnuTsSVL.SelectedIndex).Selected = True
            aktuall = True
            SVL_SelectionChanged(SVL, e)
        End If
    End Sub

    Private Sub mnuTsSNL_SelectedIndexChanged(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTsSNL.SelectedIndexChanged
        If aktuall And mnuTsSNL.SelectedIndex >= 0 Then
            aktuall = False
            SNL.ClearSelection()
            ' SNL gets a single selected cell in column SNL_SP1 of the chosen row, not a whole-row
            ' selection as SVL does.
            SNL.Rows(mnuTsSNL.SelectedIndex).Cells("SNL_SP1").Selected = True
            aktuall = True
            SNL_SelectionChanged(SNL, e)
        End If
    End Sub

    Private Sub mnuTS_MouseHover(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTS.MouseHover, mnuTsSVL.MouseHover, mnuTsSNL.MouseHover
        ' Resting the pointer over the toolbar or either drop-down activates the form.
        Activate()
    End Sub

    '--------------------------------------------------------------------- Infotext Knöpfe
    Private Sub mnuTeNext_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeNext.Click
        ' mnuTeNext passes True and mnuTeBack passes False to the same routine.
        InfoTextVorZurück(True)
    End Sub

    Private Sub mnuTeBack_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeBack.Click
        InfoTextVorZurück(False)
    End Sub

    Private Sub mnuTeSichern_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeSichern.Click
        InfoTextSichern()
        InfoTextMnuAnzeigen()
    End Sub

    Private Sub mnuTeLöschen_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeLöschen.Click
        ' File.Delete does not fail when the file is missing, so this also works for a picture
        ' that has no saved info text. The changed flag is cleared before the fields are reloaded
        ' and the menu is refreshed.
        IO.File.Delete(DiaSelectObj.Tag & ".INFO")
        InfoTextGeändert = False
        InfoTextLesen()
        InfoTextMnuAnzeigen()
    End Sub

    ''' <summary>
    ''' Copy keeps the three fields under BuS/Nr, Maß and Text; paste puts them back as a change
    ''' that waits for saving.
    ''' </summary>
    Private Sub mnuTeKopieren_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeKopieren.Click
        Reg.Schreiben(Key, "Nr", InfoEditTeileNr.Text)
        Reg.Schreiben(Key, "Maß", InfoEditTeileMaß.Text)
        Reg.Schreiben(Key, "Text", InfoEditTeileText.Text)
    End Sub

    Private Sub mnuTeEinfügen_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeEinfügen.Click
        InfoEditTeileNr.Text = Reg.Lesen(Key, "Nr")
        InfoEditTeileMaß.Text = Reg.Lesen(Key, "Maß")
        InfoEditTeileText.Text = Reg.Lesen(Key, "Text")
        InfoTextGeändert = True
        InfoTextMnuAnzeigen()
    End Sub

    Private Sub mnuTeRefListe_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles mnuTeRefListe.Click
        DIA_ListeAk()
    End Sub

    Public Sub TimerWerbung_Tick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles TimerWerbung.Tick
        ' Each tick passes "*INFO*" to HilfeDateiStart. The timer is stopped while its interval
        ' changes and started again at the end.
        BsFu.HilfeDateiStart("*INFO*")
        TimerWerbung.Stop()
        ' Senken
        Select Case VersionsNr
            Case -1, 0, 11, 21
                If TimerWerbung.Interval > 600000 Then
                    TimerWerbung.Interval = TimerWerbung.Interval - 600000
                Else
                    TimerWerbung.Interval = 600000
                End If
        End Select
        TimerWerbung.Start()
    End Sub

#Region "SeitenVerzeichnis"
    Public Sub SeitenVerzeichnisHinzu(ByVal SelectedPath As String)
        Dim Gefunden As Boolean = False
        Dim x As Short

        ' Ist es dabei ?
        For x = 0 To SVL.Rows.Count - 1
            ' Rows are compared on SVL_Pfad with a trailing backslash added, matching how new rows
            ' store the path. A match selects that row and refreshes VN_ListeAK, SN_ListeAK and
            ' DIA_ListeAk in a chain, each step only when the previous one returned True, then
            ' leaves the method.
            If SelectedPath & "\" = SVL.Rows(x).Cells("SVL_Pfad").Value.ToString Then
                Gefunden = True
                SVL.Rows(x).Selected = True
                If VN_ListeAK(False) = True Then
                    If SN_ListeAK() = True Then DIA_ListeAk()
                End If
                Exit Sub
            End If

        Next x

        If Gefunden = False Then
            ' The new path, with its trailing backslash, is stored under "SVLhinzuPfad" before the
            ' row is created.
            Reg.Schreiben(Key, "SVLhinzuPfad", SelectedPath & "\")

            Dim Pfad As Array = Nothing
            Dim i1 As Array = Nothing
            ' Splitting on both backslash and slash makes the label work for either separator.
            Pfad = SelectedPath.Split("\"c, "/"c)
            ' aktuall stays False while the row is added and selected, so SVL's selection handler
            ' does not react to these code-driven changes.
            aktuall = False
            x = SVL.Rows.Add
            SVL.ClearSelection()
            SVL.Rows(x).Selected = True
            aktuall = True
            ' The display name is the last path segment. Example: "C:\Proj\Seiten" (Mono:
            ' "/Proj/Seiten") gives "Seiten".
            SVL.Rows(x).Cells("SVL_Bezeichnung").Value = _
                Pfad(Pfad.Length - 1).ToString
            SVL.Rows(x).Cells("SVL_Pfad").Value = SelectedPath & "\"
            Try
                '-------------------------
                '##   Wenn vorhanden
                Pfad = IO.Directory.GetFiles(SelectedPath, "AskPbl_*.TXT")
                If Pfad.Length > 0 Then
                    ' Listennummer ermitteln
                    i1 = Pfad(0).ToString.Split("_"c)
                    SVL.Rows(x).Cells("SVL_SNgewählt").Value = _
                        i1(i1.Length - 2).ToString
                Else
                    ' Listennummer löschen
                    SVL.Rows(x).Cells("SVL_SNgewählt").Value = ""
                End If

                Try
                    ' i1(0) is the path before the first underscore, and a value starting with
                    ' "\\" is a UNC network path, so that row is tinted WhiteSmoke. When no
                    ' matching file exists, i1 is still Nothing, the access throws, and the row
                    ' gets a white background.
                    If i1(0).ToString.StartsWith("\\") Then _
                    SVL.Rows(x).DefaultCellStyle.BackColor = Color.WhiteSmoke
                Catch ex As Exception
                    SVL.Rows(x).DefaultCellStyle.BackColor = Color.White
                End Try

                '-------------------------
                'Versionsnummerliste und Seitennummerliste aktualisieren
                If VN_ListeAK(False) = True Then
                    ' On success the lists are refreshed in a chain. Only when both VN_ListeAK and
                    ' SN_ListeAK return True is the SVL drop-down rebuilt by
                    ' VN_mnuTsSVL_DropdownAK.
                    If SN_ListeAK() = True Then
                        DIA_ListeAk()
                        VN_mnuTsSVL_DropdownAK()
                    End If
                End If
                aktuall = True
            Catch ex As Exception
                '-------------------------
                'Versionsnummerliste und Seitennummerliste aktualisieren
                If VN_ListeAK(True) = True Then
                    ' If reading the directory or a later step throws, the new row stays in SVL.
                    ' The chain then runs again with True passed to VN_ListeAK, and the drop-down
                    ' is not rebuilt.
                    If SN_ListeAK() = True Then
                        DIA_ListeAk()
                    End If
                End If
            End Try
        End If

    End Sub
#End Region

#Region "Sprache"
    Public Sub SprachUpdate()


        ' Form
        Me.Text = Sp.BuS(0) & " - " & _
            Sicherheit.Versionstext(VersionsNr)

        '#################################################
        ' Dia
        mnuDiaEinfügen.Text = Sp.Dia(0)
        mnuDiaÖffnen.Text = Sp.Dia(5)
        mnuDiaZoom.Text = Sp.Dia(1)
        mnuDiaLöschen.Text = Sp.Dia(2)
        mnuDiaErstellen.Text = Sp.Dia(3)
        ' The help items of the context menus and the toolbar help button all share entry 6 of Ts.
        nmuDiaHilfe.Text = Sp.Ts(6)
        '#################################################
        ' Seitenverzeichnis
        SVL_Bezeichnung.HeaderText = Sp.Lv(0)
        SVL_Pfad.HeaderText = Sp.Lv(1)
        StartOnlineBibliothek.Text = Sp.BuS(19)
        mnuSVLoBibi.Text = Sp.BuS(20)
        mnuSVLöffnen.Text = Sp.Lv(8)
        mnuSVLlöschen.Text = Sp.Lv(2)
        mnuSVLhinzu.Text = Sp.Lv(3)
        mnuSVLhilfe.Text = Sp.Ts(6)
        mnuSVLStandard.Text = Sp.Lv(9)
        mnuSVLNurAktuelle.Text = Sp.Lv(10)
        mnuSVLpfad.Text = Sp.BuS(21)

        '#################################################
        ' Seitennummerliste

        SNL_SP1.HeaderText = Sp.Ln(0)
        SNL_SP2.HeaderText = Sp.Ln(1)
        ' Every column tooltip starts with ten spaces of indent.
        SNL_SP2.ToolTipText = Space(10) & Sp.Ln(2)
        SNL_SP3.HeaderText = Sp.Ln(3)
        SNL_SP3.ToolTipText = Space(10) & Sp.Ln(4)
        SNL_SP4.HeaderText = Sp.Ln(5)
        SNL_SP4.ToolTipText = Space(10) & Sp.Ln(6)
        SNL_SP5.HeaderText = Sp.Ln(7)
        ' The tooltips of SP5, SP6 and SP8 add the same block of Ln entries 31 to 34 after a blank
        ' line. Entries 32 to 34 are indented twenty spaces under 31.
        SNL_SP5.ToolTipText = Space(10) & Sp.Ln(8) & _
                vbNewLine & vbNewLine & _
                Space(10) & Sp.Ln(31) & _
                     vbNewLine & _
                Space(20) & Sp.Ln(32) & _
                     vbNewLine & _
                Space(20) & Sp.Ln(33) & _
                     vbNewLine & _
                Space(20) & Sp.Ln(34)
        SNL_SP6.HeaderText = Sp.Ln(9)
        SNL_SP6.ToolTipText = Space(10) & Sp.Ln(10) & _
            vbNewLine & vbNewLine & _
            Space(10) & Sp.Ln(31) & _
                 vbNewLine & _
            Space(20) & Sp.Ln(32) & _
                 vbNewLine & _
            Space(20) & Sp.Ln(33) & _
                 vbNewLine & _
            Space(20) & Sp.Ln(34)
        SNL_SP7.HeaderText = Sp.Ln(17)
        SNL_SP7.ToolTipText = Space(10) & Sp.Ln(18)
        SNL_SP8.HeaderText = Sp.Ln(19)
        SNL_SP8.ToolTipText = Space(10) & Sp.Ln(20) & _
           vbNewLine & vbNewLine & _
           Space(10) & Sp.Ln(31) & _
                vbNewLine & _
           Space(20) & Sp.Ln(32) & _
               vbNewLine & _
           Space(20) & Sp.Ln(33) & _
               vbNewLine & _
           Space(20) & Sp.Ln(34)
        SNL_SP9.HeaderText = Sp.Ln(29)
        SNL_SP9.ToolTipText = Space(10) & Sp.Ln(30)
        mnuListeUmbenennen.Text = Sp.Ln(11)
        mnuListeNeueSeiteErstellen.Text = Sp.Ln(12)
        mnuListeSeiteLöschen.Text = Sp.Ln(13)
        mnuListeSeiteÖffnen.Text = Sp.Ln(28)
        mnuListeSeiteHilfe.Text = Sp.Ts(6)

        ' Each page option item joins a column header with its tooltip entry, in the same pairs
        ' the columns use. OpD matches SP7 (17, 18), OpE matches SP2 (1, 2), OpL matches SP3, OpF
        ' matches SP4, and OpX matches SP9 (29, 30).
        mnuSeiteOpD.Text = Sp.Ln(17) & " - " & _
            Sp.Ln(18)
        mnuSeiteOpE.Text = Sp.Ln(1) & " - " & _
            Sp.Ln(2)
        mnuSeiteOpL.Text = Sp.Ln(3) & " - " & _
            Sp.Ln(4)
        mnuSeiteOpF.Text = Sp.Ln(5) & " - " & _
            Sp.Ln(6)
        mnuSeiteOpX.Text = Sp.Ln(29) & " - " & _
            Sp.Ln(30)


        '#################################################
        ' Lage und Bestückung      
        LG_Text.Text = Sp.Lg(0)
        ToolTip1.SetToolTip(LG_Messen, Sp.Lg(1))

        '#################################################
        ' Infotext bearbeiten
        InfoEdit_TextT.Text = Sp.Te(0)
        InfoEditTeileNrT.Text = Sp.Te(1)
        InfoEditTeileMaßT.Text = Sp.Te(2)
        'Tellerknöpfe
        mnuTeBack.ToolTipText = Sp.Te(3)
        mnuTeNext.ToolTipText = Sp.Te(4)
        mnuTeSichern.ToolTipText = Sp.Te(5)
        mnuTeLöschen.ToolTipText = Sp.Te(6)
        mnuTeKopieren.ToolTipText = Sp.Te(11)
        mnuTeEinfügen.ToolTipText = Sp.Te(12)
        mnuTeRefListe.ToolTipText = Sp.Te(7)

        '#################################################
        ' Einstellungen
        EinSprache.Text = Sp.Ein(0)
        ToolTip1.SetToolTip(Sprache_D, Sp.Ein(1))
        ToolTip1.SetToolTip(Sprache_E, Sp.Ein(2))
        ' CAD
        EinCAD.Text = Sp.Ein(3)
        CAD_KCAD_W.Text = Sp.Ein(9)
        CAD_ACAD_W.Text = Sp.Ein(10)
        CAD_BCAD_W.Text = Sp.Ein(11)
        CAD_Start.Text = Sp.CAD(3)
        CAD_Menü.Text = Sp.CAD(45)
        CAD_Layer0Ein.Text = Sp.Ein(12)
        CAD_AttEditAnzeigen.Text = Sp.CAD(4)
        CAD_AttinVor.Text = Sp.CAD(46)
        InsUnitsT.Text = Sp.Ein(13)
        ToolTip1.SetToolTip(InsUnitsAK, Sp.CAD(47))
        ScaleT.Text = Sp.Ein(25)
        ' Dia
        EinDia.Text = Sp.Ein(14)
        DIA_InfoEinAus.Text = Sp.Ein(15)
        DIA_HintergrundFarbeBelegt.Text = Sp.Ein(16)
        DIA_HintergrundFarbeFrei.Text = Sp.Ein(17)
        DIA_BilderVerschieben.Text = Sp.Dia(6)
        ' Listen
        EinListen.Text = Sp.Ein(19)
        LVN_PfadSpalteEin.Text = Sp.Ein(20)
        LSN_ErweiterteSpaltenEin.Text = Sp.Ein(21)
        ' mnuAlleSpaltenEin reuses the text of LSN_ErweiterteSpaltenEin.
        mnuAlleSpaltenEin.Text = Sp.Ein(21)
        ' Programm
        EinProgn.Text = Sp.Ein(22)
        PgFensterVordergrund.Text = Sp.Ein(23)
        PgBeimStartPrüfen.Text = Sp.Ein(24)
        ' This caption is built from three entries: Ein 26, BuS 19 and Ein 27, with a space before
        ' the last.
        PgButtonSOBAnzeigen.Text = _
            Sp.Ein(26) & Sp.BuS(19) & " " & Sp.Ein(27)
        ' Update
        EinUpdate.Text = Sp.Ein(4)
        UpdateDatenEinmalPrüfen.Text = Sp.Ein(6)
        UpdatePrüfen.Text = Sp.Ein(7)

        '#################################################
        ' Info
        InfoBeschreibung.Text = _
            Definitionen.Produktnamen & vbNewLine & _
            Sp.Info(1) & "  " & My.Application.Info.Version.ToString & _
            "  -  " & Sicherheit.Versionstext(VersionsNr) & vbNewLine & _
            Sp.Info(2) & vbNewLine & _
            vbNewLine & _
            Sp.Info(3) & vbNewLine & _
            vbTab & "Muster Software" & vbNewLine & _
            vbTab & "Entwicklung" & vbNewLine & _
            vbTab & "Musterstr. 1" & vbNewLine & _
            vbTab & "Musterstadt 12345" & vbNewLine & _
            vbTab & "GERMANY" & vbNewLine & _
            vbTab & "T: 0049 000 0000000" & vbNewLine & _
            vbTab & "F: 0049 000 0000001" & vbNewLine & _
            vbTab & "E: info@muster-software.example" & vbNewLine & _
            vbTab & "www.muster-software.example" & vbNewLine & _
            vbNewLine & _
            Sp.Info(4) & vbNewLine & _
            vbTab & Sp.Info(5) & " " & Reg.Lesen("Pfad", "App") & vbNewLine & _
            vbTab & Sp.Info(6) & " " & Reg.Lesen("Pfad", "Hilfe") & vbNewLine & _
            vbTab & Sp.Info(7) & " " & Reg.Lesen("Pfad", "Block") & vbNewLine & _
            vbNewLine & vbNewLine & Sp.Info(8) & vbNewLine & vbNewLine & _
            Sp.Info(9) & vbNewLine & vbNewLine & _
            Sp.Info(10) & vbNewLine & Sp.Info(11) & vbNewLine & Sp.Info(12)
        ' The info text above it is built from the product name, the assembly version, the version
        ' text for VersionsNr, and the App, Hilfe and Block paths read from the "Pfad" section.
        Hinweis.Text = Sp.Info(13)

        '#################################################
        ' Registrierung
        regFirmaT.Text = Sp.Regist(0)
        regAnredeT.Text = Sp.Regist(1)
        regVornamenT.Text = Sp.Regist(2)
        regNamenT.Text = Sp.Regist(3)
        regPlzT.Text = Sp.Regist(4)
        regOrtT.Text = Sp.Regist(5)
        regStrasseT.Text = Sp.Regist(6)
        regLandT.Text = Sp.Regist(7)
        regEmailT.Text = Sp.Regist(8)
        regBemT.Text = Sp.Regist(9)
        regHaendlerT.Text = Sp.Regist(10)
        regAnCodeT.Text = Sp.Regist(11)
        regRegCodeT.Text = Sp.Regist(12)
        regAkCodeT.Text = Sp.Regist(13)
        regAngB.Text = Sp.Regist(14)
        regRegB.Text = Sp.Regist(15)
        regAkaB.Text = Sp.Regist(16)
        ToolTip1.SetToolTip(regAngB, Sp.Regist(17))
        ToolTip1.SetToolTip(regRegB, Sp.Regist(18))
        ToolTip1.SetToolTip(regAkaB, Sp.Regist(19))
        ToolTip1.SetToolTip(regRegCodeW, Sp.Regist(20))
        ' An empty registration code field gets the text of Regist entry 21, and the activation
        ' field gets entry 23. A field that already holds a code keeps its text and is drawn in
        ' black instead.
        If regRegCodeW.Text = "" Then
            regRegCodeW.Text = Sp.Regist(21)
        Else
            regRegCodeW.ForeColor = Color.Black
        End If
        ToolTip1.SetToolTip(regAkCodeW, Sp.Regist(22))
        If regAkCodeW.Text = "" Then
            regAkCodeW.Text = Sp.Regist(23)
        Else
            regAkCodeW.ForeColor = Color.Black
        End If

        '#################################################
        ' Tastenspannung
        mnuTsErw.ToolTipText = Sp.Ts(1)
        mnuTsFix.ToolTipText = Sp.Ts(2)
        mnuTsOK.ToolTipText = Sp.Ts(10)
        mnuTsOnlineBil.ToolTipText = Sp.OB(0)
        mnuTsAttListe.ToolTipText = Sp.Ts(14)
        mnuTsNeu.ToolTipText = Sp.Ts(15)
        mnuTsBereinig.ToolTipText = Sp.Ts(16)
        mnuTsSVL.ToolTipText = Sp.Lv(0)
        mnuTsSNL.ToolTipText = Sp.Ln(0)
        mnuTsDemo.ToolTipText = Sp.Ts(0)
        mnuTsEin.ToolTipText = Sp.Ts(3)
        mnuTsText.ToolTipText = Sp.Ts(5)
        mnuTsInf.ToolTipText = Sp.Ts(4)
        mnuTsHilf.ToolTipText = Sp.Ts(6)
        mnuTsMin.ToolTipText = Sp.Ts(7)
        mnuTsMax.ToolTipText = Sp.Ts(8)
        mnuTsAus.ToolTipText = Sp.Ts(9)

    End Sub
#End Region

    ''' <summary>
    ''' Marks BildObj as the selected picture. The pending info text is saved while DiaSelectObj
    ''' still refers to the previous picture, whose margin then drops to 1 while the new one's rises
    ''' to 5. After that, the new picture's info text is loaded and the menu refreshed. With
    ''' Nothing, no picture stays marked.
    ''' </summary>
    Private Sub DiaMarkieren(ByVal BildObj As PictureBox)
        Dim BildFehler As Exception

        ' Any exception here is swallowed: steps done before it remain, and the rest is skipped.
        ' For example, a missing WMF file leaves the zoom image unchanged.
        Try
            ' Änderung speichern und Objekt neu als Anzeigeinfo aufnehmen
            Dim BounderySer, BounderyUns As Padding
            BounderySer.All = 5
            BounderyUns.All = 1

            InfoTextSichern()
            ' Altes markieren aufheben
            If DiaSelectObj IsNot Nothing Then DiaSelectObj.Margin = BounderyUns

            ' Neu markieren
            DiaSelectObj = BildObj
            If DiaSelectObj IsNot Nothing Then DiaSelectObj.Margin = BounderySer

            InfoTextLesen()

            ' MenüDia anzeigen
            InfoTextMnuAnzeigen()

            ' Vergrößerung
            If ZoomWmf.Visible = True Then
                ' The zoom view, when visible, loads the picture's Tag plus ".WMF" with
                ' backslashes turned into slashes. The bytes are read fully into a MemoryStream,
                ' so the image does not keep the file open. The background comes from the ARGB
                ' integer stored under "HFB".
                ZoomWmf.Bild.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes((BildObj.Tag & ".WMF").Replace("\", "/"))))
                ZoomWmf.Bild.BackColor = _
                    Color.FromArgb(Reg.Lesen("Einstellungen", "HFB"))
            End If
        Catch BildFehler
        End Try
    End Sub

End Class
End Namespace
