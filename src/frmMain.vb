' Main MDI window of a movie catalogue. It docks a movie-list pane and a group-tree pane on the
' left. It fills the list from database queries built from a field, a filter text and a comparison
' type, and sends selections to the shared movie detail form in [Global].fMovies. LoadMovieList is
' the hub: the letter buttons, the All button, the search box and deletes all call it, and it
' stores its arguments so a later reload can repeat the same query. The group tree is filled
' lazily: one top node per distinct value, with that node's movies queried only when it is
' expanded.
Imports System.IO

Public Class frmMain

    Public Sub New()
        ' Instance field initializers run after MyBase.New and before the rest of this body, so
        ' _style already holds the IDE style when the docking manager is created below.
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

        ' This stops any background being drawn
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        ' Double buffering plus painting only in WM_PAINT keeps the form from erasing its
        ' background separately, which reduces flicker while docked panes resize.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        ' The docking manager must exist before the Load event, because frmMain_Load registers
        ' both panes with it.
        _manager = New Crownwood.Magic.Docking.DockingManager(Me, _style)
        ' Making the toolbar panel the outer control keeps it outside the docked windows, so the
        ' left panes dock beside the toolbar rather than over it.
        _manager.OuterControl = pnlToolBar
    End Sub

    ' Docking manager
    Protected _manager As Crownwood.Magic.Docking.DockingManager

    ' Decide on the settings
    Protected _captionBars As Boolean = True
    ''' <summary>
    ''' No close buttons are shown on the panes. The menu handlers further down can only re-show a
    ''' pane, so the two panes stay permanently registered.
    ''' </summary>
    Protected _closeButtons As Boolean = False
    Protected _style As Crownwood.Magic.Common.VisualStyle = Crownwood.Magic.Common.VisualStyle.IDE

#Region " Form Load "

    ''' <summary>
    ''' Builds the docked layout first, then shows the detail form and fills the list. The splash
    ''' form is closed last, so it stays up until the first movie query has finished.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Create windows
        Dim contentLeftMain As Crownwood.Magic.Docking.Content
        ' Contents.Add wraps the panel in a docking Content titled "Movie List". Later handlers
        ' compare against this exact title to tell the two panes apart.
        contentLeftMain = _manager.Contents.Add(Me.pnlLeftMain, "Movie List")
        With contentLeftMain
            .CaptionBar = _captionBars
            .CloseButton = _closeButtons
            .ImageList = ilTabs
            .ImageIndex = 0
            ' Only the width is fixed at 225 pixels. The height is read back from the Content's
            ' current DisplaySize, so the docking manager's own default height is kept.
            .DisplaySize = New Size(225, contentLeftMain.DisplaySize.Height)
            .AutoHideSize = New Size(225, contentLeftMain.DisplaySize.Height)
            .Control.BackColor = System.Drawing.SystemColors.Control
            .Control.ForeColor = System.Drawing.SystemColors.ControlText
            .Control.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)

        End With

        Dim contentLeftGroup As Crownwood.Magic.Docking.Content
        ' The group pane starts with a placeholder title. cbGroups_SelectedIndexChanged replaces
        ' it with the chosen group name.
        contentLeftGroup = _manager.Contents.Add(pnlLeftGroup, "(No Group Selected)")
        With contentLeftGroup
            .CaptionBar = _captionBars
            .CloseButton = _closeButtons
            .ImageList = ilTabs
            .ImageIndex = 1
            .DisplaySize = New Size(225, contentLeftGroup.DisplaySize.Height)
            .AutoHideSize = New Size(225, contentLeftGroup.DisplaySize.Height)
            .Control.BackColor = System.Drawing.SystemColors.Control
            .Control.ForeColor = System.Drawing.SystemColors.ControlText
            .Control.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        End With

        Dim windowLeftName As Crownwood.Magic.Docking.WindowContent
        ' Docking the movie list on the left creates a zone. Its ParentZone is then used to put
        ' the group pane in the same zone at position 1, so both panes share the left edge.
        windowLeftName = _manager.AddContentWithState(contentLeftMain, Crownwood.Magic.Docking.State.DockLeft)
        _manager.AddContentToZone(contentLeftGroup, windowLeftName.ParentZone, 1)

        'Determine fonts
        _manager.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        _manager.TabControlFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)

        ' The detail form is shown as a maximized MDI child before LoadMovieList runs, because
        ' LoadMovieList calls fMovies.ClearScreen on it.
        With [Global].fMovies
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

        ' Called with no arguments it uses the defaults, so the whole Movies table is listed and
        ' the stored filter state is empty.
        LoadMovieList()

        If bRegisteredUser = True Then
            mnuRegister.Enabled = False
            [Global].fMovies.Text = "Movies"
        Else
            mnuRegister.Enabled = True
            ' An unregistered copy shows the current row count against the fixed 50-entry limit in
            ' the detail form's title. mnuDelete rebuilds this title after each delete.
            [Global].fMovies.Text = "Trial Version (" & CStr(DB.ExScalarQuery("SELECT Count(*) FROM Movies")) & " of 50 entries)"
        End If

        ' Index 0 picks the first field and the first qualifier entry. Index -1 on cbGroups leaves
        ' no group selected, so its handler only shows the lblGroups hint and loads no tree.
        cbField.SelectedIndex = 0
        cbQualifier.SelectedIndex = 0
        cbGroups.SelectedIndex = -1
        lblGroups.Visible = True

        [Global].fSplash.Close()
        [Global].fSplash.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Both this button and mnuIMDbAdd_Click hand the IMDb add to the detail form.
    ''' </summary>
    Private Sub cmdIMDbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIMDbAdd.Click

        [Global].fMovies.IMDbAddMovie()
    End Sub

    ''' <summary>
    ''' StartsWith is the first member and so has value 0. A FilterType variable that is never
    ''' assigned, as in DoSearch when no qualifier text matches, therefore means StartsWith.
    ''' </summary>
    Public Enum FilterType
        StartsWith
        Contains
        Equals
        LessThan
        GreaterThan
    End Enum

