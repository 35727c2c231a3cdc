' Searches the IMDb site configured in IMDb.xml, lists matching titles, and then opens their pages
' in a browser or hands them to frmMovies to be parsed and saved. Pages are fetched through the
' embedded browser AxWB. GetPage navigates and then spins on Application.DoEvents while tmGetPage
' counts ticks and shows the load state. The wait ends when the document completes, 120 ticks
' pass, or cmdStop sets bWBStop. cmdSearch_Click runs the configured search pattern over the
' returned body HTML and fills lvMovieTitles with title and id rows. cmdView, picIMDB and AddMovie
' read the id back from each selected row's second column.
Option Explicit On

Imports System.Text.RegularExpressions

Public Class frmSearch

    Private WithEvents doc As SHDocVw.DWebBrowserEvents_Event

    ''' <summary>
    ''' Loads url in AxWB and returns the body's outer HTML. It returns "Stopped..." when the user
    ''' stops the load or when any exception occurs, so callers treat a failure the same way as a
    ''' stop.
    ''' </summary>
    Private Function GetPage(ByVal url As String) As String
        Dim strHTMLSource As String = String.Empty
        Try
            AxWB.Navigate2(url)

            ' The flags are reset before the timer starts, so a stop or timeout left over from an
            ' earlier call cannot end this wait at once.
            bWBStop = False
            DownloadDone = False
            DownloadTime = 0
            tmGetPage.Enabled = True
            ' DownloadTime is raised only by tmGetPage_Tick, so the timeout is counted in timer
            ' ticks. When 120 ticks pass without completion, the loop ends and the body of
            ' whatever document is loaded at that moment is read.
            Do Until DownloadDone = True Or DownloadTime >= 120 Or bWBStop = True
                Try
                    ' ReadyState can throw while navigation is starting, so each failed read is
                    ' ignored and retried on the next pass.
                    DownloadDone = (AxWB.ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE)
                Catch
                End Try
                ' The handlers for the timer and the Stop button can run only because this loop
                ' yields to the message queue here.
                Application.DoEvents()
            Loop
            tmGetPage.Enabled = False
            If bWBStop Then
                strHTMLSource = "Stopped..."
            Else
                Dim htmlDoc As mshtml.HTMLDocument
                htmlDoc = CType(AxWB.Document, mshtml.HTMLDocument)
                strHTMLSource = htmlDoc.body.outerHTML
            End If
            lblStatus.Text = String.Empty
            Return strHTMLSource
        Catch ex As Exception
            Return "Stopped..."
        End Try
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim Criteria As String
        Dim match As System.Text.RegularExpressions.Match
        Dim matches As System.Text.RegularExpressions.MatchCollection
        Dim strSearchPat As String
        Dim regExp As System.Text.RegularExpressions.Regex
        Dim bFound As Boolean
        Dim x As Integer

        ' When both boxes are filled, the IMDb number wins over the title.
        If txtTitle.Text <> String.Empty Then
            Criteria = txtTitle.Text
            If txtIMDBNumber.Text <> String.Empty Then Criteria = txtIMDBNumber.Text
        Else
            Criteria = txtIMDBNumber.Text
        End If

        If Criteria.Length = 0 Then
            Exit Sub
        Else
            cmdStop.Enabled = True
            Dim objSettings As New Settings("IMDb.xml")
            IMDBSite = objSettings.IMDbAddress
            ' The criteria are escaped for the query, so "Star Wars" is sent as Find?Star%20Wars.
            Response = GetPage(IMDBSite & "Find?" & Uri.EscapeDataString(Criteria))

            ' "Stopped..." is the marker GetPage returns for a stop or failure; it is not page
            ' content.
            If Response = "Stopped..." Then
                lblStatus.Text = "Stopped..."
            Else
                lblStatus.Text = "Parsing..."
                Try
                    'Figure out all the movie's title
                    strSearchPat = objSettings.patSearch
                    regExp = New System.Text.RegularExpressions.Regex(strSearchPat, RegexOptions.Compiled)
                    matches = regExp.Matches(Response)
                    lblStatus.Text = "Loading Matches..."
                    lvMovieTitles.Items.Clear()
                    For Each match In matches

                        bFound = False
                        'Skip this if we found the "view previous/next title" link or if
                        'its the first cell of the row, or
                        'if we already have this movie title/id in our listview
                        If match.Groups(2).Value = "view previous title" Or _
                            match.Groups(2).Value = "view next title" Or _
                            match.Groups(2).Value.StartsWith("<IMG") Then
                            bFound = True
                        Else
                            ' This is a linear scan of the rows already added, so only the first
                            ' match for a given id is kept.
                            For x = 0 To (lvMovieTitles.Items.Count - 1)
                                If match.Groups(1).Value = lvMovieTitles.Items(x).SubItems(1).Text Then
                                    bFound = True
                                End If
                            Next x
                        End If

                        If Not bFound Then
                            Dim li As New ListViewItem
                            ' Only the &amp; entity is decoded; other entities stay as they are.
                            li.Text = Replace(match.Groups(2).Value, "&amp;", "&")
                            ' The second column holds Groups(1), which the other handlers append
                            ' to "Title?" or "Trailers?" as the movie's id.
                            li.SubItems.Add(match.Groups(1).Value)
                            lvMovieTitles.Items.Add(li)
                            li = Nothing
                        End If
                    Next

                    If lvMovieTitles.Items.Count = 0 Then
                        lblStatus.Text = "No Movies Found. Please change the search."
                    Else
                        lblStatus.Text = String.Empty
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Web Site", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holds the last search page's HTML, as returned by GetPage.
    ''' </summary>
    Public Property Response() As String
        Get
            Return _Response
        End Get
        Set(ByVal Value As String)
            _Response = Value
        End Set
    End Property

    Private _Response As String

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Dim Criteria As String
        If txtTitle.Text <> String.Empty Then
            Criteria = txtTitle.Text
            If txtIMDBNumber.Text <> String.Empty Then Criteria = txtIMDBNumber.Text
        Else
            Criteria = txtIMDBNumber.Text
        End If
        ' The site address is reread from IMDb.xml, so View works even before any search has run.
        IMDBSite = New Settings("IMDb.xml").IMDbAddress

        If lvMovieTitles.SelectedItems.Count = 1 Then
            ' A single selected row takes priority over whatever is typed in the boxes.
            OpenBrowser(IMDBSite & "Title?" & lvMovieTitles.SelectedItems.Item(0).SubItems(1).Text)
        Else
            ' Criteria must have more than one character, so a single-character entry falls
            ' through to the message box.
            If Criteria.Length > 1 Then
                OpenBrowser(IMDBSite & "Find?" & Uri.EscapeDataString(Criteria))
            Else
                MessageBox.Show("No View criteria entered or selected.", "No Selection", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        cmdView.Enabled = True
    End Sub

    Private Sub txtIMDBNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIMDBNumber.TextChanged
        cmdView.Enabled = True
    End Sub
    ''' <summary>
    ''' For each selected row, AddMovie fetches the title page, then sets Response and IMDbNumber on
    ''' fMovies before Parse and SaveMovie, so Parse works on that movie's page.
    ''' </summary>
    Private Sub AddMovie()
        Try

            If lvMovieTitles.SelectedItems.Count > 0 Then

                ' If frmMovies is already open, the existing fMovies reference is reused.
                If Not IsLoaded("frmMovies") Then
                    fMovies = New frmMovies
                    fMovies.MdiParent = fMain
                    fMovies.Show()
                    fMovies.WindowState = FormWindowState.Maximized
                End If

                Dim x As Integer
                For x = 0 To (lvMovieTitles.SelectedItems.Count - 1)
                    With fMovies
                        .Response = GetPage(IMDBSite & "Title?" & lvMovieTitles.SelectedItems(x).SubItems(1).Text)
                        .IMDbNumber = lvMovieTitles.SelectedItems(x).SubItems(1).Text
                        .Parse()
                        .SaveMovie()
                    End With
                Next x
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Web Site", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The form closes whether the add succeeded, raised an error, or had no selection.
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        AddMovie()
    End Sub
    Private Sub lvMovieTitles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMovieTitles.SelectedIndexChanged
        cmdAdd.Enabled = True
    End Sub
    Private Sub lvMovieTitles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMovieTitles.DoubleClick
        AddMovie()
    End Sub
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        Application.DoEvents()
        ' Setting bWBStop makes GetPage's wait loop exit on its next pass, and it also makes
        ' tmGetPage switch itself off.
        AxWB.Stop()
        bWBStop = True
        lblStatus.Text = "Stopped"
    End Sub
#Region "Form Events"
    Private Sub tmFadeIn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmFadeIn.Tick
        Dim tmpOpacity As Double

        ' Each tick adds 0.06. Once the opacity is above 0.9 it is snapped to 1 and the timer
        ' stops. For example, 0.88 becomes 0.94, and the next tick sets 1.
        tmpOpacity = Me.Opacity + 0.06
        If Me.Opacity > 0.9 Then
            Me.Opacity = 1
            tmFadeIn.Enabled = False
        Else
            Me.Opacity = tmpOpacity
        End If

    End Sub
    Private Sub tmGetPage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmGetPage.Tick
        Dim strStatus As String = String.Empty
        If bWBStop Then
            tmGetPage.Enabled = False
        Else
            ' This count is the timeout clock that GetPage compares with 120.
            DownloadTime = DownloadTime + 1
            With AxWB

                Select Case .ReadyState
                    Case SHDocVw.tagREADYSTATE.READYSTATE_UNINITIALIZED
                        strStatus = "Uninitialized"
                    Case SHDocVw.tagREADYSTATE.READYSTATE_LOADING
                        strStatus = "Loading..."
                    Case SHDocVw.tagREADYSTATE.READYSTATE_LOADED
                        strStatus = "Loaded"
                    Case SHDocVw.tagREADYSTATE.READYSTATE_INTERACTIVE
                        strStatus = CStr(IIf(AxWB.Busy, "Busy and Still Loading...", "Not Busy But Still Loading..."))
                    Case SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
                        strStatus = "Complete"
                End Select

            End With
            lblStatus.Text = strStatus
        End If
    End Sub
    Private Sub picIMDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picIMDB.Click
        If lvMovieTitles.SelectedItems.Count = 1 Then
            OpenBrowser(IMDBSite & "Trailers?" & lvMovieTitles.SelectedItems(0).SubItems(1).Text)
        End If
    End Sub
#End Region

    Private Sub doc_StatusTextChange(ByVal Text As String)
        lblStatus2.Text = Text
    End Sub

    Private Sub doc_ProgressChange(ByVal Progress As Integer, ByVal ProgressMax As Integer)
        ' Maximum is set before Value, so Progress is checked against the new range.
        pbDownload.Maximum = ProgressMax
        pbDownload.Value = Progress
        Application.DoEvents()
    End Sub

#Region " Variable and Control Declarations "
    ''' <summary>
    ''' These fields are shared by GetPage, tmGetPage_Tick and cmdStop_Click to coordinate the wait
    ''' for a page.
    ''' </summary>
    Dim bWBStop As Boolean
    Dim DownloadTime As Integer
    Dim DownloadDone As Boolean

#End Region
    ''' <summary>
    ''' Search and View read this from IMDb.xml. The trailer link builds its address from whatever
    ''' value it holds.
    ''' </summary>
    Dim IMDBSite As String
End Class
