Namespace BusManger16
''' <summary>
''' The program's main form: it sets up paths, licence state and language, shows BuS and stays
''' out of sight. BuS closes it when it closes, which ends the program.
''' </summary>
Friend Class _start
    Inherits System.Windows.Forms.Form

    Private Sub _start_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowInTaskbar = False
        BsFu.Init()
        VersionsArt()
        AktuelleSpracheEinlesen()
        ' LispCodeStart and the downloads write into these folders.
        IO.Directory.CreateDirectory(Reg.Lesen("Pfad", "Temp"))
        IO.Directory.CreateDirectory(Reg.Lesen("Pfad", "Block"))
        BuS.Show()
    End Sub

    Private Sub _start_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Hide()
    End Sub

End Class
End Namespace