#Region "LoadMovieList"
    ''' <summary>
    ''' These four fields hold the arguments of the most recent LoadMovieList call. mnuDelete reads
    ''' them back through the properties below to reload the list with the same query.
    ''' </summary>
    Private _ClearDisplay As Boolean
    Private _sField As String
    Private _sFilter As String
    Private _Qualifier As FilterType

    Public Property ClearDisplay() As Boolean
        Get
            Return _ClearDisplay
        End Get
        Set(ByVal Value As Boolean)
            _ClearDisplay = Value
        End Set
    End Property

    Public Property sField() As String
        Get
            Return _sField
        End Get
        Set(ByVal Value As String)
            _sField = Value
        End Set
    End Property

    Public Property sFilter() As String
        Get
            Return _sFilter
        End Get
        Set(ByVal Value As String)
            _sFilter = Value
        End Set
    End Property

    Public Property Qualifier() As FilterType
        Get
            Return _Qualifier
        End Get
        Set(ByVal Value As FilterType)
            _Qualifier = Value
        End Set
    End Property


    ''' <summary>
    ''' Inside this method the parameters hide the same-named properties, so sField, sFilter and
    ''' Qualifier here always mean the arguments. An empty field and an empty filter list every
    ''' movie. Otherwise an empty field means Title, and the field picks the table to join:
    ''' MovieCast for Actor, Genre for Genre, Writers for Writer, and Movies alone for anything
    ''' else. The query text without its SELECT is kept in _MovieListCondition.
    ''' </summary>
    Public Sub LoadMovieList(Optional ByVal ClearDisplay As Boolean = True, _
                       Optional ByVal sField As String = "", _
                       Optional ByVal sFilter As String = "", _
                       Optional ByVal Qualifier As FilterType = FilterType.StartsWith)

        ' The arguments are stored before sField is rewritten below (empty to "Title", "Director"
        ' to "Directedby"). The stored values are therefore the caller's originals, and a replay
        ' goes through the same rewriting.
        _ClearDisplay = ClearDisplay
        _sField = sField
        _sFilter = sFilter
        _Qualifier = Qualifier

        Dim dsMovie As IDataReader

        Dim iMovieCount As Integer = 0
        Dim sSQLWhere As String
        Dim sSQLCompare As String
        Dim lvItem As ListViewItem
        ' LIKE patterns are written with literal apostrophes, so only apostrophes are doubled
        ' here. For example, O'Neil becomes O''Neil.
        Dim sLikeFilter As String = Replace(sFilter, "'", "''")
        ' The =, < and > comparisons are wrapped in sQuote, so sQuote itself is doubled in the
        ' filter to keep it inside the literal.
        Dim sQuotedFilter As String = Replace(sFilter, sQuote, sQuote & sQuote)

        If sField = "" And sFilter = "" Then
            ' An empty condition means no filter is active.
            _MovieListCondition = String.Empty
            dsMovie = DB.DReader("SELECT MovieID, Title, [Year] FROM Movies ORDER BY Title")
        Else

            sSQLWhere = String.Empty
            sSQLCompare = String.Empty

            If sField = "" Then
                sField = "Title"
            End If

            Select Case sField
                Case "Actor"
                    If sFilter = "" Then
                        sSQLWhere = String.Empty
                    Else
                        Select Case Qualifier
                            Case FilterType.Contains
                                sSQLCompare = " Like '%" & sLikeFilter & "%'"
                            Case FilterType.Equals
                                sSQLCompare = " = " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.GreaterThan
                                sSQLCompare = " > " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.LessThan
                                sSQLCompare = " < " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.StartsWith
                                sSQLCompare = " Like '" & sLikeFilter & "%'"
                        End Select
                        ' The field name is used as the MovieCast column. Tracing field "Actor",
                        ' filter "O'Neil" and Contains gives WHERE Movies.MovieID =
                        ' MovieCast.MovieID And MovieCast.Actor Like '%O''Neil%'.
                        sSQLWhere = " WHERE Movies.MovieID = MovieCast.MovieID And MovieCast." & sField & sSQLCompare

                    End If

                    ' The condition starts with ", MovieCast", so placed right after "FROM Movies"
                    ' it adds the join table ahead of the WHERE clause, matching the query built
                    ' on the next line.
                    _MovieListCondition = ", MovieCast" & sSQLWhere
                    ' Distinct is needed because the join gives one row per matching cast entry. A
                    ' movie with two matching actors would otherwise be listed twice.
                    dsMovie = DB.DReader("SELECT Distinct Movies.MovieID, Title, [Year] FROM Movies, MovieCast" & sSQLWhere & " ORDER BY Title")
                Case "Genre"
                    If sFilter = "" Then
                        sSQLWhere = String.Empty
                    Else
                        Select Case Qualifier
                            Case FilterType.Contains
                                sSQLCompare = " Like '%" & sLikeFilter & "%'"
                            Case FilterType.Equals
                                sSQLCompare = " = " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.GreaterThan
                                sSQLCompare = " > " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.LessThan
                                sSQLCompare = " < " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.StartsWith
                                sSQLCompare = " Like '" & sLikeFilter & "%'"
                        End Select
                        ' The field "Genre" is also the column name, giving Genre.Genre in the
                        ' comparison.
                        sSQLWhere = " WHERE Movies.MovieID = Genre.MovieID And Genre." & sField & sSQLCompare
                    End If

                    _MovieListCondition = ", Genre" & sSQLWhere
                    dsMovie = DB.DReader("SELECT Distinct Movies.MovieID, Title, [Year] FROM Movies, Genre " & sSQLWhere & " ORDER BY Title")
                Case "Writer"
                    If sFilter = "" Then
                        sSQLWhere = String.Empty
                    Else
                        Select Case Qualifier
                            Case FilterType.Contains
                                sSQLCompare = " Like '%" & sLikeFilter & "%'"
                            Case FilterType.Equals
                                sSQLCompare = " = " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.GreaterThan
                                sSQLCompare = " > " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.LessThan
                                sSQLCompare = " < " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.StartsWith
                                sSQLCompare = " Like '" & sLikeFilter & "%'"
                        End Select
                        ' Here the field "Writer" becomes the column Writers.Writer.
                        sSQLWhere = " WHERE Movies.MovieID = Writers.MovieID And Writers." & sField & sSQLCompare
                    End If
                    _MovieListCondition = ", Writers" & sSQLWhere
                    dsMovie = DB.DReader("SELECT Distinct Movies.MovieID, Title, [Year] FROM Movies, Writers " & sSQLWhere & " ORDER BY Title")
                Case Else
                    If sFilter = "" Then
                        sSQLWhere = String.Empty
                    Else
                        ' The user-facing name "Director" maps to the Movies column Directedby.
                        ' Other fields such as Title are used as Movies column names unchanged.
                        If sField = "Director" Then sField = "Directedby"
                        Select Case Qualifier
                            Case FilterType.Contains
                                sSQLCompare = " Like '%" & sLikeFilter & "%'"
                            Case FilterType.Equals
                                sSQLCompare = " = " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.GreaterThan
                                sSQLCompare = " > " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.LessThan
                                sSQLCompare = " < " & sQuote & sQuotedFilter & sQuote
                            Case FilterType.StartsWith
                                sSQLCompare = " Like '" & sLikeFilter & "%'"
                        End Select
                        ' The letter buttons land here: field "Title", filter "B" and StartsWith
                        ' give WHERE Title Like 'B%'.
                        sSQLWhere = " WHERE " & sField & sSQLCompare
                    End If
                    ' Only Movies is queried in this case, so the condition is just the WHERE
                    ' clause, or empty when the filter is empty.
                    _MovieListCondition = sSQLWhere
                    dsMovie = DB.DReader("SELECT MovieID, Title, [Year] FROM Movies " & sSQLWhere & " ORDER BY Title")
            End Select
        End If

        ' The Status setter already calls DoEvents, so the message is painted before the query
        ' results are read.
        Status = "Loading Movie List..."
        Application.DoEvents()


        ' The detail form is cleared only when asked. mnuDelete replays the stored flag and then
        ' clears the form itself.
        If ClearDisplay Then [Global].fMovies.ClearScreen(True)

        lvMain.Items.Clear()
        While dsMovie.Read
            lvItem = New ListViewItem
            ' A null MovieID is shown as "0". mnuDelete and EditMovie treat 0 as "no movie".
            If dsMovie.IsDBNull(0) Then
                lvItem.Text = "0"
            Else
                lvItem.Text = dsMovie.GetInt32(0).ToString
            End If
            If dsMovie.IsDBNull(1) Then
                lvItem.SubItems.Add(String.Empty)
            Else
                ' The list row has three columns: MovieID as the item text, then Title and Year as
                ' subitems, in the order of the SELECT.
                lvItem.SubItems.Add(dsMovie.GetString(1))
            End If
            If dsMovie.IsDBNull(2) Then
                lvItem.SubItems.Add(String.Empty)
            Else
                lvItem.SubItems.Add(dsMovie.GetString(2))
            End If

            lvMain.Items.Add(lvItem)
            lvItem = Nothing
            iMovieCount = iMovieCount + 1
        End While

        ' The reader is closed before StatusTotal runs its own query.
        dsMovie.Close()
        dsMovie = Nothing

        ' The Total label counts the whole Movies table whatever the filter. Displayed holds the
        ' filtered count, so a filter on "B" might show Movie List: 12 beside Total: 340.
        Call StatusTotal()


        Displayed.Text = "  Movie List: " & CStr(iMovieCount)
        _MovieList = iMovieCount
        Status = String.Empty
    End Sub

    Private _MovieListCondition As String
    ''' <summary>
    ''' Returns the FROM-tail and WHERE text of the last list query; it is empty when every movie
    ''' was listed.
    ''' </summary>
    Public ReadOnly Property MovieListCondition() As String
        Get
            Return _MovieListCondition
        End Get
    End Property

    Private Sub StatusTotal()
        _TotalMovies = CType(DB.ExScalarQuery("SELECT Count(*) FROM Movies"), Integer)
        Total.Text = "  Total: " & CStr(_TotalMovies)
    End Sub


    Private _TotalMovies As Integer
    Public ReadOnly Property TotalMovies() As Integer
        Get
            Return _TotalMovies
        End Get

    End Property

    Private _MovieList As Integer
    Public ReadOnly Property MovieList() As Integer
        Get
            Return _MovieList
        End Get
    End Property

    ''' <summary>
    ''' Assigning a message updates the status bar and pumps pending window messages, so the text
    ''' shows even while the UI thread is busy.
    ''' </summary>
    Public WriteOnly Property Status() As String
        Set(ByVal Value As String)
            StatusText.Text = Value
            System.Windows.Forms.Application.DoEvents()
        End Set
    End Property

#End Region

#Region " Letter Buttons "

    ''' <summary>
    ''' One handler serves all 26 letter buttons. The button's caption is used as a Title
    ''' starts-with filter, and the detail form is cleared.
    ''' </summary>
    Private Sub cmdAlphabet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdA.Click, cmdB.Click, cmdC.Click, cmdD.Click, cmdE.Click, cmdF.Click, cmdG.Click, cmdH.Click, cmdI.Click, cmdJ.Click, cmdK.Click, cmdL.Click, cmdM.Click, cmdN.Click, cmdO.Click, cmdP.Click, cmdQ.Click, cmdR.Click, cmdS.Click, cmdT.Click, cmdU.Click, cmdV.Click, cmdW.Click, cmdX.Click, cmdY.Click, cmdZ.Click

        Dim cmdAlpha As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)

        ' The qualifier is left to its StartsWith default.
        LoadMovieList(True, "Title", cmdAlpha.Text)
    End Sub
#End Region

    Private Sub cmdAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAll.Click

        LoadMovieList()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        DoSearch()
    End Sub

    ''' <summary>
    ''' An empty search box stops with a prompt and never reaches LoadMovieList. Otherwise the
    ''' qualifier combo text is matched against its display strings and the chosen field and text
    ''' are passed on.
    ''' </summary>
    Private Sub DoSearch()

        Dim Qual As FilterType

        If txtFilter.Text = String.Empty Then
            MessageBox.Show("Please enter the search criteria.", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtFilter.Focus()
        Else
            ' Text that matches none of these cases leaves Qual unassigned, which is StartsWith.
            Select Case cbQualifier.Text
                Case "Contains"
                    Qual = FilterType.Contains
                Case "Equals"
                    Qual = FilterType.Equals
                Case "Greater Than"
                    Qual = FilterType.GreaterThan
                Case "Less Than"
                    Qual = FilterType.LessThan
                Case "Starts With"
                    Qual = FilterType.StartsWith
            End Select

            LoadMovieList(True, cbField.Text, txtFilter.Text, Qual)
        End If

    End Sub

    Private Sub txtFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress

        If e.KeyChar = ControlChars.Cr Then
            ' Marking Enter as handled stops the key from reaching the text box, and the search
            ' runs as if the button had been clicked.
            e.Handled = True
            DoSearch()
        End If
    End Sub

    ''' <summary>
    ''' When a group type is chosen, the group pane's title takes the group name and the tree is
    ''' rebuilt. Selecting nothing only shows the hint label.
    ''' </summary>
    Private Sub cbGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbGroups.SelectedIndexChanged

        'Don't update if it's Nothing is Selected
        If cbGroups.SelectedIndex = -1 Then
            lblGroups.Visible = True
        Else

            ' The panes are found by title, not by fixed index. If item 1 is titled "Movie List",
            ' the group pane is item 0, and otherwise it is item 1.
            lblGroups.Visible = False

            'UPdate group title if the active control
            If _manager.Contents.Item(1).Title = "Movie List" Then
                _manager.Contents.Item(0).FullTitle = cbGroups.Text
                _manager.Contents.Item(0).Title = cbGroups.Text
            Else
                _manager.Contents.Item(1).FullTitle = cbGroups.Text
                _manager.Contents.Item(1).Title = cbGroups.Text
            End If

            LoadGroupTree(cbGroups.Text)
        End If
    End Sub

#Region "Group Functions"

    ''' <summary>
    ''' Rebuilds the tree with one top node per distinct value of the chosen group type. Each node's
    ''' movies are loaded only in tvMain_BeforeExpand. BeginUpdate is matched by EndUpdate on both
    ''' the success and the error path, so the tree never stays frozen.
    ''' </summary>
    Private Sub LoadGroupTree(ByVal sGroup As String)
        Dim dsGroup As IDataReader
        Dim objNode As clsTreeNode

        tvMain.BeginUpdate()
        tvMain.Nodes.Clear()
        Try
            Dim N As Integer = 0

            ' Only these four group names have a query. Any other name leaves dsGroup unset, so
            ' the Read below throws and the Catch block shows the message.
            Select Case sGroup
                Case "Genres"
                    dsGroup = DB.DReader("SELECT Distinct Genre FROM Genre Order By Genre")
                Case "Actors"
                    dsGroup = DB.DReader("SELECT Distinct Actor FROM MovieCast Order By Actor")
                Case "Directors"
                    dsGroup = DB.DReader("SELECT Distinct Directedby FROM Movies Order By Directedby")
                Case "Writers"
                    dsGroup = DB.DReader("SELECT Distinct Writer FROM Writers Order By Writer")
            End Select

            Dim GroupCount As Integer = 0

            While dsGroup.Read
                N = N + 1

                ' An empty or null group value is shown as "(Unknown)". BeforeExpand maps that text back
                ' to an empty string. N becomes the node ID.
                objNode = New clsTreeNode(CStr(IIf(dsGroup.GetValue(0).ToString() = String.Empty, "(Unknown)", dsGroup.GetValue(0).ToString())), N, sGroup)
                ' Image 0 marks a group node and image 1 a selected node. Child movie nodes use
                ' image 2.
                objNode.ImageIndex = 0
                objNode.SelectedImageIndex = 1
                tvMain.Nodes.Add(objNode)



                ' This blank child gives the node an expand sign without loading its movies.
                ' BeforeExpand removes it before adding the real children.
                objNode.Nodes.Add("")

                GroupCount = GroupCount + 1
            End While

            dsGroup.Close()
            dsGroup = Nothing

            ' The label shows the number of distinct group values. BeforeExpand later rewrites it
            ' with the movie count for one group.
            GroupList.Text = "  Group List: " & CStr(GroupCount)

            With tvMain
                .EndUpdate()
                .Focus()
            End With

        Catch ex As Exception
            If dsGroup IsNot Nothing Then dsGroup.Close()
            tvMain.EndUpdate()
            MessageBox.Show(ex.Message, "Load Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Queries the movies of one group value each time its node expands. The children are cleared
    ''' first, so the blank placeholder goes and repeated expansions do not duplicate movies. Desc
    ''' holds the group type given in LoadGroupTree and picks the table to join.
    ''' </summary>
    Private Sub tvMain_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvMain.BeforeExpand

        Dim dsGroup As IDataReader
        Dim objNode As clsTreeNode
        Dim objChildNode As TreeNode
        Dim sMovieGroup As String
        Dim ListCount As Integer

        objNode = CType(e.Node, clsTreeNode)

        Try
            objNode.Nodes.Clear()
            sMovieGroup = objNode.Text

            ' "(Unknown)" is only a display label from LoadGroupTree. It is turned back into an
            ' empty string so the query matches rows whose value is empty.
            If sMovieGroup = "(Unknown)" Then sMovieGroup = String.Empty

            ' The group value is placed inside sQuote delimiters, so any sQuote in it is doubled.
            Dim sSQLGroup As String = Replace(sMovieGroup, sQuote, sQuote & sQuote)

            Select Case objNode.Desc
                Case "Genres"
                    dsGroup = DB.DReader("SELECT Distinct Movies.MovieID, Movies.Title FROM Movies, Genre WHERE Movies.MovieID = Genre.MovieID And Genre.Genre = " & sQuote & sSQLGroup & sQuote & " ORDER BY Title")
                Case "Actors"
                    dsGroup = DB.DReader("SELECT Distinct Movies.MovieID, Movies.Title FROM Movies, MovieCast WHERE Movies.MovieID = MovieCast.MovieID And MovieCast.Actor = " & sQuote & sSQLGroup & sQuote & " ORDER BY Title")
                Case "Directors"
                    dsGroup = DB.DReader("SELECT Distinct Movies.MovieID, Movies.Title FROM Movies WHERE Movies.Directedby = " & sQuote & sSQLGroup & sQuote & " ORDER BY Title")
                Case "Writers"
                    dsGroup = DB.DReader("SELECT Distinct Movies.MovieID, Movies.Title FROM Movies, Writers WHERE Movies.MovieID = Writers.MovieID And Writers.Writer = " & sQuote & sSQLGroup & sQuote & " ORDER BY Title")
            End Select

            ListCount = 0
            While dsGroup.Read
                ' Each movie node keeps the MovieID as its ID and "Movies" as its Desc.
                ' tvMain_AfterSelect uses that Desc to tell movie nodes from group nodes.
                objChildNode = New clsTreeNode(dsGroup.GetString(1), CType(dsGroup.GetValue(0), Integer), "Movies")
                objChildNode.ImageIndex = 2
                objChildNode.SelectedImageIndex = 1
                objNode.Nodes.Add(objChildNode)
                ListCount = ListCount + 1
            End While
            dsGroup.Close()
            dsGroup = Nothing
            GroupList.Text = "  Group List (" & sMovieGroup & "): " & CStr(ListCount)

        Catch ex As Exception
            If dsGroup IsNot Nothing Then dsGroup.Close()
            MessageBox.Show(ex.Message, "Get Movies", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Only movie nodes change the detail form. Selecting a group node does nothing here.
    ''' </summary>
    Private Sub tvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvMain.AfterSelect

        Dim objTag As clsTreeNode
        objTag = CType(e.Node, clsTreeNode)

        If objTag.Desc = "Movies" Then
            ' The detail form may have been closed by the user, so it is recreated as a maximized
            ' MDI child before the MovieID is assigned.
            If IsLoaded("frmMovies") = False Then
                [Global].fMovies = New frmMovies
                [Global].fMovies.MdiParent = Me
                [Global].fMovies.Show()
                [Global].fMovies.WindowState = FormWindowState.Maximized
            End If
            [Global].fMovies.MovieID = objTag.ID
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Shows whichever Content is titled "Movie List", using the same title test as
    ''' cbGroups_SelectedIndexChanged to find which index holds it.
    ''' </summary>
    Private Sub mnuMovieList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMovieList.Click

        If _manager.Contents.Item(1).Title = "Movie List" Then
            _manager.ShowContent(_manager.Contents.Item(1))
        Else
            _manager.ShowContent(_manager.Contents.Item(0))
        End If

    End Sub

    ''' <summary>
    ''' Shows the other Content, the group pane, found by the same title test.
    ''' </summary>
    Private Sub mnuGroupsList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGroupsList.Click

        If _manager.Contents.Item(1).Title = "Movie List" Then
            _manager.ShowContent(_manager.Contents.Item(0))
        Else
            _manager.ShowContent(_manager.Contents.Item(1))
        End If

    End Sub

    ''' <summary>
    ''' Chooses the movie from the detail form or the list selection. After a confirmation it
    ''' deletes the cover file, then the rows in all four tables, and reloads the list with the
    ''' stored filter. A value of 0 from either source means nothing is chosen there.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        Dim sCoverImage As String
        Dim sCoverFile As String
        Dim iSelectedMovie As Integer
        Dim iDetailedMovieId As Integer

        If IsLoaded("frmMovies") Then
            iDetailedMovieId = [Global].fMovies.MovieID
        Else
            iDetailedMovieId = 0
        End If

        If lvMain.SelectedItems.Count = 0 Then
            iSelectedMovie = 0
        Else
            iSelectedMovie = CInt(lvMain.SelectedItems(0).Text)
        End If

        If iDetailedMovieId = 0 And iSelectedMovie = 0 Then
            MessageBox.Show("Please first select a movie to delete.", "Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf MessageBox.Show("Are you sure you wish to delete this movie?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' The detail form wins when the two differ. List selection 12 with detail movie 7 deletes
        ' 7, while detail 0 with selection 12 deletes 12.
        If iDetailedMovieId <> 0 And iSelectedMovie <> iDetailedMovieId Then
            iSelectedMovie = iDetailedMovieId
        End If

        ' The cover file name is read before the Movies row is deleted, because it is stored in
        ' that row.
        sCoverImage = CStr(DB.ExScalarQuery("SELECT Cover FROM Movies WHERE MovieID = " & iSelectedMovie))
        sCoverFile = GetAppPath() & "\Covers\" & sCoverImage
        If File.Exists(sCoverFile) Then File.Delete(sCoverFile)

        ' Rows are removed from Movies and then from each child table that is keyed by MovieID, so
        ' no cast, genre or writer rows are left for the deleted movie.
        DB.ExNonQuery("DELETE FROM Movies WHERE MovieID = " & iSelectedMovie)
        DB.ExNonQuery("DELETE FROM MovieCast WHERE MovieID = " & iSelectedMovie)
        DB.ExNonQuery("DELETE FROM Genre WHERE MovieID = " & iSelectedMovie)
        DB.ExNonQuery("DELETE FROM Writers WHERE MovieID = " & iSelectedMovie)

        ' These are the properties holding the last LoadMovieList arguments, so the list keeps the
        ' filter the user was viewing.
        LoadMovieList(ClearDisplay, sField, sFilter, Qualifier)
        [Global].fMovies.ClearScreen(True)

        ' An unregistered copy has its trial count recomputed, because a delete frees an entry.
        If [Global].bRegisteredUser = False Then
            Dim TotalMovies As Integer = CType(DB.ExScalarQuery("SELECT Count(*) FROM Movies"), Integer)
            [Global].fMovies.Text = "Trial Version (" & TotalMovies & " of 50 entries)"
        End If

    End Sub

#Region "Edit Movie"
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        EditMovie()
    End Sub

    ''' <summary>
    ''' A MovieID of 0 means the detail form shows no movie, so nothing opens. Otherwise the edit
    ''' dialog runs modally on that movie and is disposed once it closes.
    ''' </summary>
    Private Sub EditMovie()
        If [Global].fMovies.MovieID = 0 Then
            Exit Sub
        Else
            [Global].fManual = New frmManual
            With [Global].fManual
                .EditMode = frmManual.EditModes.Edit
                .LoadMovie([Global].fMovies.MovieID)
                .ShowDialog()
            End With
            [Global].fManual.Dispose()
        End If
    End Sub

    Private Sub mnuEditMovie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditMovie.Click
        EditMovie()
    End Sub
#End Region

#Region "IMDb Add Event"
    Private Sub mnuIMDbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIMDbAdd.Click

        [Global].fMovies.IMDbAddMovie()
    End Sub

#End Region

#Region "Exit Application"
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Close()

    End Sub

    ''' <summary>
    ''' The splash form is reused as the About box with its close button shown.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        [Global].fSplash = New frmSplash
        [Global].fSplash.ShowCloseButton = True
        [Global].fSplash.ShowDialog()
    End Sub
#End Region

    Private Sub lvMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMain.SelectedIndexChanged

        ' Acting only on exactly one selection skips the intermediate event in which the previous
        ' item is deselected and the count is 0.
        If lvMain.SelectedItems.Count = 1 Then
            Dim iMovieID As Integer = CInt(lvMain.SelectedItems(0).Text)
            If IsLoaded("frmMovies") = False Then
                [Global].fMovies = New frmMovies
                [Global].fMovies.MdiParent = Me
                [Global].fMovies.Show()
                [Global].fMovies.WindowState = FormWindowState.Maximized
            End If
            [Global].fMovies.MovieID = iMovieID

        End If

    End Sub

    ''' <summary>
    ''' Makes sure a detail form exists, resets its ImageName, and then runs the manual entry dialog
    ''' modally in Add mode. Both the toolbar button and the menu item come here.
    ''' </summary>
    Private Sub AddMovie()
        If IsLoaded("frmMovies") = False Then
            [Global].fMovies = New frmMovies
            [Global].fMovies.MdiParent = [Global].fMain
            [Global].fMovies.Show()
            [Global].fMovies.WindowState = FormWindowState.Maximized
        End If
        [Global].fMovies.ImageName = String.Empty

        [Global].fManual = New frmManual()
        With [Global].fManual
            .EditMode = frmManual.EditModes.Add
            .ShowDialog()
        End With
        [Global].fManual.Dispose()
    End Sub
    Private Sub cmdManualAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManualAdd.Click
        AddMovie()

    End Sub

    Private Sub mnuManualAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuManualAdd.Click
        AddMovie()
    End Sub


    Private Sub cmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdView.Click
        ViewWebPage()
    End Sub

    Private Sub cmdTrailer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTrailer.Click
        TrailerWebPage()
    End Sub

    ''' <summary>
    ''' Needs a loaded detail form with an IMDb number. The page address is the IMDbAddress from the
    ''' IMDb.xml settings followed by "Title?" and the number, so address X and number 123 give
    ''' XTitle?123.
    ''' </summary>
    Private Sub ViewWebPage()

        If IsLoaded("frmMovies") = False Then Exit Sub
        If [Global].fMovies.IMDbNumber <> String.Empty Then
            Dim cSettings As New Settings("IMDb.xml")
            Dim sIMDbAddress As String = cSettings.IMDbAddress
            Dim sIMDbWebPage As String = sIMDbAddress & "Title?" & [Global].fMovies.IMDbNumber
            OpenBrowser(sIMDbWebPage)
        End If

    End Sub

    ''' <summary>
    ''' Builds the address the same way as ViewWebPage but with "Trailers?" before the IMDb number.
    ''' </summary>
    Private Sub TrailerWebPage()

        If IsLoaded("frmMovies") = False Then Exit Sub
        If [Global].fMovies.IMDbNumber <> String.Empty Then
            Dim cSettings As New Settings("IMDb.xml")
            Dim sIMDbAddress As String = cSettings.IMDbAddress
            Dim sIMDbWebPage As String = sIMDbAddress & "Trailers?" & [Global].fMovies.IMDbNumber
            OpenBrowser(sIMDbWebPage)
        End If

    End Sub

    Private Sub mnuViewWebPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewWebPage.Click
        ViewWebPage()
    End Sub

    Private Sub mnuTrailerWebPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTrailerWebPage.Click
        TrailerWebPage()
    End Sub

    Private Sub mnuCheckUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCheckUpdates.Click

        ' The updates, reports and registration dialogs are each shown modally and disposed as
        ' soon as they close.
        Dim frmDownLoad As New frmDownloader
        frmDownLoad.ShowDialog()
        frmDownLoad.Dispose()

    End Sub

    Private Sub mnuReports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReports.Click

        Dim frmRep As New frmReports
        frmRep.ShowDialog()
        frmRep.Dispose()

    End Sub

    Private Sub mnuRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRegister.Click

        Dim frmReg As New frmRegister
        frmReg.ShowDialog()
        frmReg.Dispose()

    End Sub

    Private Sub mnuBuyNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBuyNow.Click

        ' Opens the purchase page in the browser through OpenBrowser.
        OpenBrowser("http://www.vendor.example/BuyNow.aspx")

    End Sub
End Class
