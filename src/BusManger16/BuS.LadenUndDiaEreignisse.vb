' Sets up and runs the main form: the load handler fills every control from values stored through
' Reg, the shown handler runs a counted update check, and the closing handler writes the window
' geometry back. Between load and close, the aktuall flag lets the Move handler snap the form to
' screen edges. The 64 picture boxes PB1 to PB64 share one handler per event. Together they mark a
' slot, open or create it on double-click, show a context menu and a hover info text, and drag a
' filled slot onto an empty one. A drop moves the slot's image and renames its four companion
' files.
Imports System.IO

Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    Public Sub BV_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Sets ButtonSOBAnzeigen before any read of it, so the read near the end of this handler,
        ' which drives StartOnlineBibliothek, always has a stored key to find.
        Reg.Vorgabe("Einstellungen", "ButtonSOBAnzeigen", True)

        'Spalten Suchtreffer ausblenden
        SNL.Columns("SNL_SP2").Visible = False
        SNL.Columns("SNL_SP3").Visible = False
        SNL.Columns("SNL_SP4").Visible = False
        SNL.Columns("SNL_SP5").Visible = False
        SNL.Columns("SNL_SP6").Visible = False
        SNL.Columns("SNL_SP7").Visible = False
        SNL.Columns("SNL_SP8").Visible = False
        SNL.Columns("SNL_SP9").Visible = False

        'Spalte mit akt Pfad ausblenden
        Dim tmp As Boolean = Reg.Lesen("Einstellungen", "PfadSpalteEin")
        ' The same PfadSpalteEin value is shown again further down in the LVN_PfadSpalteEin
        ' checkbox, so the column and the checkbox start out in agreement.
        SVL.Columns(1).Visible = tmp
        'Spalten Erweitert ausblenden
        tmp = Reg.Lesen("Einstellungen", "ErweiterteSpaltenEin")
        BsFu.ErweiterteSpaltenEIN(tmp)
        'Lagergröße einlesen
        LG_Wert.Value = Reg.Lesen(Key, "LG")

        ' Drops anmachen
        PB1.AllowDrop = True
        PB2.AllowDrop = True
        PB3.AllowDrop = True
        PB4.AllowDrop = True
        PB5.AllowDrop = True
        PB6.AllowDrop = True
        PB7.AllowDrop = True
        PB8.AllowDrop = True
        PB9.AllowDrop = True
        PB10.AllowDrop = True
        PB11.AllowDrop = True
        PB12.AllowDrop = True
        PB13.AllowDrop = True
        PB14.AllowDrop = True
        PB15.AllowDrop = True
        PB16.AllowDrop = True
        PB17.AllowDrop = True
        PB18.AllowDrop = True
        PB19.AllowDrop = True
        PB20.AllowDrop = True
        PB21.AllowDrop = True
        PB22.AllowDrop = True
        PB23.AllowDrop = True
        PB24.AllowDrop = True
        PB25.AllowDrop = True
        PB26.AllowDrop = True
        PB27.AllowDrop = True
        PB28.AllowDrop = True
        PB29.AllowDrop = True
        PB30.AllowDrop = True
        PB31.AllowDrop = True
        PB32.AllowDrop = True
        PB33.AllowDrop = True
        PB34.AllowDrop = True
        PB35.AllowDrop = True
        PB36.AllowDrop = True
        PB37.AllowDrop = True
        PB38.AllowDrop = True
        PB39.AllowDrop = True
        PB40.AllowDrop = True
        PB41.AllowDrop = True
        PB42.AllowDrop = True
        PB43.AllowDrop = True
        PB44.AllowDrop = True
        PB45.AllowDrop = True
        PB46.AllowDrop = True
        PB47.AllowDrop = True
        PB48.AllowDrop = True
        PB49.AllowDrop = True
        PB50.AllowDrop = True
        PB51.AllowDrop = True
        PB52.AllowDrop = True
        PB53.AllowDrop = True
        PB54.AllowDrop = True
        PB55.AllowDrop = True
        PB56.AllowDrop = True
        PB57.AllowDrop = True
        PB58.AllowDrop = True
        PB59.AllowDrop = True
        PB60.AllowDrop = True
        PB61.AllowDrop = True
        PB62.AllowDrop = True
        PB63.AllowDrop = True
        PB64.AllowDrop = True

        mnuTS.Cursor = Cursors.Hand

        'Tabs Einstellung Ein/Ausgrauen
        Reg.Vorgabe(Key, "TsErw", False)
        ' Each Reg.Vorgabe call comes before the Reg.Lesen of the same key, so the checked state
        ' is read from a key that has just been given a value.
        mnuTsErw.Checked = Reg.Lesen(Key, "TsErw")
        Reg.Vorgabe(Key, "TsFix", False)
        mnuTsFix.Checked = Reg.Lesen(Key, "TsFix")

        'Tabs Einstellung Ein/Ausgrauen
        mnuTe.Cursor = Cursors.Hand
        mnuTsTeEiIn(0)

        'Menüauswahl stehen lassen
        InfoTextMnuAnzeigen()

        'Einstellungsfenster mit letzter Auswahl oeffnen
        Einstellung.SelectedIndex = Reg.Lesen("Einstellungen", "TabIndex")

        'Felder Füllen mit Vorgabenwerten
        regFirmaW.Text = Reg.AskLesen("REG", "Firma")
        regAnredeW.Text = Reg.AskLesen("REG", "Anrede")
        regVornamenW.Text = Reg.AskLesen("REG", "Vornamen")
        regNamenW.Text = Reg.AskLesen("REG", "Namen")
        regStrasseW.Text = Reg.AskLesen("REG", "Strasse")
        regPzlW.Text = Reg.AskLesen("REG", "PLZ")
        regOrtW.Text = Reg.AskLesen("REG", "Ort")
        regLandW.Text = Reg.AskLesen("REG", "Land")
        regEmailW.Text = Reg.AskLesen("REG", "eMail")
        regBemW.Text = Reg.AskLesen("REG", "Bem")
        regAnCodeW.Text = Reg.Lesen(Key, "ANCODE")
        regRegCodeW.Text = Reg.Lesen(Key, "RECODE")
        regAkCodeW.Text = Reg.Lesen(Key, "AKCODE")
        regHaendlerW.Items.Add("ASK Eldabex")
        regHaendlerW.Items.Add("BricSys")
        regHaendlerW.Text = Reg.AskLesen("REG", "Haendler")
        ' The registration fields are filled from the REG section via Reg.AskLesen, while the
        ' three code fields come from Key via Reg.Lesen.
        regAnCodeW.Text = AnCodeErstellen()

        'Sprache setzen
        Select Case SpracheNr
            Case 0 : Sprache_D.Checked = True
            Case 1 : Sprache_E.Checked = True
        End Select

        'CAD Vorgabenwerte
        If System64Bit() = True Then
            CAD_VL1.Enabled = True
            CAD_ACAD_W.Enabled = True
        Else
            If CadNr = 1 Then CadNr = 0 : Reg.Schreiben("Einstellungen", "CadNr", 0)
            CAD_VL1.Enabled = False
            CAD_ACAD_W.Enabled = False
        End If

        Select Case CadNr
            Case 0 : CAD_KCAD_W.Checked = True
            Case 1 : CAD_ACAD_W.Checked = True
            Case 2 : CAD_BCAD_W.Checked = True
        End Select

        'ACAD Version laden
        Dim ux As Array
        Dim i0 As Short

        ' Each entry is split at "|" and only its first part is listed. The entry whose index
        ' equals ACadVersion becomes the visible text; for example, with ACadVersion = 2 the third
        ' entry's first part is shown.
        For i0 = 0 To AcadSchlüsselNamen.Length - 1
            ux = AcadSchlüsselNamen(i0).Split("|")
            CAD_VL1.Items.Add(ux(0))
            If ACadVersion = i0 Then
                CAD_VL1.Text = ux(0)
            End If
        Next

        'BCAD Version laden
        For i0 = 0 To BcadSchlüsselNamen.Length - 1
            ux = BcadSchlüsselNamen(i0).Split("|")
            CAD_VL2.Items.Add(ux(0))
            If BCadVersion = i0 Then
                CAD_VL2.Text = ux(0)
            End If
        Next

        'hier könnten weitere Formate eingetragen werden.
        CAD_Layer0Ein.Checked = Reg.Lesen("Einstellungen", "Layer0")
        CAD_AttEditAnzeigen.Checked = Reg.Lesen("Einstellungen", "AttEditAnzeigen")
        CAD_AttinVor.Checked = Reg.Lesen("Einstellungen", "AttinVor")

        'Einheiten eintragen in Comboliste
        InsUnits.Items.Clear()
        ' Adds entries 13 to 33 of Sp.CAD, which is 21 items, so the stored CAD/InsUnits index
        ' must lie between 0 and 20 for Items(i0) below to find an entry.
        For i0 = 13 To 33
            InsUnits.Items.Add(Sp.CAD(i0))
        Next i0
        i0 = Reg.Lesen("CAD", "InsUnits")
        InsUnits.Text = InsUnits.Items(i0)

        'Scales nur Enablen falls InsUnits nicht gesetzt
        If i0 = 0 Then ScaleT.Enabled = True : ScaleW.Enabled = True Else ScaleT.Enabled = False : ScaleW.Enabled = False
        ScaleW.Value = Reg.Lesen("CAD", "Scale")

        'CAD Start Button sperren
        If Reg.Lesen("Einstellungen", "CadNr") = 0 Then CAD_Start.Enabled = False Else CAD_Start.Enabled = True

        'Diaschau Vorgabewerte
        DIA_InfoEinAus.Checked = Reg.Lesen("Einstellungen", "InfoEin")
        ' The stored HFB colour is also the panel colour for a filled slot, and PB_DragDrop paints
        ' it on the target box; HFF is the colour it paints on the box that was emptied.
        DIA_AnzeigeFarbeBelegt.BackColor = Color.FromArgb(Reg.Lesen("Einstellungen", "HFB"))
        SC1.Panel1.BackColor = DIA_AnzeigeFarbeBelegt.BackColor
        DIA_AnzeigeFarbeFrei.BackColor = Color.FromArgb(Reg.Lesen("Einstellungen", "HFF"))
        ' PB_MouseMove only starts a drag while BilderVerschieben is True.
        BilderVerschieben = Reg.Lesen("Einstellungen", "BilderVerschieben")
        DIA_BilderVerschieben.Checked = BilderVerschieben

        ' PGS
        PgBeimStartPrüfen.Checked = Reg.Lesen("Einstellungen", "BeimStartPrüfen")
        LVN_PfadSpalteEin.Checked = Reg.Lesen("Einstellungen", "PfadSpalteEin")
        LSN_ErweiterteSpaltenEin.Checked = Reg.Lesen("Einstellungen", "ErweiterteSpaltenEin")
        PgFensterVordergrund.Checked = Reg.Lesen("Einstellungen", "FensterVorne")

        'Update einstellungen laden
        UpdatePrüfen.Checked = Reg.Lesen("Update", "Prüfen")

        'Liste füllen mit aktuellem Pfad
        If VN_ListeAK(True) = True Then
            If SN_ListeAK() = True Then
                DIA_ListeAk()
            End If
        End If

        'MenuGruppe aktualisieren
        mnuTsErwAk()
        mnuTsFixAk()
        mnuTsMaxAk()

        'Sprache updaten (u.a. Font setzen)
        SprachUpdate()

        'Fensterlage vorgeben
        'Fensterlage nach Vorgabe Setzen 
        TopMost = Reg.Lesen("Einstellungen", "FensterVorne")
        ' Height, Width, Top and Left are restored before WindowState. The closing handler stores
        ' these bounds only in the Normal state, so they remain the normal-state geometry.
        Height = Reg.Lesen(Key, "H")
        Width = Reg.Lesen(Key, "W")
        Top = Reg.Lesen(Key, "T")
        Left = Reg.Lesen(Key, "L")
        SC1.SplitterDistance = Reg.Lesen(Key, "SD1")
        Try
            ' A stored SD2 that SplitterDistance rejects raises an exception; it is swallowed, so
            ' SC2 keeps its current distance and loading goes on.
            SC2.SplitterDistance = Reg.Lesen(Key, "SD2")
        Catch ex As Exception
        End Try

        If WindowState <> CInt(Reg.Lesen(Key, "WS")) Then WindowState = Reg.Lesen(Key, "WS")

        'Fenstereinstellung setzen
        RegPanel.Height = 520
        EinTabPanel.Height = 280
        InfoEditPanel.Height = 175
        InfoPanel.Height = 300

        Dim zw As Boolean = Reg.Lesen("Einstellungen", "ButtonSOBAnzeigen")
        StartOnlineBibliothek.Visible = zw
        PgButtonSOBAnzeigen.Checked = zw
        ' Setting the flag last keeps BuS_Move from snapping while the stored Top and Left above
        ' are applied, because BuS_Move only acts while aktuall is True.
        aktuall = True

    End Sub

    Private Sub BuS_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Marks PB1 first, so a slot is marked as soon as the form appears.
        DiaMarkieren(PB1)

        'InfoText aktivieren
        InfoEditTeileText.Focus()

        'Tabs Ansicht aendern
        TabEinstellHöhe()

        'Update kontrollieren
        If CBool(Reg.Lesen("Update", "Prüfen")) = True Then
            ' Z counts starts since the last check. Values 0 to 20 are only incremented, and 21
            ' triggers the check and resets to 0. Starting from 0, the check therefore runs on
            ' every 22nd start.
            Dim a As Short = Reg.Lesen("Update", "Z")
            If a > 20 Then
                If PrüfenUpdate(False) = True Then
                    ' The prompt is skipped only when mnuTsErw and mnuTsEin are both checked and
                    ' the stored tab is already 5; any other combination asks the user.
                    If (Not mnuTsErw.Checked Or Not mnuTsEin.Checked) Or Reg.Lesen("Einstellungen", "TabIndex") <> 5 Then
                        If MsgBox(Sp.BuS(12), MsgBoxStyle.YesNo + MsgBoxStyle.Information, Sp.BuS(13)) = vbYes Then
                            ' Accepting stores TsErw and TabIndex 5 and updates both menu items,
                            ' so the next load also opens the same extended view and tab.
                            Reg.Schreiben(Key, "TsErw", True)
                            mnuTsEin.Checked = True
                            mnuTsErw.Checked = True
                            mnuTsErwAk()
                            mnuTsTeEiIn(2)
                            Reg.Schreiben("Einstellungen", "TabIndex", 5)
                            Einstellung.SelectedIndex = 5
                            Anhalten(0.2)
                        End If
                    End If
                End If
                a = 0
            Else
                a += 1
                ' On starts without a check, the update pane shows Sp.BuS(14) followed by the date
                ' stored under Update/Datum.
                UpdateBeschreibung.DocumentText = "<body bgcolor=""#FFFFE1"" lang=DE><p <span style='font-size:10.0pt'>" _
                 & Sp.BuS(14) & " " & Reg.Lesen("Update", "Datum").ToString
            End If
            Reg.Schreiben("Update", "Z", a)
        Else
            ' With update checking switched off, PrüfenUpdate(False) still runs on every start,
            ' but its result is not used.
            PrüfenUpdate(False)
        End If
    End Sub

    Private Sub BuS_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Fenstereinstellung sichern
        VN_EinträgeSichern()
        ' Bounds and splitter distances are saved only in the Normal state, so a maximized or
        ' minimized size never replaces the geometry that BV_Load restores. WS itself is always
        ' saved.
        If WindowState = FormWindowState.Normal Then
            Reg.Schreiben(Key, "L", Left)
            Reg.Schreiben(Key, "T", Top)
            Reg.Schreiben(Key, "W", Width)
            Reg.Schreiben(Key, "H", Height)
            Reg.Schreiben(Key, "SD1", SC1.SplitterDistance)
            Reg.Schreiben(Key, "SD2", SC2.SplitterDistance)
        End If
        Reg.Schreiben(Key, "WS", WindowState)

        eventArgs.Cancel = False
        ' Disposing the lists can raise their selection events; the handlers stay quiet then.
        aktuall = False
        _start.Close()
    End Sub

    ''' <summary>
    ''' Snaps the form to the nearest working-area edge when it comes within 10 pixels of it.
    ''' Example: with a primary width of 1920 and a form width of 800, a right edge at 1915 moves
    ''' Left to 1920 - 800 - rahmen.
    ''' </summary>
    Private Sub BuS_Move(sender As Object, e As EventArgs) Handles Me.Move
        If WindowState = FormWindowState.Normal Then
            If aktuall = True Then
                Dim screen0 As System.Windows.Forms.Screen = Nothing
                Dim screen1 As System.Windows.Forms.Screen = Nothing
                Dim multiscreen As Integer
                Dim rahmen As Integer
                Select Case FormBorderStyle
                    ' A FixedSingle border adds a 6-pixel gap to each snapped position; every
                    ' other border style snaps flush.
                    Case FormBorderStyle.FixedSingle : rahmen = 6
                    Case Else : rahmen = 0
                End Select

                ' Setting Left or Top below raises Move again. Clearing the flag first makes that
                ' nested call do nothing, and the flag is set again at the end.
                aktuall = False
                screen0 = Screen.AllScreens(0)
                Try
                    ' With only one screen, AllScreens(1) throws. The catch leaves screen1 Nothing
                    ' and multiscreen 0, so the second-screen branch then measures its right edge
                    ' against screen_w alone.
                    screen1 = Screen.AllScreens(1)
                Catch ex As Exception
                    screen1 = Nothing
                End Try

                Dim toleranz As Integer = 10
                Dim form_w As Integer = Width
                Dim form_l As Integer = Left
                Dim form_r As Integer = Left + form_w
                Dim form_h As Integer = Height
                Dim form_t As Integer = Top
                Dim form_b As Integer = form_t + form_h
                Dim screen_w As Integer = screen0.WorkingArea.Width
                Dim screen_h As Integer = screen0.WorkingArea.Height


                ' A left edge beyond the primary width minus the tolerance counts as being on the
                ' second screen. For example, Left = 1915 on a 1920-wide primary snaps to 1920 +
                ' rahmen. That branch also takes the second screen's height for the bottom snap.
                If form_l > screen_w - toleranz Then
                    If screen1 IsNot Nothing Then
                        multiscreen = screen1.WorkingArea.Width
                        screen_h = screen1.WorkingArea.Height
                    End If
                    'Einrasten links
                    If form_l < screen_w + toleranz And form_l > screen_w - toleranz Then Left = screen_w + rahmen
                    'Einrasten rechts
                    If form_r > screen_w + multiscreen - toleranz And form_r < screen_w + multiscreen + toleranz Then Left = screen_w + multiscreen - form_w - rahmen

                Else
                    'Einrasten links
                    If form_l < toleranz And form_l > 0 - toleranz Then Left = rahmen
                    'Einrasten rechts
                    If form_r > screen_w - toleranz And form_r < screen_w + toleranz Then Left = screen_w - form_w - rahmen
                End If
                'Einrasten oben
                If form_t < toleranz And form_t > 0 - toleranz Then Top = rahmen
                'Einrasten unten
                If form_b > screen_h - toleranz And form_b < screen_h + toleranz Then Top = screen_h - form_h - rahmen
                aktuall = True
            End If
        End If
    End Sub

    Private Sub PB_Click(sender As Object, e As EventArgs) Handles PB1.Click, PB64.Click, PB63.Click, PB62.Click, PB61.Click, PB60.Click, PB59.Click, PB58.Click, _
        PB57.Click, PB56.Click, PB55.Click, PB54.Click, PB53.Click, PB52.Click, PB51.Click, PB50.Click, PB49.Click, PB48.Click, PB47.Click, PB46.Click, _
        PB45.Click, PB44.Click, PB43.Click, PB42.Click, PB41.Click, PB40.Click, PB39.Click, PB38.Click, PB37.Click, PB36.Click, PB35.Click, PB34.Click, _
        PB33.Click, PB32.Click, PB31.Click, PB30.Click, PB29.Click, PB28.Click, PB27.Click, PB26.Click, PB25.Click, PB24.Click, PB23.Click, PB22.Click, _
        PB21.Click, PB20.Click, PB19.Click, PB18.Click, PB17.Click, PB16.Click, PB15.Click, PB14.Click, PB13.Click, PB12.Click, PB11.Click, PB10.Click, _
        PB9.Click, PB8.Click, PB7.Click, PB6.Click, PB5.Click, PB4.Click, PB3.Click, PB2.Click
        ' Arms DoppelKickOK, so PB_DoubleClick only acts after a Click on a box.
        DoppelKickOK = True
        DiaMarkieren(sender)
    End Sub

    Private Sub PB_DoubleClick(sender As Object, e As EventArgs) Handles PB1.DoubleClick, PB64.DoubleClick, PB63.DoubleClick, PB62.DoubleClick, PB61.DoubleClick, _
        PB60.DoubleClick, PB59.DoubleClick, PB58.DoubleClick, PB57.DoubleClick, PB56.DoubleClick, PB55.DoubleClick, PB54.DoubleClick, PB53.DoubleClick, _
        PB52.DoubleClick, PB51.DoubleClick, PB50.DoubleClick, PB49.DoubleClick, PB48.DoubleClick, PB47.DoubleClick, PB46.DoubleClick, PB45.DoubleClick, _
        PB44.DoubleClick, PB43.DoubleClick, PB42.DoubleClick, PB41.DoubleClick, PB40.DoubleClick, PB39.DoubleClick, PB38.DoubleClick, PB37.DoubleClick, _
        PB36.DoubleClick, PB35.DoubleClick, PB34.DoubleClick, PB33.DoubleClick, PB32.DoubleClick, PB31.DoubleClick, PB30.DoubleClick, PB29.DoubleClick, _
        PB28.DoubleClick, PB27.DoubleClick, PB26.DoubleClick, PB25.DoubleClick, PB24.DoubleClick, PB23.DoubleClick, PB22.DoubleClick, PB21.DoubleClick, _
        PB20.DoubleClick, PB19.DoubleClick, PB18.DoubleClick, PB17.DoubleClick, PB16.DoubleClick, PB15.DoubleClick, PB14.DoubleClick, PB13.DoubleClick, _
        PB12.DoubleClick, PB11.DoubleClick, PB10.DoubleClick, PB9.DoubleClick, PB8.DoubleClick, PB7.DoubleClick, PB6.DoubleClick, PB5.DoubleClick, _
        PB4.DoubleClick, PB3.DoubleClick, PB2.DoubleClick
        ' The handler acts once per arming: it resets DoppelKickOK, so another double-click needs
        ' a fresh Click first. An empty box goes to DiaAnlegen and a box with an image goes to
        ' DiaEinfügen.
        If DoppelKickOK = True Then
            If sender.Image Is Nothing Then DiaAnlegen(sender) Else DiaEinfügen(sender)
            DoppelKickOK = False
        End If
    End Sub

    Private Sub PB_MouseUp(sender As Object, e As MouseEventArgs) Handles PB1.MouseUp, PB64.MouseUp, PB63.MouseUp, PB62.MouseUp, PB61.MouseUp, PB60.MouseUp, _
        PB59.MouseUp, PB58.MouseUp, PB57.MouseUp, PB56.MouseUp, PB55.MouseUp, PB54.MouseUp, PB53.MouseUp, PB52.MouseUp, PB51.MouseUp, PB50.MouseUp, _
        PB49.MouseUp, PB48.MouseUp, PB47.MouseUp, PB46.MouseUp, PB45.MouseUp, PB44.MouseUp, PB43.MouseUp, PB42.MouseUp, PB41.MouseUp, PB40.MouseUp, _
        PB39.MouseUp, PB38.MouseUp, PB37.MouseUp, PB36.MouseUp, PB35.MouseUp, PB34.MouseUp, PB33.MouseUp, PB32.MouseUp, PB31.MouseUp, PB30.MouseUp, _
        PB29.MouseUp, PB28.MouseUp, PB27.MouseUp, PB26.MouseUp, PB25.MouseUp, PB24.MouseUp, PB23.MouseUp, PB22.MouseUp, PB21.MouseUp, PB20.MouseUp, _
        PB19.MouseUp, PB18.MouseUp, PB17.MouseUp, PB16.MouseUp, PB15.MouseUp, PB14.MouseUp, PB13.MouseUp, PB12.MouseUp, PB11.MouseUp, PB10.MouseUp, _
        PB9.MouseUp, PB8.MouseUp, PB7.MouseUp, PB6.MouseUp, PB5.MouseUp, PB4.MouseUp, PB3.MouseUp, PB2.MouseUp
        ' Re-marks the box only when it is not already the DiaSelectObj, so repeated releases on
        ' the same box skip DiaMarkieren.
        If DiaSelectObj.Name <> sender.Name Then DiaMarkieren(sender)

        '** Menü mit rechter maus
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                ' Adds the box position, the mouse offset, the form position and fixed offsets of
                ' 8 and 25. Example: a box at (100,50), a click at (10,5) and a form at (200,300)
                ' open the menu at (318,380).
                Dim x As Short = sender.location.x + e.X + Left + 8
                Dim y As Short = sender.location.y + e.Y + Top + 25
                mnuDia.Show(x, y)
        End Select
    End Sub

    Private Sub PB_MouseMove(sender As Object, e As MouseEventArgs) Handles PB1.MouseMove, PB64.MouseMove, PB63.MouseMove, PB62.MouseMove, PB61.MouseMove, _
        PB60.MouseMove, PB59.MouseMove, PB58.MouseMove, PB57.MouseMove, PB56.MouseMove, PB55.MouseMove, PB54.MouseMove, PB53.MouseMove, PB52.MouseMove, _
        PB51.MouseMove, PB50.MouseMove, PB49.MouseMove, PB48.MouseMove, PB47.MouseMove, PB46.MouseMove, PB45.MouseMove, PB44.MouseMove, PB43.MouseMove, _
        PB42.MouseMove, PB41.MouseMove, PB40.MouseMove, PB39.MouseMove, PB38.MouseMove, PB37.MouseMove, PB36.MouseMove, PB35.MouseMove, PB34.MouseMove, _
        PB33.MouseMove, PB32.MouseMove, PB31.MouseMove, PB30.MouseMove, PB29.MouseMove, PB28.MouseMove, PB27.MouseMove, PB26.MouseMove, PB25.MouseMove, _
        PB24.MouseMove, PB23.MouseMove, PB22.MouseMove, PB21.MouseMove, PB20.MouseMove, PB19.MouseMove, PB18.MouseMove, PB17.MouseMove, PB16.MouseMove, _
        PB15.MouseMove, PB14.MouseMove, PB13.MouseMove, PB12.MouseMove, PB11.MouseMove, PB10.MouseMove, PB9.MouseMove, PB8.MouseMove, PB7.MouseMove, _
        PB6.MouseMove, PB5.MouseMove, PB4.MouseMove, PB3.MouseMove, PB2.MouseMove
        '** Drag and Drop, Infotext wenn exist
        Select Case e.Button
            ' Dragging starts only with the left button held, moving enabled and an image present.
            ' DiaMoveObj remembers the source box for PB_DragDrop.
            Case System.Windows.Forms.MouseButtons.Left
                'Bilder verschieben
                If BilderVerschieben = True Then
                    SLD_InfoText.Visible = False
                    If sender.Image IsNot Nothing Then
                        DiaMoveObj = sender
                        sender.DoDragDrop(sender.Image, DragDropEffects.Move)
                    End If
                End If
            Case System.Windows.Forms.MouseButtons.None
                If sender.image Is Nothing Then
                    SLD_InfoText.Visible = False
                Else
                    '** InfoText anzeigen
                    Dim InfoTextName As String = sender.Tag.ToString & ".INFO"
                    Dim InfoText As String
                    Dim ux As Array

                    If CBool(Reg.Lesen("Einstellungen", "InfoEin")) = True Then
                        With SLD_InfoText
                            If IO.File.Exists(InfoTextName) = True Then
                                '** Position des Infos ermitteln
                                .Left = sender.Location.X + e.X + 12
                                .Top = sender.Location.Y + e.Y + 12
                                .Visible = True
                                TimerTooltipDia.Start()
                                InfoText = IO.File.ReadAllText(InfoTextName)
                                ux = InfoText.Split("|")
                                ' Only the text before the first "|" in the info file is shown.
                                .Text = ux(0)
                            Else
                                TimerTooltipDia.Stop()
                                .Visible = False
                            End If
                        End With
                    End If
                End If
        End Select
    End Sub

    Private Sub PB_DragDrop(sender As Object, e As DragEventArgs) Handles PB1.DragDrop, PB64.DragDrop, PB63.DragDrop, PB62.DragDrop, PB61.DragDrop, PB60.DragDrop, _
        PB59.DragDrop, PB58.DragDrop, PB57.DragDrop, PB56.DragDrop, PB55.DragDrop, PB54.DragDrop, PB53.DragDrop, PB52.DragDrop, PB51.DragDrop, PB50.DragDrop, _
        PB49.DragDrop, PB48.DragDrop, PB47.DragDrop, PB46.DragDrop, PB45.DragDrop, PB44.DragDrop, PB43.DragDrop, PB42.DragDrop, PB41.DragDrop, PB40.DragDrop, _
        PB39.DragDrop, PB38.DragDrop, PB37.DragDrop, PB36.DragDrop, PB35.DragDrop, PB34.DragDrop, PB33.DragDrop, PB32.DragDrop, PB31.DragDrop, PB30.DragDrop, _
        PB29.DragDrop, PB28.DragDrop, PB27.DragDrop, PB26.DragDrop, PB25.DragDrop, PB24.DragDrop, PB23.DragDrop, PB22.DragDrop, PB21.DragDrop, PB20.DragDrop, _
        PB19.DragDrop, PB18.DragDrop, PB17.DragDrop, PB16.DragDrop, PB15.DragDrop, PB14.DragDrop, PB13.DragDrop, PB12.DragDrop, PB11.DragDrop, PB10.DragDrop, _
        PB9.DragDrop, PB8.DragDrop, PB7.DragDrop, PB6.DragDrop, PB5.DragDrop, PB4.DragDrop, PB3.DragDrop, PB2.DragDrop
        Dim QuellDatei As String
        Dim ZielDatei As String
        Dim i As Short

        '** Drag and Drop, Bilder verschieben
        Dim exname As String() = {".DWG", ".ASK", ".INFO", ".WMF"}
        ' PB_DragOver already sets the effect to None over filled boxes; this check repeats that
        ' rule, so a drop only ever fills an empty box.
        If sender.Image Is Nothing Then
            sender.Image = DiaMoveObj.Image
            sender.Backcolor = Color.FromArgb(Reg.Lesen("Einstellungen", "HFB"))
            DiaMoveObj.Image = Nothing
            DiaMoveObj.BackColor = Color.FromArgb(Reg.Lesen("Einstellungen", "HFF"))

            ' Dia-Dateien kopieren
            For i = 0 To 3
                QuellDatei = DiaMoveObj.Tag.ToString & exname(i)
                ZielDatei = sender.Tag.ToString & exname(i)
                ' An existing target file with this extension is deleted first, so the rename
                ' below does not collide with it.
                If IO.File.Exists(ZielDatei) = True Then IO.File.Delete(ZielDatei)
                ' RenameFile takes a bare name, so only the part after the last backslash of the
                ' target Tag is kept. Example: the Tag C:\Lib\A5 gives InStrRev 7 and Substring(7)
                ' "A5", so the source file is renamed to A5.DWG in its own folder.
                ZielDatei = sender.Tag.ToString.Substring(InStrRev(sender.Tag.ToString, "\")) & exname(i)
                If IO.File.Exists(QuellDatei) = True Then My.Computer.FileSystem.RenameFile(QuellDatei, ZielDatei)
            Next
            ' Marks the box that now holds the image, so the moved slot becomes the selection.
            DiaMarkieren(sender)
        End If
    End Sub

    Private Sub PB_DragOver(sender As Object, e As DragEventArgs) Handles PB1.DragOver, PB64.DragOver, PB63.DragOver, PB62.DragOver, PB61.DragOver, PB60.DragOver, _
        PB59.DragOver, PB58.DragOver, PB57.DragOver, PB56.DragOver, PB55.DragOver, PB54.DragOver, PB53.DragOver, PB52.DragOver, PB51.DragOver, PB50.DragOver, _
        PB49.DragOver, PB48.DragOver, PB47.DragOver, PB46.DragOver, PB45.DragOver, PB44.DragOver, PB43.DragOver, PB42.DragOver, PB41.DragOver, PB40.DragOver, _
        PB39.DragOver, PB38.DragOver, PB37.DragOver, PB36.DragOver, PB35.DragOver, PB34.DragOver, PB33.DragOver, PB32.DragOver, PB31.DragOver, PB30.DragOver, _
        PB29.DragOver, PB28.DragOver, PB27.DragOver, PB26.DragOver, PB25.DragOver, PB24.DragOver, PB23.DragOver, PB22.DragOver, PB21.DragOver, PB20.DragOver, _
        PB19.DragOver, PB18.DragOver, PB17.DragOver, PB16.DragOver, PB15.DragOver, PB14.DragOver, PB13.DragOver, PB12.DragOver, PB11.DragOver, PB10.DragOver, _
        PB9.DragOver, PB8.DragOver, PB7.DragOver, PB6.DragOver, PB5.DragOver, PB4.DragOver, PB3.DragOver, PB2.DragOver
        ' Only empty boxes accept a drop, which stops a drag from overwriting a filled slot.
        If sender.Image Is Nothing Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

End Class
End Namespace
