' Lists the attributes of block references from the running CAD drawing in the grid L, writes grid
' edits back into the drawing, and exports the grid as a CAD table. AttInListeeinlesen gets a
' selection set from BlöckeWählen. In mode 0 it fills one row per reference from GetAttributes; in
' mode 1 it counts references per block name. The mode is the WAHL registry value, which the Wahl
' combo box keeps up to date. Mode 0 rows keep their block reference in Tag for AttMarkieren and
' L_CellEndEdit. ListeInTabelle builds the table and BlockInsertMove lets the user place it.
Namespace BusManger16
Public Class AttListe
    ''' <summary>
    ''' One attribute as GetAttributes fills it: Af is the column header (the attribute definition's
    ''' prompt, or the tag when none is found), We is the attribute text, and BE is the tag, which
    ''' also serves as the grid column name.
    ''' </summary>
    Public Structure AttSatz
        Dim Af As String
        Dim We As String
        Dim BE As String
    End Structure

    ''' <summary>
    ''' Attributes of one block reference. Anzahl holds the upper bound of La, not the count: three
    ''' attributes give La(0..2) and Anzahl 2, so callers loop 0 To Anzahl.
    ''' </summary>
    Public Structure LiAtt
        Dim La() As AttSatz
        Dim Anzahl As Int16
    End Structure
#Region "Declarations"
    ''' <summary>
    ''' False until Shown, so the Filter and Wahl change handlers do not write the registry while
    ''' Load restores their values. AttInListeeinlesen does nothing while it is False, and
    ''' AttListe_Move clears it while it moves the form itself.
    ''' </summary>
    Private aktuall As Boolean                              'wird benötigt damit die Textänderung nicht alle Textelemnte abklappert
    ''' <summary>
    ''' Registry section under which the FILTER and WAHL settings of this form are kept.
    ''' </summary>
    Private Key As String = "AttListe"
    ''' <summary>
    ''' Name of the selection set that BlöckeWählen deletes and recreates on every pick, so a set
    ''' left from an earlier read does not collide with the new one.
    ''' </summary>
    Public Const SeNa As String = "ASK_BuS_AttListe"
#End Region
#Region "Form ereignisse"
    Private Sub AttListe_Load(sender As Object, e As EventArgs) Handles Me.Load
        '------------------------------------------------Init Controls
        Reg.Vorgabe(Key, "FILTER", "")
        Reg.Vorgabe(Key, "WAHL", 0)
        Text = Sp.AT(0) & " - " & BuS.Text
        Wahl.Items.Clear()
        Wahl.Items.Add(Sp.AT(11))
        Wahl.Items.Add(Sp.AT(12))
        mnuTsOK1.ToolTipText = Sp.AT(1)
        mnuTsOK2.ToolTipText = Sp.AT(2)
        mnuTsTabelle.ToolTipText = Sp.AT(3)
        Hinweis.Text = ""
        ' aktuall is still False here, so assigning Filter.Text and Wahl.SelectedIndex fires their
        ' change handlers without writing the same values back to the registry.
        Filter.Text = Reg.Lesen(Key, "FILTER")
        Wahl.SelectedIndex = Reg.Lesen(Key, "WAHL")
        ' Only mode 0 applies the filter while listing, so the box is disabled for any other mode;
        ' Wahl_Click repeats this rule when the mode changes.
        Select Case Wahl.SelectedIndex
            Case 0 'Möglichst groß
                Filter.Enabled = True
            Case Else 'Möglichst klein
                Filter.Enabled = False
        End Select
        Filter.ToolTipText = Sp.AT(4) & vbCrLf & Sp.AT(5)
        ' Mono lays the tool strip out by the box's preferred width, which is 0 there.
        Filter.TextBox.MinimumSize = New Size(Filter.Width, 0)
        PB.Visible = False
        '------------------------------------------------Lange Menüzeile
        mnuTS.Cursor = Cursors.Hand
        mnuTsHilf.ToolTipText = Sp.TS(6) 'Hilfe
        mnuTsAus.ToolTipText = Sp.TS(9) 'Schließen
        BuS.WSmin()
    End Sub
    '===============================================================================
    Private Sub AttListe_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' From here on the change handlers store user edits, and AttInListeeinlesen is allowed to
        ' run.
        aktuall = True
        'Liste einlesen
        If MsgBox(Sp.AT(6), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, Me.Text) = MsgBoxResult.Yes Then
            AttInListeeinlesen()
        End If
        '----------------------------Fenster Zuordnung----------------
        If CBool(Reg.Lesen("Einstellungen", "FensterVorne")) = True Then
            Me.TopMost = True
            Refresh()
        Else
            Me.TopMost = False
            Try
                AppActivate(Text)
            Catch ex As Exception

            End Try
            Me.Focus()
            Me.Refresh()
        End If
    End Sub
    '===============================================================================
    Private Sub AttListe_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        BsFu.HilfeDateiStart("attribute.html")
    End Sub
    '===============================================================================
    Private Sub AttListe_Move(sender As Object, e As EventArgs) Handles Me.Move
        Dim l As Integer 'Left
        Dim t As Integer 'Top
        Dim w As Integer 'Width
        Dim h As Integer 'Height
        Dim r As Integer 'Right
        Dim b As Integer 'Bottom
        Dim f As Integer 'Frame
        Dim Sx As Integer 'Screen Width
        Dim Sx2 As Integer 'Screen 2 Width
        Dim Sy As Integer 'Screen Height
        Dim sf As Integer 'Screen Frame Size

        ' Snaps the form to a screen edge when that edge is within sf (10) pixels, leaving a gap
        ' of f: 6 for a fixed single border, 0 for a sizable one. Example on the first screen with
        ' Sx 1920 and width 400: a left edge at 5 moves to f, and a right edge at 1915 moves Left
        ' to 1920 − 400 − f.
        If Me.WindowState = FormWindowState.Normal Then
            ' Setting Left or Top raises Move again, so aktuall is cleared while the form is
            ' positioned and set back at the end, which keeps the handler from reacting to its own
            ' moves.
            If aktuall = True Then
                Dim MySceen, X As Screen
                MySceen = Nothing
                X = Nothing
                Select Case Me.FormBorderStyle
                    Case FormBorderStyle.FixedSingle
                        f = 6
                    Case FormBorderStyle.Sizable
                        f = 0
                    Case Else

                End Select
                aktuall = False
                MySceen = System.Windows.Forms.Screen.AllScreens(0)
                Try
                    ' With a single screen, AllScreens(1) throws, and X stays Nothing so only the
                    ' first screen's sizes are used.
                    X = System.Windows.Forms.Screen.AllScreens(1)
                Catch ex As Exception
                    X = Nothing
                End Try

                sf = 10
                w = Me.Width
                h = Me.Height
                l = Me.Left
                r = Me.Left + w
                t = Me.Top
                b = t + h
                Sx = MySceen.WorkingArea.Width
                Sy = MySceen.WorkingArea.Height
                ' A left edge beyond the first screen's width minus sf sends the form to the
                ' second-screen branch, where the code places that screen right of the first. Left
                ' snapping uses Sx and right snapping uses Sx + Sx2. Example: Sx 1920 and a left
                ' edge at 1915 give Left = 1920 + f.
                If l > Sx - sf Then
                    If Not X Is Nothing Then
                        Sx2 = X.WorkingArea.Width
                        Sy = X.WorkingArea.Height
                    End If
                    'links
                    'Screen
                    If (l < Sx + sf) And (l > Sx - sf) Then
                        Me.Left = Sx + f
                    End If
                    'rechts
                    If (r > Sx + Sx2 - sf) And (r < Sx + Sx2 + sf) Then
                        Me.Left = Sx + Sx2 - w - f
                    End If
                Else
                    'links
                    'Screen
                    If (l < sf) And (l > -sf) Then
                        Me.Left = f
                    End If
                    'rechts
                    If (r > Sx - sf) And (r < Sx + sf) Then
                        Me.Left = Sx - w - f
                    End If
                End If

                'oben
                If (t < sf) And (t > -sf) Then
                    Me.Top = f
                End If
                'unten
                If (b > Sy - sf) And (b < Sy + sf) Then
                    Me.Top = Sy - h - f
                End If
                aktuall = True
            End If
        End If
    End Sub
    '===============================================================================
    Private Sub AttListe_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        BuS.WSvor()
    End Sub
    '===============================================================================
    Private Sub L_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles L.CellMouseClick
        ' A right click on a cell removes both its column and its row. On a column header RowIndex
        ' is −1, so only the column goes; on a row header ColumnIndex is −1, so only the row goes.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If e.ColumnIndex >= 0 Then
                    L.Columns.Remove(L.Columns(e.ColumnIndex).Name)
                End If
                If e.RowIndex >= 0 Then
                    L.Rows.Remove(L.Rows.Item(e.RowIndex))
                End If
            Case Windows.Forms.MouseButtons.Left
                ' A left click highlights the block reference behind the clicked row.
                AttMarkieren(e.RowIndex)
        End Select
    End Sub
    '===============================================================================
    Private Sub L_SelectionChanged(sender As Object, e As EventArgs) Handles L.SelectionChanged
        ' With no selected row, SelectedRows(0) throws and the exception is swallowed, so clearing
        ' the selection leaves the drawing as it is.
        Try
            AttMarkieren(L.SelectedRows(0).Index)
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Block Attribut Markieren"
    ''' <summary>
    ''' Highlights the block reference stored in the Tag of row Pos, but only when CAD.ObjektSuchen
    ''' returns 2, after CAD.Regen. Mode 1 rows have no Tag, and a header index of −1 is out of
    ''' range, so in those cases the call fails and the exception is ignored.
    ''' </summary>
    Private Sub AttMarkieren(Pos As Short)
        If CAD.ObjektSuchen = 2 Then
            CAD.Regen()
            Try
                L.Rows(Pos).Tag.Highlight(True)
            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region
#Region "Bestückungsliste bearbeiten"
    Private Sub L_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles L.CellEndEdit
        ' Edits are written back only in mode 0, read from the registry rather than from the combo
        ' box, and only in rows read in mode 0, whose Tag holds the block reference. The column
        ' Name is the attribute tag, so every attribute with that tag gets the new text.
        If CInt(Reg.Lesen(Key, "WAHL")) = 0 And Not L.Rows(e.RowIndex).Tag Is Nothing Then
            '0 = möglichst Genau
            '1 = möglichst wenige
            Dim AttArray As Array
            Dim BlockObject As Object
            Dim i As Short
            Dim c As Short = e.RowIndex
            Dim Name As String = L.Columns.Item(e.ColumnIndex).Name
            BlockObject = L.Rows(c).Tag
            ' getAttributes returns the attribute objects of the reference. Each one whose
            ' TagString equals the edited column's Name receives the cell text, so duplicate tags
            ' on one reference all change together.
            AttArray = BlockObject.getAttributes
            For i = 0 To AttArray.Length - 1
                If AttArray(i).TagString = Name Then
                    Dim T As String = L.Rows(c).Cells(e.ColumnIndex).Value.ToString
                    Try
                        ' The MText content is set before TextString. A single-line attribute
                        ' takes no MText content, so it gets the text as TextString alone.
                        AttArray(i).MTextAttributeContent = T
                        AttArray(i).TextString = T
                    Catch ex As Exception
                        AttArray(i).TextString = T
                    End Try
                End If
            Next
        End If
    End Sub
#End Region
#Region "Menuzeile Click"
    Private Sub mnuTS_MouseHover(sender As Object, e As EventArgs) Handles mnuTS.MouseHover
        Activate()
    End Sub
    '========================================
    Private Sub mnuTsOK1_Click(sender As Object, e As EventArgs) Handles mnuTsOK1.Click
        ' Reads every block reference in the drawing.
        AttInListeeinlesen()
    End Sub
    '========================================
    Private Sub mnuTsOK2_Click(sender As Object, e As EventArgs) Handles mnuTsOK2.Click
        ' Lets the user pick block references on screen instead of reading the whole drawing.
        AttInListeeinlesen(False)
    End Sub
    '========================================
    Private Sub mnuTsTabelle_Click(sender As Object, e As EventArgs) Handles mnuTsTabelle.Click
        ListeInTabelle()
    End Sub
#End Region
    Private Sub Filter_Click_1(sender As Object, e As EventArgs) Handles Filter.TextChanged
        ' Stores the filter only after Shown; during Load the value just read is not written back.
        If aktuall = True Then
            Reg.Schreiben(Key, "FILTER", Filter.Text)
        End If
    End Sub
    '========================================
    Private Sub Wahl_Click(sender As Object, e As EventArgs) Handles Wahl.SelectedIndexChanged
        ' The mode is stored at once, because AttInListeeinlesen and L_CellEndEdit read WAHL from
        ' the registry rather than from this combo box.
        If aktuall = True Then
            Reg.Schreiben(Key, "WAHL", Wahl.SelectedIndex)
            Select Case Wahl.SelectedIndex
                Case 0 'Möglichst groß
                    Filter.Enabled = True
                Case Else 'Möglichst klein
                    Filter.Enabled = False
            End Select
        End If
    End Sub
#Region "Menuzeile Click"

    Private Sub mnuTsHilf_Click(sender As Object, e As EventArgs) Handles mnuTsHilf.Click
        BsFu.HilfeDateiStart("attribute.html")
    End Sub
    '========================================
    Private Sub mnuTsAus_Click(sender As Object, e As EventArgs) Handles mnuTsAus.Click
        Me.Close()
    End Sub
#End Region
#Region "Attribute einlesen"
    ''' <summary>
    ''' Fills the grid from block references. alle True selects the whole drawing; False hides this
    ''' form so the user picks in the CAD window. Columns are cleared first, so each call replaces
    ''' the previous listing. The grid and tool strip are disabled while it runs and re-enabled at
    ''' the end. An empty result hides the grid and shows the Sp.AT(9) text in Hinweis instead.
    ''' </summary>
    Private Sub AttInListeeinlesen(Optional ByVal alle As Boolean = True)
        Dim Sel As Object
        Dim BL, BT As DataGridViewRow
        Dim Ind As Short
        Dim r As Short
        Dim e As Short
        Dim Anzahl As Int16
        Dim APos As Short
        Dim AA As LiAtt
        Dim FN As String
        Dim Name As String
        Dim AttN As String
        Dim Bn As String
        If aktuall = True Then
            Me.Cursor = Cursors.WaitCursor
            L.Enabled = False
            mnuTS.Enabled = False
            L.Columns.Clear()
            L.Visible = True
            Hinweis.Visible = False
            Hinweis.Text = ""
            Refresh()
            ' Nothing is read unless CAD.Start succeeds; the controls below are re-enabled either
            ' way.
            If CAD.Start(CadNr, True, True) = True Then
                If alle = False Then
                    Me.Visible = False
                    ' The CAD window is activated by its caption so that the on-screen pick takes
                    ' place there; a failure to find it is ignored.
                    Select Case CadNr 'Auswahl des aktuellen CADs
                        Case 1 'Autocad
                            Try
                                AppActivate(ACadObj.Caption)
                            Catch ex As Exception

                            End Try
                        Case 2 'BricsCad
                            Try
                                AppActivate(BCadObj.Caption)
                            Catch ex As Exception

                            End Try
                    End Select
                End If
                Sel = BlöckeWählen("insert", alle)
                '=================================================================================================
                If alle = False Then
                    Me.Visible = True
                    AppActivate(Me.Text)
                End If
                ' A cancelled pick gives Nothing, and then nothing is listed.
                Select Case If(Sel Is Nothing, -1, CInt(Reg.Lesen(Key, "WAHL")))
                    ' Mode 0: one row per block reference and one column per attribute tag.
                    Case 0 'möglichst einzelne Block referenzen aufzulisen
                        PB.Visible = True
                        PB.Maximum = Sel.count
                        PB.Value = 0
                        For r = 0 To Sel.count - 1
                            PB.Value += 1
                            AA = GetAttributes(Sel(r))
                            APos = -1
                            For e = 0 To AA.Anzahl
                                FN = AA.La(e).BE 'Feld Name
                                ' Attributes whose tag starts with the filter text are left out.
                                ' StartsWith with an empty string is always True, so the Or clause
                                ' is what lets every attribute through when the filter is empty.
                                ' Example: filter "X" skips tag "XPOS" and keeps "NAME".
                                If Not FN.StartsWith(Filter.Text) Or Filter.Text = "" Then
                                    AttN = AA.La(e).Af 'Attribut Name
                                    Name = AA.La(e).We.Replace("%%u", "")
                                    ' Columns are named by tag and created on first use, so
                                    ' references of different blocks share a column whenever their
                                    ' tags match. The header comes from the first reference that
                                    ' brought the tag.
                                    If L.Columns.Item(FN) Is Nothing Then
                                        Ind = L.Columns.Add(FN, AttN) ' Irgendwas, Attributname in Zeile 0 
                                        L.Columns.Item(Ind).ToolTipText = Sp.AT(8) & "'" & FN & "'" & vbCrLf & Sp.AT(7)
                                    End If
                                    ' A new grid row starts at each reference's first attribute
                                    ' that the filter lets through, and the following attributes
                                    ' of that reference fill the same row.
                                    If APos = -1 Then
                                        APos = L.Rows.Add() 'numerischer Indexwert geht von 0 aufwärts
                                    End If
                                    ' Tag keeps the block reference object for L_CellEndEdit and
                                    ' AttMarkieren. A reference whose attributes are all filtered
                                    ' out gets no row at all.
                                    L.Rows.Item(APos).Cells(FN).Value = Name
                                    L.Rows.Item(APos).Tag = Sel(r)
                                End If
                            Next
                        Next
                    ' Mode 1: one row per block name with its number of references. These rows
                    ' carry no Tag, so edits here are not written back.
                    Case 1 'möglichst wenige Block
                        PB.Visible = True
                        PB.Maximum = Sel.count
                        PB.Value = 0

                        L.Columns.Add("BlockNamen", "Blocknamen")
                        L.Columns.Add("BlockAnzahl", "Anzahl")
                        '-------------------------------------------------BlockListe einladen
                        With L.Rows
                            For r = 0 To Sel.count - 1
                                PB.Value += 1
                                Bn = Sel.Item(r).Name
                                APos = .Add()
                                .Item(APos).Cells("BlockNamen").Value = Sel.Item(r).Name
                                .Item(APos).Cells("BlockAnzahl").Value = "1"
                            Next
                        End With
                        ' Sorting places equal names next to each other, so the merge pass below
                        ' only has to compare neighbouring rows.
                        L.Sort(L.Columns.Item("BlockNamen"), System.ComponentModel.ListSortDirection.Ascending)
                        If L.Rows.Count > 1 Then
                            PB.Maximum = L.Rows.Count - 1
                            PB.Value = 0
                            ' When a row has the same name as the one above, the upper row's count
                            ' goes up by one and the row is removed. r -= 1 makes the next step
                            ' look at the row that moved into index r. Example: picked names B, A,
                            ' B sort to A, B, B; at r 2 the second B merges, leaving A 1 and B 2.
                            For r = 1 To L.Rows.Count - 1
                                Try
                                    PB.Value = r
                                    BL = L.Rows.Item(r - 1)
                                    BT = L.Rows.Item(r)
                                    If BL.Cells("BlockNamen").Value.ToString = BT.Cells("BlockNamen").Value.ToString Then
                                        'Zeile zusammenfügen 
                                        Anzahl = CInt(L.Rows.Item(r - 1).Cells("BlockAnzahl").Value) ' vorherigen Anzahl
                                        Anzahl += 1
                                        L.Rows.Item(r - 1).Cells("BlockAnzahl").Value = Anzahl.ToString
                                        L.Rows.Remove(BT)
                                        r -= 1
                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                        End If

                End Select
            End If
            '=================================================================================================
            L.Refresh()
            PB.Visible = False
            Me.Cursor = Cursors.Default
            L.Enabled = True
            mnuTS.Enabled = True
            If L.Rows.Count = 0 Then
                L.Visible = False
                Hinweis.Visible = True
                Hinweis.Text = Sp.AT(9)
            End If
        End If
    End Sub
#End Region
#Region "Block einlesen"
    ''' <summary>
    ''' Builds the selection set SeNa in the active CAD document, filtered on DXF group code 0
    ''' (entity type) against FilterNamen; the caller passes "insert", so only block references are
    ''' taken. Any existing set of that name is deleted first so Add can create it again. Returns
    ''' the set, or Nothing for an unknown CadNr or when any step throws; AttInListeeinlesen then
    ''' lists nothing.
    ''' </summary>
    Private Function BlöckeWählen(ByVal FilterNamen As Object, Optional ByVal alle As Boolean = True) As Object
        Dim Ind(0) As Short
        Dim ObDa(0) As Object
        Dim i As Integer
        Dim ASel As AutoCAD.AcadSelectionSet
        Dim BSel As BricscadApp.AcadSelectionSet

        'Selection Set löschen
        Try
            ' One filter pair, code 0 with value FilterNamen, passed as two parallel one-element
            ' arrays of codes and values.
            Ind(0) = 0
            ObDa(0) = FilterNamen
            Select Case CadNr
                Case 1 'Auto Cad
                    With ACadObj.ActiveDocument.SelectionSets

                        If .Count <> 0 Then
                            For i = 0 To .Count - 1
                                If .Item(i).Name = SeNa Then
                                    .Item(i).Delete()
                                    Exit For
                                End If
                            Next
                        End If
                        ASel = .Add(SeNa)

                        ' alle True selects the whole drawing; False waits for the user's pick on
                        ' screen.
                        If alle = True Then
                            ASel.Select(AutoCAD.AcSelect.acSelectionSetAll, , , Ind, ObDa)
                        Else
                            ASel.SelectOnScreen(Ind, ObDa)
                        End If
                    End With
                    BlöckeWählen = ASel
                ' The same steps against the second CAD interface.
                Case 2 ' Bricscad
                    With BCadObj.ActiveDocument.SelectionSets
                        If .Count <> 0 Then
                            For i = 0 To .Count - 1
                                If .Item(i).Name = SeNa Then
                                    .Item(i).Delete()
                                    Exit For
                                End If
                            Next
                        End If
                        BSel = .Add(SeNa)

                        If alle = True Then
                            BSel.Select(BricscadDb.AcSelect.acSelectionSetAll, , , Ind, ObDa)
                        Else
                            BSel.SelectOnScreen(Ind, ObDa)
                        End If
                    End With
                    BlöckeWählen = BSel
                Case Else
                    BlöckeWählen = Nothing
            End Select
        Catch ex As Exception
            BlöckeWählen = Nothing
        End Try
    End Function
#End Region
#Region " Block Attribute einlesen "
    ''' <summary>
    ''' Reads every attribute of one block reference into a LiAtt. Values come from TextString for
    ''' CadNr 1 and from MTextAttributeContent for CadNr 2, which L_CellEndEdit mirrors when writing
    ''' back. The block definition found by SearchBlockRef supplies the header prompts. Any
    ''' exception shows a message box and sets Anzahl to 0.
    ''' </summary>
    Private Function GetAttributes(blockObj As Object) As LiAtt
        Dim Position As Object
        Dim AttArray As Array
        Dim blockDef As Object
        GetAttributes = New LiAtt
        Try
            blockDef = SearchBlockRef(blockObj.Name)
            '----------------------------------------------
            If (blockObj Is Nothing) = False Or (blockDef Is Nothing) = False Then
                Select Case CadNr
                    Case 1 'auto cad
                        AttArray = blockObj.getAttributes
                        GetAttributes.Anzahl = UBound(AttArray)
                        ReDim GetAttributes.La(GetAttributes.Anzahl)
                        For Position = LBound(AttArray) To UBound(AttArray)
                            GetAttributes.La(Position).We = AttArray(Position).TextString
                            GetAttributes.La(Position).BE = AttArray(Position).TagString
                            Try
                                ' The prompt is read from the definition's attribute definition
                                ' with the same tag. Without one, the tag is used as the column
                                ' header.
                                GetAttributes.La(Position).Af = GetAttributes.La(Position).BE
                                ' Every attribute definition in the block definition is checked
                                ' without stopping, so if one tag has several definitions the last
                                ' prompt wins. A missing definition (blockDef Nothing) throws
                                ' inside this Try, and the tag stays as the header.
                                For Each Def As Object In blockDef
                                    If Def.ObjectName = "AcDbAttributeDefinition" AndAlso Def.TagString = GetAttributes.La(Position).BE Then GetAttributes.La(Position).Af = Def.PromptString
                                Next
                            Catch ex As Exception
                                GetAttributes.La(Position).Af = GetAttributes.La(Position).BE
                            End Try
                        Next Position
                    Case 2 'Bricscad
                        AttArray = blockObj.getAttributes
                        GetAttributes.Anzahl = UBound(AttArray)
                        ReDim GetAttributes.La(GetAttributes.Anzahl)
                        For Position = LBound(AttArray) To UBound(AttArray)
                            GetAttributes.La(Position).We = AttArray(Position).MTextAttributeContent
                            GetAttributes.La(Position).BE = AttArray(Position).TagString
                            Try
                                GetAttributes.La(Position).Af = GetAttributes.La(Position).BE
                                For Each Def As Object In blockDef
                                    If Def.ObjectName = "AcDbAttributeDefinition" AndAlso Def.TagString = GetAttributes.La(Position).BE Then GetAttributes.La(Position).Af = Def.PromptString
                                Next
                            Catch ex As Exception
                                GetAttributes.La(Position).Af = GetAttributes.La(Position).BE
                            End Try
                        Next Position
                End Select
            End If
            '----------------------------------------------
        Catch ex As Exception
            GetAttributes.Anzahl = 0
            MsgBox("Error## CAD.GetAttributes")
        End Try
    End Function
#End Region
#Region "SearchBlockRef "
    ''' <summary>
    ''' Scans the Blocks collection of the active document in order and returns the first entry
    ''' whose Name equals SuchBlockNamen. It returns Nothing when no entry matches or CadNr is
    ''' neither 1 nor 2. GetAttributes passes a reference's Name, so the result is that reference's
    ''' block definition.
    ''' </summary>
    Private Function SearchBlockRef(SuchBlockNamen As Object) As Object
        Dim Position As Integer
        SearchBlockRef = Nothing
        Try
            Select Case CadNr
                Case 1 'auto Cad
                    For Position = 0 To ACadObj.ActiveDocument.Blocks.Count - 1
                        If (ACadObj.ActiveDocument.Blocks.Item(Position).Name = SuchBlockNamen) Then
                            Return ACadObj.ActiveDocument.Blocks.Item(Position)
                        End If
                    Next
                Case 2
                    For Position = 0 To BCadObj.ActiveDocument.Blocks.Count - 1
                        If (BCadObj.ActiveDocument.Blocks.Item(Position).Name = SuchBlockNamen) Then
                            Return BCadObj.ActiveDocument.Blocks.Item(Position)
                        End If
                    Next
            End Select
        Catch ex As Exception
            SearchBlockRef = Nothing
            MsgBox("Error## SearchBlockRef")
        End Try
    End Function
#End Region
#Region "exportliste"
    ''' <summary>
    ''' Writes the grid into a new model-space table at the origin with RCount + 2 rows: row 0 holds
    ''' the title Sp.AT(10), row 1 the column headers, and grid row e goes to table row e + 2.
    ''' Example: 3 grid rows and 4 columns give a 5 by 4 table, with columns 50 units wide and rows
    ''' 5 high. The form is hidden while the CAD window is active; any exception is shown and the
    ''' form restored.
    ''' </summary>
    Private Sub ListeInTabelle()
        Dim e As Integer 'Zeile
        Dim P As Integer 'Spalte
        Dim Wert As Object
        Dim ATabelle As AutoCAD.AcadTable
        Dim BTabelle As BricscadDb.AcadTable
        Dim RCount As Integer 'Anzahl der eingelesene Block Referenzen
        Dim CCount As Integer 'Anzahl der Atrribute des Blockes
        Dim Breite As Double
        Dim Zeilenhöhe As Double
        Dim Mp As Object = New Double() {0, 0, 0}
        'Öffnen
        RCount = L.Rows.Count
        CCount = L.Columns.Count
        Breite = 50
        Zeilenhöhe = 5
        Try
            ' An empty grid, with no rows or no columns, exports nothing.
            If RCount > 0 And CCount > 0 Then

                If CAD.Start(CadNr, True, True) = True Then
                    'starten
                    Me.Visible = False
                    Select Case CadNr
                        Case 1 'Auto Cad
                            AppActivate(ACadObj.Caption)

                            ATabelle = ACadObj.ActiveDocument.ModelSpace.AddTable(Mp, RCount + 2, CCount, Zeilenhöhe, Breite)
                            '------------------------------------------------
                            ATabelle.SetCellDataType(0, 0, AutoCAD.AcValueDataType.acString, AutoCAD.AcValueUnitType.acUnitless)
                            ATabelle.SetCellValue(0, 0, Sp.AT(10))
                            For P = 0 To CCount - 1
                                Try
                                    Wert = L.Columns.Item(P).HeaderText
                                Catch ex As Exception
                                    Wert = ""
                                End Try
                                ATabelle.SetCellDataType(1, P, AutoCAD.AcValueDataType.acString, AutoCAD.AcValueUnitType.acUnitless)
                                ATabelle.SetCellValue(1, P, Wert)
                                For e = 0 To RCount - 1
                                    ' A cell whose Value is Nothing throws on ToString and becomes
                                    ' an empty string, and empty cells are left unset in the
                                    ' table.
                                    Try
                                        Wert = L.Rows.Item(e).Cells(P).Value.ToString
                                    Catch ex As Exception
                                        Wert = ""
                                    End Try
                                    If Wert <> "" Then
                                        ATabelle.SetCellDataType(e + 2, P, AutoCAD.AcValueDataType.acString, AutoCAD.AcValueUnitType.acUnitless)
                                        ATabelle.SetCellValue(e + 2, P, Wert.ToString)
                                    End If
                                Next
                            Next
                            '------------------------------- EB kopieren
                            BlockInsertMove()
                        Case 2 ' Bricscad
                            AppActivate(BCadObj.Caption)
                            BTabelle = BCadObj.ActiveDocument.ModelSpace.AddTable(Mp, RCount + 2, CCount, Zeilenhöhe, Breite)
                            '------------------------------------------------
                            BTabelle.SetCellDataType(0, 0, BricscadDb.AcValueDataType.acString, BricscadDb.AcValueUnitType.acUnitless)
                            BTabelle.SetCellValue(0, 0, Sp.AT(10))
                            For P = 0 To CCount - 1
                                Try
                                    Wert = L.Columns.Item(P).HeaderText
                                Catch ex As Exception
                                    Wert = ""
                                End Try
                                BTabelle.SetCellDataType(1, P, BricscadDb.AcValueDataType.acString, BricscadDb.AcValueUnitType.acUnitless)
                                BTabelle.SetCellValue(1, P, Wert)
                                For e = 0 To RCount - 1
                                    Try
                                        Wert = L.Rows.Item(e).Cells(P).Value.ToString
                                    Catch ex As Exception
                                        Wert = ""
                                    End Try
                                    If Wert <> "" Then
                                        BTabelle.SetCellDataType(e + 2, P, BricscadDb.AcValueDataType.acString, BricscadDb.AcValueUnitType.acUnitless)
                                        BTabelle.SetCellValue(e + 2, P, Wert.ToString)
                                    End If
                                Next
                            Next
                            '------------------------------- EB kopieren
                            BlockInsertMove()
                    End Select
                    '-------------------------------------
                    Me.Visible = True
                    Me.Focus()
                    AppActivate(Me.Text)
                    Me.Cursor = Cursors.Default
                    L.Enabled = True
                    mnuTS.Enabled = True
                End If
            End If
        Catch ex As Exception
            Me.Visible = True
            MsgBox(ex.Message, MsgBoxStyle.SystemModal + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0))
            Me.Cursor = Cursors.Default
            L.Enabled = True
            mnuTS.Enabled = True
        End Try
    End Sub
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub BlockInsertMove()
        Dim Cd As String 'Lisp Code
        Dim BN As String 'BlockName
        ' The tick count makes the block name different on each call, so a new export never reuses
        ' the block name of an earlier one.
        BN = "ASK_BuS_Tabelle_" & DateTime.Now.Ticks.ToString
        Cd = "(defun C:BlockInsertMove(/ P1) (command""_UCS""""_W"") (command""_Block""""" & BN & """(list 0 0 0)(entlast)"""") (princ""" & Sp.CAD(34) & """) (command""_insert""""" & BN & """""\\"" 1 1 0) (command""_explode""(entlast)) (princ))"
        CAD.LispCodeStart(Cd, "BlockInsertMove", False)
    End Sub

#End Region

End Class
End Namespace
