''' <summary>
''' Runs on its own (tests/run), since Exit ends the program's Main.
''' </summary>
Public Class ExitTests
    <Fact>
    Public Sub ExitClosesTheProgramAndWritesTheBackup()
        TestApp.Start()
        AddManual("Up", "2009", "Pete Docter", {}, {}, New String(-1, 1) {})
        WaitUntil(Function() Ui(Function() fMain.MovieList) = 1)
        UiBegin(Sub() fMain.mnuExit.PerformClick())
        Assert.True(MainDone.WaitOne(30000))
        Assert.Equal(File.ReadAllBytes(Path.Combine(Folder, "MovieMania.mmd")), File.ReadAllBytes(Path.Combine(Folder, "MovieManiaBackup.mmd")))
    End Sub
End Class
