Namespace BusManger16
''' <summary>
''' Shows the preview of the marked slot enlarged. BuS sets Bild's image and colour when the zoom
''' is opened and each time another slot is marked while it is open.
''' </summary>
Public Class ZoomWmf

    Private Sub ZoomWmf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SprachUpdate()
    End Sub

    Public Sub SprachUpdate()
        Me.Text = Sp.BuS(0) & " - " & Sp.Dia(1)
    End Sub

End Class
End Namespace
