Partial Class frmReports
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
    Friend WithEvents rbSecCurrentRecord As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdPrintDialog As System.Windows.Forms.Button
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents pnlReportType As System.Windows.Forms.Panel
    Friend WithEvents pnlSelection As System.Windows.Forms.Panel
    Friend WithEvents pnlSorting As System.Windows.Forms.Panel
    Friend WithEvents rbSortRating As System.Windows.Forms.RadioButton
    Public WithEvents lblReportType As System.Windows.Forms.Label
    Public WithEvents lblSelection As System.Windows.Forms.Label
    Public WithEvents lblSorting As System.Windows.Forms.Label
    Friend WithEvents rbSortDirector As System.Windows.Forms.RadioButton
    Friend WithEvents tmFadeIn As System.Windows.Forms.Timer
    Friend WithEvents rbRTDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rbRTListing As System.Windows.Forms.RadioButton
    Friend WithEvents rbSecCurrentMovieList As System.Windows.Forms.RadioButton
    Friend WithEvents rbSecAllMovies As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortTitle As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortYear As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReports))
        Me.cmdPrintDialog = New System.Windows.Forms.Button()
        Me.cmdPrintPreview = New System.Windows.Forms.Button()
        Me.pnlReportType = New System.Windows.Forms.Panel()
        Me.rbRTListing = New System.Windows.Forms.RadioButton()
        Me.rbRTDetails = New System.Windows.Forms.RadioButton()
        Me.pnlSelection = New System.Windows.Forms.Panel()
        Me.rbSecAllMovies = New System.Windows.Forms.RadioButton()
        Me.rbSecCurrentMovieList = New System.Windows.Forms.RadioButton()
        Me.rbSecCurrentRecord = New System.Windows.Forms.RadioButton()
        Me.pnlSorting = New System.Windows.Forms.Panel()
        Me.rbSortRating = New System.Windows.Forms.RadioButton()
        Me.rbSortDirector = New System.Windows.Forms.RadioButton()
        Me.rbSortYear = New System.Windows.Forms.RadioButton()
        Me.rbSortTitle = New System.Windows.Forms.RadioButton()
        Me.lblReportType = New System.Windows.Forms.Label()
        Me.lblSelection = New System.Windows.Forms.Label()
        Me.lblSorting = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.tmFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.pnlReportType.SuspendLayout()
        Me.pnlSelection.SuspendLayout()
        Me.pnlSorting.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPrintDialog
        '
        Me.cmdPrintDialog.AccessibleDescription = ""
        Me.cmdPrintDialog.AccessibleName = ""
        Me.cmdPrintDialog.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrintDialog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPrintDialog.Location = New System.Drawing.Point(424, 8)
        Me.cmdPrintDialog.Name = "cmdPrintDialog"
        Me.cmdPrintDialog.Size = New System.Drawing.Size(88, 23)
        Me.cmdPrintDialog.TabIndex = 5
        Me.cmdPrintDialog.Text = "Print"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.AccessibleDescription = ""
        Me.cmdPrintPreview.AccessibleName = ""
        Me.cmdPrintPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrintPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPrintPreview.Location = New System.Drawing.Point(424, 40)
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        Me.cmdPrintPreview.Size = New System.Drawing.Size(88, 23)
        Me.cmdPrintPreview.TabIndex = 4
        Me.cmdPrintPreview.Text = "Preview"
        '
        'pnlReportType
        '
        Me.pnlReportType.BackColor = System.Drawing.SystemColors.HighlightText
        Me.pnlReportType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlReportType.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbRTListing, Me.rbRTDetails})
        Me.pnlReportType.Location = New System.Drawing.Point(8, 32)
        Me.pnlReportType.Name = "pnlReportType"
        Me.pnlReportType.Size = New System.Drawing.Size(88, 128)
        Me.pnlReportType.TabIndex = 7
        '
        'rbRTListing
        '
        Me.rbRTListing.Location = New System.Drawing.Point(6, 40)
        Me.rbRTListing.Name = "rbRTListing"
        Me.rbRTListing.Size = New System.Drawing.Size(82, 18)
        Me.rbRTListing.TabIndex = 1
        Me.rbRTListing.Text = "Listing"
        '
        'rbRTDetails
        '
        Me.rbRTDetails.Checked = True
        Me.rbRTDetails.Location = New System.Drawing.Point(7, 16)
        Me.rbRTDetails.Name = "rbRTDetails"
        Me.rbRTDetails.Size = New System.Drawing.Size(81, 18)
        Me.rbRTDetails.TabIndex = 0
        Me.rbRTDetails.TabStop = True
        Me.rbRTDetails.Text = "Details"
        '
        'pnlSelection
        '
        Me.pnlSelection.BackColor = System.Drawing.SystemColors.HighlightText
        Me.pnlSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSelection.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbSecAllMovies, Me.rbSecCurrentMovieList, Me.rbSecCurrentRecord})
        Me.pnlSelection.Location = New System.Drawing.Point(104, 32)
        Me.pnlSelection.Name = "pnlSelection"
        Me.pnlSelection.Size = New System.Drawing.Size(200, 128)
        Me.pnlSelection.TabIndex = 9
        '
        'rbSecAllMovies
        '
        Me.rbSecAllMovies.Location = New System.Drawing.Point(5, 64)
        Me.rbSecAllMovies.Name = "rbSecAllMovies"
        Me.rbSecAllMovies.Size = New System.Drawing.Size(186, 18)
        Me.rbSecAllMovies.TabIndex = 3
        Me.rbSecAllMovies.Text = "All Movies"
        '
        'rbSecCurrentMovieList
        '
        Me.rbSecCurrentMovieList.Location = New System.Drawing.Point(5, 40)
        Me.rbSecCurrentMovieList.Name = "rbSecCurrentMovieList"
        Me.rbSecCurrentMovieList.Size = New System.Drawing.Size(186, 18)
        Me.rbSecCurrentMovieList.TabIndex = 2
        Me.rbSecCurrentMovieList.Text = "Current Movie List"
        '
        'rbSecCurrentRecord
        '
        Me.rbSecCurrentRecord.Checked = True
        Me.rbSecCurrentRecord.Location = New System.Drawing.Point(6, 16)
        Me.rbSecCurrentRecord.Name = "rbSecCurrentRecord"
        Me.rbSecCurrentRecord.Size = New System.Drawing.Size(186, 18)
        Me.rbSecCurrentRecord.TabIndex = 1
        Me.rbSecCurrentRecord.TabStop = True
        Me.rbSecCurrentRecord.Text = "Currently Selected Movie"
        '
        'pnlSorting
        '
        Me.pnlSorting.BackColor = System.Drawing.SystemColors.HighlightText
        Me.pnlSorting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSorting.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbSortRating, Me.rbSortDirector, Me.rbSortYear, Me.rbSortTitle})
        Me.pnlSorting.Location = New System.Drawing.Point(312, 32)
        Me.pnlSorting.Name = "pnlSorting"
        Me.pnlSorting.Size = New System.Drawing.Size(96, 128)
        Me.pnlSorting.TabIndex = 10
        '
        'rbSortRating
        '
        Me.rbSortRating.Location = New System.Drawing.Point(6, 88)
        Me.rbSortRating.Name = "rbSortRating"
        Me.rbSortRating.Size = New System.Drawing.Size(90, 18)
        Me.rbSortRating.TabIndex = 5
        Me.rbSortRating.Text = "Rating"
        '
        'rbSortDirector
        '
        Me.rbSortDirector.Location = New System.Drawing.Point(6, 64)
        Me.rbSortDirector.Name = "rbSortDirector"
        Me.rbSortDirector.Size = New System.Drawing.Size(90, 18)
        Me.rbSortDirector.TabIndex = 4
        Me.rbSortDirector.Text = "Director"
        '
        'rbSortYear
        '
        Me.rbSortYear.Location = New System.Drawing.Point(6, 40)
        Me.rbSortYear.Name = "rbSortYear"
        Me.rbSortYear.Size = New System.Drawing.Size(90, 18)
        Me.rbSortYear.TabIndex = 3
        Me.rbSortYear.Text = "Year"
        '
        'rbSortTitle
        '
        Me.rbSortTitle.Checked = True
        Me.rbSortTitle.Location = New System.Drawing.Point(8, 16)
        Me.rbSortTitle.Name = "rbSortTitle"
        Me.rbSortTitle.Size = New System.Drawing.Size(90, 18)
        Me.rbSortTitle.TabIndex = 2
        Me.rbSortTitle.TabStop = True
        Me.rbSortTitle.Text = "Title"
        '
        'lblReportType
        '
        Me.lblReportType.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReportType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReportType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReportType.Location = New System.Drawing.Point(8, 8)
        Me.lblReportType.Name = "lblReportType"
        Me.lblReportType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReportType.Size = New System.Drawing.Size(88, 22)
        Me.lblReportType.TabIndex = 92
        Me.lblReportType.Text = "Report Type:"
        Me.lblReportType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelection
        '
        Me.lblSelection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelection.Location = New System.Drawing.Point(104, 8)
        Me.lblSelection.Name = "lblSelection"
        Me.lblSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelection.Size = New System.Drawing.Size(200, 22)
        Me.lblSelection.TabIndex = 93
        Me.lblSelection.Text = "Selection:"
        Me.lblSelection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSorting
        '
        Me.lblSorting.BackColor = System.Drawing.SystemColors.Control
        Me.lblSorting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSorting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSorting.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSorting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSorting.Location = New System.Drawing.Point(312, 8)
        Me.lblSorting.Name = "lblSorting"
        Me.lblSorting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSorting.Size = New System.Drawing.Size(96, 22)
        Me.lblSorting.TabIndex = 94
        Me.lblSorting.Text = "Sorting:"
        Me.lblSorting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.AccessibleDescription = ""
        Me.cmdClose.AccessibleName = ""
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdClose.Location = New System.Drawing.Point(424, 136)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(88, 23)
        Me.cmdClose.TabIndex = 95
        Me.cmdClose.Text = "Cancel"
        '
        'tmFadeIn
        '
        Me.tmFadeIn.Interval = 1
        '
        'frmReports
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(520, 166)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdClose, Me.lblSorting, Me.lblSelection, Me.lblReportType, Me.pnlSorting, Me.pnlSelection, Me.pnlReportType, Me.cmdPrintDialog, Me.cmdPrintPreview})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReports"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        Me.pnlReportType.ResumeLayout(False)
        Me.pnlSelection.ResumeLayout(False)
        Me.pnlSorting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
