Namespace BusManger16
''' <summary>
''' Lists the folders of the online library and downloads the chosen one into the Block folder,
''' under its own name, then adds it to the folder list of BuS.
''' </summary>
Public Class OnlineBibliothek

    Private Sub OnlineBibliothek_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = Sp.BuS(0) & " - " & Sp.OB(0)
        mnuTsLaden.Text = Sp.OB(1)
        mnuTsAus.ToolTipText = Sp.Ts(9)
        ' Load runs at each opening of the window, so the list is read afresh each time.
        Liste.Items.Clear()
        Dim Ordner As Array = UpdateDatenVerzeichnisLesen()
        mnuTsLaden.Enabled = Ordner IsNot Nothing
        If Ordner Is Nothing Then
            Hinweis.Text = Sp.OB(2)
        Else
            For Each Eintrag As String In Ordner
                If Eintrag.Trim <> "" Then Liste.Items.Add(Eintrag.Trim)
            Next
            Hinweis.Text = Sp.OB(3)
        End If
    End Sub

    Private Sub mnuTsLaden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsLaden.Click
        If Liste.SelectedItem Is Nothing Then Exit Sub
        Dim Ordner As String = Liste.SelectedItem.ToString

        ' The same folder limits as adding a folder by hand (mnuSVLhinzu).
        Dim Frei As Boolean = False
        Select Case VersionsNr
            Case -1, 0, 11, 21
                Frei = BuS.SVL.Rows.Count < 2
                If Not Frei Then MsgBox(Sp.Lv(5), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Sp.BuS(0))
            Case 1
                Frei = BuS.SVL.Rows.Count < 4
                If Not Frei Then MsgBox(Sp.Lv(6), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Sp.BuS(0))
            Case 2, 12, 22
                Frei = True
        End Select
        If Not Frei Then Exit Sub

        Dim Dateien As Array = UpdateDatenDateienLesen(Ordner)
        If Dateien Is Nothing Then
            Hinweis.Text = Sp.OB(2)
            Exit Sub
        End If
        Dim Ziel As String = Reg.Lesen("Pfad", "Block") & Ordner & "\"
        IO.Directory.CreateDirectory(Ziel)
        PB.Maximum = Dateien.Length
        PB.Value = 0
        Using WC As New System.Net.WebClient
            Try
                For Each Datei As String In Dateien
                    If Datei.Trim <> "" Then
                        Hinweis.Text = Datei.Trim
                        Hinweis.Refresh()
                        WC.DownloadFile(UrlDatenPfad1 & URLEncode(Ordner) & "/" & URLEncode(Datei.Trim), Ziel & Datei.Trim)
                    End If
                    PB.Value += 1
                Next
            Catch ex As Exception
                Hinweis.Text = Sp.OB(4) & " " & ex.Message
                Exit Sub
            End Try
        End Using

        ' The first call adds the folder to the list; the second finds it there, selects it and
        ' shows its pages and slides.
        BuS.aktuall = False
        BuS.SeitenVerzeichnisHinzu(Reg.Lesen("Pfad", "Block") & Ordner)
        BuS.SeitenVerzeichnisHinzu(Reg.Lesen("Pfad", "Block") & Ordner)
        BuS.aktuall = True
        Hinweis.Text = Sp.OB(5) & " " & Ziel
    End Sub

    Private Sub mnuTsAus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsAus.Click
        Close()
    End Sub

End Class
End Namespace
