Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>
''' File > Print... (frmReports). Previews are read from the preview dialog's pages; printed pages
''' from the PDF that the CUPS PDF printer writes into ~/PDF.
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' The folder where the CUPS PDF printer writes each printed job.
    ''' </summary>
    Private Shared ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Public Sub New()
        TestApp.Start()
        ClearCatalogue()
    End Sub

    Private Shared Function OpenReports() As Movies.frmReports
        UiBegin(Sub() fMain.mnuReports.PerformClick())
        Return WaitForForm(Of Movies.frmReports)()
    End Function

    Private Shared Function Pages(ByVal p As PrintPreviewDialog) As PreviewPageInfo()
        ' Reads the private page_infos field of Mono's PrintPreviewControl. It is Nothing until
        ' the preview has drawn its pages, which is what Preview waits for.
        Return Ui(Function() CType(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p.PrintPreviewControl), PreviewPageInfo()))
    End Function

    ''' <summary>
    ''' Clicks Preview and returns the preview dialog once it has drawn its pages.
    ''' </summary>
    Private Shared Function Preview(ByVal r As Movies.frmReports) As PrintPreviewDialog
        UiBegin(Sub() Click(r.cmdPrintPreview))
        Dim p As PrintPreviewDialog = WaitForForm(Of PrintPreviewDialog)()
        WaitUntil(Function() Pages(p) IsNot Nothing)
        Return p
    End Function

    Private Shared Sub ClosePreview(ByVal p As PrintPreviewDialog)
        Ui(Sub() p.Close())
        ' Closing the preview is followed by frmReports closing, and the wait keeps the next
        ' OpenReports from finding the old form.
        WaitClosed(Of Movies.frmReports)()
    End Sub

    Private Shared Function Run(ByVal program As String, ByVal args As String) As String
        Dim info As New ProcessStartInfo(program, args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using proc As Process = Process.Start(info)
            ' All output is read before WaitForExit, so a child that fills the pipe cannot block
            ' while the test waits for it to end.
            Dim output As String = proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>
    ''' Clicks Print, answers the Print dialog with OK and returns the PDF file that the job wrote.
    ''' </summary>
    Private Shared Function PrintToPdf(ByVal r As Movies.frmReports) As String
        Directory.CreateDirectory(PdfFolder)
        ' The PDFs already present are noted so that the new one can be told apart by Except.
        Dim before As String() = Directory.GetFiles(PdfFolder, "*.pdf")
        UiBegin(Sub() Click(r.cmdPrintDialog))
        Dim dlg As Form = Nothing
        WaitUntil(Function()
                      ' The Print dialog is found by its type name DialogForm among the open
                      ' forms, because no reference to it is returned.
                      dlg = Ui(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible))
                      Return dlg IsNot Nothing
                  End Function)
        UiBegin(Sub() dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        WaitClosed(Of Movies.frmReports)()
        Dim pdf As String = Nothing
        WaitUntil(Function()
                      pdf = Directory.GetFiles(PdfFolder, "*.pdf").Except(before).FirstOrDefault()
                      ' The PDF may exist before it is complete, so the wait also requires lpstat
                      ' -o to list no pending job.
                      Return pdf IsNot Nothing AndAlso Run("lpstat", "-o").Trim() = ""
                  End Function)
        Return pdf
    End Function

    ''' <summary>
    ''' The first word of each line of a printed listing, below its heading.
    ''' </summary>
    Private Shared Function ListedTitles(ByVal pdf As String) As String()
        ' pdftotext writes to standard output ("-"). Lines are split on line feeds and form feeds
        ' (page breaks), trimmed, and blank lines dropped.
        Dim lines As String() = Run("pdftotext", "-layout """ & pdf & """ -").Split({vbLf, vbFormFeed}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray()
        ' Everything up to and including the heading line that starts with "Title" is skipped.
        ' Only the first word of each row is kept, so a title with a space would be cut, which is
        ' why AddThree uses one-word titles.
        Return lines.SkipWhile(Function(l) Not l.StartsWith("Title")).Skip(1).Select(Function(l) l.Split(" "c)(0)).ToArray()
    End Function

    Private Shared Sub AddThree()
        ' Only Alien gets a cover. The ratings "Rated R", "Rated PG" and "Rated G" sort as G, PG,
        ' R, which gives the rbSortRating order Up, Casablanca, Alien.
        AddManual("Alien", "1979", "Ridley Scott", {"Dan O'Bannon", "Ronald Shusett"}, {"Horror"}, {{"Ripley", "Sigourney Weaver"}, {"Dallas", "Tom Skerritt"}}, MakePicture("alien.png"), "Rated R for violence")
        AddManual("Casablanca", "1942", "Michael Curtiz", {"Howard Koch"}, {"Drama"}, {{"Rick Blaine", "Humphrey Bogart"}}, Nothing, "Rated PG for smoking")
        AddManual("Up", "2009", "Pete Docter", {"Bob Peterson"}, {"Comedy"}, {{"Carl", "Ed Asner"}}, Nothing, "Rated G for all")
    End Sub

    <Fact>
    Public Sub WithNoMoviesThereIsNothingToPrint()
        Dim r As Movies.frmReports = OpenReports()
        Assert.Equal("There Are No Movies to Print.", Answer())
        ' With no movies, both Preview and Print are disabled after the message.
        Assert.False(Ui(Function() r.cmdPrintPreview.Enabled OrElse r.cmdPrintDialog.Enabled))
        CloseForm(r)
    End Sub

    <Fact>
    Public Sub SelectionOptionsFollowTheShownMovieAndTheList()
        InsertMovies(2)
        Dim r As Movies.frmReports = OpenReports()
        ' No movie is shown yet, so Current Record cannot be chosen and the current list is the
        ' default choice.
        Assert.False(Ui(Function() r.rbSecCurrentRecord.Enabled))
        Assert.True(Ui(Function() r.rbSecCurrentMovieList.Checked AndAlso r.pnlSorting.Enabled))
        ' The captions carry the number of movies each choice would print.
        Assert.Equal("Current Movie List (2)", Ui(Function() r.rbSecCurrentMovieList.Text))
        Assert.Equal("All Movies (2)", Ui(Function() r.rbSecAllMovies.Text))
        CloseForm(r)

        ' Once a movie is shown, Current Record becomes the default and sorting is disabled, since
        ' a single movie has no order.
        Ui(Sub() fMain.lvMain.Items(0).Selected = True)
        r = OpenReports()
        Assert.True(Ui(Function() r.rbSecCurrentRecord.Checked AndAlso r.rbSecCurrentRecord.Enabled))
        Assert.False(Ui(Function() r.pnlSorting.Enabled))
        Ui(Sub() r.rbSecAllMovies.Checked = True)
        Assert.True(Ui(Function() r.pnlSorting.Enabled))
        CloseForm(r)

        ' No inserted title starts with Z, so the list is empty. That disables both the list and
        ' the current record and leaves All Movies chosen.
        Ui(Sub() Click(fMain.cmdZ))
        r = OpenReports()
        Assert.False(Ui(Function() r.rbSecCurrentMovieList.Enabled OrElse r.rbSecCurrentRecord.Enabled))
        Assert.True(Ui(Function() r.rbSecAllMovies.Checked))
        CloseForm(r)
    End Sub

    <Fact>
    Public Sub ListingPrintsTheChosenMoviesInEachSortOrder()
        AddThree()
        ' The keys are the names of the sort buttons, looked up in pnlSorting.Controls. Director
        ' order follows the directors' strings, which start with M, P and R for Casablanca, Up and
        ' Alien.
        Dim expected As New Dictionary(Of String, String()) From {
            {"rbSortTitle", {"Alien", "Casablanca", "Up"}},
            {"rbSortYear", {"Casablanca", "Alien", "Up"}},
            {"rbSortDirector", {"Casablanca", "Up", "Alien"}},
            {"rbSortRating", {"Up", "Casablanca", "Alien"}}}
        For Each sort As String In expected.Keys
            Dim r As Movies.frmReports = OpenReports()
            Ui(Sub()
                   r.rbRTListing.Checked = True
                   r.rbSecAllMovies.Checked = True
                   CType(r.pnlSorting.Controls(sort), RadioButton).Checked = True
               End Sub)
            Dim pdf As String = PrintToPdf(r)
            Assert.Equal(expected(sort), ListedTitles(pdf))
            If sort = "rbSortTitle" Then
                Dim text As String = Run("pdftotext", "-layout """ & pdf & """ -")
                ' Only prefixes such as "Direc" and "Ridle" are matched, because values may be
                ' clipped in the PDF. The rating column shows the grade, so "Rated R for violence"
                ' prints as R.
                Assert.Matches("Title +Year +Rated +Direc", text)
                Assert.Matches("Alien +1979 +R +Ridle", text)
            End If
        Next

        ' The Year search leaves Alien and Casablanca. With the report opened on that list and no
        ' sort chosen here, they print in title order.
        SearchList("Year", "Less Than", "2000")
        Dim current As Movies.frmReports = OpenReports()
        Ui(Sub() current.rbRTListing.Checked = True)
        Assert.Equal({"Alien", "Casablanca"}, ListedTitles(PrintToPdf(current)))
    End Sub

    <Fact>
    Public Sub PreviewRunsOntoASecondPageAndDrawsAgainFromTheFirstMovie()
        ' Sixty movies do not fit on one listing page, so the preview must have exactly 2 pages.
        InsertMovies(60)
        Dim r As Movies.frmReports = OpenReports()
        Ui(Sub() r.rbRTListing.Checked = True)
        Dim p As PrintPreviewDialog = Preview(r)
        Dim first As PreviewPageInfo() = Pages(p)
        Assert.Equal(2, first.Length)
        ' Page 1 is kept as PNG bytes for a byte-for-byte comparison after the redraw.
        Dim firstPage As Byte() = Png(first(0).Image)
        ' The preview draws the document again, as Windows' preview does when its zoom changes.
        Ui(Sub()
               p.PrintPreviewControl.InvalidatePreview()
               p.PrintPreviewControl.Refresh()
           End Sub)
        WaitUntil(Function() Pages(p) IsNot Nothing)
        Assert.Equal(2, Pages(p).Length)
        ' An identical first page after the redraw shows that printing started again from the
        ' first movie instead of carrying on from where the previous run ended.
        Assert.Equal(firstPage, Png(Pages(p)(0).Image))
        ClosePreview(p)
    End Sub

    Private Shared Function Png(ByVal image As System.Drawing.Image) As Byte()
        Using stream As New MemoryStream()
            image.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub DetailsPrintOneMoviePerPageWithCoverAndCast()
        AddThree()
        Dim r As Movies.frmReports = OpenReports()
        ' rbRTListing is not checked, so this is the details report: one page per movie, 3 pages
        ' for all three.
        Ui(Sub() r.rbSecAllMovies.Checked = True)
        Dim p As PrintPreviewDialog = Preview(r)
        Assert.Equal(3, Pages(p).Length)
        ClosePreview(p)

        ' An actor search joins the cast, where Alien has two matching rows.
        SearchList("Actor", "Contains", "e")
        r = OpenReports()
        ' The caption counts 3 movies, not the 4 rows the join returns.
        Assert.Equal("Current Movie List (3)", Ui(Function() r.rbSecCurrentMovieList.Text))
        p = Preview(r)
        Assert.Equal(3, Pages(p).Length)
        ClosePreview(p)

        ' Row 0 is Alien; with a shown movie, the report defaults to Current Record and gives a
        ' single page.
        Ui(Sub() fMain.lvMain.Items(0).Selected = True)
        r = OpenReports()
        p = Preview(r)
        Assert.Single(Pages(p))
        ' The page image is copied into a Bitmap before the preview is closed, so its pixels can
        ' still be read afterwards.
        Dim page As New System.Drawing.Bitmap(Pages(p)(0).Image)
        ClosePreview(p)
        ' The cover, a red picture, stands at the left margin below the fields.
        Assert.Contains(System.Drawing.Color.Firebrick.ToArgb(), Enumerable.Range(0, page.Height \ 4).Select(Function(y) page.GetPixel(page.Width \ 6, y * 4).ToArgb()))

        ' Mono's PostScript printing draws text about 1.4 times too large, so values boxed to one
        ' line are cut off in the PDF; the labels and the picture stay.
        r = OpenReports()
        ' r opens with Alien still shown, so the PDF should hold Alien's details on one page.
        Dim pdf As String = PrintToPdf(r)
        Dim text As String = Run("pdftotext", "-layout """ & pdf & """ -")
        For Each part As String In {"Alien", "Directed By:", "Writers:", "Genre:"}
            Assert.Contains(part, text)
        Next
        Assert.Contains("Pages:           1", Run("pdfinfo", """" & pdf & """"))
        ' pdfimages -list prints two heading lines, so more than two lines means at least one
        ' image, the cover, reached the PDF.
        Assert.True(Run("pdfimages", "-list """ & pdf & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length > 2)
    End Sub
End Class
