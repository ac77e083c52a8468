Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    Friend WithEvents DIA_AnzeigeFarbeBelegt As System.Windows.Forms.PictureBox
    Friend WithEvents LVN_PfadSpalteEin As System.Windows.Forms.CheckBox
    Friend WithEvents LSN_ErweiterteSpaltenEin As System.Windows.Forms.CheckBox
    Friend WithEvents PgFensterVordergrund As System.Windows.Forms.CheckBox
    Public WithEvents InsUnits As System.Windows.Forms.ComboBox
    Friend WithEvents TimerWerbung As System.Windows.Forms.Timer
    Friend WithEvents CAD_VL2 As ComboBox
    Friend WithEvents CAD_VL1 As ComboBox
    Friend WithEvents CAD_ACAD_W As RadioButton
    Friend WithEvents CAD_BCAD_W As RadioButton
    Friend WithEvents mnuTeKopieren As ToolStripButton
    Friend WithEvents mnuTeEinfügen As ToolStripButton
    Friend WithEvents TimerTooltipDia As System.Windows.Forms.Timer
    Private WithEvents Einstellung As System.Windows.Forms.TabControl
    Private WithEvents EinCAD As System.Windows.Forms.TabPage
    Private WithEvents EinSprache As System.Windows.Forms.TabPage
    Private WithEvents EinDia As System.Windows.Forms.TabPage
    Private WithEvents EinListen As System.Windows.Forms.TabPage
    Private WithEvents EinProgn As System.Windows.Forms.TabPage
    Private WithEvents EinTabPanel As Panel
    Private WithEvents SC1 As SplitContainer
    Friend WithEvents mnuDiaÖffnen As ToolStripMenuItem
    Friend WithEvents PB1 As PictureBox
    Friend WithEvents PB64 As PictureBox
    Friend WithEvents PB63 As PictureBox
    Friend WithEvents PB62 As PictureBox
    Friend WithEvents PB61 As PictureBox
    Friend WithEvents PB60 As PictureBox
    Friend WithEvents PB59 As PictureBox
    Friend WithEvents PB58 As PictureBox
    Friend WithEvents PB57 As PictureBox
    Friend WithEvents PB56 As PictureBox
    Friend WithEvents PB55 As PictureBox
    Friend WithEvents PB54 As PictureBox
    Friend WithEvents PB53 As PictureBox
    Friend WithEvents PB52 As PictureBox
End Class
End Namespace
