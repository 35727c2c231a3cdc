Imports Mono.Data.Sqlite

Public Class StartTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, but TestApp.Start returns at once after the first
    ''' call, so all tests share one running program.
    ''' </summary>
    Public Sub New()
        TestApp.Start()
    End Sub

    <Fact>
    Public Sub FirstStartCreatesTheDatabaseSettingsAndCoversAndShowsTheMainWindow()
        Dim tables As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "MovieMania.mmd"))
            cn.Open()
            ' SQLite creates sqlite_sequence by itself for AUTOINCREMENT tables, so it is left
            ' out. Ordering by name lets the list match the alphabetical array below.
            Using r As SqliteDataReader = New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name <> 'sqlite_sequence' ORDER BY name", cn).ExecuteReader()
                While r.Read()
                    tables.Add(r.GetString(0))
                End While
            End Using
        End Using
        Assert.Equal({"Genre", "MovieCast", "Movies", "Writers"}, tables)
        Assert.True(File.Exists(Path.Combine(Folder, "IMDb.xml")))
        Assert.True(File.Exists(Path.Combine(Folder, "DownloadSettings.xml")))
        Assert.True(Directory.Exists(Path.Combine(Folder, "Covers")))
        ' StartTitle is read inside Start, before any test adds movies, so the count of 0 holds
        ' whatever order the tests run in.
        Assert.Equal("Trial Version (0 of 50 entries)", StartTitle)
        Assert.True(Ui(Function() fMain.mnuRegister.Enabled))
        ' The header is found by position, as control 1 of the panel's parent.
        Assert.Equal("Movie List", Ui(Function() CType(fMain.pnlLeftMain.Parent.Controls(1), Label).Text))
    End Sub
End Class
