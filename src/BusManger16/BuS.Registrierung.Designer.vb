Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    Friend WithEvents PB7 As System.Windows.Forms.PictureBox
    Friend WithEvents PB6 As System.Windows.Forms.PictureBox
    Friend WithEvents PB5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuTsOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents InfoBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents Hinweis As System.Windows.Forms.Label
    Friend WithEvents CAD_Start As System.Windows.Forms.Button
    Friend WithEvents CAD_AttEditAnzeigen As System.Windows.Forms.CheckBox
    Friend WithEvents DIA_BilderVerschieben As System.Windows.Forms.CheckBox
    Friend WithEvents PgBeimStartPrüfen As System.Windows.Forms.CheckBox
    Friend WithEvents mnuTsSVL As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuTsSNL As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CAD_Menü As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RegPanel As System.Windows.Forms.Panel
    Friend WithEvents regRegCodeW As System.Windows.Forms.TextBox
    Friend WithEvents regRegCodeT As System.Windows.Forms.Label
    Public WithEvents regRegB As System.Windows.Forms.Button
    Public WithEvents regAngB As System.Windows.Forms.Button
    Public WithEvents regAkaB As System.Windows.Forms.Button
    Friend WithEvents regAkCodeW As System.Windows.Forms.TextBox
    Friend WithEvents regAnCodeW As System.Windows.Forms.TextBox
    Friend WithEvents regBemW As System.Windows.Forms.TextBox
    Friend WithEvents regHaendlerW As System.Windows.Forms.ComboBox
    Friend WithEvents regAnredeW As System.Windows.Forms.TextBox
    Friend WithEvents regStrasseW As System.Windows.Forms.TextBox
    Friend WithEvents regNamenW As System.Windows.Forms.TextBox
    Friend WithEvents regVornamenW As System.Windows.Forms.TextBox
    Friend WithEvents regFirmaW As System.Windows.Forms.TextBox
    Friend WithEvents regPzlW As System.Windows.Forms.TextBox
    Friend WithEvents regEmailW As System.Windows.Forms.TextBox
    Friend WithEvents regOrtW As System.Windows.Forms.TextBox
    Friend WithEvents regLandW As System.Windows.Forms.TextBox
    Friend WithEvents regFirmaT As System.Windows.Forms.Label
    Friend WithEvents regBemT As System.Windows.Forms.Label
    Friend WithEvents regAnredeT As System.Windows.Forms.Label
    Friend WithEvents regHaendlerT As System.Windows.Forms.Label
    Friend WithEvents regNamenT As System.Windows.Forms.Label
    Friend WithEvents regStrasseT As System.Windows.Forms.Label
    Friend WithEvents regVornamenT As System.Windows.Forms.Label
    Friend WithEvents regAkCodeT As System.Windows.Forms.Label
    Friend WithEvents regPlzT As System.Windows.Forms.Label
    Friend WithEvents regAnCodeT As System.Windows.Forms.Label
    Friend WithEvents regOrtT As System.Windows.Forms.Label
    Friend WithEvents regEmailT As System.Windows.Forms.Label
    Friend WithEvents regLandT As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

End Class
End Namespace
