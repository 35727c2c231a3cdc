Imports System.Diagnostics

''' <summary>
''' Runs against the IMDb site stand-in (stubs/IMDbServer), with a browser that writes down the
''' addresses it is given.
''' </summary>
Public Class IMDbTests
    Implements IDisposable

    ''' <summary>
    ''' Must match the port passed to the server at start-up and the host in patCover.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:18081/"
    Private ReadOnly server As Process
    ''' <summary>
    ''' The browser script appends each address it is given to this file as one line.
    ''' </summary>
    Private ReadOnly openedFile As String = Path.Combine(Folder, "opened.txt")

    Public Sub New()
        TestApp.Start()
        ClearCatalogue()
        ' One server process per test instance, started under mono with port 18081 and stopped in
        ' Dispose.
        server = Process.Start("mono", """" & Path.Combine(Folder, "../../../../../stubs/IMDbServer/bin/Debug/net48/IMDbServer.exe") & """ 18081")
        Dim s As New Movies.Settings("IMDb.xml")
        s.IMDbAddress = Site
        s.patCover = "(http://127\.0\.0\.1:\d+/media/\w+[.]jpg|http://127\.0\.0\.1:\d+/npa.gif)"
        Dim browser As String = Path.Combine(Folder, "browser.sh")
        ' The script echoes its first argument onto the end of openedFile.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & openedFile & """" & vbLf)
        ' The script has to be executable before it can be used as BROWSER.
        Process.Start("chmod", "+x """ & browser & """").WaitForExit()
        ' Pages opened by the program go to this script instead of a real browser.
        Environment.SetEnvironmentVariable("BROWSER", browser)
        ' Deleted so that Opened counts only the addresses from this test.
        File.Delete(openedFile)
        ' Blocks until the server answers, so the first search does not fail while it is still
        ' starting.
        WaitForSite(Site & "Find?matrix")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server is killed per test, because the constructor starts a new one each time.
        server.Kill()
    End Sub

    Private Shared Function OpenSearch() As Movies.frmSearch
        ' The button opens the modal frmSearch, so the click runs through UiBegin and the form is
        ' picked up by WaitForForm.
        UiBegin(Sub() Click(fMain.cmdIMDbAdd))
        Return WaitForForm(Of Movies.frmSearch)()
    End Function

    Private Shared Function Search(ByVal f As Movies.frmSearch, ByVal text As String, ByVal number As String) As String()
        Ui(Sub()
               f.txtTitle.Text = text
               f.txtIMDBNumber.Text = number
               f.lvMovieTitles.Items.Clear()
               ' Clearing the list and setting the status to "searching" keeps the wait below from
               ' ending on results or a status left over from a previous search.
               f.lblStatus.Text = "searching"
           End Sub)
        UiBegin(Sub() Click(f.cmdSearch))
        ' A search is done when the status is empty (results shown) or starts with "No Movies".
        WaitUntil(Function() Ui(Function() f.lblStatus.Text = "" OrElse f.lblStatus.Text.StartsWith("No Movies")))
        ' Each row is returned as "title|number", for example "Up|1049413".
        Return Ui(Function() f.lvMovieTitles.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray())
    End Function

    Private Function Opened(ByVal count As Integer) As String()
        ' Waits until at least count addresses have been written, then sorts them so the
        ' assertions do not depend on the order they were opened in.
        WaitUntil(Function() File.Exists(openedFile) AndAlso File.ReadAllLines(openedFile).Length >= count)
        Return File.ReadAllLines(openedFile).OrderBy(Function(l) l).ToArray()
    End Function

    <Fact>
    Public Sub SearchListsEachMovieOnceByTitleOrNumber()
        Dim f As Movies.frmSearch = OpenSearch()
        Assert.Equal({"The Matrix|0133093", "The Matrix Reloaded|0234215"}, Search(f, "matrix", ""))
        Assert.Equal({"Up|1049413"}, Search(f, "Up", ""))
        ' With an empty title, the search goes by the IMDb number alone.
        Assert.Equal({"Alien|0078748"}, Search(f, "", "0078748"))
        Assert.Empty(Search(f, "Godfather", ""))
        ' An empty result leaves this text in the status label, which is also what ends the wait
        ' in Search.
        Assert.Equal("No Movies Found. Please change the search.", Ui(Function() f.lblStatus.Text))
        CloseForm(f)
    End Sub

    <Fact>
    Public Sub ViewAndTrailerOpenTheirPages()
        Dim f As Movies.frmSearch = OpenSearch()
        Ui(Sub() f.txtTitle.Text = "")
        UiBegin(Sub() Click(f.cmdView))
        ' View with neither a title nor a selected row is refused.
        Assert.Equal("No View criteria entered or selected.", Answer())
        ' View before any search still takes the site from IMDb.xml.
        Ui(Sub()
               f.txtTitle.Text = "matrix"
               ' With only a title typed, View opens the site's Find page for it, using the
               ' address from IMDb.xml.
               Click(f.cmdView)
           End Sub)
        Search(f, "matrix", "")
        Ui(Sub()
               ' Row 1 is The Matrix Reloaded. View opens its Title page, and the IMDb picture
               ' opens its Trailers page.
               f.lvMovieTitles.Items(1).Selected = True
               Click(f.cmdView)
               Click(f.picIMDB)
           End Sub)
        Assert.Equal({Site & "Find?matrix", Site & "Title?0234215", Site & "Trailers?0234215"}, Opened(3))
        CloseForm(f)
    End Sub

    <Fact>
    Public Sub AddParsesSavesAndShowsTheSelectedMovies()
        Dim f As Movies.frmSearch = OpenSearch()
        ' "a" matches several movies; only Alien and Casablanca are selected for adding.
        Search(f, "a", "")
        Ui(Sub()
               For Each i As ListViewItem In f.lvMovieTitles.Items
                   i.Selected = (i.Text = "Alien" OrElse i.Text = "Casablanca")
               Next
           End Sub)
        UiBegin(Sub() Click(f.cmdAdd))
        ' Adding runs after the click returns, so the test waits until both movies appear in the
        ' main list.
        WaitUntil(Function() Ui(Function() fMain.lvMain.Items.Count) = 2)
        Dim id As Object = Scalar("SELECT MovieID FROM Movies WHERE Title = 'Alien'")
        ' SQLite's || joins the fields, so a single string checks year, director, rating, runtime,
        ' language, country and cover. The cover file is named after the IMDb number.
        Assert.Equal("1979|Ridley Scott|Rated R for violence and language|117|English|UK; USA|0078748.jpg", Scalar("SELECT [Year] || '|' || DirectedBy || '|' || Rating || '|' || Runtime || '|' || MovieLanguage || '|' || Country || '|' || Cover FROM Movies WHERE MovieID = " & id))
        Assert.Equal("John Hurt", Scalar("SELECT Actor FROM MovieCast WHERE Sequence = 3 AND MovieID = " & id))
        Assert.Equal("Dan O'Bannon", Scalar("SELECT Writer FROM Writers WHERE MovieID = " & id & " ORDER BY Writer"))
        Assert.True(File.Exists(Path.Combine(Folder, "Covers", "0078748.jpg")))
        ' Casablanca is stored with an empty cover name.
        Assert.Equal("", Scalar("SELECT Cover FROM Movies WHERE Title = 'Casablanca'"))
        Assert.Equal(3L, Scalar("SELECT Count(*) FROM Genre WHERE MovieID = (SELECT MovieID FROM Movies WHERE Title = 'Casablanca')"))
        Assert.Equal(2, Ui(Function() fMain.lvMain.Items.Count))
        Ui(Sub()
               fMain.lvMain.Items(0).Selected = True
               ' View and Trailer on the main form open the pages of the shown movie, here Alien
               ' by its number.
               Click(fMain.cmdView)
               Click(fMain.cmdTrailer)
           End Sub)
        Assert.Equal({Site & "Title?0078748", Site & "Trailers?0078748"}, Opened(2))
    End Sub

    <Fact>
    Public Sub AboutLinkAndBuyNowOpenTheirPagesAndTheProgramStaysOpen()
        UiBegin(Sub() fMain.mnuAbout.PerformClick())
        Dim s As Movies.frmSplash = WaitForForm(Of Movies.frmSplash)()
        ' OnLinkClicked is protected, so it is raised through reflection with the first link. Both
        ' the splash form and the main form must still be visible afterwards.
        Ui(Sub() CallPrivate(s.lnkTormeVel, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(s.lnkTormeVel.Links(0))))
        Assert.True(Ui(Function() s.Visible AndAlso fMain.Visible))
        Ui(Sub() Click(s.cmdClose))
        WaitClosed(Of Movies.frmSplash)()
        Ui(Sub() fMain.mnuBuyNow.PerformClick())
        ' The about link and Buy Now each open one page; the addresses come back in sorted order.
        Assert.Equal({"http://www.bluefield-software.example", "http://www.vendor.example/BuyNow.aspx"}, Opened(2))
    End Sub
End Class
