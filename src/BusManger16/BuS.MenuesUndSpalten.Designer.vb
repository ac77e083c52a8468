Namespace BusManger16
Partial Class BuS
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SNL_SP1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNL_SP7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SNL_SP2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SNL_SP3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SNL_SP4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SNL_SP9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SNL_SP5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNL_SP6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNL_SP8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuListeSeiteS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuListeSeiteÖffnen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSVLts1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSVLöffnen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinUpdate As System.Windows.Forms.TabPage
    Public WithEvents UpdateBeschreibung As System.Windows.Forms.WebBrowser
    Friend WithEvents ScaleW As System.Windows.Forms.NumericUpDown
    Friend WithEvents ScaleT As System.Windows.Forms.Label
    Friend WithEvents InsUnitsAK As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents mnuSVLStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSVLNurAktuelle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSVLts2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDiaS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents nmuDiaHilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSVLts3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSVLhilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListeSeiteHilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeite8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeiteOpD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeiteOpE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeiteOpL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeiteOpF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeiteOpX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListeSeiteS3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSVLpfad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSVLts4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents UpdatePrüfen As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateDatenEinmalPrüfen As System.Windows.Forms.Button
    Friend WithEvents mnuSVLoBibi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSVLts0 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents StartOnlineBibliothek As System.Windows.Forms.Button
    Friend WithEvents PgButtonSOBAnzeigen As System.Windows.Forms.CheckBox
    Friend WithEvents mnuTsAttListe As System.Windows.Forms.ToolStripButton
    Friend WithEvents CAD_AttinVor As System.Windows.Forms.CheckBox
    Friend WithEvents mnuAlleSpaltenEin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListeSeiteS4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTsNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsBereinig As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsOnlineBil As System.Windows.Forms.ToolStripButton
End Class
End Namespace
