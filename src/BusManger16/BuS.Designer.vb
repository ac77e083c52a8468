Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    Friend WithEvents SNL As System.Windows.Forms.DataGridView
    Friend WithEvents mnuSNL As ContextMenuStrip
    Friend WithEvents mnuListeNeueSeiteErstellen As ToolStripMenuItem
    Friend WithEvents mnuListeUmbenennen As ToolStripMenuItem
    Friend WithEvents mnuListeSeiteLöschen As ToolStripMenuItem
    Friend WithEvents InfoEditTeileMaß As TextBox
    Friend WithEvents InfoEditPanel As Panel
    Friend WithEvents InfoEditTeileNr As TextBox
    Friend WithEvents InfoEditTeileNrT As Label
    Friend WithEvents InfoEditTeileMaßT As Label
    Friend WithEvents InfoEditTeileText As TextBox
    Friend WithEvents InfoEdit_TextT As Label
    Friend WithEvents LG_Wert As NumericUpDown
    Friend WithEvents LG As Panel
    Friend WithEvents LG_Text As Label
    Public WithEvents LG_Messen As Button
    Friend WithEvents SVL_Pfad As DataGridViewTextBoxColumn
    Friend WithEvents SVL_Bezeichnung As DataGridViewTextBoxColumn
    Friend WithEvents SVL As DataGridView
    Friend WithEvents SVL_SNgewählt As DataGridViewTextBoxColumn
    Friend WithEvents mnuSVL As ContextMenuStrip
    Friend WithEvents mnuSVLhinzu As ToolStripMenuItem
    Friend WithEvents mnuSVLlöschen As ToolStripMenuItem
    Friend WithEvents SC2 As SplitContainer
    Friend WithEvents mnuDia As ContextMenuStrip
    Friend WithEvents mnuDiaEinfügen As ToolStripMenuItem
    Friend WithEvents mnuDiaErstellen As ToolStripMenuItem
    Friend WithEvents mnuDiaLöschen As ToolStripMenuItem
    Friend WithEvents mnuDiaS0 As ToolStripSeparator
    Friend WithEvents mnuDiaZoom As ToolStripMenuItem
    Public WithEvents ToolTip1 As ToolTip
    Friend WithEvents SLD_InfoText As System.Windows.Forms.Label
    Public WithEvents mnuTS As ToolStrip
    Friend WithEvents mnuTsErw As ToolStripButton
    Public WithEvents mnuTsFix As ToolStripButton
    Friend WithEvents mnuTsAus As ToolStripButton
    Friend WithEvents mnuTsHilf As ToolStripButton
    Friend WithEvents mnuTsMin As ToolStripButton
    Friend WithEvents mnuTsEin As ToolStripButton
    Friend WithEvents mnuTsInf As ToolStripButton
    Friend WithEvents SLD As TableLayoutPanel
    Friend WithEvents mnuTsDemo As ToolStripButton
    Friend WithEvents mnuTsMax As ToolStripButton
    Friend WithEvents mnuTsText As ToolStripButton
    Public WithEvents mnuTe As ToolStrip
    Friend WithEvents mnuTeNext As ToolStripButton
    Friend WithEvents mnuTeBack As ToolStripButton
    Friend WithEvents mnuTeSichern As ToolStripButton
    Friend WithEvents mnuTeLöschen As ToolStripButton
    Friend WithEvents mnuTeRefListe As ToolStripButton
    Friend WithEvents Sprache_D As RadioButton
    Friend WithEvents Sprache_E As RadioButton
    Friend WithEvents CAD_Layer0Ein As CheckBox
    Friend WithEvents CAD_KCAD_W As RadioButton
    Friend WithEvents InsUnitsT As Label
    Friend WithEvents DIA_InfoEinAus As CheckBox
    Friend WithEvents DIA_HintergrundFarbeBelegt As Button
    Friend WithEvents DIA_AnzeigeFarbeFrei As PictureBox
    Friend WithEvents DIA_HintergrundFarbeFrei As Button
End Class
End Namespace
