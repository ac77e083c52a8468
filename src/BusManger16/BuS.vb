' Declares the fields of a partial Windows Forms class: two string constants, several Boolean
' flags, two PictureBox references and a stored window state.
Namespace BusManger16
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class BuS
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Const members are compile-time values shared by every instance.
    ''' </summary>
    Public Const Key As String = "BuS"
    Public aktuall As Boolean
    Public DiaSelectObj As PictureBox
    Public DiaMoveObj As PictureBox
    Public Const DateiKennung As String = "AskPbl_"
    Private BilderVerschieben As Boolean
    Private DoppelKickOK As Boolean
    Public UpdateBeenden As Boolean
    ''' <summary>
    ''' Holds a FormWindowState value: Normal, Minimized or Maximized.
    ''' </summary>
    Public FensterVorBib As FormWindowState
End Class
End Namespace
