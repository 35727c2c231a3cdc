<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
    Inherits System.Windows.Forms.Form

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
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdView As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents AxWB As AxSHDocVw.AxWebBrowser
    Friend WithEvents tmFadeIn As System.Windows.Forms.Timer
    Friend WithEvents Title As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvMovieTitles As System.Windows.Forms.ListView
    Friend WithEvents txtIMDBNumber As System.Windows.Forms.TextBox
    Friend WithEvents IDNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblIMDB As System.Windows.Forms.Label
    Friend WithEvents picIMDB As System.Windows.Forms.PictureBox
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tmGetPage As System.Windows.Forms.Timer
    Friend WithEvents lblStatus2 As System.Windows.Forms.Label
    Friend WithEvents pbDownload As System.Windows.Forms.ProgressBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSearch))
        Me.lvMovieTitles = New System.Windows.Forms.ListView
        Me.Title = New System.Windows.Forms.ColumnHeader
        Me.IDNumber = New System.Windows.Forms.ColumnHeader
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblIMDB = New System.Windows.Forms.Label
        Me.txtIMDBNumber = New System.Windows.Forms.TextBox
        Me.picIMDB = New System.Windows.Forms.PictureBox
        Me.cmdView = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.AxWB = New AxSHDocVw.AxWebBrowser
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdStop = New System.Windows.Forms.Button
        Me.tmFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.tmGetPage = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus2 = New System.Windows.Forms.Label
        Me.pbDownload = New System.Windows.Forms.ProgressBar
        CType(Me.AxWB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvMovieTitles
        '
        Me.lvMovieTitles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Title, Me.IDNumber})
        Me.lvMovieTitles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvMovieTitles.FullRowSelect = True
        Me.lvMovieTitles.GridLines = True
        Me.lvMovieTitles.HideSelection = False
        Me.lvMovieTitles.Location = New System.Drawing.Point(8, 112)
        Me.lvMovieTitles.Name = "lvMovieTitles"
        Me.lvMovieTitles.Size = New System.Drawing.Size(384, 208)
        Me.lvMovieTitles.TabIndex = 6
        Me.lvMovieTitles.View = System.Windows.Forms.View.Details
        '
        'Title
        '
        Me.Title.Text = "Title"
        Me.Title.Width = 280
        '
        'IDNumber
        '
        Me.IDNumber.Text = "IMDb Number"
        Me.IDNumber.Width = 80
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSearch.Location = New System.Drawing.Point(128, 72)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(62, 24)
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.Text = "Search"
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(8, 24)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(216, 21)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.Text = ""
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(88, 16)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "Title:"
        '
        'lblIMDB
        '
        Me.lblIMDB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIMDB.Location = New System.Drawing.Point(8, 56)
        Me.lblIMDB.Name = "lblIMDB"
        Me.lblIMDB.Size = New System.Drawing.Size(88, 16)
        Me.lblIMDB.TabIndex = 8
        Me.lblIMDB.Text = "IMDb Number:"
        '
        'txtIMDBNumber
        '
        Me.txtIMDBNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIMDBNumber.Location = New System.Drawing.Point(8, 72)
        Me.txtIMDBNumber.Name = "txtIMDBNumber"
        Me.txtIMDBNumber.Size = New System.Drawing.Size(104, 21)
        Me.txtIMDBNumber.TabIndex = 1
        Me.txtIMDBNumber.Text = ""
        '
        'picIMDB
        '
        Me.picIMDB.Image = CType(resources.GetObject("picIMDB.Image"), System.Drawing.Bitmap)
        Me.picIMDB.Location = New System.Drawing.Point(248, 21)
        Me.picIMDB.Name = "picIMDB"
        Me.picIMDB.Size = New System.Drawing.Size(55, 27)
        Me.picIMDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picIMDB.TabIndex = 9
        Me.picIMDB.TabStop = False
        '
        'cmdView
        '
        Me.cmdView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdView.Enabled = False
        Me.cmdView.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdView.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdView.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdView.Location = New System.Drawing.Point(260, 72)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdView.Size = New System.Drawing.Size(62, 24)
        Me.cmdView.TabIndex = 3
        Me.cmdView.Text = "View"
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Enabled = False
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAdd.Location = New System.Drawing.Point(326, 72)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(62, 24)
        Me.cmdAdd.TabIndex = 4
        Me.cmdAdd.Text = "Add"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdClose.Location = New System.Drawing.Point(328, 22)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(62, 24)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        '
        'AxWB
        '
        Me.AxWB.Enabled = True
        Me.AxWB.Location = New System.Drawing.Point(96, 144)
        Me.AxWB.OcxState = CType(resources.GetObject("AxWB.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWB.Size = New System.Drawing.Size(120, 96)
        Me.AxWB.TabIndex = 0
        Me.AxWB.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Info
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(8, 322)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(384, 24)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = False
        Me.cmdStop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdStop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdStop.Location = New System.Drawing.Point(194, 72)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(62, 24)
        Me.cmdStop.TabIndex = 11
        Me.cmdStop.Text = "Stop"
        '
        'tmFadeIn
        '
        Me.tmFadeIn.Interval = 1
        '
        'tmGetPage
        '
        Me.tmGetPage.Interval = 250
        '
        'lblStatus2
        '
        Me.lblStatus2.BackColor = System.Drawing.SystemColors.Info
        Me.lblStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus2.Location = New System.Drawing.Point(8, 352)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(384, 56)
        Me.lblStatus2.TabIndex = 12
        Me.lblStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbDownload
        '
        Me.pbDownload.Location = New System.Drawing.Point(8, 416)
        Me.pbDownload.Name = "pbDownload"
        Me.pbDownload.Size = New System.Drawing.Size(384, 16)
        Me.pbDownload.TabIndex = 13
        '
        'frmSearch
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(400, 440)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pbDownload, Me.lblStatus2, Me.cmdStop, Me.lblStatus, Me.cmdClose, Me.cmdAdd, Me.cmdView, Me.picIMDB, Me.lblIMDB, Me.txtIMDBNumber, Me.lblTitle, Me.txtTitle, Me.cmdSearch, Me.lvMovieTitles, Me.AxWB})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IMDb Search"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.AxWB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
