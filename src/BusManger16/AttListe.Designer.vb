Namespace BusManger16
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttListe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AttListe))
        Me.mnuTS = New System.Windows.Forms.ToolStrip()
        Me.mnuTsAus = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsHilf = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsOK1 = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsOK2 = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsTabelle = New System.Windows.Forms.ToolStripButton()
        Me.Filter = New System.Windows.Forms.ToolStripTextBox()
        Me.Wahl = New System.Windows.Forms.ToolStripComboBox()
        Me.Hinweis = New System.Windows.Forms.Label()
        Me.L = New System.Windows.Forms.DataGridView()
        Me.PB = New System.Windows.Forms.ProgressBar()
        Me.mnuTS.SuspendLayout()
        CType(Me.L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuTS
        '
        Me.mnuTS.AutoSize = False
        Me.mnuTS.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.mnuTS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mnuTS.GripMargin = New System.Windows.Forms.Padding(0)
        Me.mnuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.mnuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTsAus, Me.mnuTsHilf, Me.mnuTsOK1, Me.mnuTsOK2, Me.mnuTsTabelle, Me.Filter, Me.Wahl})
        Me.mnuTS.Location = New System.Drawing.Point(0, 357)
        Me.mnuTS.Name = "mnuTS"
        Me.mnuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuTS.Size = New System.Drawing.Size(547, 25)
        Me.mnuTS.TabIndex = 71
        '
        'mnuTsAus
        '
        Me.mnuTsAus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuTsAus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsAus.Image = My.Resources.Resources.mnuTsAus
        Me.mnuTsAus.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsAus.Margin = New System.Windows.Forms.Padding(2)
        Me.mnuTsAus.Name = "mnuTsAus"
        Me.mnuTsAus.Size = New System.Drawing.Size(23, 21)
        '
        'mnuTsHilf
        '
        Me.mnuTsHilf.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuTsHilf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsHilf.Image = My.Resources.Resources.mnuTsHil
        Me.mnuTsHilf.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsHilf.Margin = New System.Windows.Forms.Padding(2)
        Me.mnuTsHilf.Name = "mnuTsHilf"
        Me.mnuTsHilf.Size = New System.Drawing.Size(23, 21)
        '
        'mnuTsOK1
        '
        Me.mnuTsOK1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsOK1.Image = My.Resources.Resources.mnuTsOK
        Me.mnuTsOK1.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsOK1.Margin = New System.Windows.Forms.Padding(5, 2, 2, 2)
        Me.mnuTsOK1.Name = "mnuTsOK1"
        Me.mnuTsOK1.Size = New System.Drawing.Size(23, 21)
        '
        'mnuTsOK2
        '
        Me.mnuTsOK2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsOK2.Image = My.Resources.Resources.mnuTsOK2
        Me.mnuTsOK2.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsOK2.Margin = New System.Windows.Forms.Padding(2)
        Me.mnuTsOK2.Name = "mnuTsOK2"
        Me.mnuTsOK2.Size = New System.Drawing.Size(23, 21)
        '
        'mnuTsTabelle
        '
        Me.mnuTsTabelle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsTabelle.Image = My.Resources.Resources.mnuTsListe
        Me.mnuTsTabelle.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsTabelle.Margin = New System.Windows.Forms.Padding(2)
        Me.mnuTsTabelle.Name = "mnuTsTabelle"
        Me.mnuTsTabelle.Size = New System.Drawing.Size(23, 21)
        '
        'Filter
        '
        Me.Filter.AutoSize = False
        Me.Filter.Name = "Filter"
        Me.Filter.Size = New System.Drawing.Size(150, 22)
        '
        'Wahl
        '
        Me.Wahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Wahl.Name = "Wahl"
        Me.Wahl.Size = New System.Drawing.Size(175, 25)
        '
        'Hinweis
        '
        Me.Hinweis.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Hinweis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Hinweis.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinweis.Location = New System.Drawing.Point(0, 0)
        Me.Hinweis.Name = "Hinweis"
        Me.Hinweis.Size = New System.Drawing.Size(547, 357)
        Me.Hinweis.TabIndex = 72
        Me.Hinweis.Text = "Hinweis"
        Me.Hinweis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L
        '
        Me.L.AllowUserToAddRows = False
        Me.L.AllowUserToOrderColumns = True
        Me.L.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.L.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.L.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L.Location = New System.Drawing.Point(0, 0)
        Me.L.Name = "L"
        Me.L.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L.Size = New System.Drawing.Size(547, 347)
        Me.L.TabIndex = 70
        '
        'PB
        '
        Me.PB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PB.Location = New System.Drawing.Point(0, 347)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(547, 10)
        Me.PB.TabIndex = 73
        '
        'AttListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 382)
        Me.Controls.Add(Me.L)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.Hinweis)
        Me.Controls.Add(Me.mnuTS)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AttListe"
        Me.Text = "AttListe"
        Me.mnuTS.ResumeLayout(False)
        Me.mnuTS.PerformLayout()
        CType(Me.L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuTsAus As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsHilf As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsOK1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsTabelle As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents Hinweis As System.Windows.Forms.Label
    Friend WithEvents Filter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuTsOK2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents L As System.Windows.Forms.DataGridView
    Friend WithEvents Wahl As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
End Class
End Namespace
