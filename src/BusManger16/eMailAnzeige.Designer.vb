Namespace BusManger16
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eMailAnzeige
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
        Me.mnuTsSenden = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsDrucken = New System.Windows.Forms.ToolStripButton()
        Me.Mail = New System.Windows.Forms.TextBox()
        Me.mnuTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuTS
        '
        Me.mnuTS.AutoSize = False
        Me.mnuTS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mnuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.mnuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTsAus, Me.mnuTsSenden, Me.mnuTsDrucken})
        Me.mnuTS.Location = New System.Drawing.Point(0, 375)
        Me.mnuTS.Name = "mnuTS"
        Me.mnuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuTS.Size = New System.Drawing.Size(450, 25)
        Me.mnuTS.TabIndex = 1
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
        'mnuTsSenden
        '
        Me.mnuTsSenden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsSenden.Image = My.Resources.Resources.eMailSenden
        Me.mnuTsSenden.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsSenden.Margin = New System.Windows.Forms.Padding(5, 2, 2, 2)
        Me.mnuTsSenden.Name = "mnuTsSenden"
        Me.mnuTsSenden.Size = New System.Drawing.Size(23, 21)
        '
        'mnuTsDrucken
        '
        Me.mnuTsDrucken.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsDrucken.Image = My.Resources.Resources.eMailDrucken1
        Me.mnuTsDrucken.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsDrucken.Margin = New System.Windows.Forms.Padding(2)
        Me.mnuTsDrucken.Name = "mnuTsDrucken"
        Me.mnuTsDrucken.Size = New System.Drawing.Size(23, 21)
        '
        'Mail
        '
        Me.Mail.BackColor = System.Drawing.SystemColors.Window
        Me.Mail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Mail.Location = New System.Drawing.Point(0, 0)
        Me.Mail.Multiline = True
        Me.Mail.Name = "Mail"
        Me.Mail.ReadOnly = True
        Me.Mail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Mail.Size = New System.Drawing.Size(450, 375)
        Me.Mail.TabIndex = 0
        '
        'eMailAnzeige
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 400)
        Me.Controls.Add(Me.Mail)
        Me.Controls.Add(Me.mnuTS)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "eMailAnzeige"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "eMailAnzeige"
        Me.mnuTS.ResumeLayout(False)
        Me.mnuTS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuTsAus As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsSenden As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsDrucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents Mail As System.Windows.Forms.TextBox
End Class
End Namespace
