Partial Class frmRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegister))
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.gbInfo = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.gbInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdRegister
        '
        Me.cmdRegister.Enabled = False
        Me.cmdRegister.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdRegister.Location = New System.Drawing.Point(206, 37)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.TabIndex = 3
        Me.cmdRegister.Text = "Register"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(14, 40)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(168, 22)
        Me.txtFirstName.TabIndex = 0
        Me.txtFirstName.Text = ""
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(14, 152)
        Me.txtKey.MaxLength = 10
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(82, 22)
        Me.txtKey.TabIndex = 2
        Me.txtKey.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.Location = New System.Drawing.Point(206, 93)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'lblFirstName
        '
        Me.lblFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFirstName.Location = New System.Drawing.Point(14, 16)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(98, 20)
        Me.lblFirstName.TabIndex = 4
        Me.lblFirstName.Text = "First Name:"
        '
        'lblKey
        '
        Me.lblKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKey.Location = New System.Drawing.Point(14, 128)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(82, 20)
        Me.lblKey.TabIndex = 5
        Me.lblKey.Text = "Key:"
        '
        'gbInfo
        '
        Me.gbInfo.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.Label1})
        Me.gbInfo.Location = New System.Drawing.Point(14, 184)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Size = New System.Drawing.Size(272, 144)
        Me.gbInfo.TabIndex = 6
        Me.gbInfo.TabStop = False
        Me.gbInfo.Text = "Info"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 32)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "The only information that will be sent is the Name and Key information."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 64)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please ensure you are connected to the Internet and that you have entered the Nam" & _
        "e and Key exactly as shown in your registration information. "
        '
        'lblLastName
        '
        Me.lblLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLastName.Location = New System.Drawing.Point(14, 72)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(88, 20)
        Me.lblLastName.TabIndex = 8
        Me.lblLastName.Text = "Last Name:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(14, 96)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(168, 22)
        Me.txtLastName.TabIndex = 1
        Me.txtLastName.Text = ""
        '
        'frmRegister
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(298, 336)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLastName, Me.txtLastName, Me.gbInfo, Me.lblKey, Me.lblFirstName, Me.cmdCancel, Me.txtKey, Me.txtFirstName, Me.cmdRegister})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.gbInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
