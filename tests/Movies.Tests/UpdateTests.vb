Imports System.Diagnostics

''' <summary>
''' Help > Check for Updates against a plain web folder served by python3's http.server, as the
''' README sets it up.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Port 18082 belongs to the python server that the constructor starts for every test. The
    ''' chunked-response test therefore listens on 18083 so the two don't clash.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:18082/"
    Private ReadOnly served As String = Path.Combine(Folder, "updates")
    Private ReadOnly server As Process

    ''' <summary>
    ''' A fresh served folder, Version.dat at 1.0 and a new server are set up before each test;
    ''' Dispose stops the server after it.
    ''' </summary>
    Public Sub New()
        TestApp.Start()
        If Directory.Exists(served) Then Directory.Delete(served, True)
        Directory.CreateDirectory(served)
        ' Stale copies from an earlier test would corrupt the exists and not-exists assertions.
        For Each f As String In {"Notes.txt", "Everything.txt"}
            File.Delete(Path.Combine(Folder, f))
        Next
        ' 1.0 is the installed version that each Serve value is measured against: 1.1 is one step
        ' newer, 1.2 two steps, 1.0 the same.
        File.WriteAllText(Path.Combine(Folder, "Version.dat"), "[Versionlist]" & vbCrLf & "VersionScript=1.0" & vbCrLf)
        File.WriteAllText(Path.Combine(served, "Notes.txt"), "Release notes")
        File.WriteAllText(Path.Combine(served, "Everything.txt"), "Full update")
        ' The new IMDb.xml sends searches to this folder, where "Find" answers every search.
        Dim imdb As String = File.ReadAllText(Path.Combine(Folder, "IMDb.xml"))
        ' Group 1 keeps the attribute text up to the opening quote. [^"]* then replaces only the
        ' old value, up to its closing quote, with Site.
        File.WriteAllText(Path.Combine(served, "IMDb.xml"), Text.RegularExpressions.Regex.Replace(imdb, "(Name=""IMDbAddress"" Value="")[^""]*", "$1" & Site))
        ' The link's tt1049413 becomes the 1049413 that the search test expects.
        File.WriteAllText(Path.Combine(served, "Find"), "<html><body><A HREF=""/title/tt1049413/"">Up</A></body></html>")
        Dim s As New Movies.Settings("DownloadSettings.xml")
        ' The updater's address points at the local server. The empty-address test shows that this
        ' value is the address the downloader checks.
        s.IP = Site
        Dim info As New ProcessStartInfo("python3", "-m http.server 18082 --bind 127.0.0.1 --directory """ & served & """")
        ' Redirecting output requires UseShellExecute to be False.
        info.UseShellExecute = False
        info.RedirectStandardError = True
        info.RedirectStandardOutput = True
        server = Process.Start(info)
        ' The pipes are read asynchronously, so the server's request log cannot fill them and
        ' stall the server.
        server.BeginErrorReadLine()
        server.BeginOutputReadLine()
        ' Process.Start returns before python listens, so this polls for up to 30 seconds until a
        ' file is served.
        WaitForSite(Site & "Notes.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit frees port 18082 before the next test's constructor starts another server.
        server.Kill()
        server.WaitForExit()
    End Sub

    Private Sub Serve(ByVal version As String)
        ' In the tests, one step newer fetches the FILESCRIPT list and two steps newer fetches the
        ' FILE-UPDATESCRIPT list.
        File.WriteAllText(Path.Combine(served, "UpdateVersion.xml"), "[Versionlist]" & vbCrLf & "VersionScript=" & version & vbCrLf & vbCrLf & "[UPDATELIST]" & vbCrLf & "FILESCRIPT1=IMDb.xml" & vbCrLf & "FILESCRIPT2=Notes.txt" & vbCrLf & "FILE-UPDATESCRIPT1=Everything.txt" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Opens Check for Updates and clicks Start.
    ''' </summary>
    Private Shared Function StartCheck() As Movies.frmDownloader
        ' UiBegin does not hold the test thread while the click opens the downloader window.
        UiBegin(Sub() fMain.mnuCheckUpdates.PerformClick())
        Dim f As Movies.frmDownloader = WaitForForm(Of Movies.frmDownloader)()
        ' Start is queued, not awaited, so the caller can still answer message boxes that the
        ' check raises.
        UiBegin(Sub() Click(f.cmdStart))
        Return f
    End Function

    ''' <summary>
    ''' Opens Check for Updates, clicks Start and returns the status it ends with.
    ''' </summary>
    Private Shared Function CheckForUpdates() As String
        Dim f As Movies.frmDownloader = StartCheck()
        ' Both "All files successfully downloaded." and "All files are up to date." match, while a
        ' failure status never does and times out.
        WaitUntil(Function() Ui(Function() f.StatusLabel.Text.StartsWith("All files")))
        Dim status As String = Ui(Function() f.StatusLabel.Text)
        Ui(Sub() Click(f.cmdClose))
        WaitClosed(Of Movies.frmDownloader)()
        Return status
    End Function

    Private Function InstalledVersion() As String
        ' "VersionScript=" has 14 characters, so "VersionScript=1.1" gives "1.1". First throws if
        ' the line is missing.
        Return File.ReadAllLines(Path.Combine(Folder, "Version.dat")).First(Function(l) l.StartsWith("VersionScript=")).Substring(14)
    End Function

    <Fact>
    Public Sub OneStepNewerDownloadsTheFileListAndTheNextSearchUsesTheNewSettings()
        Serve("1.1")
        Assert.Equal("All files successfully downloaded.", CheckForUpdates())
        Assert.Equal("Release notes", File.ReadAllText(Path.Combine(Folder, "Notes.txt")))
        ' The served copy is the one that points searches at Site.
        Assert.Equal(File.ReadAllText(Path.Combine(served, "IMDb.xml")), File.ReadAllText(Path.Combine(Folder, "IMDb.xml")))
        Assert.False(File.Exists(Path.Combine(Folder, "Everything.txt")))
        ' No temporary Downloading_ files may be left after a successful download.
        Assert.Empty(Directory.GetFiles(Folder, "Downloading_*"))
        Assert.Equal("1.1", InstalledVersion())

        ' The search can only return the Find page's number if the program reads the downloaded
        ' IMDb.xml.
        UiBegin(Sub() Click(fMain.cmdIMDbAdd))
        Dim search As Movies.frmSearch = WaitForForm(Of Movies.frmSearch)()
        Ui(Sub() search.txtTitle.Text = "Up")
        UiBegin(Sub() Click(search.cmdSearch))
        WaitUntil(Function() Ui(Function() search.lvMovieTitles.Items.Count = 1))
        Assert.Equal("1049413", Ui(Function() search.lvMovieTitles.Items(0).SubItems(1).Text))
        CloseForm(search)
    End Sub

    <Fact>
    Public Sub TwoStepsNewerTakesTheFullUpdateList()
        ' Two steps above 1.0, only Everything.txt arrives and Notes.txt does not.
        Serve("1.2")
        Assert.Equal("All files successfully downloaded.", CheckForUpdates())
        Assert.Equal("Full update", File.ReadAllText(Path.Combine(Folder, "Everything.txt")))
        Assert.False(File.Exists(Path.Combine(Folder, "Notes.txt")))
        Assert.Equal("1.2", InstalledVersion())
    End Sub

    <Fact>
    Public Sub SameVersionIsUpToDateAndDownloadsNothing()
        Serve("1.0")
        Assert.Equal("All files are up to date.", CheckForUpdates())
        Assert.False(File.Exists(Path.Combine(Folder, "Notes.txt")))
        Assert.Equal("1.0", InstalledVersion())
    End Sub

    <Fact>
    Public Sub FailuresAreToldAndTheVersionIsKeptForTheNextCheck()
        ' "1.0 beta" is not a whole number, so the check is expected to show an error mentioning
        ' Integer.
        File.WriteAllText(Path.Combine(Folder, "Version.dat"), "[Versionlist]" & vbCrLf & "VersionScript=1.0 beta" & vbCrLf)
        Serve("1.1")
        Dim f As Movies.frmDownloader = StartCheck()
        Assert.Contains("Integer", Answer())
        ' After the failure Start comes back enabled, which lets the same form run a second check.
        WaitUntil(Function() Ui(Function() f.cmdStart.Enabled))
        File.WriteAllText(Path.Combine(Folder, "Version.dat"), "[Versionlist]" & vbCrLf & "VersionScript=1.0" & vbCrLf)
        ' Missing.txt is absent from the served folder, so the server answers 404. Notes.txt still
        ' arrives, but the version stays 1.0 so the next check tries again.
        File.WriteAllText(Path.Combine(served, "UpdateVersion.xml"), "[Versionlist]" & vbCrLf & "VersionScript=1.1" & vbCrLf & "[UPDATELIST]" & vbCrLf & "FILESCRIPT1=Notes.txt" & vbCrLf & "FILESCRIPT2=Missing.txt" & vbCrLf)
        UiBegin(Sub() Click(f.cmdStart))
        Assert.Contains("404", Answer())
        WaitUntil(Function() Ui(Function() f.StatusLabel.Text) = "Not all files were downloaded.")
        Assert.Equal("Release notes", File.ReadAllText(Path.Combine(Folder, "Notes.txt")))
        Assert.Equal("1.0", InstalledVersion())
        CloseForm(f)
    End Sub

    <Fact>
    Public Sub VersionFileThatCannotBeWrittenIsAnError()
        ' Saving into a folder that does not exist must throw rather than fail silently.
        Assert.ThrowsAny(Of Exception)(Sub() Call New Movies.INIFile.INIFileClass().SaveToFile(Path.Combine(Folder, "missing", "Version.dat")))
    End Sub

    <Fact>
    Public Sub UpdateLandsInTheProgramFolderWhenTheWorkingFolderIsAnother()
        Dim other As String = Path.Combine(Folder, "elsewhere")
        Directory.CreateDirectory(other)
        File.Copy(Path.Combine(Folder, "DownloadSettings.xml"), Path.Combine(other, "DownloadSettings.xml"), True)
        Serve("1.1")
        ' The assertions below read Folder, so the updater must write to the program folder and
        ' not to the working folder.
        Directory.SetCurrentDirectory(other)
        Try
            Assert.Equal("All files successfully downloaded.", CheckForUpdates())
        Finally
            ' The working folder is restored even when the assertion fails, so later tests resolve
            ' relative paths in Folder.
            Directory.SetCurrentDirectory(Folder)
        End Try
        Assert.Equal("Release notes", File.ReadAllText(Path.Combine(Folder, "Notes.txt")))
        Assert.Equal("1.1", InstalledVersion())
    End Sub

    <Fact>
    Public Sub ServerThatGivesNoLengthStillServesTheUpdate()
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:18083/")
        listener.Start()
        Dim serving As New Threading.Thread(Sub()
                                                Try
                                                    Do
                                                        Dim ctx As Net.HttpListenerContext = listener.GetContext()
                                                        ' The request path maps to a file in the served
                                                        ' folder. Any error, including the one GetContext
                                                        ' raises once the listener closes, ends the loop and
                                                        ' the thread.
                                                        Dim bytes As Byte() = File.ReadAllBytes(Path.Combine(served, ctx.Request.Url.AbsolutePath.TrimStart("/"c)))
                                                        ' Chunked sending leaves out Content-Length, the
                                                        ' case this test covers.
                                                        ctx.Response.SendChunked = True
                                                        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                                        ctx.Response.Close()
                                                    Loop
                                                Catch
                                                End Try
                                            End Sub)
        ' A background thread blocked in GetContext cannot keep the test process alive.
        serving.IsBackground = True
        serving.Start()
        Dim s As New Movies.Settings("DownloadSettings.xml")
        s.IP = "http://127.0.0.1:18083/"
        Serve("1.1")
        Try
            Assert.Equal("All files successfully downloaded.", CheckForUpdates())
        Finally
            ' Closing the listener stops the serving thread. The next constructor sets the address
            ' back to Site.
            listener.Close()
        End Try
        Assert.Equal("Release notes", File.ReadAllText(Path.Combine(Folder, "Notes.txt")))
    End Sub

    <Fact>
    Public Sub EmptyAddressLeavesStartDisabled()
        Dim s As New Movies.Settings("DownloadSettings.xml")
        s.IP = ""
        UiBegin(Sub() fMain.mnuCheckUpdates.PerformClick())
        ' The message box must be answered first; the tests reach the downloader form only after
        ' it.
        Assert.Equal("Cannot continue no valid URI\URL provided.", Answer())
        Dim f As Movies.frmDownloader = WaitForForm(Of Movies.frmDownloader)()
        ' The form turns Start off once the message is answered.
        WaitUntil(Function() Not Ui(Function() f.cmdStart.Enabled))
        ' Closing opens no dialog, so Ui can wait for the click to finish.
        Ui(Sub() Click(f.cmdClose))
        WaitClosed(Of Movies.frmDownloader)()
    End Sub
End Class
