Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlToolBar As System.Windows.Forms.Panel
    Friend WithEvents pnlLeftGroup As System.Windows.Forms.Panel
    Friend WithEvents tvMain As System.Windows.Forms.TreeView
    Friend WithEvents pnlLeftMain As System.Windows.Forms.Panel
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents MovieID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Title As System.Windows.Forms.ColumnHeader
    Friend WithEvents Year As System.Windows.Forms.ColumnHeader
    Friend WithEvents sbMain As System.Windows.Forms.StatusBar
    Friend WithEvents StatusText As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GroupList As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Displayed As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuBuyNow As System.Windows.Forms.MenuItem
    Friend WithEvents Total As System.Windows.Forms.StatusBarPanel
    Friend WithEvents cmdA As System.Windows.Forms.Button
    Friend WithEvents ilTabs As System.Windows.Forms.ImageList
    Friend WithEvents cmdP As System.Windows.Forms.Button
    Friend WithEvents cmdI As System.Windows.Forms.Button
    Friend WithEvents cmdH As System.Windows.Forms.Button
    Friend WithEvents mnuReports As System.Windows.Forms.MenuItem
    Friend WithEvents cmdG As System.Windows.Forms.Button
    Friend WithEvents cmdF As System.Windows.Forms.Button
    Friend WithEvents cmdE As System.Windows.Forms.Button
    Friend WithEvents mnuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents cmdD As System.Windows.Forms.Button
    Friend WithEvents cmdC As System.Windows.Forms.Button
    Friend WithEvents cmdB As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdJ As System.Windows.Forms.Button
    Friend WithEvents cmdK As System.Windows.Forms.Button
    Friend WithEvents cmdL As System.Windows.Forms.Button
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents cmdM As System.Windows.Forms.Button
    Friend WithEvents cmdU As System.Windows.Forms.Button
    Friend WithEvents cmdW As System.Windows.Forms.Button
    Friend WithEvents cmdX As System.Windows.Forms.Button
    Friend WithEvents cmdY As System.Windows.Forms.Button
    Friend WithEvents cmdAll As System.Windows.Forms.Button
    Friend WithEvents cbField As System.Windows.Forms.ComboBox
    Friend WithEvents cbQualifier As System.Windows.Forms.ComboBox
    Friend WithEvents mnuSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cbGroups As System.Windows.Forms.ComboBox
    Friend WithEvents cmdTrailer As System.Windows.Forms.Button
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIMDbAdd As System.Windows.Forms.MenuItem
    Friend WithEvents cmdView As System.Windows.Forms.Button
    Friend WithEvents mnuManualAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMovie As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMovieList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGroupsList As System.Windows.Forms.MenuItem
    Friend WithEvents cmdIMDbAdd As System.Windows.Forms.Button
    Friend WithEvents cmdZ As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdV As System.Windows.Forms.Button
    Friend WithEvents cmdT As System.Windows.Forms.Button
    Friend WithEvents mnuSep4 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdManualAdd As System.Windows.Forms.Button
    Friend WithEvents mnuCheckUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents cmdS As System.Windows.Forms.Button
    Friend WithEvents mnuSep3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTrailerWebPage As System.Windows.Forms.MenuItem
    Friend WithEvents cmdR As System.Windows.Forms.Button
    Friend WithEvents mnuViewWebPage As System.Windows.Forms.MenuItem
    Friend WithEvents cmdQ As System.Windows.Forms.Button
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents cmdN As System.Windows.Forms.Button
    Friend WithEvents cmdO As System.Windows.Forms.Button
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents lblGroups As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.pnlToolBar = New System.Windows.Forms.Panel
        Me.cmdTrailer = New System.Windows.Forms.Button
        Me.cmdView = New System.Windows.Forms.Button
        Me.lblGroups = New System.Windows.Forms.Label
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cbGroups = New System.Windows.Forms.ComboBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.txtFilter = New System.Windows.Forms.TextBox
        Me.cbQualifier = New System.Windows.Forms.ComboBox
        Me.cbField = New System.Windows.Forms.ComboBox
        Me.cmdAll = New System.Windows.Forms.Button
        Me.cmdU = New System.Windows.Forms.Button
        Me.cmdX = New System.Windows.Forms.Button
        Me.cmdY = New System.Windows.Forms.Button
        Me.cmdW = New System.Windows.Forms.Button
        Me.cmdZ = New System.Windows.Forms.Button
        Me.cmdV = New System.Windows.Forms.Button
        Me.cmdT = New System.Windows.Forms.Button
        Me.cmdS = New System.Windows.Forms.Button
        Me.cmdR = New System.Windows.Forms.Button
        Me.cmdQ = New System.Windows.Forms.Button
        Me.cmdN = New System.Windows.Forms.Button
        Me.cmdP = New System.Windows.Forms.Button
        Me.cmdO = New System.Windows.Forms.Button
        Me.cmdB = New System.Windows.Forms.Button
        Me.cmdC = New System.Windows.Forms.Button
        Me.cmdD = New System.Windows.Forms.Button
        Me.cmdE = New System.Windows.Forms.Button
        Me.cmdF = New System.Windows.Forms.Button
        Me.cmdG = New System.Windows.Forms.Button
        Me.cmdH = New System.Windows.Forms.Button
        Me.cmdI = New System.Windows.Forms.Button
        Me.cmdM = New System.Windows.Forms.Button
        Me.cmdL = New System.Windows.Forms.Button
        Me.cmdK = New System.Windows.Forms.Button
        Me.cmdJ = New System.Windows.Forms.Button
        Me.cmdA = New System.Windows.Forms.Button
        Me.cmdManualAdd = New System.Windows.Forms.Button
        Me.cmdIMDbAdd = New System.Windows.Forms.Button
        Me.pnlLeftGroup = New System.Windows.Forms.Panel
        Me.tvMain = New System.Windows.Forms.TreeView
        Me.pnlLeftMain = New System.Windows.Forms.Panel
        Me.lvMain = New System.Windows.Forms.ListView
        Me.MovieID = New System.Windows.Forms.ColumnHeader
        Me.Title = New System.Windows.Forms.ColumnHeader
        Me.Year = New System.Windows.Forms.ColumnHeader
        Me.sbMain = New System.Windows.Forms.StatusBar
        Me.StatusText = New System.Windows.Forms.StatusBarPanel
        Me.GroupList = New System.Windows.Forms.StatusBarPanel
        Me.Displayed = New System.Windows.Forms.StatusBarPanel
        Me.Total = New System.Windows.Forms.StatusBarPanel
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuReports = New System.Windows.Forms.MenuItem
        Me.mnuSep4 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuIMDbAdd = New System.Windows.Forms.MenuItem
        Me.mnuManualAdd = New System.Windows.Forms.MenuItem
        Me.mnuSep1 = New System.Windows.Forms.MenuItem
        Me.mnuEditMovie = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuMovieList = New System.Windows.Forms.MenuItem
        Me.mnuGroupsList = New System.Windows.Forms.MenuItem
        Me.mnuSep2 = New System.Windows.Forms.MenuItem
        Me.mnuViewWebPage = New System.Windows.Forms.MenuItem
        Me.mnuTrailerWebPage = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuRegister = New System.Windows.Forms.MenuItem
        Me.mnuSep3 = New System.Windows.Forms.MenuItem
        Me.mnuCheckUpdates = New System.Windows.Forms.MenuItem
        Me.ilTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuBuyNow = New System.Windows.Forms.MenuItem
        Me.pnlToolBar.SuspendLayout()
        Me.pnlLeftGroup.SuspendLayout()
        Me.pnlLeftMain.SuspendLayout()
        CType(Me.StatusText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Displayed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Total, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlToolBar
        '
        Me.pnlToolBar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.pnlToolBar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlToolBar.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdTrailer, Me.cmdView, Me.lblGroups, Me.cmdEdit, Me.cbGroups, Me.cmdSearch, Me.txtFilter, Me.cbQualifier, Me.cbField, Me.cmdAll, Me.cmdU, Me.cmdX, Me.cmdY, Me.cmdW, Me.cmdZ, Me.cmdV, Me.cmdT, Me.cmdS, Me.cmdR, Me.cmdQ, Me.cmdN, Me.cmdP, Me.cmdO, Me.cmdB, Me.cmdC, Me.cmdD, Me.cmdE, Me.cmdF, Me.cmdG, Me.cmdH, Me.cmdI, Me.cmdM, Me.cmdL, Me.cmdK, Me.cmdJ, Me.cmdA, Me.cmdManualAdd, Me.cmdIMDbAdd})
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Size = New System.Drawing.Size(792, 50)
        Me.pnlToolBar.TabIndex = 0
        '
        'cmdTrailer
        '
        Me.cmdTrailer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdTrailer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTrailer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrailer.Image = CType(resources.GetObject("cmdTrailer.Image"), System.Drawing.Bitmap)
        Me.cmdTrailer.Location = New System.Drawing.Point(179, 24)
        Me.cmdTrailer.Name = "cmdTrailer"
        Me.cmdTrailer.Size = New System.Drawing.Size(48, 22)
        Me.cmdTrailer.TabIndex = 36
        Me.ttMain.SetToolTip(Me.cmdTrailer, "View the IMDb Trailer Web Page")
        '
        'cmdView
        '
        Me.cmdView.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdView.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdView.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdView.Image = CType(resources.GetObject("cmdView.Image"), System.Drawing.Bitmap)
        Me.cmdView.Location = New System.Drawing.Point(179, 0)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(48, 22)
        Me.cmdView.TabIndex = 35
        Me.ttMain.SetToolTip(Me.cmdView, "View the IMDb Movie Web Page")
        '
        'lblGroups
        '
        Me.lblGroups.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lblGroups.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroups.Location = New System.Drawing.Point(675, 26)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(72, 14)
        Me.lblGroups.TabIndex = 0
        Me.lblGroups.Text = "Groups"
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Bitmap)
        Me.cmdEdit.Location = New System.Drawing.Point(119, 0)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(56, 46)
        Me.cmdEdit.TabIndex = 34
        Me.ttMain.SetToolTip(Me.cmdEdit, "Edit Currently Selected Movie")
        '
        'cbGroups
        '
        Me.cbGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGroups.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGroups.Items.AddRange(New Object() {"Genres", "Actors", "Directors", "Writers"})
        Me.cbGroups.Location = New System.Drawing.Point(673, 22)
        Me.cbGroups.Name = "cbGroups"
        Me.cbGroups.Size = New System.Drawing.Size(107, 22)
        Me.cbGroups.TabIndex = 33
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Bitmap)
        Me.cmdSearch.Location = New System.Drawing.Point(596, 22)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(73, 23)
        Me.cmdSearch.TabIndex = 32
        Me.ttMain.SetToolTip(Me.cmdSearch, "Search")
        '
        'txtFilter
        '
        Me.txtFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(416, 22)
        Me.txtFilter.MaxLength = 75
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(176, 22)
        Me.txtFilter.TabIndex = 31
        Me.txtFilter.Text = ""
        '
        'cbQualifier
        '
        Me.cbQualifier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQualifier.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQualifier.Items.AddRange(New Object() {"Equals", "Starts With", "Contains", "Less Than", "Greater Than"})
        Me.cbQualifier.Location = New System.Drawing.Point(320, 22)
        Me.cbQualifier.Name = "cbQualifier"
        Me.cbQualifier.Size = New System.Drawing.Size(96, 22)
        Me.cbQualifier.TabIndex = 30
        '
        'cbField
        '
        Me.cbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbField.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbField.Items.AddRange(New Object() {"Title", "Year", "Genre", "Actor", "Director", "Writer"})
        Me.cbField.Location = New System.Drawing.Point(232, 22)
        Me.cbField.Name = "cbField"
        Me.cbField.Size = New System.Drawing.Size(88, 22)
        Me.cbField.TabIndex = 29
        '
        'cmdAll
        '
        Me.cmdAll.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAll.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAll.Location = New System.Drawing.Point(736, 1)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.Size = New System.Drawing.Size(40, 19)
        Me.cmdAll.TabIndex = 24
        Me.cmdAll.Text = "All"
        '
        'cmdU
        '
        Me.cmdU.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdU.Location = New System.Drawing.Point(612, 1)
        Me.cmdU.Name = "cmdU"
        Me.cmdU.Size = New System.Drawing.Size(19, 19)
        Me.cmdU.TabIndex = 17
        Me.cmdU.Text = "U"
        '
        'cmdX
        '
        Me.cmdX.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdX.Location = New System.Drawing.Point(669, 1)
        Me.cmdX.Name = "cmdX"
        Me.cmdX.Size = New System.Drawing.Size(19, 19)
        Me.cmdX.TabIndex = 20
        Me.cmdX.Text = "X"
        '
        'cmdY
        '
        Me.cmdY.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdY.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdY.Location = New System.Drawing.Point(688, 1)
        Me.cmdY.Name = "cmdY"
        Me.cmdY.Size = New System.Drawing.Size(19, 19)
        Me.cmdY.TabIndex = 21
        Me.cmdY.Text = "Y"
        '
        'cmdW
        '
        Me.cmdW.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdW.Location = New System.Drawing.Point(650, 1)
        Me.cmdW.Name = "cmdW"
        Me.cmdW.Size = New System.Drawing.Size(19, 19)
        Me.cmdW.TabIndex = 19
        Me.cmdW.Text = "W"
        '
        'cmdZ
        '
        Me.cmdZ.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdZ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdZ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZ.Location = New System.Drawing.Point(707, 1)
        Me.cmdZ.Name = "cmdZ"
        Me.cmdZ.Size = New System.Drawing.Size(19, 19)
        Me.cmdZ.TabIndex = 22
        Me.cmdZ.Text = "Z"
        '
        'cmdV
        '
        Me.cmdV.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdV.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdV.Location = New System.Drawing.Point(631, 1)
        Me.cmdV.Name = "cmdV"
        Me.cmdV.Size = New System.Drawing.Size(19, 19)
        Me.cmdV.TabIndex = 18
        Me.cmdV.Text = "V"
        '
        'cmdT
        '
        Me.cmdT.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdT.Location = New System.Drawing.Point(593, 1)
        Me.cmdT.Name = "cmdT"
        Me.cmdT.Size = New System.Drawing.Size(19, 19)
        Me.cmdT.TabIndex = 16
        Me.cmdT.Text = "T"
        '
        'cmdS
        '
        Me.cmdS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdS.Location = New System.Drawing.Point(574, 1)
        Me.cmdS.Name = "cmdS"
        Me.cmdS.Size = New System.Drawing.Size(19, 19)
        Me.cmdS.TabIndex = 15
        Me.cmdS.Text = "S"
        '
        'cmdR
        '
        Me.cmdR.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdR.Location = New System.Drawing.Point(555, 1)
        Me.cmdR.Name = "cmdR"
        Me.cmdR.Size = New System.Drawing.Size(19, 19)
        Me.cmdR.TabIndex = 14
        Me.cmdR.Text = "R"
        '
        'cmdQ
        '
        Me.cmdQ.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdQ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQ.Location = New System.Drawing.Point(536, 1)
        Me.cmdQ.Name = "cmdQ"
        Me.cmdQ.Size = New System.Drawing.Size(19, 19)
        Me.cmdQ.TabIndex = 13
        Me.cmdQ.Text = "Q"
        '
        'cmdN
        '
        Me.cmdN.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdN.Location = New System.Drawing.Point(479, 1)
        Me.cmdN.Name = "cmdN"
        Me.cmdN.Size = New System.Drawing.Size(19, 19)
        Me.cmdN.TabIndex = 10
        Me.cmdN.Text = "N"
        '
        'cmdP
        '
        Me.cmdP.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdP.Location = New System.Drawing.Point(517, 1)
        Me.cmdP.Name = "cmdP"
        Me.cmdP.Size = New System.Drawing.Size(19, 19)
        Me.cmdP.TabIndex = 12
        Me.cmdP.Text = "P"
        '
        'cmdO
        '
        Me.cmdO.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdO.Location = New System.Drawing.Point(498, 1)
        Me.cmdO.Name = "cmdO"
        Me.cmdO.Size = New System.Drawing.Size(19, 19)
        Me.cmdO.TabIndex = 11
        Me.cmdO.Text = "O"
        '
        'cmdB
        '
        Me.cmdB.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdB.Location = New System.Drawing.Point(251, 1)
        Me.cmdB.Name = "cmdB"
        Me.cmdB.Size = New System.Drawing.Size(19, 19)
        Me.cmdB.TabIndex = 31
        Me.cmdB.Text = "B"
        '
        'cmdC
        '
        Me.cmdC.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdC.Location = New System.Drawing.Point(270, 1)
        Me.cmdC.Name = "cmdC"
        Me.cmdC.Size = New System.Drawing.Size(19, 19)
        Me.cmdC.TabIndex = 32
        Me.cmdC.Text = "C"
        '
        'cmdD
        '
        Me.cmdD.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdD.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdD.Location = New System.Drawing.Point(289, 1)
        Me.cmdD.Name = "cmdD"
        Me.cmdD.Size = New System.Drawing.Size(19, 19)
        Me.cmdD.TabIndex = 0
        Me.cmdD.Text = "D"
        '
        'cmdE
        '
        Me.cmdE.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdE.Location = New System.Drawing.Point(308, 1)
        Me.cmdE.Name = "cmdE"
        Me.cmdE.Size = New System.Drawing.Size(19, 19)
        Me.cmdE.TabIndex = 1
        Me.cmdE.Text = "E"
        '
        'cmdF
        '
        Me.cmdF.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdF.Location = New System.Drawing.Point(327, 1)
        Me.cmdF.Name = "cmdF"
        Me.cmdF.Size = New System.Drawing.Size(19, 19)
        Me.cmdF.TabIndex = 2
        Me.cmdF.Text = "F"
        '
        'cmdG
        '
        Me.cmdG.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdG.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdG.Location = New System.Drawing.Point(346, 1)
        Me.cmdG.Name = "cmdG"
        Me.cmdG.Size = New System.Drawing.Size(19, 19)
        Me.cmdG.TabIndex = 3
        Me.cmdG.Text = "G"
        '
        'cmdH
        '
        Me.cmdH.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdH.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdH.Location = New System.Drawing.Point(365, 1)
        Me.cmdH.Name = "cmdH"
        Me.cmdH.Size = New System.Drawing.Size(19, 19)
        Me.cmdH.TabIndex = 4
        Me.cmdH.Text = "H"
        '
        'cmdI
        '
        Me.cmdI.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdI.Location = New System.Drawing.Point(384, 1)
        Me.cmdI.Name = "cmdI"
        Me.cmdI.Size = New System.Drawing.Size(19, 19)
        Me.cmdI.TabIndex = 5
        Me.cmdI.Text = "I"
        '
        'cmdM
        '
        Me.cmdM.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdM.Location = New System.Drawing.Point(460, 1)
        Me.cmdM.Name = "cmdM"
        Me.cmdM.Size = New System.Drawing.Size(19, 19)
        Me.cmdM.TabIndex = 9
        Me.cmdM.Text = "M"
        '
        'cmdL
        '
        Me.cmdL.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdL.Location = New System.Drawing.Point(441, 1)
        Me.cmdL.Name = "cmdL"
        Me.cmdL.Size = New System.Drawing.Size(19, 19)
        Me.cmdL.TabIndex = 8
        Me.cmdL.Text = "L"
        '
        'cmdK
        '
        Me.cmdK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdK.Location = New System.Drawing.Point(422, 1)
        Me.cmdK.Name = "cmdK"
        Me.cmdK.Size = New System.Drawing.Size(19, 19)
        Me.cmdK.TabIndex = 7
        Me.cmdK.Text = "K"
        '
        'cmdJ
        '
        Me.cmdJ.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdJ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdJ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdJ.Location = New System.Drawing.Point(403, 1)
        Me.cmdJ.Name = "cmdJ"
        Me.cmdJ.Size = New System.Drawing.Size(19, 19)
        Me.cmdJ.TabIndex = 6
        Me.cmdJ.Text = "J"
        '
        'cmdA
        '
        Me.cmdA.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdA.Location = New System.Drawing.Point(232, 1)
        Me.cmdA.Name = "cmdA"
        Me.cmdA.Size = New System.Drawing.Size(19, 19)
        Me.cmdA.TabIndex = 30
        Me.cmdA.Text = "A"
        '
        'cmdManualAdd
        '
        Me.cmdManualAdd.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdManualAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdManualAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdManualAdd.Image = CType(resources.GetObject("cmdManualAdd.Image"), System.Drawing.Bitmap)
        Me.cmdManualAdd.Location = New System.Drawing.Point(60, 0)
        Me.cmdManualAdd.Name = "cmdManualAdd"
        Me.cmdManualAdd.Size = New System.Drawing.Size(56, 46)
        Me.cmdManualAdd.TabIndex = 1
        Me.ttMain.SetToolTip(Me.cmdManualAdd, "Add a Movie Through Manual Entry")
        '
        'cmdIMDbAdd
        '
        Me.cmdIMDbAdd.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdIMDbAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdIMDbAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIMDbAdd.Image = CType(resources.GetObject("cmdIMDbAdd.Image"), System.Drawing.Bitmap)
        Me.cmdIMDbAdd.Location = New System.Drawing.Point(1, 0)
        Me.cmdIMDbAdd.Name = "cmdIMDbAdd"
        Me.cmdIMDbAdd.Size = New System.Drawing.Size(56, 46)
        Me.cmdIMDbAdd.TabIndex = 0
        Me.ttMain.SetToolTip(Me.cmdIMDbAdd, "Add a Movie Through IMDb")
        '
        'pnlLeftGroup
        '
        Me.pnlLeftGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.tvMain})
        Me.pnlLeftGroup.Location = New System.Drawing.Point(428, 139)
        Me.pnlLeftGroup.Name = "pnlLeftGroup"
        Me.pnlLeftGroup.Size = New System.Drawing.Size(248, 288)
        Me.pnlLeftGroup.TabIndex = 10
        '
        'tvMain
        '
        Me.tvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMain.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvMain.ImageIndex = -1
        Me.tvMain.Name = "tvMain"
        Me.tvMain.SelectedImageIndex = -1
        Me.tvMain.Size = New System.Drawing.Size(248, 288)
        Me.tvMain.TabIndex = 0
        '
        'pnlLeftMain
        '
        Me.pnlLeftMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.lvMain})
        Me.pnlLeftMain.Location = New System.Drawing.Point(116, 139)
        Me.pnlLeftMain.Name = "pnlLeftMain"
        Me.pnlLeftMain.Size = New System.Drawing.Size(288, 288)
        Me.pnlLeftMain.TabIndex = 9
        '
        'lvMain
        '
        Me.lvMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MovieID, Me.Title, Me.Year})
        Me.lvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMain.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvMain.FullRowSelect = True
        Me.lvMain.GridLines = True
        Me.lvMain.HideSelection = False
        Me.lvMain.MultiSelect = False
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(288, 288)
        Me.lvMain.TabIndex = 0
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'MovieID
        '
        Me.MovieID.Text = "Number"
        Me.MovieID.Width = 0
        '
        'Title
        '
        Me.Title.Text = "Title"
        Me.Title.Width = 142
        '
        'Year
        '
        Me.Year.Text = "Year"
        '
        'sbMain
        '
        Me.sbMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbMain.Location = New System.Drawing.Point(0, 523)
        Me.sbMain.Name = "sbMain"
        Me.sbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusText, Me.GroupList, Me.Displayed, Me.Total})
        Me.sbMain.ShowPanels = True
        Me.sbMain.Size = New System.Drawing.Size(792, 22)
        Me.sbMain.TabIndex = 12
        '
        'StatusText
        '
        Me.StatusText.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.StatusText.Width = 230
        '
        'GroupList
        '
        Me.GroupList.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.GroupList.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.GroupList.Icon = CType(resources.GetObject("GroupList.Icon"), System.Drawing.Icon)
        Me.GroupList.Width = 31
        '
        'Displayed
        '
        Me.Displayed.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.Displayed.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.Displayed.Icon = CType(resources.GetObject("Displayed.Icon"), System.Drawing.Icon)
        Me.Displayed.Width = 31
        '
        'Total
        '
        Me.Total.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.Total.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.Total.Icon = CType(resources.GetObject("Total.Icon"), System.Drawing.Icon)
        Me.Total.Width = 31
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReports, Me.mnuSep4, Me.mnuExit})
        Me.mnuFile.Text = "File"
        '
        'mnuReports
        '
        Me.mnuReports.Index = 0
        Me.mnuReports.Text = "Print..."
        '
        'mnuSep4
        '
        Me.mnuSep4.Index = 1
        Me.mnuSep4.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 2
        Me.mnuExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIMDbAdd, Me.mnuManualAdd, Me.mnuSep1, Me.mnuEditMovie, Me.mnuDelete})
        Me.mnuEdit.Text = "Edit"
        '
        'mnuIMDbAdd
        '
        Me.mnuIMDbAdd.Index = 0
        Me.mnuIMDbAdd.Shortcut = System.Windows.Forms.Shortcut.CtrlIns
        Me.mnuIMDbAdd.Text = "IMDb Add"
        '
        'mnuManualAdd
        '
        Me.mnuManualAdd.Index = 1
        Me.mnuManualAdd.Text = "Manual Add"
        '
        'mnuSep1
        '
        Me.mnuSep1.Index = 2
        Me.mnuSep1.Text = "-"
        '
        'mnuEditMovie
        '
        Me.mnuEditMovie.Index = 3
        Me.mnuEditMovie.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuEditMovie.Text = "Edit"
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 4
        Me.mnuDelete.Text = "Delete"
        '
        'mnuView
        '
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMovieList, Me.mnuGroupsList, Me.mnuSep2, Me.mnuViewWebPage, Me.mnuTrailerWebPage})
        Me.mnuView.Text = "View"
        '
        'mnuMovieList
        '
        Me.mnuMovieList.Index = 0
        Me.mnuMovieList.Text = "Movie List"
        '
        'mnuGroupsList
        '
        Me.mnuGroupsList.Index = 1
        Me.mnuGroupsList.Text = "Groups List"
        '
        'mnuSep2
        '
        Me.mnuSep2.Index = 2
        Me.mnuSep2.Text = "-"
        '
        'mnuViewWebPage
        '
        Me.mnuViewWebPage.Index = 3
        Me.mnuViewWebPage.Text = "View Web Page"
        '
        'mnuTrailerWebPage
        '
        Me.mnuTrailerWebPage.Index = 4
        Me.mnuTrailerWebPage.Text = "Trailer Web Page"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout, Me.MenuItem3, Me.mnuBuyNow, Me.mnuRegister, Me.mnuSep3, Me.mnuCheckUpdates})
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 0
        Me.mnuAbout.Text = "About"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'mnuRegister
        '
        Me.mnuRegister.Index = 3
        Me.mnuRegister.Text = "Register"
        '
        'mnuSep3
        '
        Me.mnuSep3.Index = 4
        Me.mnuSep3.Text = "-"
        '
        'mnuCheckUpdates
        '
        Me.mnuCheckUpdates.Index = 5
        Me.mnuCheckUpdates.Text = "Check for Updates..."
        '
        'ilTabs
        '
        Me.ilTabs.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ilTabs.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTabs.ImageStream = CType(resources.GetObject("ilTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTabs.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuBuyNow
        '
        Me.mnuBuyNow.Index = 2
        Me.mnuBuyNow.Text = "Buy Now"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 545)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.sbMain, Me.pnlLeftGroup, Me.pnlLeftMain, Me.pnlToolBar})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movie Mania"
        Me.pnlToolBar.ResumeLayout(False)
        Me.pnlLeftGroup.ResumeLayout(False)
        Me.pnlLeftMain.ResumeLayout(False)
        CType(Me.StatusText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Displayed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Total, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
