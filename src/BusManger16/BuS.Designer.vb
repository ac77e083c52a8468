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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuTS = New ToolStrip()
        Me.mnuTsErw = New ToolStripButton()
        Me.mnuTsFix = New ToolStripButton()
        Me.mnuTsOK = New ToolStripButton()
        Me.mnuTsNeu = New ToolStripButton()
        Me.mnuTsBereinig = New ToolStripButton()
        Me.mnuTsAttListe = New ToolStripButton()
        Me.mnuTsOnlineBil = New ToolStripButton()
        Me.mnuTsSVL = New ToolStripComboBox()
        Me.mnuTsSNL = New ToolStripComboBox()
        Me.mnuTsDemo = New ToolStripButton()
        Me.mnuTsEin = New ToolStripButton()
        Me.mnuTsText = New ToolStripButton()
        Me.mnuTsInf = New ToolStripButton()
        Me.mnuTsHilf = New ToolStripButton()
        Me.mnuTsMin = New ToolStripButton()
        Me.mnuTsMax = New ToolStripButton()
        Me.mnuTsAus = New ToolStripButton()
        Me.SC1 = New SplitContainer()
        Me.SLD_InfoText = New Label()
        Me.SLD = New TableLayoutPanel()
        Me.PB1 = New PictureBox()
        Me.PB2 = New PictureBox()
        Me.PB3 = New PictureBox()
        Me.PB4 = New PictureBox()
        Me.PB5 = New PictureBox()
        Me.PB6 = New PictureBox()
        Me.PB7 = New PictureBox()
        Me.PB8 = New PictureBox()
        Me.PB9 = New PictureBox()
        Me.PB10 = New PictureBox()
        Me.PB11 = New PictureBox()
        Me.PB12 = New PictureBox()
        Me.PB13 = New PictureBox()
        Me.PB14 = New PictureBox()
        Me.PB15 = New PictureBox()
        Me.PB16 = New PictureBox()
        Me.PB17 = New PictureBox()
        Me.PB18 = New PictureBox()
        Me.PB19 = New PictureBox()
        Me.PB20 = New PictureBox()
        Me.PB21 = New PictureBox()
        Me.PB22 = New PictureBox()
        Me.PB23 = New PictureBox()
        Me.PB24 = New PictureBox()
        Me.PB25 = New PictureBox()
        Me.PB26 = New PictureBox()
        Me.PB27 = New PictureBox()
        Me.PB28 = New PictureBox()
        Me.PB29 = New PictureBox()
        Me.PB30 = New PictureBox()
        Me.PB31 = New PictureBox()
        Me.PB32 = New PictureBox()
        Me.PB33 = New PictureBox()
        Me.PB34 = New PictureBox()
        Me.PB35 = New PictureBox()
        Me.PB36 = New PictureBox()
        Me.PB37 = New PictureBox()
        Me.PB38 = New PictureBox()
        Me.PB39 = New PictureBox()
        Me.PB40 = New PictureBox()
        Me.PB41 = New PictureBox()
        Me.PB42 = New PictureBox()
        Me.PB43 = New PictureBox()
        Me.PB44 = New PictureBox()
        Me.PB45 = New PictureBox()
        Me.PB46 = New PictureBox()
        Me.PB47 = New PictureBox()
        Me.PB48 = New PictureBox()
        Me.PB49 = New PictureBox()
        Me.PB50 = New PictureBox()
        Me.PB51 = New PictureBox()
        Me.PB52 = New PictureBox()
        Me.PB53 = New PictureBox()
        Me.PB54 = New PictureBox()
        Me.PB55 = New PictureBox()
        Me.PB56 = New PictureBox()
        Me.PB57 = New PictureBox()
        Me.PB58 = New PictureBox()
        Me.PB59 = New PictureBox()
        Me.PB60 = New PictureBox()
        Me.PB61 = New PictureBox()
        Me.PB62 = New PictureBox()
        Me.PB63 = New PictureBox()
        Me.PB64 = New PictureBox()
        Me.SC2 = New SplitContainer()
        Me.SVL = New DataGridView()
        Me.SVL_Bezeichnung = New DataGridViewTextBoxColumn()
        Me.SVL_Pfad = New DataGridViewTextBoxColumn()
        Me.SVL_SNgewählt = New DataGridViewTextBoxColumn()
        Me.StartOnlineBibliothek = New Button()
        Me.SNL = New DataGridView()
        Me.SNL_SP1 = New DataGridViewTextBoxColumn()
        Me.SNL_SP7 = New DataGridViewCheckBoxColumn()
        Me.SNL_SP2 = New DataGridViewCheckBoxColumn()
        Me.SNL_SP3 = New DataGridViewCheckBoxColumn()
        Me.SNL_SP4 = New DataGridViewCheckBoxColumn()
        Me.SNL_SP9 = New DataGridViewCheckBoxColumn()
        Me.SNL_SP5 = New DataGridViewTextBoxColumn()
        Me.SNL_SP6 = New DataGridViewTextBoxColumn()
        Me.SNL_SP8 = New DataGridViewTextBoxColumn()
        Me.LG = New Panel()
        Me.LG_Text = New Label()
        Me.LG_Wert = New NumericUpDown()
        Me.LG_Messen = New Button()
        Me.InfoPanel = New Panel()
        Me.InfoBeschreibung = New TextBox()
        Me.Hinweis = New Label()
        Me.InfoEditPanel = New Panel()
        Me.mnuTe = New ToolStrip()
        Me.mnuTeBack = New ToolStripButton()
        Me.mnuTeNext = New ToolStripButton()
        Me.mnuTeSichern = New ToolStripButton()
        Me.mnuTeLöschen = New ToolStripButton()
        Me.mnuTeKopieren = New ToolStripButton()
        Me.mnuTeEinfügen = New ToolStripButton()
        Me.mnuTeRefListe = New ToolStripButton()
        Me.Panel5 = New Panel()
        Me.InfoEdit_TextT = New Label()
        Me.InfoEditTeileText = New TextBox()
        Me.InfoEditTeileNrT = New Label()
        Me.InfoEditTeileNr = New TextBox()
        Me.InfoEditTeileMaßT = New Label()
        Me.InfoEditTeileMaß = New TextBox()
        Me.EinTabPanel = New Panel()
        Me.Einstellung = New TabControl()
        Me.EinSprache = New TabPage()
        Me.Sprache_D = New RadioButton()
        Me.Sprache_E = New RadioButton()
        Me.EinCAD = New TabPage()
        Me.Panel1 = New Panel()
        Me.CAD_KCAD_W = New RadioButton()
        Me.CAD_ACAD_W = New RadioButton()
        Me.CAD_VL1 = New ComboBox()
        Me.CAD_BCAD_W = New RadioButton()
        Me.CAD_VL2 = New ComboBox()
        Me.CAD_Start = New Button()
        Me.CAD_Menü = New Button()
        Me.CAD_Layer0Ein = New CheckBox()
        Me.CAD_AttEditAnzeigen = New CheckBox()
        Me.CAD_AttinVor = New CheckBox()
        Me.Panel2 = New Panel()
        Me.InsUnitsT = New Label()
        Me.InsUnits = New ComboBox()
        Me.InsUnitsAK = New Button()
        Me.ScaleT = New Label()
        Me.ScaleW = New NumericUpDown()
        Me.EinDia = New TabPage()
        Me.DIA_InfoEinAus = New CheckBox()
        Me.Panel3 = New Panel()
        Me.DIA_HintergrundFarbeBelegt = New Button()
        Me.DIA_AnzeigeFarbeBelegt = New PictureBox()
        Me.DIA_HintergrundFarbeFrei = New Button()
        Me.DIA_AnzeigeFarbeFrei = New PictureBox()
        Me.DIA_BilderVerschieben = New CheckBox()
        Me.EinListen = New TabPage()
        Me.LVN_PfadSpalteEin = New CheckBox()
        Me.LSN_ErweiterteSpaltenEin = New CheckBox()
        Me.EinProgn = New TabPage()
        Me.PgFensterVordergrund = New CheckBox()
        Me.PgBeimStartPrüfen = New CheckBox()
        Me.PgButtonSOBAnzeigen = New CheckBox()
        Me.EinUpdate = New TabPage()
        Me.UpdatePrüfen = New CheckBox()
        Me.UpdateDatenEinmalPrüfen = New Button()
        Me.UpdateBeschreibung = New WebBrowser()
        Me.RegPanel = New Panel()
        Me.regFirmaT = New Label()
        Me.regFirmaW = New TextBox()
        Me.regAnredeT = New Label()
        Me.regAnredeW = New TextBox()
        Me.regVornamenT = New Label()
        Me.regVornamenW = New TextBox()
        Me.regNamenT = New Label()
        Me.regNamenW = New TextBox()
        Me.regStrasseT = New Label()
        Me.regStrasseW = New TextBox()
        Me.regPlzT = New Label()
        Me.regPzlW = New TextBox()
        Me.regOrtT = New Label()
        Me.regOrtW = New TextBox()
        Me.regLandT = New Label()
        Me.regLandW = New TextBox()
        Me.regEmailT = New Label()
        Me.regEmailW = New TextBox()
        Me.regHaendlerT = New Label()
        Me.regHaendlerW = New ComboBox()
        Me.regBemT = New Label()
        Me.regBemW = New TextBox()
        Me.Panel4 = New Panel()
        Me.regAnCodeT = New Label()
        Me.regAnCodeW = New TextBox()
        Me.regRegCodeT = New Label()
        Me.regRegCodeW = New TextBox()
        Me.regAkCodeT = New Label()
        Me.regAkCodeW = New TextBox()
        Me.regAngB = New Button()
        Me.regRegB = New Button()
        Me.regAkaB = New Button()
        Me.mnuSVL = New ContextMenuStrip(Me.components)
        Me.mnuSVLoBibi = New ToolStripMenuItem()
        Me.mnuSVLts0 = New ToolStripSeparator()
        Me.mnuSVLhinzu = New ToolStripMenuItem()
        Me.mnuSVLlöschen = New ToolStripMenuItem()
        Me.mnuSVLts1 = New ToolStripSeparator()
        Me.mnuSVLöffnen = New ToolStripMenuItem()
        Me.mnuSVLts2 = New ToolStripSeparator()
        Me.mnuSVLStandard = New ToolStripMenuItem()
        Me.mnuSVLNurAktuelle = New ToolStripMenuItem()
        Me.mnuSVLts3 = New ToolStripSeparator()
        Me.mnuSVLpfad = New ToolStripMenuItem()
        Me.mnuSVLts4 = New ToolStripSeparator()
        Me.mnuSVLhilfe = New ToolStripMenuItem()
        Me.mnuSNL = New ContextMenuStrip(Me.components)
        Me.mnuListeNeueSeiteErstellen = New ToolStripMenuItem()
        Me.mnuListeUmbenennen = New ToolStripMenuItem()
        Me.mnuListeSeiteLöschen = New ToolStripMenuItem()
        Me.mnuListeSeiteS1 = New ToolStripSeparator()
        Me.mnuListeSeiteÖffnen = New ToolStripMenuItem()
        Me.mnuSeite1 = New ToolStripMenuItem()
        Me.mnuSeite2 = New ToolStripMenuItem()
        Me.mnuSeite3 = New ToolStripMenuItem()
        Me.mnuSeite4 = New ToolStripMenuItem()
        Me.mnuSeite5 = New ToolStripMenuItem()
        Me.mnuSeite6 = New ToolStripMenuItem()
        Me.mnuSeite7 = New ToolStripMenuItem()
        Me.mnuSeite8 = New ToolStripMenuItem()
        Me.mnuSeiteOpD = New ToolStripMenuItem()
        Me.mnuSeiteOpE = New ToolStripMenuItem()
        Me.mnuSeiteOpL = New ToolStripMenuItem()
        Me.mnuSeiteOpF = New ToolStripMenuItem()
        Me.mnuSeiteOpX = New ToolStripMenuItem()
        Me.mnuListeSeiteS3 = New ToolStripSeparator()
        Me.mnuAlleSpaltenEin = New ToolStripMenuItem()
        Me.mnuListeSeiteS4 = New ToolStripSeparator()
        Me.mnuListeSeiteHilfe = New ToolStripMenuItem()
        Me.mnuDia = New ContextMenuStrip(Me.components)
        Me.mnuDiaEinfügen = New ToolStripMenuItem()
        Me.mnuDiaÖffnen = New ToolStripMenuItem()
        Me.mnuDiaZoom = New ToolStripMenuItem()
        Me.mnuDiaS0 = New ToolStripSeparator()
        Me.mnuDiaLöschen = New ToolStripMenuItem()
        Me.mnuDiaErstellen = New ToolStripMenuItem()
        Me.mnuDiaS1 = New ToolStripSeparator()
        Me.nmuDiaHilfe = New ToolStripMenuItem()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.TimerWerbung = New Timer(Me.components)
        Me.TimerTooltipDia = New Timer(Me.components)
        Me.mnuTS.SuspendLayout()
        Me.SC1.Panel1.SuspendLayout()
        Me.SC1.Panel2.SuspendLayout()
        CType(Me.SC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC1.SuspendLayout()
        Me.SLD.SuspendLayout()
        Me.SC2.Panel1.SuspendLayout()
        Me.SC2.Panel2.SuspendLayout()
        CType(Me.SC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC2.SuspendLayout()
        Me.LG.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.InfoEditPanel.SuspendLayout()
        Me.mnuTe.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.EinTabPanel.SuspendLayout()
        Me.Einstellung.SuspendLayout()
        Me.EinSprache.SuspendLayout()
        Me.EinCAD.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.EinDia.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.EinListen.SuspendLayout()
        Me.EinProgn.SuspendLayout()
        Me.EinUpdate.SuspendLayout()
        Me.RegPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.mnuSVL.SuspendLayout()
        Me.mnuSNL.SuspendLayout()
        Me.mnuDia.SuspendLayout()
        CType(Me.SVL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SNL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LG_Wert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScaleW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIA_AnzeigeFarbeBelegt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DIA_AnzeigeFarbeFrei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.mnuTS.GripStyle = ToolStripGripStyle.Hidden
        Me.mnuTS.Items.AddRange(New ToolStripItem() {Me.mnuTsErw, Me.mnuTsFix, Me.mnuTsOK, Me.mnuTsNeu, Me.mnuTsBereinig, Me.mnuTsAttListe, Me.mnuTsOnlineBil, Me.mnuTsSVL, Me.mnuTsSNL, Me.mnuTsDemo, Me.mnuTsEin, Me.mnuTsText, Me.mnuTsInf, Me.mnuTsHilf, Me.mnuTsMin, Me.mnuTsMax, Me.mnuTsAus})
        Me.mnuTS.Location = New Point(0, 0)
        Me.mnuTS.Name = "mnuTS"
        Me.mnuTS.Size = New Size(984, 25)
        Me.mnuTsErw.CheckOnClick = True
        Me.mnuTsErw.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsErw.Image = My.Resources.mnuTsErw0
        Me.mnuTsErw.Name = "mnuTsErw"
        Me.mnuTsFix.CheckOnClick = True
        Me.mnuTsFix.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsFix.Image = My.Resources.mnuTsFix0
        Me.mnuTsFix.Name = "mnuTsFix"
        Me.mnuTsOK.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsOK.Image = My.Resources.mnuTsOK
        Me.mnuTsOK.Name = "mnuTsOK"
        Me.mnuTsNeu.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsNeu.Image = My.Resources.mnuTsNeu
        Me.mnuTsNeu.Name = "mnuTsNeu"
        Me.mnuTsBereinig.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsBereinig.Image = My.Resources.mnuTsBereinig
        Me.mnuTsBereinig.Name = "mnuTsBereinig"
        Me.mnuTsAttListe.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsAttListe.Image = My.Resources.mnuTsAttListe
        Me.mnuTsAttListe.Name = "mnuTsAttListe"
        Me.mnuTsOnlineBil.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsOnlineBil.Image = My.Resources.mnuTsOnlBib
        Me.mnuTsOnlineBil.Name = "mnuTsOnlineBil"
        Me.mnuTsSVL.DropDownStyle = ComboBoxStyle.DropDownList
        Me.mnuTsSVL.Size = New Size(150, 25)
        Me.mnuTsSVL.Name = "mnuTsSVL"
        Me.mnuTsSNL.DropDownStyle = ComboBoxStyle.DropDownList
        Me.mnuTsSNL.Size = New Size(150, 25)
        Me.mnuTsSNL.Name = "mnuTsSNL"
        Me.mnuTsDemo.CheckOnClick = True
        Me.mnuTsDemo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsDemo.Image = My.Resources.mnuRegistrierung
        Me.mnuTsDemo.Name = "mnuTsDemo"
        Me.mnuTsEin.CheckOnClick = True
        Me.mnuTsEin.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsEin.Image = My.Resources.mnuTsEin
        Me.mnuTsEin.Name = "mnuTsEin"
        Me.mnuTsText.CheckOnClick = True
        Me.mnuTsText.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsText.Image = My.Resources.mnuTsHText
        Me.mnuTsText.Name = "mnuTsText"
        Me.mnuTsInf.CheckOnClick = True
        Me.mnuTsInf.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsInf.Image = My.Resources.mnuTsInf
        Me.mnuTsInf.Name = "mnuTsInf"
        Me.mnuTsHilf.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsHilf.Image = My.Resources.mnuTsHil
        Me.mnuTsHilf.Name = "mnuTsHilf"
        Me.mnuTsMin.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsMin.Image = My.Resources.mnuTsMin
        Me.mnuTsMin.Name = "mnuTsMin"
        Me.mnuTsMax.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsMax.Image = My.Resources.mnuTsMax0
        Me.mnuTsMax.Name = "mnuTsMax"
        Me.mnuTsAus.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTsAus.Image = My.Resources.mnuTsAus
        Me.mnuTsAus.Name = "mnuTsAus"
        Me.SC1.Dock = DockStyle.Fill
        Me.SC1.FixedPanel = FixedPanel.Panel2
        Me.SC1.Location = New Point(0, 25)
        Me.SC1.Name = "SC1"
        Me.SC1.Panel1.Controls.Add(Me.SLD_InfoText)
        Me.SC1.Panel1.Controls.Add(Me.SLD)
        Me.SC1.Panel2.Controls.Add(Me.SC2)
        Me.SC1.Panel2.Controls.Add(Me.LG)
        Me.SC1.Panel2.Controls.Add(Me.InfoPanel)
        Me.SC1.Panel2.Controls.Add(Me.InfoEditPanel)
        Me.SC1.Panel2.Controls.Add(Me.EinTabPanel)
        Me.SC1.Panel2.Controls.Add(Me.RegPanel)
        Me.SC1.Size = New Size(984, 586)
        Me.SC1.SplitterDistance = 690
        Me.SLD_InfoText.AutoSize = True
        Me.SLD_InfoText.BackColor = SystemColors.Info
        Me.SLD_InfoText.BorderStyle = BorderStyle.FixedSingle
        Me.SLD_InfoText.Location = New Point(12, 12)
        Me.SLD_InfoText.Visible = False
        Me.SLD_InfoText.Name = "SLD_InfoText"
        Me.SLD.ColumnCount = 8
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 12.5!))
        Me.SLD.Controls.Add(Me.PB1, 0, 0)
        Me.SLD.Controls.Add(Me.PB2, 1, 0)
        Me.SLD.Controls.Add(Me.PB3, 2, 0)
        Me.SLD.Controls.Add(Me.PB4, 3, 0)
        Me.SLD.Controls.Add(Me.PB5, 4, 0)
        Me.SLD.Controls.Add(Me.PB6, 5, 0)
        Me.SLD.Controls.Add(Me.PB7, 6, 0)
        Me.SLD.Controls.Add(Me.PB8, 7, 0)
        Me.SLD.Controls.Add(Me.PB9, 0, 1)
        Me.SLD.Controls.Add(Me.PB10, 1, 1)
        Me.SLD.Controls.Add(Me.PB11, 2, 1)
        Me.SLD.Controls.Add(Me.PB12, 3, 1)
        Me.SLD.Controls.Add(Me.PB13, 4, 1)
        Me.SLD.Controls.Add(Me.PB14, 5, 1)
        Me.SLD.Controls.Add(Me.PB15, 6, 1)
        Me.SLD.Controls.Add(Me.PB16, 7, 1)
        Me.SLD.Controls.Add(Me.PB17, 0, 2)
        Me.SLD.Controls.Add(Me.PB18, 1, 2)
        Me.SLD.Controls.Add(Me.PB19, 2, 2)
        Me.SLD.Controls.Add(Me.PB20, 3, 2)
        Me.SLD.Controls.Add(Me.PB21, 4, 2)
        Me.SLD.Controls.Add(Me.PB22, 5, 2)
        Me.SLD.Controls.Add(Me.PB23, 6, 2)
        Me.SLD.Controls.Add(Me.PB24, 7, 2)
        Me.SLD.Controls.Add(Me.PB25, 0, 3)
        Me.SLD.Controls.Add(Me.PB26, 1, 3)
        Me.SLD.Controls.Add(Me.PB27, 2, 3)
        Me.SLD.Controls.Add(Me.PB28, 3, 3)
        Me.SLD.Controls.Add(Me.PB29, 4, 3)
        Me.SLD.Controls.Add(Me.PB30, 5, 3)
        Me.SLD.Controls.Add(Me.PB31, 6, 3)
        Me.SLD.Controls.Add(Me.PB32, 7, 3)
        Me.SLD.Controls.Add(Me.PB33, 0, 4)
        Me.SLD.Controls.Add(Me.PB34, 1, 4)
        Me.SLD.Controls.Add(Me.PB35, 2, 4)
        Me.SLD.Controls.Add(Me.PB36, 3, 4)
        Me.SLD.Controls.Add(Me.PB37, 4, 4)
        Me.SLD.Controls.Add(Me.PB38, 5, 4)
        Me.SLD.Controls.Add(Me.PB39, 6, 4)
        Me.SLD.Controls.Add(Me.PB40, 7, 4)
        Me.SLD.Controls.Add(Me.PB41, 0, 5)
        Me.SLD.Controls.Add(Me.PB42, 1, 5)
        Me.SLD.Controls.Add(Me.PB43, 2, 5)
        Me.SLD.Controls.Add(Me.PB44, 3, 5)
        Me.SLD.Controls.Add(Me.PB45, 4, 5)
        Me.SLD.Controls.Add(Me.PB46, 5, 5)
        Me.SLD.Controls.Add(Me.PB47, 6, 5)
        Me.SLD.Controls.Add(Me.PB48, 7, 5)
        Me.SLD.Controls.Add(Me.PB49, 0, 6)
        Me.SLD.Controls.Add(Me.PB50, 1, 6)
        Me.SLD.Controls.Add(Me.PB51, 2, 6)
        Me.SLD.Controls.Add(Me.PB52, 3, 6)
        Me.SLD.Controls.Add(Me.PB53, 4, 6)
        Me.SLD.Controls.Add(Me.PB54, 5, 6)
        Me.SLD.Controls.Add(Me.PB55, 6, 6)
        Me.SLD.Controls.Add(Me.PB56, 7, 6)
        Me.SLD.Controls.Add(Me.PB57, 0, 7)
        Me.SLD.Controls.Add(Me.PB58, 1, 7)
        Me.SLD.Controls.Add(Me.PB59, 2, 7)
        Me.SLD.Controls.Add(Me.PB60, 3, 7)
        Me.SLD.Controls.Add(Me.PB61, 4, 7)
        Me.SLD.Controls.Add(Me.PB62, 5, 7)
        Me.SLD.Controls.Add(Me.PB63, 6, 7)
        Me.SLD.Controls.Add(Me.PB64, 7, 7)
        Me.SLD.Dock = DockStyle.Fill
        Me.SLD.Location = New Point(0, 0)
        Me.SLD.Name = "SLD"
        Me.SLD.RowCount = 8
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.RowStyles.Add(New RowStyle(SizeType.Percent, 12.5!))
        Me.SLD.Size = New Size(690, 586)
        Me.PB1.Dock = DockStyle.Fill
        Me.PB1.Margin = New Padding(1)
        Me.PB1.Name = "PB1"
        Me.PB1.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB2.Dock = DockStyle.Fill
        Me.PB2.Margin = New Padding(1)
        Me.PB2.Name = "PB2"
        Me.PB2.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB3.Dock = DockStyle.Fill
        Me.PB3.Margin = New Padding(1)
        Me.PB3.Name = "PB3"
        Me.PB3.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB4.Dock = DockStyle.Fill
        Me.PB4.Margin = New Padding(1)
        Me.PB4.Name = "PB4"
        Me.PB4.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB5.Dock = DockStyle.Fill
        Me.PB5.Margin = New Padding(1)
        Me.PB5.Name = "PB5"
        Me.PB5.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB6.Dock = DockStyle.Fill
        Me.PB6.Margin = New Padding(1)
        Me.PB6.Name = "PB6"
        Me.PB6.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB7.Dock = DockStyle.Fill
        Me.PB7.Margin = New Padding(1)
        Me.PB7.Name = "PB7"
        Me.PB7.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB8.Dock = DockStyle.Fill
        Me.PB8.Margin = New Padding(1)
        Me.PB8.Name = "PB8"
        Me.PB8.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB9.Dock = DockStyle.Fill
        Me.PB9.Margin = New Padding(1)
        Me.PB9.Name = "PB9"
        Me.PB9.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB10.Dock = DockStyle.Fill
        Me.PB10.Margin = New Padding(1)
        Me.PB10.Name = "PB10"
        Me.PB10.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB11.Dock = DockStyle.Fill
        Me.PB11.Margin = New Padding(1)
        Me.PB11.Name = "PB11"
        Me.PB11.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB12.Dock = DockStyle.Fill
        Me.PB12.Margin = New Padding(1)
        Me.PB12.Name = "PB12"
        Me.PB12.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB13.Dock = DockStyle.Fill
        Me.PB13.Margin = New Padding(1)
        Me.PB13.Name = "PB13"
        Me.PB13.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB14.Dock = DockStyle.Fill
        Me.PB14.Margin = New Padding(1)
        Me.PB14.Name = "PB14"
        Me.PB14.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB15.Dock = DockStyle.Fill
        Me.PB15.Margin = New Padding(1)
        Me.PB15.Name = "PB15"
        Me.PB15.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB16.Dock = DockStyle.Fill
        Me.PB16.Margin = New Padding(1)
        Me.PB16.Name = "PB16"
        Me.PB16.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB17.Dock = DockStyle.Fill
        Me.PB17.Margin = New Padding(1)
        Me.PB17.Name = "PB17"
        Me.PB17.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB18.Dock = DockStyle.Fill
        Me.PB18.Margin = New Padding(1)
        Me.PB18.Name = "PB18"
        Me.PB18.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB19.Dock = DockStyle.Fill
        Me.PB19.Margin = New Padding(1)
        Me.PB19.Name = "PB19"
        Me.PB19.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB20.Dock = DockStyle.Fill
        Me.PB20.Margin = New Padding(1)
        Me.PB20.Name = "PB20"
        Me.PB20.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB21.Dock = DockStyle.Fill
        Me.PB21.Margin = New Padding(1)
        Me.PB21.Name = "PB21"
        Me.PB21.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB22.Dock = DockStyle.Fill
        Me.PB22.Margin = New Padding(1)
        Me.PB22.Name = "PB22"
        Me.PB22.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB23.Dock = DockStyle.Fill
        Me.PB23.Margin = New Padding(1)
        Me.PB23.Name = "PB23"
        Me.PB23.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB24.Dock = DockStyle.Fill
        Me.PB24.Margin = New Padding(1)
        Me.PB24.Name = "PB24"
        Me.PB24.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB25.Dock = DockStyle.Fill
        Me.PB25.Margin = New Padding(1)
        Me.PB25.Name = "PB25"
        Me.PB25.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB26.Dock = DockStyle.Fill
        Me.PB26.Margin = New Padding(1)
        Me.PB26.Name = "PB26"
        Me.PB26.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB27.Dock = DockStyle.Fill
        Me.PB27.Margin = New Padding(1)
        Me.PB27.Name = "PB27"
        Me.PB27.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB28.Dock = DockStyle.Fill
        Me.PB28.Margin = New Padding(1)
        Me.PB28.Name = "PB28"
        Me.PB28.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB29.Dock = DockStyle.Fill
        Me.PB29.Margin = New Padding(1)
        Me.PB29.Name = "PB29"
        Me.PB29.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB30.Dock = DockStyle.Fill
        Me.PB30.Margin = New Padding(1)
        Me.PB30.Name = "PB30"
        Me.PB30.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB31.Dock = DockStyle.Fill
        Me.PB31.Margin = New Padding(1)
        Me.PB31.Name = "PB31"
        Me.PB31.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB32.Dock = DockStyle.Fill
        Me.PB32.Margin = New Padding(1)
        Me.PB32.Name = "PB32"
        Me.PB32.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB33.Dock = DockStyle.Fill
        Me.PB33.Margin = New Padding(1)
        Me.PB33.Name = "PB33"
        Me.PB33.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB34.Dock = DockStyle.Fill
        Me.PB34.Margin = New Padding(1)
        Me.PB34.Name = "PB34"
        Me.PB34.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB35.Dock = DockStyle.Fill
        Me.PB35.Margin = New Padding(1)
        Me.PB35.Name = "PB35"
        Me.PB35.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB36.Dock = DockStyle.Fill
        Me.PB36.Margin = New Padding(1)
        Me.PB36.Name = "PB36"
        Me.PB36.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB37.Dock = DockStyle.Fill
        Me.PB37.Margin = New Padding(1)
        Me.PB37.Name = "PB37"
        Me.PB37.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB38.Dock = DockStyle.Fill
        Me.PB38.Margin = New Padding(1)
        Me.PB38.Name = "PB38"
        Me.PB38.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB39.Dock = DockStyle.Fill
        Me.PB39.Margin = New Padding(1)
        Me.PB39.Name = "PB39"
        Me.PB39.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB40.Dock = DockStyle.Fill
        Me.PB40.Margin = New Padding(1)
        Me.PB40.Name = "PB40"
        Me.PB40.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB41.Dock = DockStyle.Fill
        Me.PB41.Margin = New Padding(1)
        Me.PB41.Name = "PB41"
        Me.PB41.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB42.Dock = DockStyle.Fill
        Me.PB42.Margin = New Padding(1)
        Me.PB42.Name = "PB42"
        Me.PB42.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB43.Dock = DockStyle.Fill
        Me.PB43.Margin = New Padding(1)
        Me.PB43.Name = "PB43"
        Me.PB43.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB44.Dock = DockStyle.Fill
        Me.PB44.Margin = New Padding(1)
        Me.PB44.Name = "PB44"
        Me.PB44.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB45.Dock = DockStyle.Fill
        Me.PB45.Margin = New Padding(1)
        Me.PB45.Name = "PB45"
        Me.PB45.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB46.Dock = DockStyle.Fill
        Me.PB46.Margin = New Padding(1)
        Me.PB46.Name = "PB46"
        Me.PB46.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB47.Dock = DockStyle.Fill
        Me.PB47.Margin = New Padding(1)
        Me.PB47.Name = "PB47"
        Me.PB47.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB48.Dock = DockStyle.Fill
        Me.PB48.Margin = New Padding(1)
        Me.PB48.Name = "PB48"
        Me.PB48.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB49.Dock = DockStyle.Fill
        Me.PB49.Margin = New Padding(1)
        Me.PB49.Name = "PB49"
        Me.PB49.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB50.Dock = DockStyle.Fill
        Me.PB50.Margin = New Padding(1)
        Me.PB50.Name = "PB50"
        Me.PB50.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB51.Dock = DockStyle.Fill
        Me.PB51.Margin = New Padding(1)
        Me.PB51.Name = "PB51"
        Me.PB51.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB52.Dock = DockStyle.Fill
        Me.PB52.Margin = New Padding(1)
        Me.PB52.Name = "PB52"
        Me.PB52.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB53.Dock = DockStyle.Fill
        Me.PB53.Margin = New Padding(1)
        Me.PB53.Name = "PB53"
        Me.PB53.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB54.Dock = DockStyle.Fill
        Me.PB54.Margin = New Padding(1)
        Me.PB54.Name = "PB54"
        Me.PB54.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB55.Dock = DockStyle.Fill
        Me.PB55.Margin = New Padding(1)
        Me.PB55.Name = "PB55"
        Me.PB55.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB56.Dock = DockStyle.Fill
        Me.PB56.Margin = New Padding(1)
        Me.PB56.Name = "PB56"
        Me.PB56.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB57.Dock = DockStyle.Fill
        Me.PB57.Margin = New Padding(1)
        Me.PB57.Name = "PB57"
        Me.PB57.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB58.Dock = DockStyle.Fill
        Me.PB58.Margin = New Padding(1)
        Me.PB58.Name = "PB58"
        Me.PB58.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB59.Dock = DockStyle.Fill
        Me.PB59.Margin = New Padding(1)
        Me.PB59.Name = "PB59"
        Me.PB59.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB60.Dock = DockStyle.Fill
        Me.PB60.Margin = New Padding(1)
        Me.PB60.Name = "PB60"
        Me.PB60.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB61.Dock = DockStyle.Fill
        Me.PB61.Margin = New Padding(1)
        Me.PB61.Name = "PB61"
        Me.PB61.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB62.Dock = DockStyle.Fill
        Me.PB62.Margin = New Padding(1)
        Me.PB62.Name = "PB62"
        Me.PB62.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB63.Dock = DockStyle.Fill
        Me.PB63.Margin = New Padding(1)
        Me.PB63.Name = "PB63"
        Me.PB63.SizeMode = PictureBoxSizeMode.Zoom
        Me.PB64.Dock = DockStyle.Fill
        Me.PB64.Margin = New Padding(1)
        Me.PB64.Name = "PB64"
        Me.PB64.SizeMode = PictureBoxSizeMode.Zoom
        Me.SC2.Dock = DockStyle.Fill
        Me.SC2.Location = New Point(0, 0)
        Me.SC2.Name = "SC2"
        Me.SC2.Orientation = Orientation.Horizontal
        Me.SC2.Panel1.Controls.Add(Me.SVL)
        Me.SC2.Panel1.Controls.Add(Me.StartOnlineBibliothek)
        Me.SC2.Panel2.Controls.Add(Me.SNL)
        Me.SC2.Size = New Size(290, 270)
        Me.SC2.SplitterDistance = 120
        Me.SVL.AllowUserToAddRows = False
        Me.SVL.AllowUserToDeleteRows = False
        Me.SVL.AllowUserToResizeRows = False
        Me.SVL.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.SVL.BackgroundColor = SystemColors.Window
        Me.SVL.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SVL.Columns.AddRange(New DataGridViewColumn() {Me.SVL_Bezeichnung, Me.SVL_Pfad, Me.SVL_SNgewählt})
        Me.SVL.ContextMenuStrip = Me.mnuSVL
        Me.SVL.Dock = DockStyle.Fill
        Me.SVL.Location = New Point(0, 0)
        Me.SVL.MultiSelect = False
        Me.SVL.Name = "SVL"
        Me.SVL.RowHeadersVisible = False
        Me.SVL.ReadOnly = True
        Me.SVL.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.SVL.Size = New Size(290, 97)
        Me.SVL_Bezeichnung.ReadOnly = True
        Me.SVL_Bezeichnung.Name = "SVL_Bezeichnung"
        Me.SVL_Pfad.ReadOnly = True
        Me.SVL_Pfad.Name = "SVL_Pfad"
        Me.SVL_SNgewählt.ReadOnly = True
        Me.SVL_SNgewählt.Visible = False
        Me.SVL_SNgewählt.Name = "SVL_SNgewählt"
        Me.StartOnlineBibliothek.Dock = DockStyle.Bottom
        Me.StartOnlineBibliothek.Location = New Point(0, 97)
        Me.StartOnlineBibliothek.Size = New Size(290, 23)
        Me.StartOnlineBibliothek.Name = "StartOnlineBibliothek"
        Me.SNL.AllowUserToAddRows = False
        Me.SNL.AllowUserToDeleteRows = False
        Me.SNL.AllowUserToResizeRows = False
        Me.SNL.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.SNL.BackgroundColor = SystemColors.Window
        Me.SNL.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SNL.Columns.AddRange(New DataGridViewColumn() {Me.SNL_SP1, Me.SNL_SP7, Me.SNL_SP2, Me.SNL_SP3, Me.SNL_SP4, Me.SNL_SP9, Me.SNL_SP5, Me.SNL_SP6, Me.SNL_SP8})
        Me.SNL.ContextMenuStrip = Me.mnuSNL
        Me.SNL.Dock = DockStyle.Fill
        Me.SNL.EditMode = DataGridViewEditMode.EditProgrammatically
        Me.SNL.Location = New Point(0, 0)
        Me.SNL.MultiSelect = False
        Me.SNL.Name = "SNL"
        Me.SNL.RowHeadersVisible = False
        Me.SNL.Size = New Size(290, 146)
        Me.SNL_SP1.Name = "SNL_SP1"
        Me.SNL_SP7.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP7.ReadOnly = True
        Me.SNL_SP7.Width = 30
        Me.SNL_SP7.Name = "SNL_SP7"
        Me.SNL_SP2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP2.ReadOnly = True
        Me.SNL_SP2.Width = 30
        Me.SNL_SP2.Name = "SNL_SP2"
        Me.SNL_SP3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP3.ReadOnly = True
        Me.SNL_SP3.Width = 30
        Me.SNL_SP3.Name = "SNL_SP3"
        Me.SNL_SP4.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP4.ReadOnly = True
        Me.SNL_SP4.Width = 30
        Me.SNL_SP4.Name = "SNL_SP4"
        Me.SNL_SP9.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP9.ReadOnly = True
        Me.SNL_SP9.Width = 30
        Me.SNL_SP9.Name = "SNL_SP9"
        Me.SNL_SP5.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP5.ReadOnly = True
        Me.SNL_SP5.Width = 30
        Me.SNL_SP5.Name = "SNL_SP5"
        Me.SNL_SP6.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP6.ReadOnly = True
        Me.SNL_SP6.Width = 30
        Me.SNL_SP6.Name = "SNL_SP6"
        Me.SNL_SP8.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.SNL_SP8.ReadOnly = True
        Me.SNL_SP8.Width = 30
        Me.SNL_SP8.Name = "SNL_SP8"
        Me.LG.Dock = DockStyle.Bottom
        Me.LG.Name = "LG"
        Me.LG.Controls.Add(Me.LG_Messen)
        Me.LG.Controls.Add(Me.LG_Wert)
        Me.LG.Controls.Add(Me.LG_Text)
        Me.LG.Size = New Size(290, 30)
        Me.LG_Text.AutoSize = True
        Me.LG_Text.Location = New Point(6, 8)
        Me.LG_Text.Name = "LG_Text"
        Me.LG_Wert.DecimalPlaces = 1
        Me.LG_Wert.Location = New Point(150, 5)
        Me.LG_Wert.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.LG_Wert.Size = New Size(70, 20)
        Me.LG_Wert.Name = "LG_Wert"
        Me.LG_Messen.Image = My.Resources.mnuTsListe
        Me.LG_Messen.Location = New Point(226, 3)
        Me.LG_Messen.Size = New Size(24, 24)
        Me.LG_Messen.Name = "LG_Messen"
        Me.InfoPanel.Dock = DockStyle.Bottom
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Controls.Add(Me.InfoBeschreibung)
        Me.InfoPanel.Controls.Add(Me.Hinweis)
        Me.InfoPanel.Size = New Size(290, 300)
        Me.InfoBeschreibung.Dock = DockStyle.Fill
        Me.InfoBeschreibung.Multiline = True
        Me.InfoBeschreibung.ReadOnly = True
        Me.InfoBeschreibung.ScrollBars = ScrollBars.Vertical
        Me.InfoBeschreibung.Name = "InfoBeschreibung"
        Me.Hinweis.Dock = DockStyle.Bottom
        Me.Hinweis.Size = New Size(290, 40)
        Me.Hinweis.Name = "Hinweis"
        Me.InfoEditPanel.Dock = DockStyle.Bottom
        Me.InfoEditPanel.Name = "InfoEditPanel"
        Me.InfoEditPanel.Controls.Add(Me.Panel5)
        Me.InfoEditPanel.Controls.Add(Me.mnuTe)
        Me.InfoEditPanel.Size = New Size(290, 175)
        Me.mnuTe.GripStyle = ToolStripGripStyle.Hidden
        Me.mnuTe.Items.AddRange(New ToolStripItem() {Me.mnuTeBack, Me.mnuTeNext, Me.mnuTeSichern, Me.mnuTeLöschen, Me.mnuTeKopieren, Me.mnuTeEinfügen, Me.mnuTeRefListe})
        Me.mnuTe.Name = "mnuTe"
        Me.mnuTeBack.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeBack.Image = My.Resources.Hilfe_zurück
        Me.mnuTeBack.Name = "mnuTeBack"
        Me.mnuTeNext.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeNext.Image = My.Resources.Hilfe_Vor
        Me.mnuTeNext.Name = "mnuTeNext"
        Me.mnuTeSichern.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeSichern.Image = My.Resources.mnuTsSichern
        Me.mnuTeSichern.Name = "mnuTeSichern"
        Me.mnuTeLöschen.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeLöschen.Image = My.Resources.mnuCM_löschen
        Me.mnuTeLöschen.Name = "mnuTeLöschen"
        Me.mnuTeKopieren.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeKopieren.Image = My.Resources.mnuTsKopieren
        Me.mnuTeKopieren.Name = "mnuTeKopieren"
        Me.mnuTeEinfügen.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeEinfügen.Image = My.Resources.mnuTsEinfügen
        Me.mnuTeEinfügen.Name = "mnuTeEinfügen"
        Me.mnuTeRefListe.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.mnuTeRefListe.Image = My.Resources.mnuTsListe
        Me.mnuTeRefListe.Name = "mnuTeRefListe"
        Me.Panel5.Dock = DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Controls.Add(Me.InfoEdit_TextT)
        Me.Panel5.Controls.Add(Me.InfoEditTeileText)
        Me.Panel5.Controls.Add(Me.InfoEditTeileNrT)
        Me.Panel5.Controls.Add(Me.InfoEditTeileNr)
        Me.Panel5.Controls.Add(Me.InfoEditTeileMaßT)
        Me.Panel5.Controls.Add(Me.InfoEditTeileMaß)
        Me.InfoEdit_TextT.AutoSize = True
        Me.InfoEdit_TextT.Location = New Point(6, 4)
        Me.InfoEdit_TextT.Name = "InfoEdit_TextT"
        Me.InfoEditTeileText.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.InfoEditTeileText.Location = New Point(6, 20)
        Me.InfoEditTeileText.Multiline = True
        Me.InfoEditTeileText.Size = New Size(278, 60)
        Me.InfoEditTeileText.Name = "InfoEditTeileText"
        Me.InfoEditTeileNrT.AutoSize = True
        Me.InfoEditTeileNrT.Location = New Point(6, 86)
        Me.InfoEditTeileNrT.Name = "InfoEditTeileNrT"
        Me.InfoEditTeileNr.Location = New Point(6, 102)
        Me.InfoEditTeileNr.Size = New Size(135, 20)
        Me.InfoEditTeileNr.Name = "InfoEditTeileNr"
        Me.InfoEditTeileMaßT.AutoSize = True
        Me.InfoEditTeileMaßT.Location = New Point(149, 86)
        Me.InfoEditTeileMaßT.Name = "InfoEditTeileMaßT"
        Me.InfoEditTeileMaß.Location = New Point(149, 102)
        Me.InfoEditTeileMaß.Size = New Size(135, 20)
        Me.InfoEditTeileMaß.Name = "InfoEditTeileMaß"
        Me.EinTabPanel.Dock = DockStyle.Bottom
        Me.EinTabPanel.Name = "EinTabPanel"
        Me.EinTabPanel.Controls.Add(Me.Einstellung)
        Me.EinTabPanel.Size = New Size(290, 280)
        Me.Einstellung.Controls.Add(Me.EinSprache)
        Me.Einstellung.Controls.Add(Me.EinCAD)
        Me.Einstellung.Controls.Add(Me.EinDia)
        Me.Einstellung.Controls.Add(Me.EinListen)
        Me.Einstellung.Controls.Add(Me.EinProgn)
        Me.Einstellung.Controls.Add(Me.EinUpdate)
        Me.Einstellung.Dock = DockStyle.Fill
        Me.Einstellung.Name = "Einstellung"
        Me.Einstellung.SelectedIndex = 0
        Me.EinSprache.Controls.Add(Me.Sprache_D)
        Me.EinSprache.Controls.Add(Me.Sprache_E)
        Me.EinSprache.Name = "EinSprache"
        Me.EinSprache.UseVisualStyleBackColor = True
        Me.Sprache_D.Image = My.Resources.EINST_SP_deu
        Me.Sprache_D.Location = New Point(10, 10)
        Me.Sprache_D.Size = New Size(50, 24)
        Me.Sprache_D.Name = "Sprache_D"
        Me.Sprache_E.Image = My.Resources.EINST_SP_EngUsa
        Me.Sprache_E.Location = New Point(70, 10)
        Me.Sprache_E.Size = New Size(50, 24)
        Me.Sprache_E.Name = "Sprache_E"
        Me.EinCAD.Controls.Add(Me.Panel1)
        Me.EinCAD.Controls.Add(Me.CAD_Layer0Ein)
        Me.EinCAD.Controls.Add(Me.CAD_AttEditAnzeigen)
        Me.EinCAD.Controls.Add(Me.CAD_AttinVor)
        Me.EinCAD.Controls.Add(Me.Panel2)
        Me.EinCAD.Name = "EinCAD"
        Me.EinCAD.UseVisualStyleBackColor = True
        Me.Panel1.Location = New Point(0, 0)
        Me.Panel1.Size = New Size(282, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Controls.Add(Me.CAD_KCAD_W)
        Me.Panel1.Controls.Add(Me.CAD_ACAD_W)
        Me.Panel1.Controls.Add(Me.CAD_VL1)
        Me.Panel1.Controls.Add(Me.CAD_BCAD_W)
        Me.Panel1.Controls.Add(Me.CAD_VL2)
        Me.Panel1.Controls.Add(Me.CAD_Start)
        Me.Panel1.Controls.Add(Me.CAD_Menü)
        Me.CAD_KCAD_W.AutoSize = True
        Me.CAD_KCAD_W.Location = New Point(6, 6)
        Me.CAD_KCAD_W.Name = "CAD_KCAD_W"
        Me.CAD_ACAD_W.AutoSize = True
        Me.CAD_ACAD_W.Location = New Point(6, 30)
        Me.CAD_ACAD_W.Name = "CAD_ACAD_W"
        Me.CAD_VL1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CAD_VL1.Location = New Point(120, 29)
        Me.CAD_VL1.Size = New Size(155, 21)
        Me.CAD_VL1.Name = "CAD_VL1"
        Me.CAD_BCAD_W.AutoSize = True
        Me.CAD_BCAD_W.Location = New Point(6, 54)
        Me.CAD_BCAD_W.Name = "CAD_BCAD_W"
        Me.CAD_VL2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CAD_VL2.Location = New Point(120, 53)
        Me.CAD_VL2.Size = New Size(155, 21)
        Me.CAD_VL2.Name = "CAD_VL2"
        Me.CAD_Start.Location = New Point(6, 80)
        Me.CAD_Start.Size = New Size(130, 23)
        Me.CAD_Start.Name = "CAD_Start"
        Me.CAD_Menü.Location = New Point(145, 80)
        Me.CAD_Menü.Size = New Size(130, 23)
        Me.CAD_Menü.Name = "CAD_Menü"
        Me.CAD_Layer0Ein.AutoSize = True
        Me.CAD_Layer0Ein.Location = New Point(6, 116)
        Me.CAD_Layer0Ein.Name = "CAD_Layer0Ein"
        Me.CAD_AttEditAnzeigen.AutoSize = True
        Me.CAD_AttEditAnzeigen.Location = New Point(6, 139)
        Me.CAD_AttEditAnzeigen.Name = "CAD_AttEditAnzeigen"
        Me.CAD_AttinVor.AutoSize = True
        Me.CAD_AttinVor.Location = New Point(6, 162)
        Me.CAD_AttinVor.Name = "CAD_AttinVor"
        Me.Panel2.Location = New Point(0, 188)
        Me.Panel2.Size = New Size(282, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Controls.Add(Me.InsUnitsT)
        Me.Panel2.Controls.Add(Me.InsUnits)
        Me.Panel2.Controls.Add(Me.InsUnitsAK)
        Me.Panel2.Controls.Add(Me.ScaleT)
        Me.Panel2.Controls.Add(Me.ScaleW)
        Me.InsUnitsT.AutoSize = True
        Me.InsUnitsT.Location = New Point(6, 6)
        Me.InsUnitsT.Name = "InsUnitsT"
        Me.InsUnits.DropDownStyle = ComboBoxStyle.DropDownList
        Me.InsUnits.Location = New Point(6, 24)
        Me.InsUnits.Size = New Size(200, 21)
        Me.InsUnits.Name = "InsUnits"
        Me.InsUnitsAK.Image = My.Resources.mnuTsOK2
        Me.InsUnitsAK.Location = New Point(212, 23)
        Me.InsUnitsAK.Size = New Size(24, 23)
        Me.InsUnitsAK.Name = "InsUnitsAK"
        Me.ScaleT.AutoSize = True
        Me.ScaleT.Location = New Point(6, 54)
        Me.ScaleT.Name = "ScaleT"
        Me.ScaleW.DecimalPlaces = 3
        Me.ScaleW.Location = New Point(120, 52)
        Me.ScaleW.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ScaleW.Size = New Size(86, 20)
        Me.ScaleW.Name = "ScaleW"
        Me.EinDia.Controls.Add(Me.DIA_InfoEinAus)
        Me.EinDia.Controls.Add(Me.Panel3)
        Me.EinDia.Controls.Add(Me.DIA_BilderVerschieben)
        Me.EinDia.Name = "EinDia"
        Me.EinDia.UseVisualStyleBackColor = True
        Me.DIA_InfoEinAus.AutoSize = True
        Me.DIA_InfoEinAus.Location = New Point(6, 6)
        Me.DIA_InfoEinAus.Name = "DIA_InfoEinAus"
        Me.Panel3.Location = New Point(0, 28)
        Me.Panel3.Size = New Size(282, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Controls.Add(Me.DIA_HintergrundFarbeBelegt)
        Me.Panel3.Controls.Add(Me.DIA_AnzeigeFarbeBelegt)
        Me.Panel3.Controls.Add(Me.DIA_HintergrundFarbeFrei)
        Me.Panel3.Controls.Add(Me.DIA_AnzeigeFarbeFrei)
        Me.DIA_HintergrundFarbeBelegt.Location = New Point(6, 3)
        Me.DIA_HintergrundFarbeBelegt.Size = New Size(180, 23)
        Me.DIA_HintergrundFarbeBelegt.Name = "DIA_HintergrundFarbeBelegt"
        Me.DIA_AnzeigeFarbeBelegt.BorderStyle = BorderStyle.FixedSingle
        Me.DIA_AnzeigeFarbeBelegt.Location = New Point(192, 3)
        Me.DIA_AnzeigeFarbeBelegt.Size = New Size(40, 23)
        Me.DIA_AnzeigeFarbeBelegt.Name = "DIA_AnzeigeFarbeBelegt"
        Me.DIA_AnzeigeFarbeBelegt.TabStop = False
        Me.DIA_HintergrundFarbeFrei.Location = New Point(6, 32)
        Me.DIA_HintergrundFarbeFrei.Size = New Size(180, 23)
        Me.DIA_HintergrundFarbeFrei.Name = "DIA_HintergrundFarbeFrei"
        Me.DIA_AnzeigeFarbeFrei.BorderStyle = BorderStyle.FixedSingle
        Me.DIA_AnzeigeFarbeFrei.Location = New Point(192, 32)
        Me.DIA_AnzeigeFarbeFrei.Size = New Size(40, 23)
        Me.DIA_AnzeigeFarbeFrei.Name = "DIA_AnzeigeFarbeFrei"
        Me.DIA_AnzeigeFarbeFrei.TabStop = False
        Me.DIA_BilderVerschieben.AutoSize = True
        Me.DIA_BilderVerschieben.Location = New Point(6, 94)
        Me.DIA_BilderVerschieben.Name = "DIA_BilderVerschieben"
        Me.EinListen.Controls.Add(Me.LVN_PfadSpalteEin)
        Me.EinListen.Controls.Add(Me.LSN_ErweiterteSpaltenEin)
        Me.EinListen.Name = "EinListen"
        Me.EinListen.UseVisualStyleBackColor = True
        Me.LVN_PfadSpalteEin.AutoSize = True
        Me.LVN_PfadSpalteEin.Location = New Point(6, 6)
        Me.LVN_PfadSpalteEin.Name = "LVN_PfadSpalteEin"
        Me.LSN_ErweiterteSpaltenEin.AutoSize = True
        Me.LSN_ErweiterteSpaltenEin.Location = New Point(6, 29)
        Me.LSN_ErweiterteSpaltenEin.Name = "LSN_ErweiterteSpaltenEin"
        Me.EinProgn.Controls.Add(Me.PgFensterVordergrund)
        Me.EinProgn.Controls.Add(Me.PgBeimStartPrüfen)
        Me.EinProgn.Controls.Add(Me.PgButtonSOBAnzeigen)
        Me.EinProgn.Name = "EinProgn"
        Me.EinProgn.UseVisualStyleBackColor = True
        Me.PgFensterVordergrund.AutoSize = True
        Me.PgFensterVordergrund.Location = New Point(6, 6)
        Me.PgFensterVordergrund.Name = "PgFensterVordergrund"
        Me.PgBeimStartPrüfen.AutoSize = True
        Me.PgBeimStartPrüfen.Location = New Point(6, 29)
        Me.PgBeimStartPrüfen.Name = "PgBeimStartPrüfen"
        Me.PgButtonSOBAnzeigen.AutoSize = True
        Me.PgButtonSOBAnzeigen.Location = New Point(6, 52)
        Me.PgButtonSOBAnzeigen.Name = "PgButtonSOBAnzeigen"
        Me.EinUpdate.Controls.Add(Me.UpdatePrüfen)
        Me.EinUpdate.Controls.Add(Me.UpdateDatenEinmalPrüfen)
        Me.EinUpdate.Controls.Add(Me.UpdateBeschreibung)
        Me.EinUpdate.Name = "EinUpdate"
        Me.EinUpdate.UseVisualStyleBackColor = True
        Me.UpdatePrüfen.AutoSize = True
        Me.UpdatePrüfen.Location = New Point(6, 6)
        Me.UpdatePrüfen.Name = "UpdatePrüfen"
        Me.UpdateDatenEinmalPrüfen.Location = New Point(6, 29)
        Me.UpdateDatenEinmalPrüfen.Size = New Size(200, 23)
        Me.UpdateDatenEinmalPrüfen.Name = "UpdateDatenEinmalPrüfen"
        Me.UpdateBeschreibung.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right), AnchorStyles)
        Me.UpdateBeschreibung.Location = New Point(6, 58)
        Me.UpdateBeschreibung.Size = New Size(270, 200)
        Me.UpdateBeschreibung.Name = "UpdateBeschreibung"
        Me.RegPanel.Dock = DockStyle.Bottom
        Me.RegPanel.Name = "RegPanel"
        Me.RegPanel.Controls.Add(Me.regFirmaT)
        Me.RegPanel.Controls.Add(Me.regFirmaW)
        Me.RegPanel.Controls.Add(Me.regAnredeT)
        Me.RegPanel.Controls.Add(Me.regAnredeW)
        Me.RegPanel.Controls.Add(Me.regVornamenT)
        Me.RegPanel.Controls.Add(Me.regVornamenW)
        Me.RegPanel.Controls.Add(Me.regNamenT)
        Me.RegPanel.Controls.Add(Me.regNamenW)
        Me.RegPanel.Controls.Add(Me.regStrasseT)
        Me.RegPanel.Controls.Add(Me.regStrasseW)
        Me.RegPanel.Controls.Add(Me.regPlzT)
        Me.RegPanel.Controls.Add(Me.regPzlW)
        Me.RegPanel.Controls.Add(Me.regOrtT)
        Me.RegPanel.Controls.Add(Me.regOrtW)
        Me.RegPanel.Controls.Add(Me.regLandT)
        Me.RegPanel.Controls.Add(Me.regLandW)
        Me.RegPanel.Controls.Add(Me.regEmailT)
        Me.RegPanel.Controls.Add(Me.regEmailW)
        Me.RegPanel.Controls.Add(Me.regHaendlerT)
        Me.RegPanel.Controls.Add(Me.regHaendlerW)
        Me.RegPanel.Controls.Add(Me.regBemT)
        Me.RegPanel.Controls.Add(Me.regBemW)
        Me.RegPanel.Controls.Add(Me.Panel4)
        Me.RegPanel.Size = New Size(290, 520)
        Me.regFirmaT.AutoSize = True
        Me.regFirmaT.Location = New Point(6, 9)
        Me.regFirmaT.Name = "regFirmaT"
        Me.regFirmaW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regFirmaW.Location = New Point(95, 6)
        Me.regFirmaW.Size = New Size(190, 20)
        Me.regFirmaW.Name = "regFirmaW"
        Me.regAnredeT.AutoSize = True
        Me.regAnredeT.Location = New Point(6, 35)
        Me.regAnredeT.Name = "regAnredeT"
        Me.regAnredeW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regAnredeW.Location = New Point(95, 32)
        Me.regAnredeW.Size = New Size(190, 20)
        Me.regAnredeW.Name = "regAnredeW"
        Me.regVornamenT.AutoSize = True
        Me.regVornamenT.Location = New Point(6, 61)
        Me.regVornamenT.Name = "regVornamenT"
        Me.regVornamenW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regVornamenW.Location = New Point(95, 58)
        Me.regVornamenW.Size = New Size(190, 20)
        Me.regVornamenW.Name = "regVornamenW"
        Me.regNamenT.AutoSize = True
        Me.regNamenT.Location = New Point(6, 87)
        Me.regNamenT.Name = "regNamenT"
        Me.regNamenW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regNamenW.Location = New Point(95, 84)
        Me.regNamenW.Size = New Size(190, 20)
        Me.regNamenW.Name = "regNamenW"
        Me.regStrasseT.AutoSize = True
        Me.regStrasseT.Location = New Point(6, 113)
        Me.regStrasseT.Name = "regStrasseT"
        Me.regStrasseW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regStrasseW.Location = New Point(95, 110)
        Me.regStrasseW.Size = New Size(190, 20)
        Me.regStrasseW.Name = "regStrasseW"
        Me.regPlzT.AutoSize = True
        Me.regPlzT.Location = New Point(6, 139)
        Me.regPlzT.Name = "regPlzT"
        Me.regPzlW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regPzlW.Location = New Point(95, 136)
        Me.regPzlW.Size = New Size(190, 20)
        Me.regPzlW.Name = "regPzlW"
        Me.regOrtT.AutoSize = True
        Me.regOrtT.Location = New Point(6, 165)
        Me.regOrtT.Name = "regOrtT"
        Me.regOrtW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regOrtW.Location = New Point(95, 162)
        Me.regOrtW.Size = New Size(190, 20)
        Me.regOrtW.Name = "regOrtW"
        Me.regLandT.AutoSize = True
        Me.regLandT.Location = New Point(6, 191)
        Me.regLandT.Name = "regLandT"
        Me.regLandW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regLandW.Location = New Point(95, 188)
        Me.regLandW.Size = New Size(190, 20)
        Me.regLandW.Name = "regLandW"
        Me.regEmailT.AutoSize = True
        Me.regEmailT.Location = New Point(6, 217)
        Me.regEmailT.Name = "regEmailT"
        Me.regEmailW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regEmailW.Location = New Point(95, 214)
        Me.regEmailW.Size = New Size(190, 20)
        Me.regEmailW.Name = "regEmailW"
        Me.regHaendlerT.AutoSize = True
        Me.regHaendlerT.Location = New Point(6, 243)
        Me.regHaendlerT.Name = "regHaendlerT"
        Me.regHaendlerW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regHaendlerW.Location = New Point(95, 240)
        Me.regHaendlerW.Size = New Size(190, 20)
        Me.regHaendlerW.Name = "regHaendlerW"
        Me.regBemT.AutoSize = True
        Me.regBemT.Location = New Point(6, 269)
        Me.regBemT.Name = "regBemT"
        Me.regBemW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regBemW.Location = New Point(95, 266)
        Me.regBemW.Multiline = True
        Me.regBemW.Size = New Size(190, 60)
        Me.regBemW.Name = "regBemW"
        Me.Panel4.Location = New Point(0, 332)
        Me.Panel4.Size = New Size(290, 160)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Controls.Add(Me.regAnCodeT)
        Me.Panel4.Controls.Add(Me.regAnCodeW)
        Me.Panel4.Controls.Add(Me.regRegCodeT)
        Me.Panel4.Controls.Add(Me.regRegCodeW)
        Me.Panel4.Controls.Add(Me.regAkCodeT)
        Me.Panel4.Controls.Add(Me.regAkCodeW)
        Me.Panel4.Controls.Add(Me.regAngB)
        Me.Panel4.Controls.Add(Me.regRegB)
        Me.Panel4.Controls.Add(Me.regAkaB)
        Me.regAnCodeT.AutoSize = True
        Me.regAnCodeT.Location = New Point(6, 6)
        Me.regAnCodeT.Name = "regAnCodeT"
        Me.regAnCodeW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regAnCodeW.ReadOnly = True
        Me.regAnCodeW.Location = New Point(95, 3)
        Me.regAnCodeW.Size = New Size(190, 20)
        Me.regAnCodeW.Name = "regAnCodeW"
        Me.regRegCodeT.AutoSize = True
        Me.regRegCodeT.Location = New Point(6, 32)
        Me.regRegCodeT.Name = "regRegCodeT"
        Me.regRegCodeW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regRegCodeW.ForeColor = Color.Red
        Me.regRegCodeW.Location = New Point(95, 29)
        Me.regRegCodeW.Size = New Size(190, 20)
        Me.regRegCodeW.Name = "regRegCodeW"
        Me.regAkCodeT.AutoSize = True
        Me.regAkCodeT.Location = New Point(6, 58)
        Me.regAkCodeT.Name = "regAkCodeT"
        Me.regAkCodeW.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.regAkCodeW.ForeColor = Color.Red
        Me.regAkCodeW.Location = New Point(95, 55)
        Me.regAkCodeW.Size = New Size(190, 20)
        Me.regAkCodeW.Name = "regAkCodeW"
        Me.regAngB.Location = New Point(6, 87)
        Me.regAngB.Size = New Size(90, 23)
        Me.regAngB.Name = "regAngB"
        Me.regRegB.Location = New Point(101, 87)
        Me.regRegB.Size = New Size(90, 23)
        Me.regRegB.Name = "regRegB"
        Me.regAkaB.Location = New Point(196, 87)
        Me.regAkaB.Size = New Size(90, 23)
        Me.regAkaB.Name = "regAkaB"
        Me.mnuSVL.Items.AddRange(New ToolStripItem() {Me.mnuSVLoBibi, Me.mnuSVLts0, Me.mnuSVLhinzu, Me.mnuSVLlöschen, Me.mnuSVLts1, Me.mnuSVLöffnen, Me.mnuSVLts2, Me.mnuSVLStandard, Me.mnuSVLNurAktuelle, Me.mnuSVLts3, Me.mnuSVLpfad, Me.mnuSVLts4, Me.mnuSVLhilfe})
        Me.mnuSVL.Name = "mnuSVL"
        Me.mnuSVL.Size = New Size(245, 226)
        Me.mnuSVLoBibi.Image = My.Resources.mnuTsOnlBib
        Me.mnuSVLoBibi.Name = "mnuSVLoBibi"
        Me.mnuSVLts0.Name = "mnuSVLts0"
        Me.mnuSVLhinzu.Image = My.Resources.mnuCM_hinzu
        Me.mnuSVLhinzu.Name = "mnuSVLhinzu"
        Me.mnuSVLlöschen.Image = My.Resources.mnuCM_löschen
        Me.mnuSVLlöschen.Name = "mnuSVLlöschen"
        Me.mnuSVLts1.Name = "mnuSVLts1"
        Me.mnuSVLöffnen.Image = My.Resources.mnuCM_Öffnen
        Me.mnuSVLöffnen.Name = "mnuSVLöffnen"
        Me.mnuSVLts2.Name = "mnuSVLts2"
        Me.mnuSVLStandard.Image = My.Resources.mnuCM_Neu
        Me.mnuSVLStandard.Name = "mnuSVLStandard"
        Me.mnuSVLNurAktuelle.Image = My.Resources.mnuTsBereinig
        Me.mnuSVLNurAktuelle.Name = "mnuSVLNurAktuelle"
        Me.mnuSVLts3.Name = "mnuSVLts3"
        Me.mnuSVLpfad.Name = "mnuSVLpfad"
        Me.mnuSVLts4.Name = "mnuSVLts4"
        Me.mnuSVLhilfe.Image = My.Resources.mnuTsHil
        Me.mnuSVLhilfe.Name = "mnuSVLhilfe"
        Me.mnuSNL.Items.AddRange(New ToolStripItem() {Me.mnuListeNeueSeiteErstellen, Me.mnuListeUmbenennen, Me.mnuListeSeiteLöschen, Me.mnuListeSeiteS1, Me.mnuListeSeiteÖffnen, Me.mnuSeite1, Me.mnuSeite2, Me.mnuSeite3, Me.mnuSeite4, Me.mnuSeite5, Me.mnuSeite6, Me.mnuSeite7, Me.mnuSeite8, Me.mnuSeiteOpD, Me.mnuSeiteOpE, Me.mnuSeiteOpL, Me.mnuSeiteOpF, Me.mnuSeiteOpX, Me.mnuListeSeiteS3, Me.mnuAlleSpaltenEin, Me.mnuListeSeiteS4, Me.mnuListeSeiteHilfe})
        Me.mnuSNL.Name = "mnuSNL"
        Me.mnuSNL.Size = New Size(245, 240)
        Me.mnuListeNeueSeiteErstellen.Image = My.Resources.mnuCM_Neu
        Me.mnuListeNeueSeiteErstellen.Name = "mnuListeNeueSeiteErstellen"
        Me.mnuListeUmbenennen.Image = My.Resources.mnuCM_Umbenennen
        Me.mnuListeUmbenennen.Name = "mnuListeUmbenennen"
        Me.mnuListeSeiteLöschen.Image = My.Resources.mnuCM_löschen
        Me.mnuListeSeiteLöschen.Name = "mnuListeSeiteLöschen"
        Me.mnuListeSeiteS1.Name = "mnuListeSeiteS1"
        Me.mnuListeSeiteÖffnen.Image = My.Resources.mnuCM_Öffnen
        Me.mnuListeSeiteÖffnen.Name = "mnuListeSeiteÖffnen"
        Me.mnuSeite1.Tag = "1"
        Me.mnuSeite1.Name = "mnuSeite1"
        Me.mnuSeite2.Tag = "2"
        Me.mnuSeite2.Name = "mnuSeite2"
        Me.mnuSeite3.Tag = "3"
        Me.mnuSeite3.Name = "mnuSeite3"
        Me.mnuSeite4.Tag = "4"
        Me.mnuSeite4.Name = "mnuSeite4"
        Me.mnuSeite5.Tag = "5"
        Me.mnuSeite5.Name = "mnuSeite5"
        Me.mnuSeite6.Tag = "6"
        Me.mnuSeite6.Name = "mnuSeite6"
        Me.mnuSeite7.Tag = "7"
        Me.mnuSeite7.Name = "mnuSeite7"
        Me.mnuSeite8.Tag = "8"
        Me.mnuSeite8.Name = "mnuSeite8"
        Me.mnuSeiteOpD.Name = "mnuSeiteOpD"
        Me.mnuSeiteOpE.Name = "mnuSeiteOpE"
        Me.mnuSeiteOpL.Name = "mnuSeiteOpL"
        Me.mnuSeiteOpF.Name = "mnuSeiteOpF"
        Me.mnuSeiteOpX.Name = "mnuSeiteOpX"
        Me.mnuListeSeiteS3.Name = "mnuListeSeiteS3"
        Me.mnuAlleSpaltenEin.Name = "mnuAlleSpaltenEin"
        Me.mnuListeSeiteS4.Name = "mnuListeSeiteS4"
        Me.mnuListeSeiteHilfe.Image = My.Resources.mnuTsHil
        Me.mnuListeSeiteHilfe.Name = "mnuListeSeiteHilfe"
        Me.mnuDia.Items.AddRange(New ToolStripItem() {Me.mnuDiaEinfügen, Me.mnuDiaÖffnen, Me.mnuDiaZoom, Me.mnuDiaS0, Me.mnuDiaLöschen, Me.mnuDiaErstellen, Me.mnuDiaS1, Me.nmuDiaHilfe})
        Me.mnuDia.Name = "mnuDia"
        Me.mnuDia.Size = New Size(181, 148)
        Me.mnuDiaEinfügen.Image = My.Resources.mnuCM_einfügen
        Me.mnuDiaEinfügen.Name = "mnuDiaEinfügen"
        Me.mnuDiaÖffnen.Image = My.Resources.mnuCM_Öffnen
        Me.mnuDiaÖffnen.Name = "mnuDiaÖffnen"
        Me.mnuDiaZoom.Image = My.Resources.mnuCM_Zoom
        Me.mnuDiaZoom.Name = "mnuDiaZoom"
        Me.mnuDiaS0.Name = "mnuDiaS0"
        Me.mnuDiaLöschen.Image = My.Resources.mnuCM_löschen
        Me.mnuDiaLöschen.Name = "mnuDiaLöschen"
        Me.mnuDiaErstellen.Image = My.Resources.mnuCM_erstellen
        Me.mnuDiaErstellen.Name = "mnuDiaErstellen"
        Me.mnuDiaS1.Name = "mnuDiaS1"
        Me.nmuDiaHilfe.Image = My.Resources.mnuTsHil
        Me.nmuDiaHilfe.Name = "nmuDiaHilfe"
        Me.TimerWerbung.Enabled = True
        Me.TimerWerbung.Interval = 1800000
        Me.TimerTooltipDia.Interval = 3000
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(984, 611)
        Me.Controls.Add(Me.SC1)
        Me.Controls.Add(Me.mnuTS)
        Me.Name = "BuS"
        Me.StartPosition = FormStartPosition.Manual
        Me.mnuDia.ResumeLayout(False)
        Me.mnuSNL.ResumeLayout(False)
        Me.mnuSVL.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.RegPanel.ResumeLayout(False)
        Me.RegPanel.PerformLayout()
        Me.EinUpdate.ResumeLayout(False)
        Me.EinUpdate.PerformLayout()
        Me.EinProgn.ResumeLayout(False)
        Me.EinProgn.PerformLayout()
        Me.EinListen.ResumeLayout(False)
        Me.EinListen.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.EinDia.ResumeLayout(False)
        Me.EinDia.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.EinCAD.ResumeLayout(False)
        Me.EinCAD.PerformLayout()
        Me.EinSprache.ResumeLayout(False)
        Me.EinSprache.PerformLayout()
        Me.Einstellung.ResumeLayout(False)
        Me.EinTabPanel.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.mnuTe.ResumeLayout(False)
        Me.mnuTe.PerformLayout()
        Me.InfoEditPanel.ResumeLayout(False)
        Me.InfoEditPanel.PerformLayout()
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        Me.LG.ResumeLayout(False)
        Me.LG.PerformLayout()
        Me.SC2.ResumeLayout(False)
        CType(Me.SC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC2.Panel2.ResumeLayout(False)
        Me.SC2.Panel1.ResumeLayout(False)
        Me.SLD.ResumeLayout(False)
        Me.SC1.ResumeLayout(False)
        CType(Me.SC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC1.Panel2.ResumeLayout(False)
        Me.SC1.Panel1.ResumeLayout(False)
        Me.SC1.Panel1.PerformLayout()
        Me.mnuTS.ResumeLayout(False)
        Me.mnuTS.PerformLayout()
        CType(Me.SVL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SNL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LG_Wert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScaleW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIA_AnzeigeFarbeBelegt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DIA_AnzeigeFarbeFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
