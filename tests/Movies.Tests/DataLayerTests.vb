''' <summary>
''' Tests the database layer of the program: reopening at a later start, restoring from the backup,
''' refusing a file that is not a database, a broken settings file and a failing query. Restart
''' plays the database part of a later start on the form thread. It closes the open connection,
''' gives fSplash a new frmSplash, calls the private CheckAndCreateDB through reflection, opens the
''' database again, and shows all movies so the list can be read. Tests that replace or delete the
''' database file close AccessDB.mConnection first, and the one that spoils the file puts it back
''' afterwards.
''' </summary>
Public Class DataLayerTests
    Public Sub New()
        TestApp.Start()
        ClearCatalogue()
    End Sub

    ''' <summary>
    ''' Runs the database part of a later start: CheckAndCreateDB, then OpenDatabase.
    ''' </summary>
    Private Shared Sub Restart()
        Ui(Sub()
               AccessDB.mConnection.Close()
               fSplash = New Movies.frmSplash
               Assert.True(CBool(CallPrivate(GetType(Movies.Global), "CheckAndCreateDB")))
               Assert.True(OpenDatabase())
               ' cmdAll fills the main list again after reopening, so that callers can read titles
               ' from it.
               Click(fMain.cmdAll)
           End Sub)
    End Sub

    <Fact>
    Public Sub LaterStartCompactsTheFileAndKeepsTheMovies()
        AddManual("Up", "2009", "Pete Docter", {"Bob Peterson"}, {"Animation"}, {{"Russell", "Jordan Nagai"}})
        AddManual("Alien", "1979", "Ridley Scott", {}, {}, New String(-1, 1) {})
        Restart()
        ' The later start must not leave a MovieMania1.mmd file behind in the folder.
        Assert.False(File.Exists(Path.Combine(Folder, "MovieMania1.mmd")))
        Assert.Equal({"Alien", "Up"}, Ui(Function() fMain.lvMain.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()))
        AddManual("Casablanca", "1942", "Michael Curtiz", {}, {}, New String(-1, 1) {})
        ' A movie added after reopening gets its own MovieID next to the two kept ones, giving 3.
        Assert.Equal(3L, Scalar("SELECT Count(Distinct MovieID) FROM Movies"))
    End Sub

    <Fact>
    Public Sub MissingFileIsRestoredFromTheBackup()
        AddManual("Casablanca", "1942", "Michael Curtiz", {"Howard Koch"}, {"Drama"}, {{"Ilsa Lund", "Ingrid Bergman"}})
        Ui(Sub()
               ' The connection is closed so that the file can be copied and deleted. The backup
               ' is a copy of the current data, so a restore must bring back Casablanca and its
               ' cast.
               AccessDB.mConnection.Close()
               File.Copy(Path.Combine(Folder, "MovieMania.mmd"), Path.Combine(Folder, "MovieManiaBackup.mmd"), True)
               File.Delete(Path.Combine(Folder, "MovieMania.mmd"))
           End Sub)
        Restart()
        Assert.Equal("Casablanca", Ui(Function() fMain.lvMain.Items(0).SubItems(1).Text))
        Assert.Equal("Ingrid Bergman", Scalar("SELECT Actor FROM MovieCast"))
    End Sub

    <Fact>
    Public Sub FileThatIsNoDatabaseDoesNotOpen()
        Dim db As String = Path.Combine(Folder, "MovieMania.mmd")
        Dim opened As Object = Nothing
        Ui(Sub() AccessDB.mConnection.Close())
        ' The real file is kept aside and copied back in Finally, so that later tests still open a
        ' working database.
        File.Copy(db, db & ".keep", True)
        File.WriteAllText(db, "This is not a database file, only some text in its place.")
        Try
            ' OpenDatabase shows a message box here, so it runs through UiBegin and its result
            ' reaches opened only after Answer dismisses the box; hence the wait.
            UiBegin(Sub() opened = OpenDatabase())
            Assert.Contains("not a database", Answer())
            WaitUntil(Function() opened IsNot Nothing)
            Assert.False(CBool(opened))
        Finally
            File.Copy(db & ".keep", db, True)
            File.Delete(db & ".keep")
            Ui(Sub() OpenDatabase())
        End Try
    End Sub

    <Fact>
    Public Sub UnreadableSettingsFileIsToldAndNotSavedOver()
        ' The XML is cut off inside an element, so it cannot be parsed.
        Dim broken As String = "<ApplicationSettings><Section Name=""Settings""><Key Name=""IP"""
        File.WriteAllText(Path.Combine(Folder, "Broken.xml"), broken)
        Dim saved As Boolean = False
        UiBegin(Sub()
                    Dim s As New Movies.Settings("Broken.xml")
                    ' Setting a property would save the settings; the assertion below requires the
                    ' unreadable file to stay byte for byte as written.
                    s.IP = "http://127.0.0.1:18082/"
                    saved = True
                End Sub)
        Assert.Contains("Broken.xml", Answer())
        WaitUntil(Function() saved)
        Assert.Equal(broken, File.ReadAllText(Path.Combine(Folder, "Broken.xml")))
    End Sub

    <Fact>
    Public Sub FailingQueryIsShownNotThrown()
        ' The starting value "not run" lets the wait below tell a returned Nothing apart from a
        ' call that has not finished.
        Dim reader As Object = "not run"
        ' The bad query is reported in a message box, and DReader returns Nothing instead of
        ' throwing.
        UiBegin(Sub() reader = DB.DReader("SELECT Title FROM Nowhere"))
        Assert.Contains("no such table", Answer())
        WaitUntil(Function() reader Is Nothing)
    End Sub
End Class
