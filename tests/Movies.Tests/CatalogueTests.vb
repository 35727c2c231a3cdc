''' <summary>
''' Tests the catalogue screens of the Movies program end to end. The screens covered are manual
''' add, the trial limit, the letter and All filters, search, groups, edit and delete. Each test
''' gets a running program with an empty catalogue from the constructor, then adds movies through
''' AddManual, AddTwo or InsertMovies. Controls are driven on the form thread through Ui, while
''' UiBegin is used where a click leaves a modal form or message box open, which WaitForForm or
''' Answer then picks up. Results are checked both in the database through Scalar queries and in
''' what fMain and fMovies show, with ListTitles reading the main list.
''' </summary>
Public Class CatalogueTests
    Public Sub New()
        ' xUnit builds a new instance for every test, so this start and emptying run before each
        ' one and no test can count on rows left by another.
        TestApp.Start()
        ClearCatalogue()
    End Sub

    Private Shared Sub AddTwo()
        ' Alien is the only movie here with a cover picture and two cast rows; Casablanca is given
        ' an empty director so that it lands under "(Unknown)" when grouped by director.
        AddManual("Alien", "1979", "Ridley Scott", {"Dan O'Bannon", "Ronald Shusett"}, {"Horror"}, {{"Ripley", "Sigourney Weaver"}, {"Dallas", "Tom Skerritt"}}, MakePicture("alien.png"))
        AddManual("Casablanca", "1942", "", {"Howard Koch"}, {"Drama", "War"}, {{"Rick Blaine", "Humphrey Bogart"}})
    End Sub

    Private Shared Function ListTitles() As String()
        ' SubItems(1) is the title column. The assertions compare it against titles in
        ' alphabetical order, so the list is expected to come out sorted.
        Return Ui(Function() fMain.lvMain.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
    End Function

    ''' <summary>
    ''' Checks that a manual add stores the movie row, its cast, writers and genres, and a cover
    ''' file, and that the list and the trial caption are updated.
    ''' </summary>
    <Fact>
    Public Sub ManualAddSavesTheMovieWithCastGenresWritersAndCover()
        ' A movie with an IMDb number is shown first; the hand-added ones must not take it.
        InsertMovies(1)
        Ui(Sub()
               ' There is only the one inserted movie at this point, so the UPDATE needs no WHERE.
               ' Selecting it makes it the shown movie before the manual adds.
               DB.ExNonQuery("UPDATE Movies SET IMDbNumber = '0133093'")
               fMain.lvMain.Items(0).Selected = True
           End Sub)
        AddTwo()
        Dim id As Object = Scalar("SELECT MovieID FROM Movies WHERE Title = 'Alien'")
        ' Both hand-added rows must have an empty IMDb number even though the shown movie had one.
        Assert.Equal(0L, Scalar("SELECT Count(*) FROM Movies WHERE IMDbNumber <> '' AND Title <> 'Movie 01'"))
        Assert.Equal("Ridley Scott", Scalar("SELECT DirectedBy FROM Movies WHERE MovieID = " & id))
        ' The cover is saved as the title plus ".jpg", even though the source picture was
        ' alien.png.
        Assert.Equal("Alien.jpg", Scalar("SELECT Cover FROM Movies WHERE MovieID = " & id))
        Assert.True(File.Exists(Path.Combine(Folder, "Covers", "Alien.jpg")))
        ' Sequence follows the order of the cast pairs passed in, so the second pair gets Sequence
        ' 2.
        Assert.Equal("Tom Skerritt", Scalar("SELECT Actor FROM MovieCast WHERE Sequence = 2 AND MovieID = " & id))
        Assert.Equal(2L, Scalar("SELECT Count(*) FROM Writers WHERE MovieID = " & id))
        Assert.Equal("Horror", Scalar("SELECT Genre FROM Genre WHERE MovieID = " & id))
        Assert.Equal({"Alien", "Casablanca", "Movie 01"}, ListTitles())
        ' With three movies stored, the caption counts 3 of the 50 entries the trial allows.
        Assert.Equal("Trial Version (3 of 50 entries)", Ui(Function() fMovies.Text))
    End Sub

    ''' <summary>
    ''' Walks each refusal of the manual form: empty writer, actor or character input, nothing
    ''' selected, and two cover names containing characters not allowed in file names.
    ''' </summary>
    <Fact>
    Public Sub ManualAddTellsWhatIsMissingAndRefusesABadCoverName()
        UiBegin(Sub() Click(fMain.cmdManualAdd))
        Dim m As Movies.frmManual = WaitForForm(Of Movies.frmManual)()
        UiBegin(Sub() Click(m.cmdWriterAdd))
        Assert.Equal("Please enter the writer's name then press '+'.", Answer())
        UiBegin(Sub() Click(m.cmdWriterUpdate))
        Assert.Equal("Please select a writer's name to edit.", Answer())
        UiBegin(Sub() Click(m.cmdCastAdd))
        Assert.Equal("Please enter the Character's name then press '+'.", Answer())
        ' With a character given but no actor, the same button now asks for the actor instead.
        Ui(Sub() m.txtCharacter.Text = "Neo")
        UiBegin(Sub() Click(m.cmdCastAdd))
        Assert.Equal("Please enter the Actor's name then press '+'.", Answer())
        UiBegin(Sub() Click(m.cmdCastDelete))
        Assert.Equal("Please select a Character/Actor to delete.", Answer())
        Ui(Sub()
               m.txtTitle.Text = "Bad Cover"
               ' An image has to be set, or the cover file name would not be checked at all;
               ' ResizeImage fits it to the picture box.
               m.imgCover.Image = ResizeImage(True, m.imgCover.Size, MakePicture("bad.png"))
               m.txtCoverFileName.Text = "a:b"
           End Sub)
        UiBegin(Sub() Click(m.cmdOK))
        Assert.Equal("Cover File Name is not valid.", Answer())
        ' After the refusal the form switches itself to tab index 2.
        Assert.Equal(2, Ui(Function() m.ManualTabs.SelectedIndex))
        Ui(Sub() m.txtCoverFileName.Text = "?third")
        UiBegin(Sub() Click(m.cmdOK))
        Assert.Equal("Cover File Name is not valid.", Answer())
        CloseForm(m)
        ' Closing the form without a successful OK stores nothing.
        Assert.Equal(0L, Scalar("SELECT Count(*) FROM Movies"))
    End Sub

    ''' <summary>
    ''' With 50 movies already present, a 51st manual add is dropped without writing a row. New
    ''' String(-1, 1) {} is an empty cast array with no rows and two columns.
    ''' </summary>
    <Fact>
    Public Sub TrialStopsAtFiftyMovies()
        InsertMovies(50)
        AddManual("One Too Many", "2001", "Nobody", {}, {}, New String(-1, 1) {})
        Assert.Equal(50L, Scalar("SELECT Count(*) FROM Movies"))
        Assert.Equal(0L, Scalar("SELECT Count(*) FROM Movies WHERE Title = 'One Too Many'"))
    End Sub

    <Fact>
    Public Sub LetterButtonsAndAllFilterTheListAndPickingARowShowsTheMovie()
        AddTwo()
        ' cmdC keeps only titles starting with C, and cmdAll then brings back every movie.
        Ui(Sub() Click(fMain.cmdC))
        Assert.Equal({"Casablanca"}, ListTitles())
        Ui(Sub() Click(fMain.cmdAll))
        Assert.Equal({"Alien", "Casablanca"}, ListTitles())
        ' Row 0 is Alien because the list is sorted; selecting it fills fMovies.
        Ui(Sub() fMain.lvMain.Items(0).Selected = True)
        Assert.Equal("Alien", Ui(Function() fMovies.txtTitle.Text))
        ' Writers are shown joined with "; " in the order they were added.
        Assert.Equal("Dan O'Bannon; Ronald Shusett", Ui(Function() fMovies.txtWriter.Text))
        Assert.Equal("Sigourney Weaver", Ui(Function() fMovies.lvCast.Items(0).SubItems(1).Text))
        Assert.NotNull(Ui(Function() fMovies.imgCover.Image))
    End Sub

    ''' <summary>
    ''' Runs a search through SearchList with the given field, qualifier and text, and returns the
    ''' titles that the main list then shows.
    ''' </summary>
    Private Shared Function Search(ByVal field As String, ByVal qualifier As String, ByVal text As String) As String()
        SearchList(field, qualifier, text)
        Return ListTitles()
    End Function

    <Fact>
    Public Sub SearchFindsByEachFieldAndQualifier()
        AddTwo()
        AddManual("Schindler's List", "1993", "Steven Spielberg", {"Steven Zaillian"}, {"Drama"}, {{"Oskar Schindler", "Liam Neeson"}})
        ' "Equals" on Title ignores case, and the apostrophe in the text must not break the query.
        Assert.Equal({"Schindler's List"}, Search("Title", "Equals", "schindler's list"))
        ' The years are compared on both sides of 1950: Casablanca (1942) is below it, Alien
        ' (1979) and Schindler's List (1993) are above.
        Assert.Equal({"Casablanca"}, Search("Year", "Less Than", "1950"))
        Assert.Equal({"Alien", "Schindler's List"}, Search("Year", "Greater Than", "1950"))
        Assert.Equal({"Casablanca", "Schindler's List"}, Search("Genre", "Equals", "Drama"))
        ' "Contains" matches part of an actor's name regardless of case.
        Assert.Equal({"Alien"}, Search("Actor", "Contains", "weaver"))
        Assert.Equal({"Schindler's List"}, Search("Director", "Starts With", "Steven"))
        Assert.Equal({"Alien"}, Search("Writer", "Contains", "O'Ban"))
        ' Panel 2 reflects the last search, the Writer search with its one hit, while panel 3
        ' counts the whole catalogue of 3 movies.
        Assert.Equal("  Movie List: 1", Ui(Function() fMain.sbMain.Panels(2).Text))
        Assert.Equal("  Total: 3", Ui(Function() fMain.sbMain.Panels(3).Text))
        Ui(Sub()
               fMain.cbField.Text = "Title"
               fMain.cbQualifier.Text = "Starts With"
               fMain.txtFilter.Text = "Cas"
               ' Chr(13) is the Enter key; the private KeyPress handler is called through
               ' reflection so that Enter in the filter box runs the search the same way the
               ' button does.
               CallPrivate(fMain, "txtFilter_KeyPress", fMain.txtFilter, New KeyPressEventArgs(Chr(13)))
           End Sub)
        Assert.Equal({"Casablanca"}, ListTitles())
        Ui(Sub() fMain.txtFilter.Text = "")
        UiBegin(Sub() Click(fMain.cmdSearch))
        ' An empty filter text is refused with a message before any search runs.
        Assert.Equal("Please enter the search criteria.", Answer())
    End Sub

    <Fact>
    Public Sub GroupsListValuesWithUnknownAndTheirMovies()
        AddTwo()
        Ui(Sub() fMain.cbGroups.SelectedItem = "Directors")
        Dim nodes As String() = Ui(Function() fMain.tvMain.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        ' Casablanca's empty director is grouped as "(Unknown)", which sorts before the named
        ' director.
        Assert.Equal({"(Unknown)", "Ridley Scott"}, nodes)
        ' The movie titles appear as child nodes once the group node is expanded.
        Ui(Sub() fMain.tvMain.Nodes(0).Expand())
        Assert.Equal("Casablanca", Ui(Function() fMain.tvMain.Nodes(0).Nodes(0).Text))
        Ui(Sub() fMain.tvMain.SelectedNode = fMain.tvMain.Nodes(0).Nodes(0))
        Assert.Equal("Casablanca", Ui(Function() fMovies.txtTitle.Text))
        ' The group name appears in the label that is the second control of the left group panel's
        ' parent.
        Assert.Equal("Directors", Ui(Function() CType(fMain.pnlLeftGroup.Parent.Controls(1), Label).Text))
    End Sub

    <Fact>
    Public Sub EditLoadsTheShownMovieAndReplacesItsRows()
        AddTwo()
        Ui(Sub()
               ' Alien gets an IMDb number so the test can check that an edit keeps it; row 0 is
               ' Alien.
               DB.ExNonQuery("UPDATE Movies SET IMDbNumber = '0078748' WHERE Title = 'Alien'")
               fMain.lvMain.Items(0).Selected = True
           End Sub)
        UiBegin(Sub() Click(fMain.cmdEdit))
        Dim m As Movies.frmManual = WaitForForm(Of Movies.frmManual)()
        Assert.Equal("Alien", Ui(Function() m.txtTitle.Text))
        Assert.Equal(2, Ui(Function() m.lvWriters.Items.Count))
        Assert.True(Ui(Function() m.ckHorror.Checked))
        Ui(Sub()
               m.txtTitle.Text = "Alien (Director's Cut)"
               ' Tab 1 holds the writers list. Deleting the second of Alien's two writers leaves
               ' one, and ticking Thriller next to Horror gives two genres.
               m.ManualTabs.SelectedIndex = 1
               m.lvWriters.Items(1).Selected = True
               Click(m.cmdWriterDelete)
               m.ckThriller.Checked = True
           End Sub)
        UiBegin(Sub() Click(m.cmdOK))
        WaitClosed(Of Movies.frmManual)()
        ' The apostrophe is doubled inside the SQL literal.
        Dim id As Object = Scalar("SELECT MovieID FROM Movies WHERE Title = 'Alien (Director''s Cut)'")
        Assert.Equal("0078748", Scalar("SELECT IMDbNumber FROM Movies WHERE MovieID = " & id))
        Assert.Equal(1L, Scalar("SELECT Count(*) FROM Writers WHERE MovieID = " & id))
        Assert.Equal(2L, Scalar("SELECT Count(*) FROM Genre WHERE MovieID = " & id))
        ' The cast stays at 2 rows and the movie count at 2, so the edit replaced the existing
        ' rows in place rather than adding a second movie.
        Assert.Equal(2L, Scalar("SELECT Count(*) FROM MovieCast WHERE MovieID = " & id))
        Assert.Equal(2L, Scalar("SELECT Count(*) FROM Movies"))
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesAllRowsAndTheCover()
        ' With no movie shown, Delete refuses before asking anything.
        UiBegin(Sub() Click(fMain.mnuDelete))
        Assert.Equal("Please first select a movie to delete.", Answer())
        AddTwo()
        ' The A filter leaves only Alien, so row 0 is Alien and the list is empty once Alien is
        ' gone.
        Ui(Sub() Click(fMain.cmdA))
        Ui(Sub() fMain.lvMain.Items(0).Selected = True)
        UiBegin(Sub() Click(fMain.mnuDelete))
        ' Answering No must leave both movies in place.
        Assert.Equal("Are you sure you wish to delete this movie?", Answer(DialogResult.No))
        Assert.Equal(2L, Scalar("SELECT Count(*) FROM Movies"))
        UiBegin(Sub() Click(fMain.mnuDelete))
        Answer(DialogResult.Yes)
        WaitUntil(Function() ListTitles().Length = 0)
        Assert.Equal(1L, Scalar("SELECT Count(*) FROM Movies"))
        For Each t As String In {"MovieCast", "Genre", "Writers"}
            ' Counting distinct MovieID in each child table shows that only Casablanca's rows
            ' remain.
            Assert.Equal(1L, Scalar("SELECT Count(Distinct MovieID) FROM " & t))
        Next
        ' Deleting Alien also removes its cover file.
        Assert.False(File.Exists(Path.Combine(Folder, "Covers", "Alien.jpg")))
    End Sub
End Class
