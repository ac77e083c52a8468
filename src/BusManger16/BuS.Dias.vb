' Shows a grid of drawing previews for the page selected in SNL and inserts, opens or deletes the
' drawing behind a chosen preview. DIA_ListeAk sizes the SLD grid from the selected SNL row and
' gives each PictureBox a Tag holding a base path with no extension. DiaEinfügen, DiaÖffnen and
' DiaLöschen add .DWG, .ASK, .INFO or .WMF to a Tag path to reach the files. DiaEinfügen saves the
' CAD UCS and ATTREQ, inserts the drawing through the LISP command that InsertMoveRotate builds,
' and can turn the result into solids and write part data before it restores the CAD state.
' DiaLöschen moves the files to the Recycle Bin and calls DIA_ListeAk again to rebuild the grid.
Imports System.IO

Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    'Dia
    Private Sub DIA_ListeAk()
        ' Row of the first selected SNL cell. The grid size and file prefix are read from this
        ' row.
        Dim ZeileSNgewählt As Short
        Dim SzBar As Double
        Dim SzSpa, DiaPfad As String
        Dim spH, spV As Short
        Dim tmpAK As Boolean
        Dim tmpDW As Boolean
        Dim tmpInfo As Boolean
        Dim tmpWMF As Boolean
        Dim a, i As Short
        Dim aDs() As String = {".WMF", ".DWG", ".ASK", ".INFO"}
        Dim ClrGrau As Color
        Dim ClrWeiss As Color
        Dim DiaNeuBeschreiben As PictureBox

        'Zeilennummer der ausgewählten Zelle ermitteln: 0 = Standarteinträge / 1 bis ? = Benutzereinträge
        Try
            ' With no selected cell, SelectedCells(0) throws and the catch falls back to row 0,
            ' the standard entry.
            ZeileSNgewählt = CShort(SNL.SelectedCells(0).RowIndex)
        Catch err As Exception
            ZeileSNgewählt = 0
        End Try

        'Zeilen und Spaltenanzahl übergeben und Formparameter eintragen
        spH = CShort(SNL.Rows(ZeileSNgewählt).Cells("SNL_SP5").Value)
        ' SP5 gives the column count (spH) and SP6 the row count (spV). The style loop below
        ' handles indexes 0 to 7 only.
        spV = CShort(SNL.Rows(ZeileSNgewählt).Cells("SNL_SP6").Value)

        'Formparameter laden
        ClrGrau = System.Drawing.Color.FromArgb(CInt(Reg.Lesen("Einstellungen", "HFB")))
        ' Both colours are stored as ARGB integers under the Einstellungen settings.
        ClrWeiss = System.Drawing.Color.FromArgb(CInt(Reg.Lesen("Einstellungen", "HFF")))

        'TableLayoutPanel ungültig machen
        SLD.Visible = False

        'Kurze Zeitverzögerung
        SzBar = 0.05
        Anhalten(SzBar)

        'Hintergrundpanel 
        SC1.Panel1.BackColor = ClrGrau

        'Zeilen und Spaltenanzahl festlegen
        For i = 0 To 7
            ' Rows from index spV upward collapse to height 0. With spV = 3, rows 0 to 2 get 12.5
            ' and rows 3 to 7 get 0. Columns follow spH the same way.
            If spV <= i Then
                SLD.RowStyles(i).Height = 0.0
            Else
                SLD.RowStyles(i).Height = 12.5
            End If
            If spH <= i Then
                SLD.ColumnStyles(i).Width = 0.0
            Else
                SLD.ColumnStyles(i).Width = 12.5
            End If
        Next

        'Galerie-Vorschaubilder Dateierweiterung
        a = 0
        ' File prefix for every cell: SVL_Pfad, then DateiKennung, then the selected page value,
        ' then "_". It needs a selected SVL row, because SelectedRows(0) throws when none is
        ' selected.
        SzSpa = SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_Pfad").Value.ToString & DateiKennung & SVL.Rows(SVL.SelectedRows(0).Index).Cells("SVL_SNgewählt").Value.ToString & "_"
        ' Cells are numbered row by row. With spH = 4, row 1 column 2 gets a = 6, so its base path
        ' ends in "_00006".
        For q As Short = 0 To spV - 1
            For z As Short = 0 To spH - 1
                If SLD.RowStyles(q).Height = 12.5 Then
                    DiaPfad = SzSpa & a.ToString.PadLeft(5, "0"c)
                    ' GetControlFromPosition takes the column first and the row second. Each
                    ' position is cast to a PictureBox.
                    DiaNeuBeschreiben = CType(SLD.GetControlFromPosition(z, q), PictureBox)
                    ' The Tag keeps the base path with no extension, which the insert, open and
                    ' delete methods extend.
                    DiaNeuBeschreiben.Tag = DiaPfad
                    tmpWMF = File.Exists(DiaPfad & aDs(0))
                    tmpDW = File.Exists(DiaPfad & aDs(1))
                    tmpAK = File.Exists(DiaPfad & aDs(2))
                    tmpInfo = File.Exists(DiaPfad & aDs(3))
                    ' No file at all gives an empty white cell. A .WMF with a .DWG or .ASK shows
                    ' the preview. A missing .WMF shows ErrorWMF, and a .WMF without .DWG and .ASK
                    ' shows ErrorDWG. The old picture is released first, and a preview is read from
                    ' memory, so its files are not held open while shown.
                    If DiaNeuBeschreiben.Image IsNot Nothing Then DiaNeuBeschreiben.Image.Dispose() : DiaNeuBeschreiben.Image = Nothing
                    If tmpWMF = False And tmpDW = False And tmpAK = False And tmpInfo = False Then
                        DiaNeuBeschreiben.BackColor = ClrWeiss
                        DiaNeuBeschreiben.Image = Nothing
                        DiaNeuBeschreiben.Refresh()
                    ElseIf tmpWMF = True And tmpDW = True Then
                        DiaNeuBeschreiben.BackColor = ClrGrau
                        ' The preview is read through a MemoryStream from a path whose backslashes
                        ' are turned into forward slashes. Windows file APIs accept either
                        ' separator.
                        DiaNeuBeschreiben.Image = System.Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes((DiaPfad & aDs(0)).Replace("\", "/"))))
                    ElseIf tmpWMF = True And tmpAK = True Then
                        DiaNeuBeschreiben.BackColor = ClrGrau
                        DiaNeuBeschreiben.Image = System.Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes((DiaPfad & aDs(0)).Replace("\", "/"))))
                    ElseIf tmpWMF = False Then
                        ' Error pictures come from the folder stored under Pfad/App.
                        ' Image.FromFile keeps that file locked while the image is in use.
                        DiaNeuBeschreiben.Image = System.Drawing.Image.FromFile(CStr(Reg.Lesen("Pfad", "App") & "ErrorWMF.wmf").Replace("\", "/"))
                    ElseIf tmpDW = False Or tmpAK = False Then
                        DiaNeuBeschreiben.Image = System.Drawing.Image.FromFile(CStr(Reg.Lesen("Pfad", "App") & "ErrorDWG.wmf").Replace("\", "/"))
                    Else
                        DiaNeuBeschreiben.Image = System.Drawing.Image.FromFile(CStr(Reg.Lesen("Pfad", "App") & "Error.wmf").Replace("\", "/"))
                    End If
                End If
                ' The counter a goes up for every grid position, so each cell's file number stays
                ' tied to its position.
                a += 1
            Next
        Next

        'TableLayoutPanel gültich machen
        SzBar = 0.05
        Anhalten(SzBar)

        DiaMarkieren(PB1)

        ' The grid is shown again only after all cells are filled and PB1 has been marked.
        SLD.Visible = True
    End Sub

    'nur Dia
    Private Sub DiaEinfügen(ByVal obj As PictureBox)
        ' Al holds the inserted entity, taken from the drawing area by index after the insert.
        Dim Al As Object = Nothing
        Dim Ol As Object
        Dim Weg2INF As String
        Dim Weg2DWG As String
        Dim Weg2ASK As String
        Dim i As Integer
        Dim Zeile As Integer
        Dim Array0, Array1 As Array
        Dim tmpLayer As String
        Dim tmpNr As Integer
        Dim tmpObjName As String
        Dim tmpArray2 As Array
        Dim tmpExtrudeLU As Boolean
        Dim Bl, TF As Object
        Dim TrueLocLa As Boolean
        Dim InfoText As Object = Nothing
        Dim tmpValue As Double
        Dim tmpAtt As Object = Nothing

        'Auswahl Schablonentabellenzeile
        ' Without a selected page (e.g. a folder without pages) there is nothing to insert.
        If SNL.SelectedCells.Count = 0 Then Exit Sub
        Zeile = CShort(SNL.SelectedCells(0).RowIndex)

        'Blobwert min/max
        tmpValue = Convert.ToDouble(LG_Wert.Value)

        'Quaderlager aktiv
        tmpExtrudeLU = CBool(SNL.Rows(Zeile).Cells("SNL_SP4").Value)

        ' SP3 chooses between the real height tmpValue and a token height, and decides whether a
        ' plain block gets a thickness.
        TrueLocLa = CBool(SNL.Rows(Zeile).Cells("SNL_SP3").Value)

        ' Weg2INF starts as the base path and gets ".INFO" appended only after the insert.
        Weg2INF = obj.Tag.ToString.Replace("\", "/")
        Weg2DWG = Weg2INF & ".DWG"
        Weg2ASK = Weg2INF & ".ASK"
        Try
            'prüfen ob es CAD gibt
            If CAD.Start(CadNr, True, True) = True Then
                CAD.StatusAnzeige(Sp.BuS(3))

                If mnuTsFix.Checked = False Then
                    ' The form is hidden unless mnuTsFix is checked. BuSinVordergrund brings it
                    ' back at the end.
                    Me.Visible = False
                End If

                ' The UCS is saved here and put back by BksSetzen on both the normal path and the
                ' error path.
                CAD.BksSichernWsetzen()

                ' ATTREQ is saved and set to 0 so the insert does not prompt for attribute values.
                ' The saved value is put back at the end, also when the insert stops or fails.
                tmpAtt = CAD.ParameterGet("ATTREQ")
                CAD.ParameterSet("ATTREQ", 0)

                'Maßeinheit Zoll
                CAD.ParameterSet("INSUNITS", CInt(Reg.Lesen("CAD", "InsUnits")))

                'Layer 0 aktivieren
                If CBool(Reg.Lesen("Einstellungen", "Layer0")) = True Then
                    CAD.Layer0Setzen()
                End If

                ' An existing .DWG is inserted directly. Otherwise, for VersionsNr 2, 12 or 22, a
                ' temporary .DWG is built from the .ASK file.
                If IO.File.Exists(Weg2DWG) Then
                    InsertMoveRotate(Weg2DWG)
                Else

                    Select Case VersionsNr
                        Case 2, 12, 22
                            If IO.File.Exists(Weg2DWG) Then
                                IO.File.Delete(Weg2DWG)
                            End If

                            'Kopieren ask2dwg
                            Dim muBytes() As Byte
                            ' A missing .ASK file, or one shorter than 11 bytes, throws here. The
                            ' outer Catch then reports the error and restores the CAD state.
                            muBytes = IO.File.ReadAllBytes(Weg2ASK)

                            ' Only .ASK files whose byte 10 is at most 16 are converted. Any other
                            ' value shows a message, brings the form back and skips to the
                            ' restore at the end without inserting.
                            If muBytes(10) <= 16 Then
                                ' Byte 9 decides what goes into byte 5: 0 gives 49, 1 gives 52 and
                                ' 2 gives 55. For any other value a message is shown, byte 5 keeps
                                ' its value, and the conversion still goes on.
                                Select Case muBytes(9)
                                    Case 0
                                        muBytes(5) = 49
                                    Case 1
                                        muBytes(5) = 52
                                    Case 2
                                        muBytes(5) = 55
                                    Case Else
                                        MsgBox(Sp.CAD(37), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.SystemModal, Sp.BuS(0))
                                End Select

                                ' The last byte must take byte 3 before bytes 0 to 4 are
                                ' overwritten, because byte 3 is replaced just below.
                                muBytes(muBytes.Length - 1) = muBytes(3)
                                muBytes(0) = 65
                                muBytes(1) = 67
                                muBytes(2) = 49
                                muBytes(3) = 48
                                muBytes(4) = 50
                                muBytes(6) = 0
                                muBytes(7) = 0
                                muBytes(8) = 0
                                muBytes(9) = 0
                                muBytes(10) = 0
                                ' The rebuilt bytes are written as a .DWG next to the .ASK,
                                ' inserted, and then deleted, so only the .ASK file remains.
                                IO.File.WriteAllBytes(Weg2DWG, muBytes)
                                InsertMoveRotate(Weg2DWG)
                                If IO.File.Exists(Weg2DWG) Then
                                    IO.File.Delete(Weg2DWG)
                                End If
                            Else
                                MsgBox(Sp.CAD(38), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.SystemModal, Sp.BuS(0))
                                Me.Visible = True
                                AppActivate(Me.Text)
                                ' The jump skips all post-processing but still restores ATTREQ,
                                ' the UCS and the status text.
                                GoTo Zurücksetzen
                            End If

                        Case Else
                            ' Any other VersionsNr with no .DWG on disk shows a message and
                            ' inserts nothing.
                            MsgBox(Sp.Fe(6), MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.SystemModal, Sp.BuS(0))
                            Me.Visible = True
                            AppActivate(Me.Text)
                            GoTo Zurücksetzen

                    End Select
                End If

                Try

                    ' For any CadNr other than 1 or 2, Al stays Nothing. The late-bound calls
                    ' below then throw into the empty inner Catch, which goes on to the restore.
                    Select Case CadNr
                        Case 1
                            Al = CAD.Bereich().Item(CAD.LetztesElement() - 1)
                        Case 2
                            Al = CAD.Bereich().Item(CAD.LetztesElement() - 1)
                    End Select

                    'Hyperlink auch wenn keine INFO-Datei vorhanden ist
                    Select Case VersionsNr
                        ' Versions 2, 12 and 22 get no hyperlink. Every other version attaches a
                        ' fixed hyperlink with a description and a named location.
                        Case 2, 12, 22
                        Case Else
                            Al.Hyperlinks.Add("Muster CAD")
                            Al.Hyperlinks.Item(0).URL = "http://www.muster-cad.example"
                            Al.Hyperlinks.Item(0).URLDescription = "Muster CAD Homepage"
                            Al.Hyperlinks.Item(0).URLNamedLocation = "Max Mustermann"
                    End Select

                    If CBool(Reg.Lesen("Einstellungen", "AttEditAnzeigen")) = True Then
                        If Al.hasAttributes Then
                            Ol = Al.getAttributes
                            ' The attribute editing command is sent only if the setting is on and
                            ' the block has at least one attribute (UBound >= 0). For any CadNr
                            ' other than 1 or 2, tx stays "".
                            If UBound(Ol) >= 0 Then
                                Dim ds As String = """"
                                Dim tx As String = ""
                                Select Case CadNr
                                    Case 1, 2
                                        tx = "_ddatte (entlast) "
                                End Select

                                'ATTEDIT /SINGLE /ALL
                                CAD.CommandSend(tx, False)
                            End If
                        End If
                    End If

                    ' The block is exploded. The first piece that Umwandeln2Din3D can convert
                    ' becomes the base solid Bl, and every other convertible piece is extruded and
                    ' subtracted from Bl as a hole. The leftovers and the block are then deleted,
                    ' and the jump to TLer skips the thickness branch.
                    If tmpExtrudeLU = True Then
                        Array0 = Al.explode
                        Bl = Nothing
                        TF = Nothing
                        For i = 0 To CShort(Array0.Length - 1)
                            Bl = Umwandeln2Din3D(Array0(i), True)
                            If Bl IsNot Nothing Then
                                tmpLayer = Bl.Layer
                                If TrueLocLa = True Then
                                    Bl = CAD.addExtruded(Bl, tmpValue, 0.0)
                                Else
                                    Bl = CAD.addExtruded(Bl, 0.0001, 0.0)
                                End If
                                Bl.Layer = tmpLayer
                                'erstes Objekt löschen
                                Array0(i) = Nothing
                                Exit For
                            End If
                        Next

                        'Alle in Volumen umwandeln
                        For i = 0 To CShort(Array0.Length - 1)
                            If Array0(i) IsNot Nothing Then
                                TF = Umwandeln2Din3D(Array0(i), False)
                                If TF IsNot Nothing Then
                                    If TrueLocLa = True Then
                                        TF = CAD.addExtruded(TF, tmpValue, 0.0)
                                    Else
                                        TF = CAD.addExtruded(TF, 0.0001, 0.0)
                                    End If
                                    'Löcher bohren
                                    Bl = CAD.Subtraction3D(Bl, TF)
                                End If
                            End If
                        Next

                        'Löschung aller übrigen Objekte
                        For i = 0 To CShort(Array0.Length - 1)
                            If Array0(i) IsNot Nothing Then
                                Try
                                    Array0(i).delete()
                                Catch ex As Exception

                                End Try
                            End If
                        Next
                        Try
                            Al.delete()
                        Catch ex As Exception

                        End Try
                        GoTo TLer
                    End If

                    ' Without SP4 but with SP3, each exploded piece gets thickness tmpValue,
                    ' except regions, solids and nested block references. If both flags are off,
                    ' the inserted block stays as it is.
                    If TrueLocLa = True And tmpExtrudeLU = False Then
                        'Normalen Block in Volumen umwandeln
                        Array1 = Al.explode
                        For i = 0 To CShort(Array1.Length - 1)
                            'Objekt-Type 
                            tmpObjName = Array1(i).objectname

                            Select Case Array1(i).objectname
                                Case "AcDbRegion", "AcDb3dSolid", "AcDbBlockReference"
                                Case Else
                                    Array1(i).Thickness = tmpValue
                                    Array1(i).update()
                            End Select
                        Next

                        'original Block löschen
                        Al.delete()
                    End If
TLer:
                    'Array Array2 & Zeilennr bestimmen
                    tmpNr = CAD.LetztesElement()

                    Weg2INF &= ".INFO"

                    If IO.File.Exists(Weg2INF) Then
                        Dim tmpQuickAdd As String = ""
                        Dim tmpKurzBez As String = ""
                        ' The .INFO text is split on "|". Field 1 is the quick-add number and
                        ' field 2 the short name, and field 0 is not used. "a|b|c" gives
                        ' tmpQuickAdd "b" and tmpKurzBez "c".
                        tmpArray2 = IO.File.ReadAllText(Weg2INF).Split("|"c)

                        If tmpArray2.Length > 1 Then
                            tmpQuickAdd = CStr(tmpArray2(1))
                        End If

                        If tmpArray2.Length > 2 Then
                            tmpKurzBez = CStr(tmpArray2(2))
                        End If

                        Select Case CadNr
                            Case 1
                                InfoText = CAD.Bereich().Item(tmpNr - 1)
                            Case 2
                                InfoText = CAD.Bereich().Item(tmpNr - 1)
                        End Select

                        ' Part data is written only when field 1 is not empty. The height tmpValue
                        ' is passed only when SP3 is set, and 0 is passed otherwise.
                        If TrueLocLa = True Then
                            If tmpQuickAdd <> "" Then
                                CAD.ASK_TeileNrSchreiben(InfoText, tmpQuickAdd, tmpKurzBez, tmpValue, 0.0, 0.0)
                            End If
                        Else
                            If tmpQuickAdd <> "" Then
                                CAD.ASK_TeileNrSchreiben(InfoText, tmpQuickAdd, tmpKurzBez, 0.0, 0.0, 0.0)
                            End If
                        End If
                    End If

                Catch ex As Exception
                End Try
' This label is reached after a normal run, after the empty inner Catch, or by GoTo.
Zurücksetzen:
                CAD.ParameterSet("ATTREQ", tmpAtt)
                CAD.BksSetzen()
                CAD.StatusAnzeige("")
            End If
        Catch ex As Exception
            ' Error &H80200058 is not reported. ATTREQ (once saved), the UCS and status text are
            ' reset in every case.
            If Err.Number <> &H80200058 Then
                FehlerMeldung(Sp.BuS(0) & " #1")
            End If
            Try
                ' tmpAtt is Nothing when the failure came before ATTREQ was read, so nothing is
                ' written back in that case.
                If tmpAtt IsNot Nothing Then CAD.ParameterSet("ATTREQ", tmpAtt)
                CAD.BksSetzen()
                CAD.StatusAnzeige("")
            Catch ex2 As Exception
            End Try
        End Try

        'BuS wieder in den Vordergrund holen
        BuSinVordergrund()
    End Sub

    ''' <summary>
    ''' Builds a LISP function as text and runs it by name through LispCodeStart. In a LISP command
    ''' call, "\\" pauses for user input.
    ''' </summary>
    Private Sub InsertMoveRotate(ByVal Pfad As String)
        Dim SNR, BnrNow As Short
        ' Uses the same SNL selection as the caller. SP8 supplies the insert rotation angle.
        BnrNow = CShort(SNL.SelectedCells(0).RowIndex)
        SNR = CShort(SNL.Rows(BnrNow).Cells("SNL_SP8").Value)
        Dim tx As String
        ' With InsUnits 0, the scale comes from ScaleW with a comma changed to a point for LISP,
        ' so "2,5" becomes "2.5". Otherwise the scale is 1.
        If CInt(Reg.Lesen("CAD", "InsUnits")) = 0 Then
            tx = ScaleW.Value.ToString.Replace(",", ".")
        Else
            tx = "1"
        End If

        ' In VB, "" inside a string is one quote, so command""_UCS""""_W"" becomes
        ' (command"_UCS""_W"). The base step sets the world UCS, inserts at a picked point, and
        ' moves the UCS origin to the last point.
        Dim command As String = "(defun C:BS_InsertMoveRotate(/ P1) (command""_UCS""""_W"") (princ""" & Sp.CAD(34) & """) (command""_insert""""" & Pfad & """""\\"" " & tx & " " & tx & " " & SNR.ToString & ") (command""_UCS""""_M""""_non""(getvar""lastpoint""))"

        If CBool(SNL.Rows(BnrNow).Cells("SNL_SP2").Value) Then
            ' SP2 asks for a point p1 and aims the UCS Z axis from the origin to p1. It then
            ' erases the first insert and inserts again at the origin with rotation 0.
            command &= " (setq p1(getpoint(list 0 0 0)""" & Sp.CAD(35) & """)) (command""_UCS""""_ZA""""_non""(list 0 0 0) p1) (command""_erase""(entlast)"""") (command""_insert""""" & Pfad & """""_non""(list 0 0 0)" & tx & " " & tx & """0"")"
        End If

        If CBool(SNL.Rows(BnrNow).Cells("SNL_SP7").Value) Then
            ' SP7 rotates the last entity about the origin with reference angle SNR and then
            ' pauses for the new angle.
            command &= " (princ(strcat""\n""""" & Sp.CAD(36) & """)) (command""_rotate""(entlast)""""""_non""(list 0 0 0)""_r"" " & CStr(SNR) & """\\"")"
        End If

        If CBool(SNL.Rows(BnrNow).Cells("SNL_SP9").Value) Then
            command &= " (command""_explode""(entlast))"
        End If

        ' The closing (princ) ends the function quietly and closes the defun parenthesis.
        command &= " (princ))"

        CAD.LispCodeStart(command, "BS_InsertMoveRotate", False)
    End Sub

    Private Sub DiaÖffnen(ByVal obj As PictureBox)
        ' The .DWG path is built from the Tag of DiaSelectObj. The obj parameter is not read.
        If CAD.Start(CadNr, False, False) Then
            Dim Weg2DWG As String = DiaSelectObj.Tag.ToString & ".DWG"
            If IO.File.Exists(Weg2DWG) = True Then
                CAD.DocOpen(Weg2DWG)
            Else
                MsgBox(Sp.Fe(8) & vbNewLine & Weg2DWG, MsgBoxStyle.Critical, Sp.BuS(0))
            End If
        End If
    End Sub

    Public Sub DiaLöschen(ByVal obj As PictureBox)
        Dim dsBase As String
        Dim i As Short

        Dim aDs() As String = {".DWG", ".ASK", ".INFO", ".WMF"}

        Try
            ' Only a No answer cancels. The files to delete come from the Tag of DiaSelectObj.
            If MsgBox(Sp.Dia(4), MsgBoxStyle.YesNo + MsgBoxStyle.SystemModal + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, Sp.BuS(0)) <> MsgBoxResult.No Then
                dsBase = DiaSelectObj.Tag.ToString
                For i = 0 To 3
                    If IO.File.Exists(dsBase & aDs(i)) Then
                        ' Each file that exists goes to the Recycle Bin, and only error dialogs
                        ' are shown. If the user cancels, an exception is thrown and the Catch
                        ' shows the delete message.
                        My.Computer.FileSystem.DeleteFile(dsBase & aDs(i), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                    End If
                Next
                ' After the delete, the rebuilt grid shows the cell as empty white, because none
                ' of its four files exists any more.
                DIA_ListeAk()
            End If

            ' Runs whether or not the delete was confirmed.
            InfoTextMnuAnzeigen()
        Catch ex As Exception
            FehlerMeldung(Sp.BuS(0) & ": Fehler beim Löschen")
        End Try


    End Sub


#Region "Globale Variablen im Form Designer"


#End Region

End Class
End Namespace
