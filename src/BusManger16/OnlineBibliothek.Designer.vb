Namespace BusManger16
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OnlineBibliothek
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
        Me.mnuTS = New System.Windows.Forms.ToolStrip()
        Me.mnuTsAus = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsLaden = New System.Windows.Forms.ToolStripButton()
        Me.Liste = New System.Windows.Forms.ListBox()
        Me.Hinweis = New System.Windows.Forms.Label()
        Me.PB = New System.Windows.Forms.ProgressBar()
        Me.mnuTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuTS
        '
        Me.mnuTS.AutoSize = False
        Me.mnuTS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mnuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.mnuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTsAus, Me.mnuTsLaden})
        Me.mnuTS.Location = New System.Drawing.Point(0, 325)
        Me.mnuTS.Name = "mnuTS"
        Me.mnuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuTS.Size = New System.Drawing.Size(350, 25)
        Me.mnuTS.TabIndex = 3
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
        'mnuTsLaden
        '
        Me.mnuTsLaden.Image = My.Resources.Resources.mnuTsOnlBib
        Me.mnuTsLaden.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsLaden.Margin = New System.Windows.Forms.Padding(5, 2, 2, 2)
        Me.mnuTsLaden.Name = "mnuTsLaden"
        Me.mnuTsLaden.Size = New System.Drawing.Size(100, 21)
        Me.mnuTsLaden.Text = "Laden"
        '
        'Liste
        '
        Me.Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Liste.IntegralHeight = False
        Me.Liste.Location = New System.Drawing.Point(0, 0)
        Me.Liste.Name = "Liste"
        Me.Liste.Size = New System.Drawing.Size(350, 285)
        Me.Liste.Sorted = True
        Me.Liste.TabIndex = 0
        '
        'Hinweis
        '
        Me.Hinweis.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Hinweis.Location = New System.Drawing.Point(0, 285)
        Me.Hinweis.Name = "Hinweis"
        Me.Hinweis.Size = New System.Drawing.Size(350, 30)
        Me.Hinweis.TabIndex = 1
        Me.Hinweis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB
        '
        Me.PB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PB.Location = New System.Drawing.Point(0, 315)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(350, 10)
        Me.PB.TabIndex = 2
        '
        'OnlineBibliothek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 350)
        Me.Controls.Add(Me.Liste)
        Me.Controls.Add(Me.Hinweis)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.mnuTS)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OnlineBibliothek"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OnlineBibliothek"
        Me.mnuTS.ResumeLayout(False)
        Me.mnuTS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuTsAus As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsLaden As System.Windows.Forms.ToolStripButton
    Friend WithEvents Liste As System.Windows.Forms.ListBox
    Friend WithEvents Hinweis As System.Windows.Forms.Label
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
End Class
End Namespace
