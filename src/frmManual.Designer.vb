Partial Class frmManual
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents ckScienceFiction As System.Windows.Forms.CheckBox
    Friend WithEvents ckRomanticComedy As System.Windows.Forms.CheckBox
    Friend WithEvents ckThriller As System.Windows.Forms.CheckBox
    Friend WithEvents ckRomance As System.Windows.Forms.CheckBox
    Friend WithEvents ckMystery As System.Windows.Forms.CheckBox
    Friend WithEvents ckMusical As System.Windows.Forms.CheckBox
    Friend WithEvents ckWar As System.Windows.Forms.CheckBox
    Friend WithEvents ckHorror As System.Windows.Forms.CheckBox
    Friend WithEvents ckFantasy As System.Windows.Forms.CheckBox
    Friend WithEvents ckFamily As System.Windows.Forms.CheckBox
    Friend WithEvents ckWestern As System.Windows.Forms.CheckBox
    Friend WithEvents ckErotica As System.Windows.Forms.CheckBox
    Friend WithEvents ckDrama As System.Windows.Forms.CheckBox
    Friend WithEvents ckDocumentary As System.Windows.Forms.CheckBox
    Friend WithEvents ckCrime As System.Windows.Forms.CheckBox
    Friend WithEvents pnlGenre As System.Windows.Forms.Panel
    Friend WithEvents ckComedy As System.Windows.Forms.CheckBox
    Friend WithEvents ckAnimation As System.Windows.Forms.CheckBox
    Friend WithEvents ckAdventure As System.Windows.Forms.CheckBox
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ckAction As System.Windows.Forms.CheckBox
    Friend WithEvents ttManual As System.Windows.Forms.ToolTip
    Public WithEvents txtCoverFileName As System.Windows.Forms.TextBox
    Public WithEvents lblCover As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents imgCover As System.Windows.Forms.PictureBox
    Friend WithEvents Actor As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtActor As System.Windows.Forms.TextBox
    Public WithEvents lblActors As System.Windows.Forms.Label
    Friend WithEvents ilTabs As System.Windows.Forms.ImageList
    Friend WithEvents txtCharacter As System.Windows.Forms.TextBox
    Friend WithEvents ManualTabs As Crownwood.Magic.Controls.TabControl
    Friend WithEvents tmFadeIn As System.Windows.Forms.Timer
    Friend WithEvents cmdCastAdd As System.Windows.Forms.Button
    Friend WithEvents tabMovie As Crownwood.Magic.Controls.TabPage
    Friend WithEvents tabCast As Crownwood.Magic.Controls.TabPage
    Friend WithEvents tabCover As Crownwood.Magic.Controls.TabPage
    Friend WithEvents cmdCastDelete As System.Windows.Forms.Button
    Public WithEvents txtCountry As System.Windows.Forms.TextBox
    Public WithEvents lblCountry As System.Windows.Forms.Label
    Public WithEvents lblLanguage As System.Windows.Forms.Label
    Public WithEvents txtColor As System.Windows.Forms.TextBox
    Friend WithEvents cmdCastUpdate As System.Windows.Forms.Button
    Public WithEvents txtLanguage As System.Windows.Forms.TextBox
    Public WithEvents lblColor As System.Windows.Forms.Label
    Public WithEvents lblPlot As System.Windows.Forms.Label
    Public WithEvents lblRating As System.Windows.Forms.Label
    Friend WithEvents Character As System.Windows.Forms.ColumnHeader
    Public WithEvents txtRating As System.Windows.Forms.TextBox
    Public WithEvents txtPlot As System.Windows.Forms.TextBox
    Public WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lvCast As System.Windows.Forms.ListView
    Public WithEvents lblGenre As System.Windows.Forms.Label
    Public WithEvents lblRuntime As System.Windows.Forms.Label
    Friend WithEvents Writers As System.Windows.Forms.ColumnHeader
    Public WithEvents txtRuntime As System.Windows.Forms.TextBox
    Public WithEvents txtYear As System.Windows.Forms.TextBox
    Public WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lvWriters As System.Windows.Forms.ListView
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdWriterUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblWriter As System.Windows.Forms.Label
    Public WithEvents lblDirected As System.Windows.Forms.Label
    Friend WithEvents cmdWriterDelete As System.Windows.Forms.Button
    Public WithEvents txtDirectedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtWriter As System.Windows.Forms.TextBox
    Friend WithEvents cmdWriterAdd As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmManual))
        Me.ManualTabs = New Crownwood.Magic.Controls.TabControl
        Me.ilTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.tabMovie = New Crownwood.Magic.Controls.TabPage
        Me.pnlGenre = New System.Windows.Forms.Panel
        Me.ckAction = New System.Windows.Forms.CheckBox
        Me.ckAdventure = New System.Windows.Forms.CheckBox
        Me.ckAnimation = New System.Windows.Forms.CheckBox
        Me.ckComedy = New System.Windows.Forms.CheckBox
        Me.ckCrime = New System.Windows.Forms.CheckBox
        Me.ckDocumentary = New System.Windows.Forms.CheckBox
        Me.ckDrama = New System.Windows.Forms.CheckBox
        Me.ckErotica = New System.Windows.Forms.CheckBox
        Me.ckFamily = New System.Windows.Forms.CheckBox
        Me.ckFantasy = New System.Windows.Forms.CheckBox
        Me.ckHorror = New System.Windows.Forms.CheckBox
        Me.ckMusical = New System.Windows.Forms.CheckBox
        Me.ckMystery = New System.Windows.Forms.CheckBox
        Me.ckRomance = New System.Windows.Forms.CheckBox
        Me.ckRomanticComedy = New System.Windows.Forms.CheckBox
        Me.ckScienceFiction = New System.Windows.Forms.CheckBox
        Me.ckThriller = New System.Windows.Forms.CheckBox
        Me.ckWar = New System.Windows.Forms.CheckBox
        Me.ckWestern = New System.Windows.Forms.CheckBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.txtColor = New System.Windows.Forms.TextBox
        Me.txtLanguage = New System.Windows.Forms.TextBox
        Me.lblColor = New System.Windows.Forms.Label
        Me.lblPlot = New System.Windows.Forms.Label
        Me.lblRating = New System.Windows.Forms.Label
        Me.txtRating = New System.Windows.Forms.TextBox
        Me.txtPlot = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.lblGenre = New System.Windows.Forms.Label
        Me.lblRuntime = New System.Windows.Forms.Label
        Me.txtRuntime = New System.Windows.Forms.TextBox
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.tabCast = New Crownwood.Magic.Controls.TabPage
        Me.txtActor = New System.Windows.Forms.TextBox
        Me.lvCast = New System.Windows.Forms.ListView
        Me.Character = New System.Windows.Forms.ColumnHeader
        Me.Actor = New System.Windows.Forms.ColumnHeader
        Me.cmdCastUpdate = New System.Windows.Forms.Button
        Me.cmdCastDelete = New System.Windows.Forms.Button
        Me.cmdCastAdd = New System.Windows.Forms.Button
        Me.txtCharacter = New System.Windows.Forms.TextBox
        Me.lblActors = New System.Windows.Forms.Label
        Me.lvWriters = New System.Windows.Forms.ListView
        Me.Writers = New System.Windows.Forms.ColumnHeader
        Me.cmdWriterUpdate = New System.Windows.Forms.Button
        Me.cmdWriterDelete = New System.Windows.Forms.Button
        Me.cmdWriterAdd = New System.Windows.Forms.Button
        Me.txtWriter = New System.Windows.Forms.TextBox
        Me.lblWriter = New System.Windows.Forms.Label
        Me.lblDirected = New System.Windows.Forms.Label
        Me.txtDirectedBy = New System.Windows.Forms.TextBox
        Me.tabCover = New Crownwood.Magic.Controls.TabPage
        Me.lblCover = New System.Windows.Forms.Label
        Me.txtCoverFileName = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.imgCover = New System.Windows.Forms.PictureBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog
        Me.ttManual = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.ManualTabs.SuspendLayout()
        Me.tabMovie.SuspendLayout()
        Me.pnlGenre.SuspendLayout()
        Me.tabCast.SuspendLayout()
        Me.tabCover.SuspendLayout()
        Me.SuspendLayout()
        '
        'ManualTabs
        '
        Me.ManualTabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ManualTabs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManualTabs.IDEPixelArea = True
        Me.ManualTabs.ImageList = Me.ilTabs
        Me.ManualTabs.Name = "ManualTabs"
        Me.ManualTabs.SelectedIndex = 0
        Me.ManualTabs.SelectedTab = Me.tabMovie
        Me.ManualTabs.Size = New System.Drawing.Size(696, 432)
        Me.ManualTabs.TabIndex = 0
        Me.ManualTabs.TabPages.AddRange(New Crownwood.Magic.Controls.TabPage() {Me.tabMovie, Me.tabCast, Me.tabCover})
        '
        'ilTabs
        '
        Me.ilTabs.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ilTabs.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTabs.ImageStream = CType(resources.GetObject("ilTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTabs.TransparentColor = System.Drawing.Color.Transparent
        '
        'tabMovie
        '
        Me.tabMovie.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlGenre, Me.lblTitle, Me.txtCountry, Me.lblCountry, Me.lblLanguage, Me.txtColor, Me.txtLanguage, Me.lblColor, Me.lblPlot, Me.lblRating, Me.txtRating, Me.txtPlot, Me.txtTitle, Me.lblGenre, Me.lblRuntime, Me.txtRuntime, Me.txtYear, Me.lblYear})
        Me.tabMovie.ImageIndex = 0
        Me.tabMovie.Name = "tabMovie"
        Me.tabMovie.Size = New System.Drawing.Size(696, 407)
        Me.tabMovie.TabIndex = 3
        Me.tabMovie.Title = "Movie"
        '
        'pnlGenre
        '
        Me.pnlGenre.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlGenre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGenre.Controls.AddRange(New System.Windows.Forms.Control() {Me.ckAction, Me.ckAdventure, Me.ckAnimation, Me.ckComedy, Me.ckCrime, Me.ckDocumentary, Me.ckDrama, Me.ckErotica, Me.ckFamily, Me.ckFantasy, Me.ckHorror, Me.ckMusical, Me.ckMystery, Me.ckRomance, Me.ckRomanticComedy, Me.ckScienceFiction, Me.ckThriller, Me.ckWar, Me.ckWestern})
        Me.pnlGenre.Location = New System.Drawing.Point(488, 56)
        Me.pnlGenre.Name = "pnlGenre"
        Me.pnlGenre.Size = New System.Drawing.Size(184, 312)
        Me.pnlGenre.TabIndex = 92
        '
        'ckAction
        '
        Me.ckAction.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAction.Location = New System.Drawing.Point(6, 2)
        Me.ckAction.Name = "ckAction"
        Me.ckAction.Size = New System.Drawing.Size(168, 16)
        Me.ckAction.TabIndex = 167
        Me.ckAction.Text = "Action"
        '
        'ckAdventure
        '
        Me.ckAdventure.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAdventure.Location = New System.Drawing.Point(6, 18)
        Me.ckAdventure.Name = "ckAdventure"
        Me.ckAdventure.Size = New System.Drawing.Size(168, 16)
        Me.ckAdventure.TabIndex = 166
        Me.ckAdventure.Text = "Adventure"
        '
        'ckAnimation
        '
        Me.ckAnimation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAnimation.Location = New System.Drawing.Point(6, 34)
        Me.ckAnimation.Name = "ckAnimation"
        Me.ckAnimation.Size = New System.Drawing.Size(168, 16)
        Me.ckAnimation.TabIndex = 165
        Me.ckAnimation.Text = "Animation"
        '
        'ckComedy
        '
        Me.ckComedy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckComedy.Location = New System.Drawing.Point(6, 50)
        Me.ckComedy.Name = "ckComedy"
        Me.ckComedy.Size = New System.Drawing.Size(168, 16)
        Me.ckComedy.TabIndex = 164
        Me.ckComedy.Text = "Comedy"
        '
        'ckCrime
        '
        Me.ckCrime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCrime.Location = New System.Drawing.Point(6, 66)
        Me.ckCrime.Name = "ckCrime"
        Me.ckCrime.Size = New System.Drawing.Size(168, 16)
        Me.ckCrime.TabIndex = 163
        Me.ckCrime.Text = "Crime"
        '
        'ckDocumentary
        '
        Me.ckDocumentary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDocumentary.Location = New System.Drawing.Point(6, 82)
        Me.ckDocumentary.Name = "ckDocumentary"
        Me.ckDocumentary.Size = New System.Drawing.Size(168, 16)
        Me.ckDocumentary.TabIndex = 162
        Me.ckDocumentary.Text = "Documentary"
        '
        'ckDrama
        '
        Me.ckDrama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDrama.Location = New System.Drawing.Point(6, 98)
        Me.ckDrama.Name = "ckDrama"
        Me.ckDrama.Size = New System.Drawing.Size(168, 16)
        Me.ckDrama.TabIndex = 161
        Me.ckDrama.Text = "Drama"
        '
        'ckErotica
        '
        Me.ckErotica.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckErotica.Location = New System.Drawing.Point(6, 114)
        Me.ckErotica.Name = "ckErotica"
        Me.ckErotica.Size = New System.Drawing.Size(168, 16)
        Me.ckErotica.TabIndex = 160
        Me.ckErotica.Text = "Erotica"
        '
        'ckFamily
        '
        Me.ckFamily.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFamily.Location = New System.Drawing.Point(6, 130)
        Me.ckFamily.Name = "ckFamily"
        Me.ckFamily.Size = New System.Drawing.Size(168, 16)
        Me.ckFamily.TabIndex = 159
        Me.ckFamily.Text = "Family"
        '
        'ckFantasy
        '
        Me.ckFantasy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFantasy.Location = New System.Drawing.Point(6, 146)
        Me.ckFantasy.Name = "ckFantasy"
        Me.ckFantasy.Size = New System.Drawing.Size(168, 16)
        Me.ckFantasy.TabIndex = 158
        Me.ckFantasy.Text = "Fantasy"
        '
        'ckHorror
        '
        Me.ckHorror.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHorror.Location = New System.Drawing.Point(6, 162)
        Me.ckHorror.Name = "ckHorror"
        Me.ckHorror.Size = New System.Drawing.Size(168, 16)
        Me.ckHorror.TabIndex = 157
        Me.ckHorror.Text = "Horror"
        '
        'ckMusical
        '
        Me.ckMusical.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMusical.Location = New System.Drawing.Point(6, 178)
        Me.ckMusical.Name = "ckMusical"
        Me.ckMusical.Size = New System.Drawing.Size(168, 16)
        Me.ckMusical.TabIndex = 156
        Me.ckMusical.Text = "Musical"
        '
        'ckMystery
        '
        Me.ckMystery.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMystery.Location = New System.Drawing.Point(6, 194)
        Me.ckMystery.Name = "ckMystery"
        Me.ckMystery.Size = New System.Drawing.Size(168, 16)
        Me.ckMystery.TabIndex = 155
        Me.ckMystery.Text = "Mystery"
        '
        'ckRomance
        '
        Me.ckRomance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRomance.Location = New System.Drawing.Point(6, 210)
        Me.ckRomance.Name = "ckRomance"
        Me.ckRomance.Size = New System.Drawing.Size(168, 16)
        Me.ckRomance.TabIndex = 154
        Me.ckRomance.Text = "Romance"
        '
        'ckRomanticComedy
        '
        Me.ckRomanticComedy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRomanticComedy.Location = New System.Drawing.Point(6, 226)
        Me.ckRomanticComedy.Name = "ckRomanticComedy"
        Me.ckRomanticComedy.Size = New System.Drawing.Size(168, 16)
        Me.ckRomanticComedy.TabIndex = 153
        Me.ckRomanticComedy.Text = "Romantic Comedy"
        '
        'ckScienceFiction
        '
        Me.ckScienceFiction.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckScienceFiction.Location = New System.Drawing.Point(6, 242)
        Me.ckScienceFiction.Name = "ckScienceFiction"
        Me.ckScienceFiction.Size = New System.Drawing.Size(168, 16)
        Me.ckScienceFiction.TabIndex = 152
        Me.ckScienceFiction.Text = "Science Fiction"
        '
        'ckThriller
        '
        Me.ckThriller.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckThriller.Location = New System.Drawing.Point(6, 258)
        Me.ckThriller.Name = "ckThriller"
        Me.ckThriller.Size = New System.Drawing.Size(168, 16)
        Me.ckThriller.TabIndex = 151
        Me.ckThriller.Text = "Thriller"
        '
        'ckWar
        '
        Me.ckWar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckWar.Location = New System.Drawing.Point(6, 274)
        Me.ckWar.Name = "ckWar"
        Me.ckWar.Size = New System.Drawing.Size(168, 16)
        Me.ckWar.TabIndex = 134
        Me.ckWar.Text = "War"
        '
        'ckWestern
        '
        Me.ckWestern.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckWestern.Location = New System.Drawing.Point(6, 290)
        Me.ckWestern.Name = "ckWestern"
        Me.ckWestern.Size = New System.Drawing.Size(168, 16)
        Me.ckWestern.TabIndex = 133
        Me.ckWestern.Text = "Western"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(24, 32)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(80, 22)
        Me.lblTitle.TabIndex = 91
        Me.lblTitle.Text = "Title:"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCountry
        '
        Me.txtCountry.AcceptsReturn = True
        Me.txtCountry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCountry.AutoSize = False
        Me.txtCountry.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCountry.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountry.Location = New System.Drawing.Point(240, 168)
        Me.txtCountry.MaxLength = 150
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCountry.Size = New System.Drawing.Size(144, 22)
        Me.txtCountry.TabIndex = 4
        Me.txtCountry.Text = ""
        '
        'lblCountry
        '
        Me.lblCountry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCountry.BackColor = System.Drawing.SystemColors.Control
        Me.lblCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCountry.Location = New System.Drawing.Point(240, 144)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCountry.Size = New System.Drawing.Size(80, 22)
        Me.lblCountry.TabIndex = 90
        Me.lblCountry.Text = "Country:"
        Me.lblCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLanguage
        '
        Me.lblLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLanguage.BackColor = System.Drawing.SystemColors.Control
        Me.lblLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLanguage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLanguage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLanguage.Location = New System.Drawing.Point(240, 88)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLanguage.Size = New System.Drawing.Size(80, 22)
        Me.lblLanguage.TabIndex = 88
        Me.lblLanguage.Text = "Language:"
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtColor
        '
        Me.txtColor.AcceptsReturn = True
        Me.txtColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColor.AutoSize = False
        Me.txtColor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtColor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtColor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtColor.Location = New System.Drawing.Point(240, 224)
        Me.txtColor.MaxLength = 50
        Me.txtColor.Name = "txtColor"
        Me.txtColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtColor.Size = New System.Drawing.Size(144, 22)
        Me.txtColor.TabIndex = 5
        Me.txtColor.Text = ""
        '
        'txtLanguage
        '
        Me.txtLanguage.AcceptsReturn = True
        Me.txtLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLanguage.AutoSize = False
        Me.txtLanguage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLanguage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLanguage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLanguage.Location = New System.Drawing.Point(240, 112)
        Me.txtLanguage.MaxLength = 100
        Me.txtLanguage.Name = "txtLanguage"
        Me.txtLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLanguage.Size = New System.Drawing.Size(144, 22)
        Me.txtLanguage.TabIndex = 3
        Me.txtLanguage.Text = ""
        '
        'lblColor
        '
        Me.lblColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColor.BackColor = System.Drawing.SystemColors.Control
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColor.Location = New System.Drawing.Point(240, 200)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColor.Size = New System.Drawing.Size(80, 22)
        Me.lblColor.TabIndex = 87
        Me.lblColor.Text = "Color:"
        Me.lblColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlot
        '
        Me.lblPlot.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPlot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlot.Location = New System.Drawing.Point(24, 312)
        Me.lblPlot.Name = "lblPlot"
        Me.lblPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlot.Size = New System.Drawing.Size(80, 56)
        Me.lblPlot.TabIndex = 82
        Me.lblPlot.Text = "Plot:"
        Me.lblPlot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRating
        '
        Me.lblRating.BackColor = System.Drawing.SystemColors.Control
        Me.lblRating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRating.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRating.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRating.Location = New System.Drawing.Point(24, 256)
        Me.lblRating.Name = "lblRating"
        Me.lblRating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRating.Size = New System.Drawing.Size(80, 46)
        Me.lblRating.TabIndex = 81
        Me.lblRating.Text = "Rating:"
        Me.lblRating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRating
        '
        Me.txtRating.AcceptsReturn = True
        Me.txtRating.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRating.AutoSize = False
        Me.txtRating.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRating.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRating.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRating.Location = New System.Drawing.Point(104, 256)
        Me.txtRating.MaxLength = 254
        Me.txtRating.Multiline = True
        Me.txtRating.Name = "txtRating"
        Me.txtRating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRating.Size = New System.Drawing.Size(362, 46)
        Me.txtRating.TabIndex = 6
        Me.txtRating.Text = ""
        '
        'txtPlot
        '
        Me.txtPlot.AcceptsReturn = True
        Me.txtPlot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlot.AutoSize = False
        Me.txtPlot.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPlot.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlot.Location = New System.Drawing.Point(104, 312)
        Me.txtPlot.MaxLength = 254
        Me.txtPlot.Multiline = True
        Me.txtPlot.Name = "txtPlot"
        Me.txtPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlot.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtPlot.Size = New System.Drawing.Size(362, 56)
        Me.txtPlot.TabIndex = 7
        Me.txtPlot.Text = ""
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.AutoSize = False
        Me.txtTitle.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitle.Location = New System.Drawing.Point(24, 56)
        Me.txtTitle.MaxLength = 150
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitle.Size = New System.Drawing.Size(362, 22)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.Text = ""
        '
        'lblGenre
        '
        Me.lblGenre.BackColor = System.Drawing.SystemColors.Control
        Me.lblGenre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGenre.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGenre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGenre.Location = New System.Drawing.Point(488, 32)
        Me.lblGenre.Name = "lblGenre"
        Me.lblGenre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGenre.Size = New System.Drawing.Size(184, 22)
        Me.lblGenre.TabIndex = 76
        Me.lblGenre.Text = "Genre:"
        Me.lblGenre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRuntime
        '
        Me.lblRuntime.BackColor = System.Drawing.SystemColors.Control
        Me.lblRuntime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRuntime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRuntime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuntime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRuntime.Location = New System.Drawing.Point(24, 88)
        Me.lblRuntime.Name = "lblRuntime"
        Me.lblRuntime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRuntime.Size = New System.Drawing.Size(80, 22)
        Me.lblRuntime.TabIndex = 80
        Me.lblRuntime.Text = "Runtime:"
        Me.lblRuntime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRuntime
        '
        Me.txtRuntime.AcceptsReturn = True
        Me.txtRuntime.AutoSize = False
        Me.txtRuntime.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRuntime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRuntime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRuntime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRuntime.Location = New System.Drawing.Point(24, 112)
        Me.txtRuntime.MaxLength = 10
        Me.txtRuntime.Name = "txtRuntime"
        Me.txtRuntime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRuntime.Size = New System.Drawing.Size(49, 22)
        Me.txtRuntime.TabIndex = 1
        Me.txtRuntime.Text = ""
        '
        'txtYear
        '
        Me.txtYear.AcceptsReturn = True
        Me.txtYear.AutoSize = False
        Me.txtYear.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtYear.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYear.Location = New System.Drawing.Point(24, 168)
        Me.txtYear.MaxLength = 5
        Me.txtYear.Name = "txtYear"
        Me.txtYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYear.Size = New System.Drawing.Size(49, 22)
        Me.txtYear.TabIndex = 2
        Me.txtYear.Text = ""
        '
        'lblYear
        '
        Me.lblYear.BackColor = System.Drawing.SystemColors.Control
        Me.lblYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYear.Location = New System.Drawing.Point(24, 144)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYear.Size = New System.Drawing.Size(80, 22)
        Me.lblYear.TabIndex = 75
        Me.lblYear.Text = "Year:"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabCast
        '
        Me.tabCast.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtActor, Me.lvCast, Me.cmdCastUpdate, Me.cmdCastDelete, Me.cmdCastAdd, Me.txtCharacter, Me.lblActors, Me.lvWriters, Me.cmdWriterUpdate, Me.cmdWriterDelete, Me.cmdWriterAdd, Me.txtWriter, Me.lblWriter, Me.lblDirected, Me.txtDirectedBy})
        Me.tabCast.ImageIndex = 1
        Me.tabCast.Name = "tabCast"
        Me.tabCast.Selected = False
        Me.tabCast.Size = New System.Drawing.Size(696, 407)
        Me.tabCast.TabIndex = 4
        Me.tabCast.Title = "Cast && Crew"
        '
        'txtActor
        '
        Me.txtActor.AcceptsReturn = True
        Me.txtActor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtActor.AutoSize = False
        Me.txtActor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtActor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtActor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActor.Location = New System.Drawing.Point(450, 88)
        Me.txtActor.MaxLength = 100
        Me.txtActor.Name = "txtActor"
        Me.txtActor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActor.Size = New System.Drawing.Size(179, 22)
        Me.txtActor.TabIndex = 7
        Me.txtActor.Text = ""
        '
        'lvCast
        '
        Me.lvCast.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Character, Me.Actor})
        Me.lvCast.FullRowSelect = True
        Me.lvCast.GridLines = True
        Me.lvCast.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCast.Location = New System.Drawing.Point(274, 112)
        Me.lvCast.Name = "lvCast"
        Me.lvCast.Size = New System.Drawing.Size(378, 248)
        Me.lvCast.TabIndex = 11
        Me.lvCast.View = System.Windows.Forms.View.Details
        '
        'Character
        '
        Me.Character.Text = "Character"
        Me.Character.Width = 177
        '
        'Actor
        '
        Me.Actor.Text = "Actor"
        Me.Actor.Width = 177
        '
        'cmdCastUpdate
        '
        Me.cmdCastUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCastUpdate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCastUpdate.Location = New System.Drawing.Point(354, 64)
        Me.cmdCastUpdate.Name = "cmdCastUpdate"
        Me.cmdCastUpdate.Size = New System.Drawing.Size(56, 24)
        Me.cmdCastUpdate.TabIndex = 10
        Me.cmdCastUpdate.Text = "Update"
        Me.ttManual.SetToolTip(Me.cmdCastUpdate, "Update Cast Member")
        '
        'cmdCastDelete
        '
        Me.cmdCastDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCastDelete.Location = New System.Drawing.Point(314, 64)
        Me.cmdCastDelete.Name = "cmdCastDelete"
        Me.cmdCastDelete.Size = New System.Drawing.Size(32, 24)
        Me.cmdCastDelete.TabIndex = 9
        Me.cmdCastDelete.Text = "-"
        Me.ttManual.SetToolTip(Me.cmdCastDelete, "Delete Cast Member")
        '
        'cmdCastAdd
        '
        Me.cmdCastAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCastAdd.Location = New System.Drawing.Point(274, 64)
        Me.cmdCastAdd.Name = "cmdCastAdd"
        Me.cmdCastAdd.Size = New System.Drawing.Size(32, 24)
        Me.cmdCastAdd.TabIndex = 8
        Me.cmdCastAdd.Text = "+"
        Me.ttManual.SetToolTip(Me.cmdCastAdd, "Add Cast Member")
        '
        'txtCharacter
        '
        Me.txtCharacter.AcceptsReturn = True
        Me.txtCharacter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCharacter.AutoSize = False
        Me.txtCharacter.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCharacter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCharacter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCharacter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCharacter.Location = New System.Drawing.Point(274, 88)
        Me.txtCharacter.MaxLength = 100
        Me.txtCharacter.Name = "txtCharacter"
        Me.txtCharacter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCharacter.Size = New System.Drawing.Size(179, 22)
        Me.txtCharacter.TabIndex = 6
        Me.txtCharacter.Text = ""
        '
        'lblActors
        '
        Me.lblActors.BackColor = System.Drawing.SystemColors.Control
        Me.lblActors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActors.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActors.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActors.Location = New System.Drawing.Point(274, 40)
        Me.lblActors.Name = "lblActors"
        Me.lblActors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActors.Size = New System.Drawing.Size(80, 22)
        Me.lblActors.TabIndex = 72
        Me.lblActors.Text = "Cast:"
        Me.lblActors.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvWriters
        '
        Me.lvWriters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Writers})
        Me.lvWriters.FullRowSelect = True
        Me.lvWriters.GridLines = True
        Me.lvWriters.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWriters.Location = New System.Drawing.Point(34, 200)
        Me.lvWriters.Name = "lvWriters"
        Me.lvWriters.Size = New System.Drawing.Size(200, 160)
        Me.lvWriters.TabIndex = 5
        Me.lvWriters.View = System.Windows.Forms.View.Details
        '
        'Writers
        '
        Me.Writers.Text = "Writers"
        Me.Writers.Width = 179
        '
        'cmdWriterUpdate
        '
        Me.cmdWriterUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWriterUpdate.Location = New System.Drawing.Point(114, 152)
        Me.cmdWriterUpdate.Name = "cmdWriterUpdate"
        Me.cmdWriterUpdate.Size = New System.Drawing.Size(56, 24)
        Me.cmdWriterUpdate.TabIndex = 4
        Me.cmdWriterUpdate.Text = "Update"
        Me.ttManual.SetToolTip(Me.cmdWriterUpdate, "Update Writer")
        '
        'cmdWriterDelete
        '
        Me.cmdWriterDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWriterDelete.Location = New System.Drawing.Point(74, 152)
        Me.cmdWriterDelete.Name = "cmdWriterDelete"
        Me.cmdWriterDelete.Size = New System.Drawing.Size(32, 24)
        Me.cmdWriterDelete.TabIndex = 3
        Me.cmdWriterDelete.Text = "-"
        Me.ttManual.SetToolTip(Me.cmdWriterDelete, "Delete Writer")
        '
        'cmdWriterAdd
        '
        Me.cmdWriterAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWriterAdd.Location = New System.Drawing.Point(34, 152)
        Me.cmdWriterAdd.Name = "cmdWriterAdd"
        Me.cmdWriterAdd.Size = New System.Drawing.Size(32, 24)
        Me.cmdWriterAdd.TabIndex = 2
        Me.cmdWriterAdd.Text = "+"
        Me.ttManual.SetToolTip(Me.cmdWriterAdd, "Add Writer")
        '
        'txtWriter
        '
        Me.txtWriter.AcceptsReturn = True
        Me.txtWriter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWriter.AutoSize = False
        Me.txtWriter.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtWriter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWriter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWriter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWriter.Location = New System.Drawing.Point(34, 176)
        Me.txtWriter.MaxLength = 50
        Me.txtWriter.Name = "txtWriter"
        Me.txtWriter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWriter.Size = New System.Drawing.Size(179, 22)
        Me.txtWriter.TabIndex = 1
        Me.txtWriter.Text = ""
        '
        'lblWriter
        '
        Me.lblWriter.BackColor = System.Drawing.SystemColors.Control
        Me.lblWriter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWriter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWriter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWriter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWriter.Location = New System.Drawing.Point(34, 128)
        Me.lblWriter.Name = "lblWriter"
        Me.lblWriter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWriter.Size = New System.Drawing.Size(80, 22)
        Me.lblWriter.TabIndex = 66
        Me.lblWriter.Text = "Writers:"
        Me.lblWriter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDirected
        '
        Me.lblDirected.BackColor = System.Drawing.SystemColors.Control
        Me.lblDirected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDirected.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDirected.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDirected.Location = New System.Drawing.Point(34, 40)
        Me.lblDirected.Name = "lblDirected"
        Me.lblDirected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDirected.Size = New System.Drawing.Size(80, 22)
        Me.lblDirected.TabIndex = 64
        Me.lblDirected.Text = "Directed By:"
        Me.lblDirected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDirectedBy
        '
        Me.txtDirectedBy.AcceptsReturn = True
        Me.txtDirectedBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDirectedBy.AutoSize = False
        Me.txtDirectedBy.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDirectedBy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDirectedBy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDirectedBy.Location = New System.Drawing.Point(34, 64)
        Me.txtDirectedBy.MaxLength = 150
        Me.txtDirectedBy.Name = "txtDirectedBy"
        Me.txtDirectedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDirectedBy.Size = New System.Drawing.Size(208, 22)
        Me.txtDirectedBy.TabIndex = 0
        Me.txtDirectedBy.Text = ""
        '
        'tabCover
        '
        Me.tabCover.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCover, Me.txtCoverFileName, Me.cmdBrowse, Me.imgCover})
        Me.tabCover.ImageIndex = 2
        Me.tabCover.Name = "tabCover"
        Me.tabCover.Selected = False
        Me.tabCover.Size = New System.Drawing.Size(696, 407)
        Me.tabCover.TabIndex = 5
        Me.tabCover.Title = "Cover"
        '
        'lblCover
        '
        Me.lblCover.BackColor = System.Drawing.SystemColors.Control
        Me.lblCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCover.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCover.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCover.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCover.Location = New System.Drawing.Point(288, 216)
        Me.lblCover.Name = "lblCover"
        Me.lblCover.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCover.Size = New System.Drawing.Size(120, 22)
        Me.lblCover.TabIndex = 74
        Me.lblCover.Text = "Cover File Name:"
        Me.lblCover.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCoverFileName
        '
        Me.txtCoverFileName.AcceptsReturn = True
        Me.txtCoverFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCoverFileName.AutoSize = False
        Me.txtCoverFileName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCoverFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoverFileName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoverFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoverFileName.Location = New System.Drawing.Point(288, 240)
        Me.txtCoverFileName.MaxLength = 50
        Me.txtCoverFileName.Name = "txtCoverFileName"
        Me.txtCoverFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoverFileName.Size = New System.Drawing.Size(192, 22)
        Me.txtCoverFileName.TabIndex = 73
        Me.txtCoverFileName.Text = ""
        '
        'cmdBrowse
        '
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBrowse.Location = New System.Drawing.Point(288, 144)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(88, 32)
        Me.cmdBrowse.TabIndex = 72
        Me.cmdBrowse.Text = "Browse..."
        '
        'imgCover
        '
        Me.imgCover.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.imgCover.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.imgCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgCover.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCover.Location = New System.Drawing.Point(56, 48)
        Me.imgCover.Name = "imgCover"
        Me.imgCover.Size = New System.Drawing.Size(204, 307)
        Me.imgCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgCover.TabIndex = 71
        Me.imgCover.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOK.Location = New System.Drawing.Point(536, 438)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(64, 24)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.Location = New System.Drawing.Point(616, 438)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'ofdOpen
        '
        Me.ofdOpen.DefaultExt = "jpg"
        Me.ofdOpen.Filter = "Picture Files (*.bmp;*.jpg;*.gif;*.png;*.tif;*.tga)|*.bmp;*.jpg;*.gif;*.png;*.tif;" & _
        "*.tga|All Files|*.*"
        Me.ofdOpen.ShowHelp = True
        '
        'tmFadeIn
        '
        Me.tmFadeIn.Interval = 1
        '
        'frmManual
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(694, 468)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdOK, Me.ManualTabs})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManual"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ManualTabs.ResumeLayout(False)
        Me.tabMovie.ResumeLayout(False)
        Me.pnlGenre.ResumeLayout(False)
        Me.tabCast.ResumeLayout(False)
        Me.tabCover.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
