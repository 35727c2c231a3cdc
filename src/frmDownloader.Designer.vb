<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloader
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDownloader))
    Me.pbrPercent = New System.Windows.Forms.ProgressBar
    Me.cmdStart = New System.Windows.Forms.Button
    Me.filesizeLabel = New System.Windows.Forms.Label
    Me.StatusLabel = New System.Windows.Forms.Label
    Me.cmdClose = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'pbrPercent
    '
    Me.pbrPercent.Location = New System.Drawing.Point(8, 96)
    Me.pbrPercent.Name = "pbrPercent"
    Me.pbrPercent.Size = New System.Drawing.Size(184, 16)
    Me.pbrPercent.TabIndex = 0
    '
    'cmdStart
    '
    Me.cmdStart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.cmdStart.Location = New System.Drawing.Point(208, 32)
    Me.cmdStart.Name = "cmdStart"
    Me.cmdStart.Size = New System.Drawing.Size(120, 28)
    Me.cmdStart.TabIndex = 1
    Me.cmdStart.Text = "Download Updates"
    '
    'filesizeLabel
    '
    Me.filesizeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.filesizeLabel.ForeColor = System.Drawing.SystemColors.Highlight
    Me.filesizeLabel.Location = New System.Drawing.Point(16, 64)
    Me.filesizeLabel.Name = "filesizeLabel"
    Me.filesizeLabel.Size = New System.Drawing.Size(176, 18)
    Me.filesizeLabel.TabIndex = 4
    '
    'StatusLabel
    '
    Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.StatusLabel.Location = New System.Drawing.Point(16, 16)
    Me.StatusLabel.Name = "StatusLabel"
    Me.StatusLabel.Size = New System.Drawing.Size(176, 40)
    Me.StatusLabel.TabIndex = 5
    '
    'cmdClose
    '
    Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.cmdClose.Location = New System.Drawing.Point(208, 84)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.Size = New System.Drawing.Size(120, 28)
    Me.cmdClose.TabIndex = 6
    Me.cmdClose.Text = "Close"
    '
    'frmDownloader
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.BackColor = System.Drawing.SystemColors.ControlLight
    Me.ClientSize = New System.Drawing.Size(338, 128)
    Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdClose, Me.StatusLabel, Me.filesizeLabel, Me.cmdStart, Me.pbrPercent})
    Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmDownloader"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Update Application And Scripts"
    Me.TransparencyKey = System.Drawing.Color.Firebrick
    Me.ResumeLayout(False)

End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents filesizeLabel As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents pbrPercent As System.Windows.Forms.ProgressBar

End Class
