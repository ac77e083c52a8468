Namespace BusManger16
''' <summary>
''' The help and info window. BsFu.HilfeDateiStart only navigates WebBrowser; the window shows
''' itself once its page has loaded. Home returns to that first page.
''' </summary>
Public Class Hilfe
    ''' <summary>
    ''' Set from the URL of the first completed document and kept for the life of the form; it is
    ''' Nothing until then, so Home does nothing before any page has loaded.
    ''' </summary>
    Private Startseite As Uri

    Private Sub Hilfe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SprachUpdate()
    End Sub

    Private Sub WebBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser.DocumentCompleted
        ' Only the first completed load sets it; later back, forward or link navigations leave it
        ' unchanged.
        If Startseite Is Nothing Then Startseite = e.Url
        ' Both buttons are re-evaluated after every completed load, so they follow the browser's
        ' history.
        mnuTsZurück.Enabled = WebBrowser.CanGoBack
        mnuTsVor.Enabled = WebBrowser.CanGoForward
        If Not Visible Then
            Show()
            Activate()
        End If
    End Sub

    Private Sub mnuTsZurück_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsZurück.Click
        WebBrowser.GoBack()
    End Sub

    Private Sub mnuTsVor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsVor.Click
        WebBrowser.GoForward()
    End Sub

    Private Sub mnuTsHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTsHome.Click
        If Startseite IsNot Nothing Then WebBrowser.Navigate(Startseite)
    End Sub

    ''' <summary>
    ''' Load calls it once; being Public, it can be called again to reapply all texts from Sp.
    ''' </summary>
    Public Sub SprachUpdate()
        Me.Text = Sp.BuS(0) & " - " & Sp.Ts(6)
        mnuTsZurück.ToolTipText = Sp.Ts(17)
        mnuTsVor.ToolTipText = Sp.Ts(18)
        mnuTsHome.ToolTipText = Sp.Ts(19)
    End Sub

End Class
End Namespace
