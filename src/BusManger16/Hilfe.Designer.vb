Namespace BusManger16
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hilfe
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
        Me.mnuTsZurück = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsVor = New System.Windows.Forms.ToolStripButton()
        Me.mnuTsHome = New System.Windows.Forms.ToolStripButton()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.mnuTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuTS
        '
        Me.mnuTS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.mnuTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTsZurück, Me.mnuTsVor, Me.mnuTsHome})
        Me.mnuTS.Location = New System.Drawing.Point(0, 0)
        Me.mnuTS.Name = "mnuTS"
        Me.mnuTS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuTS.Size = New System.Drawing.Size(700, 25)
        Me.mnuTS.TabIndex = 1
        '
        'mnuTsZurück
        '
        Me.mnuTsZurück.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsZurück.Enabled = False
        Me.mnuTsZurück.Image = My.Resources.Resources.Hilfe_zurück
        Me.mnuTsZurück.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsZurück.Name = "mnuTsZurück"
        Me.mnuTsZurück.Size = New System.Drawing.Size(23, 22)
        '
        'mnuTsVor
        '
        Me.mnuTsVor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsVor.Enabled = False
        Me.mnuTsVor.Image = My.Resources.Resources.Hilfe_Vor
        Me.mnuTsVor.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsVor.Name = "mnuTsVor"
        Me.mnuTsVor.Size = New System.Drawing.Size(23, 22)
        '
        'mnuTsHome
        '
        Me.mnuTsHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTsHome.Image = My.Resources.Resources.Hilfe_Home
        Me.mnuTsHome.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuTsHome.Name = "mnuTsHome"
        Me.mnuTsHome.Size = New System.Drawing.Size(23, 22)
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(700, 525)
        Me.WebBrowser.TabIndex = 0
        '
        'Hilfe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 550)
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.mnuTS)
        Me.MinimizeBox = False
        Me.Name = "Hilfe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hilfe"
        Me.mnuTS.ResumeLayout(False)
        Me.mnuTS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuTS As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuTsZurück As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsVor As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTsHome As System.Windows.Forms.ToolStripButton
End Class
End Namespace
