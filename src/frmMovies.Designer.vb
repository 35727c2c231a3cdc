Partial Class frmMovies
#Region " Windows Form Designer generated code "

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMovies))
		Me.txtRating = New System.Windows.Forms.TextBox
		Me.txtRuntime = New System.Windows.Forms.TextBox
		Me.txtGenre = New System.Windows.Forms.TextBox
		Me.txtDirectedBy = New System.Windows.Forms.TextBox
		Me.txtPlot = New System.Windows.Forms.TextBox
		Me.txtYear = New System.Windows.Forms.TextBox
		Me.txtTitle = New System.Windows.Forms.TextBox
		Me.lblGenre = New System.Windows.Forms.Label
		Me.lblYear = New System.Windows.Forms.Label
		Me.lblDirected = New System.Windows.Forms.Label
		Me.lblRuntime = New System.Windows.Forms.Label
		Me.lblRating = New System.Windows.Forms.Label
		Me.lblPlot = New System.Windows.Forms.Label
		Me.txtWriter = New System.Windows.Forms.TextBox
		Me.lblWriter = New System.Windows.Forms.Label
		Me.txtCountry = New System.Windows.Forms.TextBox
		Me.lblCountry = New System.Windows.Forms.Label
		Me.lblLanguage = New System.Windows.Forms.Label
		Me.txtColor = New System.Windows.Forms.TextBox
		Me.txtLanguage = New System.Windows.Forms.TextBox
		Me.lblColor = New System.Windows.Forms.Label
		Me.AxInet = New AxInetCtlsObjects.AxInet
		Me.lvCast = New System.Windows.Forms.ListView
		Me.Role = New System.Windows.Forms.ColumnHeader
		Me.Actor = New System.Windows.Forms.ColumnHeader
		Me.imgCover = New System.Windows.Forms.PictureBox
		CType(Me.AxInet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtRating
		'
		Me.txtRating.AcceptsReturn = True
		Me.txtRating.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtRating.AutoSize = False
		Me.txtRating.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtRating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtRating.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRating.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRating.Location = New System.Drawing.Point(224, 109)
		Me.txtRating.MaxLength = 0
		Me.txtRating.Multiline = True
		Me.txtRating.Name = "txtRating"
		Me.txtRating.ReadOnly = True
		Me.txtRating.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRating.Size = New System.Drawing.Size(304, 46)
		Me.txtRating.TabIndex = 17
		Me.txtRating.Text = ""
		'
		'txtRuntime
		'
		Me.txtRuntime.AcceptsReturn = True
		Me.txtRuntime.AutoSize = False
		Me.txtRuntime.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtRuntime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtRuntime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRuntime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRuntime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRuntime.Location = New System.Drawing.Point(88, 109)
		Me.txtRuntime.MaxLength = 0
		Me.txtRuntime.Name = "txtRuntime"
		Me.txtRuntime.ReadOnly = True
		Me.txtRuntime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRuntime.Size = New System.Drawing.Size(49, 22)
		Me.txtRuntime.TabIndex = 14
		Me.txtRuntime.Text = ""
		'
		'txtGenre
		'
		Me.txtGenre.AcceptsReturn = True
		Me.txtGenre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtGenre.AutoSize = False
		Me.txtGenre.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtGenre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGenre.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGenre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGenre.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGenre.Location = New System.Drawing.Point(88, 85)
		Me.txtGenre.MaxLength = 0
		Me.txtGenre.Name = "txtGenre"
		Me.txtGenre.ReadOnly = True
		Me.txtGenre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGenre.Size = New System.Drawing.Size(208, 22)
		Me.txtGenre.TabIndex = 7
		Me.txtGenre.Text = ""
		'
		'txtDirectedBy
		'
		Me.txtDirectedBy.AcceptsReturn = True
		Me.txtDirectedBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDirectedBy.AutoSize = False
		Me.txtDirectedBy.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtDirectedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDirectedBy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDirectedBy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDirectedBy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDirectedBy.Location = New System.Drawing.Point(88, 37)
		Me.txtDirectedBy.MaxLength = 0
		Me.txtDirectedBy.Name = "txtDirectedBy"
		Me.txtDirectedBy.ReadOnly = True
		Me.txtDirectedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDirectedBy.Size = New System.Drawing.Size(208, 22)
		Me.txtDirectedBy.TabIndex = 6
		Me.txtDirectedBy.Text = ""
		'
		'txtPlot
		'
		Me.txtPlot.AcceptsReturn = True
		Me.txtPlot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtPlot.AutoSize = False
		Me.txtPlot.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPlot.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPlot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPlot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPlot.Location = New System.Drawing.Point(88, 157)
		Me.txtPlot.MaxLength = 0
		Me.txtPlot.Multiline = True
		Me.txtPlot.Name = "txtPlot"
		Me.txtPlot.ReadOnly = True
		Me.txtPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPlot.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
		Me.txtPlot.Size = New System.Drawing.Size(439, 56)
		Me.txtPlot.TabIndex = 8
		Me.txtPlot.Text = ""
		'
		'txtYear
		'
		Me.txtYear.AcceptsReturn = True
		Me.txtYear.AutoSize = False
		Me.txtYear.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtYear.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYear.Location = New System.Drawing.Point(88, 133)
		Me.txtYear.MaxLength = 0
		Me.txtYear.Name = "txtYear"
		Me.txtYear.ReadOnly = True
		Me.txtYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYear.Size = New System.Drawing.Size(49, 22)
		Me.txtYear.TabIndex = 5
		Me.txtYear.Text = ""
		'
		'txtTitle
		'
		Me.txtTitle.AcceptsReturn = True
		Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtTitle.AutoSize = False
		Me.txtTitle.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTitle.Font = New System.Drawing.Font("Georgia", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTitle.Location = New System.Drawing.Point(8, 5)
		Me.txtTitle.MaxLength = 0
		Me.txtTitle.Name = "txtTitle"
		Me.txtTitle.ReadOnly = True
		Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTitle.Size = New System.Drawing.Size(520, 26)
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
		Me.lblGenre.Location = New System.Drawing.Point(8, 85)
		Me.lblGenre.Name = "lblGenre"
		Me.lblGenre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGenre.Size = New System.Drawing.Size(80, 22)
		Me.lblGenre.TabIndex = 12
		Me.lblGenre.Text = "Genre:"
		Me.lblGenre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblYear
		'
		Me.lblYear.BackColor = System.Drawing.SystemColors.Control
		Me.lblYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblYear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYear.Location = New System.Drawing.Point(8, 133)
		Me.lblYear.Name = "lblYear"
		Me.lblYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYear.Size = New System.Drawing.Size(80, 22)
		Me.lblYear.TabIndex = 11
		Me.lblYear.Text = "Year:"
		Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblDirected
		'
		Me.lblDirected.BackColor = System.Drawing.SystemColors.Control
		Me.lblDirected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDirected.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDirected.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDirected.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDirected.Location = New System.Drawing.Point(8, 37)
		Me.lblDirected.Name = "lblDirected"
		Me.lblDirected.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDirected.Size = New System.Drawing.Size(80, 22)
		Me.lblDirected.TabIndex = 55
		Me.lblDirected.Text = "Directed By:"
		Me.lblDirected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblRuntime
		'
		Me.lblRuntime.BackColor = System.Drawing.SystemColors.Control
		Me.lblRuntime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblRuntime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRuntime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRuntime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRuntime.Location = New System.Drawing.Point(8, 109)
		Me.lblRuntime.Name = "lblRuntime"
		Me.lblRuntime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRuntime.Size = New System.Drawing.Size(80, 22)
		Me.lblRuntime.TabIndex = 56
		Me.lblRuntime.Text = "Runtime:"
		Me.lblRuntime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblRating
		'
		Me.lblRating.BackColor = System.Drawing.SystemColors.Control
		Me.lblRating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblRating.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRating.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRating.Location = New System.Drawing.Point(144, 109)
		Me.lblRating.Name = "lblRating"
		Me.lblRating.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRating.Size = New System.Drawing.Size(80, 46)
		Me.lblRating.TabIndex = 58
		Me.lblRating.Text = "Rating:"
		Me.lblRating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblPlot
		'
		Me.lblPlot.BackColor = System.Drawing.SystemColors.Control
		Me.lblPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPlot.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPlot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPlot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPlot.Location = New System.Drawing.Point(8, 157)
		Me.lblPlot.Name = "lblPlot"
		Me.lblPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPlot.Size = New System.Drawing.Size(80, 56)
		Me.lblPlot.TabIndex = 59
		Me.lblPlot.Text = "Plot:"
		Me.lblPlot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtWriter
		'
		Me.txtWriter.AcceptsReturn = True
		Me.txtWriter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtWriter.AutoSize = False
		Me.txtWriter.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtWriter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtWriter.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWriter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWriter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWriter.Location = New System.Drawing.Point(88, 61)
		Me.txtWriter.MaxLength = 0
		Me.txtWriter.Name = "txtWriter"
		Me.txtWriter.ReadOnly = True
		Me.txtWriter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWriter.Size = New System.Drawing.Size(208, 22)
		Me.txtWriter.TabIndex = 61
		Me.txtWriter.Text = ""
		'
		'lblWriter
		'
		Me.lblWriter.BackColor = System.Drawing.SystemColors.Control
		Me.lblWriter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblWriter.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWriter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWriter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWriter.Location = New System.Drawing.Point(8, 61)
		Me.lblWriter.Name = "lblWriter"
		Me.lblWriter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWriter.Size = New System.Drawing.Size(80, 22)
		Me.lblWriter.TabIndex = 62
		Me.lblWriter.Text = "Writers:"
		Me.lblWriter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtCountry
		'
		Me.txtCountry.AcceptsReturn = True
		Me.txtCountry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtCountry.AutoSize = False
		Me.txtCountry.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCountry.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCountry.Location = New System.Drawing.Point(384, 61)
		Me.txtCountry.MaxLength = 0
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.ReadOnly = True
		Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCountry.Size = New System.Drawing.Size(144, 22)
		Me.txtCountry.TabIndex = 67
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
		Me.lblCountry.Location = New System.Drawing.Point(304, 61)
		Me.lblCountry.Name = "lblCountry"
		Me.lblCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCountry.Size = New System.Drawing.Size(80, 22)
		Me.lblCountry.TabIndex = 68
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
		Me.lblLanguage.Location = New System.Drawing.Point(304, 37)
		Me.lblLanguage.Name = "lblLanguage"
		Me.lblLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLanguage.Size = New System.Drawing.Size(80, 22)
		Me.lblLanguage.TabIndex = 66
		Me.lblLanguage.Text = "Language:"
		Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtColor
		'
		Me.txtColor.AcceptsReturn = True
		Me.txtColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtColor.AutoSize = False
		Me.txtColor.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtColor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtColor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtColor.Location = New System.Drawing.Point(384, 85)
		Me.txtColor.MaxLength = 0
		Me.txtColor.Name = "txtColor"
		Me.txtColor.ReadOnly = True
		Me.txtColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtColor.Size = New System.Drawing.Size(144, 22)
		Me.txtColor.TabIndex = 64
		Me.txtColor.Text = ""
		'
		'txtLanguage
		'
		Me.txtLanguage.AcceptsReturn = True
		Me.txtLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtLanguage.AutoSize = False
		Me.txtLanguage.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLanguage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLanguage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLanguage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLanguage.Location = New System.Drawing.Point(384, 37)
		Me.txtLanguage.MaxLength = 0
		Me.txtLanguage.Name = "txtLanguage"
		Me.txtLanguage.ReadOnly = True
		Me.txtLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLanguage.Size = New System.Drawing.Size(144, 22)
		Me.txtLanguage.TabIndex = 63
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
		Me.lblColor.Location = New System.Drawing.Point(304, 85)
		Me.lblColor.Name = "lblColor"
		Me.lblColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColor.Size = New System.Drawing.Size(80, 22)
		Me.lblColor.TabIndex = 65
		Me.lblColor.Text = "Color:"
		Me.lblColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'AxInet
		'
		Me.AxInet.Enabled = True
		Me.AxInet.Location = New System.Drawing.Point(248, 32)
		Me.AxInet.Name = "AxInet"
		Me.AxInet.OcxState = CType(resources.GetObject("AxInet.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxInet.Size = New System.Drawing.Size(38, 38)
		Me.AxInet.TabIndex = 69
		'
		'lvCast
		'
		Me.lvCast.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvCast.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.lvCast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvCast.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Role, Me.Actor})
		Me.lvCast.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvCast.FullRowSelect = True
		Me.lvCast.GridLines = True
		Me.lvCast.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvCast.HideSelection = False
		Me.lvCast.Location = New System.Drawing.Point(183, 216)
		Me.lvCast.MultiSelect = False
		Me.lvCast.Name = "lvCast"
		Me.lvCast.Size = New System.Drawing.Size(344, 256)
		Me.lvCast.TabIndex = 71
		Me.lvCast.View = System.Windows.Forms.View.Details
		'
		'Role
		'
		Me.Role.Text = "Character"
		Me.Role.Width = 160
		'
		'Actor
		'
		Me.Actor.Text = "Actor"
		Me.Actor.Width = 160
		'
		'imgCover
		'
		Me.imgCover.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.imgCover.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.imgCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.imgCover.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgCover.Location = New System.Drawing.Point(8, 216)
		Me.imgCover.Name = "imgCover"
		Me.imgCover.Size = New System.Drawing.Size(170, 256)
		Me.imgCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.imgCover.TabIndex = 70
		Me.imgCover.TabStop = False
		'
		'frmMovies
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(536, 478)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lvCast, Me.imgCover, Me.AxInet, Me.txtCountry, Me.lblCountry, Me.lblLanguage, Me.txtColor, Me.txtLanguage, Me.lblColor, Me.txtWriter, Me.lblWriter, Me.lblPlot, Me.lblRating, Me.lblDirected, Me.txtRating, Me.txtGenre, Me.txtDirectedBy, Me.txtPlot, Me.txtTitle, Me.lblGenre, Me.lblRuntime, Me.txtRuntime, Me.txtYear, Me.lblYear})
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmMovies"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Movies"
		CType(Me.AxInet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

	Friend WithEvents AxInet As AxInetCtlsObjects.AxInet
	Public WithEvents txtWriter As System.Windows.Forms.TextBox
	Public WithEvents txtDirectedBy As System.Windows.Forms.TextBox
	Public WithEvents lblDirected As System.Windows.Forms.Label
	Public WithEvents txtCountry As System.Windows.Forms.TextBox
	Public WithEvents lblCountry As System.Windows.Forms.Label
	Public WithEvents imgCover As System.Windows.Forms.PictureBox
	Public WithEvents lblLanguage As System.Windows.Forms.Label
	Public WithEvents txtColor As System.Windows.Forms.TextBox
	Public WithEvents txtLanguage As System.Windows.Forms.TextBox
	Public WithEvents lblWriter As System.Windows.Forms.Label
	Friend WithEvents Actor As System.Windows.Forms.ColumnHeader
	Public WithEvents lblColor As System.Windows.Forms.Label
	Public WithEvents lblPlot As System.Windows.Forms.Label
	Public WithEvents lblRating As System.Windows.Forms.Label
	Friend WithEvents Role As System.Windows.Forms.ColumnHeader
	Public WithEvents txtRating As System.Windows.Forms.TextBox
	Public WithEvents txtPlot As System.Windows.Forms.TextBox
	Public WithEvents lblYear As System.Windows.Forms.Label
	Public WithEvents txtTitle As System.Windows.Forms.TextBox
	Public WithEvents lblGenre As System.Windows.Forms.Label
	Public WithEvents txtGenre As System.Windows.Forms.TextBox
	Friend WithEvents lvCast As System.Windows.Forms.ListView
	Public WithEvents lblRuntime As System.Windows.Forms.Label
	Public WithEvents txtYear As System.Windows.Forms.TextBox
	Public WithEvents txtRuntime As System.Windows.Forms.TextBox
End Class
