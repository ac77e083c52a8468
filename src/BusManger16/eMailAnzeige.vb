Namespace BusManger16
''' <summary>
''' Shows the request mail that BuS/Anzeige names: ANG an offer, REG a registration, AKA an
''' activation request. The text is built from the customer data under REG; registration and
''' activation also carry the request code. Send hands it to the mail program as a mailto: link,
''' print prints it on the default printer.
''' </summary>
Public Class eMailAnzeige
    Private Const Adresse As String = "info@muster-software.example"

    Private Sub eMailAnzeige_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Label index in Sp.Regist and value name under REG, in the order of the panel.
        Dim Felder() As String = {"0|Firma", "1|Anrede", "2|Vornamen", "3|Namen", "6|Strasse", "4|PLZ", "5|Ort", "7|Land", "8|eMail", "10|Haendler", "9|Bem"}
        Dim Art As String = Reg.Lesen(BuS.Key, "Anzeige")
        Dim Text0 As String = ""

        Select Case Art
            Case "ANG" : Text = Sp.Regist(24)
            Case "REG" : Text = Sp.Regist(25)
            Case "AKA" : Text = Sp.Regist(26)
        End Select
        For Each Feld As String In Felder
            Dim f() As String = Feld.Split("|"c)
            Text0 &= Sp.Regist(CInt(f(0))) & vbTab & Reg.AskLesen("REG", f(1)) & vbCrLf
        Next
        If Art = "REG" Or Art = "AKA" Then
            Text0 &= vbCrLf & Sp.Regist(11) & vbTab & AnCodeErstellen() & vbCrLf
        End If
        Mail.Text = Text & vbCrLf & vbCrLf & Text0
        mnuTsSenden.ToolTipText = Sp.Regist(29)
        mnuTsDrucken.ToolTipText = Sp.Regist(30)
        mnuTsAus.ToolTipText = Sp.Ts(9)
    End Sub

    Private Sub mnuTsSenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsSenden.Click
        Try
            System.Diagnostics.Process.Start("mailto:" & Adresse & "?subject=" & Uri.EscapeDataString(Text) & "&body=" & Uri.EscapeDataString(Mail.Text))
        Catch ex As Exception
            MsgBox(Sp.Regist(27) & vbCrLf & vbCrLf & vbTab & Adresse, MsgBoxStyle.Information, Text)
        End Try
    End Sub

    Private Sub mnuTsDrucken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsDrucken.Click
        Using Druck As New System.Drawing.Printing.PrintDocument
            AddHandler Druck.PrintPage, AddressOf Seite
            Try
                Druck.Print()
            Catch ex As Exception
                MsgBox(Sp.Regist(28), MsgBoxStyle.Information, Text)
            End Try
        End Using
    End Sub

    Private Sub Seite(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        e.Graphics.DrawString(Mail.Text, Mail.Font, Brushes.Black, e.MarginBounds)
    End Sub

    Private Sub mnuTsAus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsAus.Click
        Close()
    End Sub

End Class
End Namespace
