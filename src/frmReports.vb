' Lets the user choose which movies to print (the current record, the current movie list or all
' movies), a sort order and a layout: a one-line-per-movie listing or a detail page per movie. The
' two button handlers call SelectRecords to fill AllMovieIDs with unique IDs in print order, then
' pass the shared pdoc to a preview or print dialog. pdoc_PrintPage then uses those IDs, with
' iCount as a cursor that lasts across page events and goes back to 0 after the last movie. The
' Load handler disables source choices that have nothing to print, and a timer fades the form in.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Class frmReports

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' tmFadeIn_Tick then raises Opacity on each tick until the form is fully opaque.
        tmFadeIn.Enabled = True
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' One document serves both the preview and the print dialog, and WithEvents routes its
    ''' PrintPage events to pdoc_PrintPage.
    ''' </summary>
    Private WithEvents pdoc As New System.Drawing.Printing.PrintDocument

#Region "Reports Print"
    ''' <summary>
    ''' AllMovieIDs holds the movie IDs in print order and is refilled by each SelectRecords call.
    ''' iCount is the index of the next movie to print and keeps its value between PrintPage calls.
    ''' </summary>
    Private AllMovieIDs As New ArrayList
    Private iCount As Integer = 0
    Private FirstPage As Boolean = True

    ''' <summary>
    ''' Any exception while loading or showing the preview, such as having no printer, ends in the
    ''' error message. The form closes in every case.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        Dim pdlg As New PrintPreviewDialog
        Try
            If SelectRecords() Then
                pdlg.Document = pdoc
                pdlg.Size = New Size(550, 550)
                pdlg.Icon = Icon
                pdlg.Text = "Print Preview"
                pdlg.StartPosition = FormStartPosition.CenterScreen
                pdlg.ShowDialog()
            Else
                MessageBox.Show("No Movies to Print.", "Empty", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("An error occurred while trying to load the document for Print Preview. Make sure you currently have access to a printer. A printer must be connected and accessible for Print Preview to work.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' pdoc.Print runs only when the dialog returns OK. The form closes whether or not anything was
    ''' printed.
    ''' </summary>
    Private Sub cmdPrintDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDialog.Click
        Dim PrintDlg As New PrintDialog()
        If SelectRecords() Then
            PrintDlg.Document = pdoc
            If PrintDlg.ShowDialog = DialogResult.OK Then
                pdoc.Print()
            End If
        Else
            MessageBox.Show("No Movies to Print.", "Empty", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a sort clause and a query for the chosen source, reads the matching IDs into
    ''' AllMovieIDs and returns True only when at least one ID was found.
    ''' </summary>
    Private Function SelectRecords() As Boolean
        Dim objDR As IDataReader
        Dim sOrder As String
        ' Select Case True takes the first checked sort button. If none is checked, sOrder stays
        ' Nothing, which & joins as an empty string, so no ORDER BY is added.
        Select Case True
            Case rbSortTitle.Checked
                sOrder = " Order By Title"
            Case rbSortYear.Checked
                sOrder = " Order By Year, Title"
            Case rbSortDirector.Checked
                sOrder = " Order By Directedby, Title"
            Case rbSortRating.Checked
                sOrder = " Order By Rating, Title"
        End Select

        Select Case True
            Case rbSecCurrentRecord.Checked
                ' A single record needs no sort clause, and the Load and CheckedChanged handlers
                ' disable the sorting panel for this choice.
                objDR = DB.DReader("SELECT Movies.MovieID FROM Movies WHERE MovieID = " & fMovies.MovieID)
            Case rbSecCurrentMovieList.Checked
                objDR = DB.DReader("SELECT Movies.MovieID FROM Movies " & fMain.MovieListCondition & sOrder)
            Case rbSecAllMovies.Checked
                objDR = DB.DReader("SELECT Movies.MovieID FROM Movies" & sOrder)
        End Select
        'now we know the order of the documents in the printout!

        Application.DoEvents()
        AllMovieIDs.Clear()

        ' Only the first occurrence of each ID is kept, so the order from the query is preserved:
        ' rows 5, 5, 9 give the list 5, 9.
        While objDR.Read
            ' A search on the cast, genres or writers gives a movie once per matching row.
            If Not AllMovieIDs.Contains(objDR.GetInt32(0)) Then AllMovieIDs.Add(objDR.GetInt32(0))
        End While
        objDR.Close()
        objDR = Nothing

        'for edge cases... mostly in the print dialog. We need to set this to 0 in case user hits "Print" from Print dialog twice. If we don't preview we would miss the spots where we reseet this, so do it here
        FirstPage = True
        Return (AllMovieIDs.Count > 0)
    End Function

    ''' <summary>
    ''' Runs once per page. The listing branch fills a page with rows starting at iCount; the detail
    ''' branch draws one movie at iCount. Both set HasMorePages and reset iCount to 0 after the last
    ''' movie, so a later run, such as printing after a preview, starts again at the first movie.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdoc.PrintPage
        Dim PrintFont As New Font("Tahoma", 10, FontStyle.Regular)
        Dim strOrder As String
        Dim BoldFont As New Font("Tahoma", 10, FontStyle.Bold)

        Dim iPrintAreaHeight, iPrintAreaWidth, lMarginLeft, lMarginTop As Integer
        With pdoc.DefaultPageSettings
            ' The sizes come from the default page settings in hundredths of an inch. A page 850
            ' wide with left and right margins of 100 gives a print width of 650.
            iPrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            iPrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            lMarginLeft = .Margins.Left
            lMarginTop = .Margins.Top
        End With

        Dim yStart As Integer = lMarginTop
        ' LineLimit lays out only whole lines that fit, which MeasureString below relies on when
        ' it counts lines.
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.LineLimit)

        Application.DoEvents()

        If rbRTListing.Checked Then
            Dim strIDs As String = String.Empty
            ' Collects the IDs from iCount to the end, so each new page queries only the movies
            ' still to print. IDs 5, 9, 12 with iCount = 1 give "9, 12".
            For i As Integer = iCount To AllMovieIDs.Count - 1
                If strIDs.Length > 0 Then strIDs &= ", "
                strIDs &= AllMovieIDs(i)
            Next

            ' The IN query does not keep the list's order, so the sort from SelectRecords is
            ' applied again. The cursor counts rows by position in AllMovieIDs, so both orders
            ' must agree or later pages would skip or repeat movies.
            Select Case True
                Case rbSortTitle.Checked
                    strOrder = " Order By Title"
                Case rbSortYear.Checked
                    strOrder = " Order By Year, Title"
                Case rbSortDirector.Checked
                    strOrder = " Order By Directedby, Title"
                Case rbSortRating.Checked
                    strOrder = " Order By Rating, Title"
            End Select

            Dim objDR As IDataReader = DB.DReader("SELECT MovieID, IMDbNumber, Title, [Year], Color, Country, Cover, DirectedBy, MovieLanguage, Plot, Rating, Runtime FROM Movies WHERE MovieID IN (" & strIDs & ")" & strOrder)
            ' Column x positions are fixed offsets from the left margin, in the same
            ' hundredths-of-an-inch units.
            Dim iWidthYear As Integer = lMarginLeft + 350
            Dim iWidthRated As Integer = lMarginLeft + 400
            Dim iWidthDirector As Integer = lMarginLeft + 460

            e.Graphics.DrawString("Title", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
            e.Graphics.DrawString("Year", BoldFont, Brushes.Black, iWidthYear, yStart, fmt)
            e.Graphics.DrawString("Rated", BoldFont, Brushes.Black, iWidthRated, yStart, fmt)
            e.Graphics.DrawString("Director", BoldFont, Brushes.Black, iWidthDirector, yStart, fmt)
            yStart += BoldFont.Height + 5
            e.Graphics.DrawLine(New Pen(Color.DarkGray, 3), lMarginLeft, yStart, iPrintAreaWidth + lMarginLeft, yStart)
            yStart += 5

            Dim sRated As String
            Dim iRatedIndex As Integer
            While objDR.Read
                Application.DoEvents()
                ' Rating text of two or more characters is shown only when it starts with "Rated
                ' "; the word up to the next space is kept. "Rated PG-13 for violence" gives
                ' "PG-13", while "Rated R", with no later space, gives an empty cell. Text shorter
                ' than two characters is printed as it is.
                sRated = objDR.GetString(10)
                If sRated.Length > 1 Then
                    If sRated.StartsWith("Rated ") Then
                        iRatedIndex = sRated.IndexOf(" ", 6)
                        If iRatedIndex > 0 Then
                            sRated = sRated.Substring(6, iRatedIndex - 6)
                        Else
                            sRated = String.Empty
                        End If
                    Else
                        sRated = String.Empty
                    End If
                End If
                e.Graphics.DrawString(objDR.GetString(2), PrintFont, Brushes.Black, lMarginLeft, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(3), PrintFont, Brushes.Black, iWidthYear, yStart, fmt)
                e.Graphics.DrawString(sRated, PrintFont, Brushes.Black, iWidthRated, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(7), PrintFont, Brushes.Black, iWidthDirector, yStart, fmt)
                yStart += PrintFont.Height + 5
                iCount += 1

                ' The row is drawn before this check. When movies remain and yStart has passed the
                ' bottom of the print area, the page ends with iCount pointing at the next movie.
                If iCount < AllMovieIDs.Count Then
                    'see if the next line will be off the page
                    'if so, we need to save iCount and break the loop
                    If yStart > iPrintAreaHeight + lMarginTop Then
                        'not on last item, but more items
                        e.HasMorePages = True
                        Exit While
                    End If
                Else
                    'new page and new printout
                    e.HasMorePages = False
                    ' The last movie has been printed, so the cursor is reset for the next run.
                    iCount = 0
                    Exit While
                End If
            End While
            objDR.Close()
            objDR = Nothing
        Else 'details
            ' The detail layout prints exactly one movie per page, the one at iCount.
            Dim objDR As IDataReader = DB.DReader("SELECT MovieID, IMDbNumber, Title, [Year], Color, Country, Cover, DirectedBy, MovieLanguage, Plot, Rating, Runtime FROM Movies WHERE MovieID = " & AllMovieIDs(iCount))

            ' When the ID returns no row, nothing is drawn and iCount does not advance.
            ' HasMorePages keeps its default of False, so printing stops.
            If objDR.Read Then
                Application.DoEvents()
                Dim TitleFont As New Font("Georgia", 14, FontStyle.Bold)
                e.Graphics.DrawString(objDR.GetString(2), TitleFont, Brushes.Black, lMarginLeft, yStart, fmt)
                yStart += TitleFont.Height + 5

                e.Graphics.DrawLine(New Pen(Color.DarkGray, 3), lMarginLeft, yStart, iPrintAreaWidth + lMarginLeft, yStart)
                yStart += 3

                e.Graphics.DrawString("Directed By:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                ' Each value is clipped to a rectangle one line tall, so long values are cut off
                ' instead of running into the next row.
                e.Graphics.DrawString(objDR.GetString(7), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 100, yStart, 225, PrintFont.Height))
                e.Graphics.DrawString("Language:", BoldFont, Brushes.Black, lMarginLeft + 300, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(8), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 400, yStart, 260, PrintFont.Height))
                yStart += PrintFont.Height + 5

                e.Graphics.DrawString("Country:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(5), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 100, yStart, 225, PrintFont.Height))
                e.Graphics.DrawString("Color:", BoldFont, Brushes.Black, lMarginLeft + 300, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(4), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 400, yStart, 260, PrintFont.Height))
                yStart += PrintFont.Height + 5

                e.Graphics.DrawString("Runtime:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(11) & " min", PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 100, yStart, 225, PrintFont.Height))
                e.Graphics.DrawString("Year:", BoldFont, Brushes.Black, lMarginLeft + 300, yStart, fmt)
                e.Graphics.DrawString(objDR.GetString(3), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 400, yStart, 260, PrintFont.Height))
                yStart += PrintFont.Height + 5

                Dim iCharsFit As Integer
                Dim iLinesFilled As Integer

                e.Graphics.DrawString("Rating:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                ' Measures how many lines the rating wraps to in the width left after the 100-wide
                ' label column, and sizes the draw rectangle to that. Empty text measures 0 lines
                ' and is counted as 1 for spacing. Three lines at a font height of 16 move yStart
                ' down by 53.
                e.Graphics.MeasureString(objDR.GetString(10), PrintFont, New SizeF(iPrintAreaWidth - 100, iPrintAreaHeight), fmt, iCharsFit, iLinesFilled)
                e.Graphics.DrawString(objDR.GetString(10), PrintFont, Brushes.Black, New Rectangle(lMarginLeft + 100, yStart, iPrintAreaWidth - 100, PrintFont.Height * iLinesFilled), fmt)
                If iLinesFilled = 0 Then iLinesFilled = 1
                yStart += PrintFont.Height * iLinesFilled + 5

                e.Graphics.DrawString("Plot:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                e.Graphics.MeasureString(objDR.GetString(9), PrintFont, New SizeF(iPrintAreaWidth - 100, iPrintAreaHeight), fmt, iCharsFit, iLinesFilled)
                e.Graphics.DrawString(objDR.GetString(9), PrintFont, Brushes.Black, New Rectangle(lMarginLeft + 100, yStart, iPrintAreaWidth - 100, PrintFont.Height * iLinesFilled), fmt)
                If iLinesFilled = 0 Then iLinesFilled = 1
                yStart += PrintFont.Height * iLinesFilled + 5

                ' The cover file name is read before the reader is closed, because the same
                ' variable is reused for the writer, genre and cast queries.
                Dim sCover As String = objDR.GetString(6)

                objDR.Close()
                objDR = Nothing

                'write out writers
                objDR = DB.DReader("SELECT Writer FROM Writers WHERE MovieID = " & AllMovieIDs(iCount))
                Dim sWriters As String = String.Empty
                While objDR.Read
                    ' Names are joined with "; ", which is added only after the first name has
                    ' been placed.
                    If sWriters.Length > 1 Then sWriters &= "; "
                    sWriters &= DB.SQLSafe(objDR.GetString(0), False)
                End While
                objDR.Close()
                objDR = Nothing
                e.Graphics.DrawString("Writers:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                e.Graphics.DrawString(sWriters, PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 100, yStart, iPrintAreaWidth - 100, PrintFont.Height))
                yStart += PrintFont.Height + 5

                'get genre elements
                objDR = DB.DReader("SELECT Genre FROM Genre WHERE MovieID = " & AllMovieIDs(iCount))
                Dim sGenres As String = String.Empty
                While objDR.Read
                    If sGenres.Length > 1 Then sGenres &= "; "
                    sGenres &= DB.SQLSafe(objDR.GetString(0), False)
                End While
                objDR.Close()
                objDR = Nothing
                e.Graphics.DrawString("Genre:", BoldFont, Brushes.Black, lMarginLeft, yStart, fmt)
                e.Graphics.DrawString(sGenres, PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 100, yStart, iPrintAreaWidth - 100, PrintFont.Height))
                yStart += PrintFont.Height + 10


                'resize the image a little (flexible)
                Dim imgCover As Image
                Try
                    ' The cover is scaled toward 170 by 256 from the Covers folder under the
                    ' application path. If loading fails, no image is drawn and the page
                    ' continues. yStart does not move, so the cast table prints beside the image.
                    imgCover = ResizeImage(True, New Size(170, 256), GetAppPath() & "\Covers\" & sCover, Nothing)
                Catch
                    imgCover = Nothing
                End Try

                If Not imgCover Is Nothing Then
                    e.Graphics.DrawImage(imgCover, New Point(lMarginLeft, yStart))
                    imgCover.Dispose()
                End If

                objDR = DB.DReader("SELECT Character, Actor FROM MovieCast WHERE MovieID = " & AllMovieIDs(iCount) & " ORDER BY Sequence")

                ' The two cast columns split the width to the right of a 200-wide strip kept for
                ' the cover. A print width of 650 gives 225 per column.
                Dim iColumnWidth As Integer = (iPrintAreaWidth - 200) \ 2

                e.Graphics.DrawString("Character", BoldFont, Brushes.Black, New RectangleF(lMarginLeft + 200, yStart, iColumnWidth, PrintFont.Height))
                e.Graphics.DrawString("Actor", BoldFont, Brushes.Black, New RectangleF(lMarginLeft + 200 + iColumnWidth, yStart, iColumnWidth, PrintFont.Height))
                yStart += PrintFont.Height
                e.Graphics.DrawLine(New Pen(Color.DarkGray, 1), lMarginLeft + 200, yStart, iPrintAreaWidth + lMarginLeft, yStart)
                yStart += 2
                While objDR.Read
                    e.Graphics.DrawString(objDR.GetString(0), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 200, yStart, iColumnWidth, PrintFont.Height))
                    e.Graphics.DrawString(objDR.GetString(1), PrintFont, Brushes.Black, New RectangleF(lMarginLeft + 200 + iColumnWidth, yStart, iColumnWidth, PrintFont.Height))
                    yStart += PrintFont.Height
                    ' Cast rows stop at the bottom of the page. The cast left over is not carried
                    ' to another page, because the next page starts the next movie.
                    If yStart > iPrintAreaHeight + lMarginTop Then
                        Exit While
                    End If
                End While


                objDR.Close()
                objDR = Nothing

                ' Moves to the next movie and asks for another page until the list is used up.
                iCount += 1
                If iCount < AllMovieIDs.Count Then
                    'more
                    e.HasMorePages = True
                Else
                    iCount = 0
                    e.HasMorePages = False
                End If
            End If
        End If
        PrintFont.Dispose()
        BoldFont.Dispose()
        fmt.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' With no movies at all, both print buttons are disabled. Otherwise the current-record choice
    ''' is disabled when frmMovies is not open or has no movie selected, falling back to the current
    ''' list. An empty list falls back to all movies, and each choice's label shows its count.
    ''' </summary>
    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If fMain.TotalMovies = 0 Then
            MessageBox.Show("There Are No Movies to Print.", "Empty", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.cmdPrintPreview.Enabled = False
            Me.cmdPrintDialog.Enabled = False
            Exit Sub
        End If

        'Define current movie option
        If IsLoaded("frmMovies") Then
            If fMovies.MovieID = 0 Then
                rbSecCurrentRecord.Enabled = False
                rbSecCurrentMovieList.Checked = True
            End If
        Else
            rbSecCurrentRecord.Enabled = False
            rbSecCurrentMovieList.Checked = True
        End If

        'Define Movie List option
        If fMain.MovieList = 0 Then
            rbSecCurrentMovieList.Enabled = False
            rbSecAllMovies.Checked = True
        End If

        If rbSecCurrentRecord.Checked Then
            Me.pnlSorting.Enabled = False
        End If

        rbSecCurrentMovieList.Text = "Current Movie List (" & fMain.MovieList.ToString & ")"
        rbSecAllMovies.Text = "All Movies (" & fMain.TotalMovies.ToString & ")"
    End Sub

    Private Sub rbSecCurrentMovieList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSecCurrentMovieList.CheckedChanged
        ' The sort choices matter only when there is more than one movie to order, so the panel is
        ' enabled only in that case.
        If rbSecCurrentMovieList.Checked And fMain.MovieList > 1 Then
            Me.pnlSorting.Enabled = True
        End If
    End Sub

    Private Sub rbSecAllMovies_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSecAllMovies.CheckedChanged
        If rbSecAllMovies.Checked And fMain.TotalMovies > 1 Then
            Me.pnlSorting.Enabled = True
        End If
    End Sub

    Private Sub rbSecCurrentRecord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSecCurrentRecord.CheckedChanged
        If rbSecCurrentRecord.Checked Then
            Me.pnlSorting.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opacity rises by 0.06 per tick. Once it is above 0.9 it is set to 1 and the timer stops, so
    ''' a fade from 0 takes about 17 ticks.
    ''' </summary>
    Private Sub tmFadeIn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmFadeIn.Tick
        Dim sngOpacity As Single = Me.Opacity + 0.06
        If Me.Opacity > 0.9 Then
            Me.Opacity = 1
            tmFadeIn.Enabled = False
        Else
            Me.Opacity = sngOpacity
        End If
    End Sub

End Class
