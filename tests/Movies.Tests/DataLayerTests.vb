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
               Click(fMain.cmdAll)
           End Sub)
    End Sub

    <Fact>
    Public Sub LaterStartCompactsTheFileAndKeepsTheMovies()
        AddManual("Up", "2009", "Pete Docter", {"Bob Peterson"}, {"Animation"}, {{"Russell", "Jordan Nagai"}})
        AddManual("Alien", "1979", "Ridley Scott", {}, {}, New String(-1, 1) {})
        Restart()
        Assert.False(File.Exists(Path.Combine(Folder, "MovieMania1.mmd")))
        Assert.Equal({"Alien", "Up"}, Ui(Function() fMain.lvMain.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()))
        AddManual("Casablanca", "1942", "Michael Curtiz", {}, {}, New String(-1, 1) {})
        Assert.Equal(3L, Scalar("SELECT Count(Distinct MovieID) FROM Movies"))
    End Sub

    <Fact>
    Public Sub MissingFileIsRestoredFromTheBackup()
        AddManual("Casablanca", "1942", "Michael Curtiz", {"Howard Koch"}, {"Drama"}, {{"Ilsa Lund", "Ingrid Bergman"}})
        Ui(Sub()
               AccessDB.mConnection.Close()
               File.Copy(Path.Combine(Folder, "MovieMania.mmd"), Path.Combine(Folder, "MovieManiaBackup.mmd"), True)
               File.Delete(Path.Combine(Folder, "MovieMania.mmd"))
           End Sub)
        Restart()
        Assert.Equal("Casablanca", Ui(Function() fMain.lvMain.Items(0).SubItems(1).Text))
        Assert.Equal("Ingrid Bergman", Scalar("SELECT Actor FROM MovieCast"))
    End Sub

    <Fact>
    Public Sub FailingQueryIsShownNotThrown()
        Dim reader As Object = "not run"
        UiBegin(Sub() reader = DB.DReader("SELECT Title FROM Nowhere"))
        Assert.Contains("no such table", Answer())
        WaitUntil(Function() reader Is Nothing)
    End Sub
End Class
