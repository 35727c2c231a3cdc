Imports System.IO
Imports System.Net

Public Class frmDownloader
    ''' <summary>
    ''' Base address for every request; it is filled from the settings on load, and each file's last
    ''' path segment is appended to it.
    ''' </summary>
    Public DownloadURL As String = ""
    ''' <summary>
    ''' The update list, fetched first into the program's folder, parsed, then deleted.
    ''' </summary>
    Private UpdateDatFile As String = "UpdateVersion.xml"
    ''' <summary>
    ''' When True, each listed file is written under a temporary name and moved over the real file
    ''' only after its download completes.
    ''' </summary>
    Private bRenameUntilDownloaded As Boolean = False

    ''' <summary>
    ''' Requests sURL plus the last segment of Filename and streams it into Filename &amp; Suffix
    ''' while updating the bar and size label. It returns True on success; on any exception it shows
    ''' the message and returns False. With Rename, "a.dll" is written as "Downloading_a.dll" and
    ''' then moved onto "a.dll".
    ''' </summary>
    Public Function DownloadFile(ByVal sURL As String, ByVal pProgress As ProgressBar, ByVal Filename As String, ByVal Suffix As String, ByVal Rename As Boolean) As Boolean
        Dim bytBuffer(999) As Byte
        ' Starts at 1 so the loop runs at least once; Read returns 0 only at end of stream.
        Dim bytesRead As Int32 = 1
        Dim TargetFilename As String
        Dim DownloadFilename As String

        Try
            ' The files are written to, renamed in and read from the program's folder.
            SetAppPath()
            pProgress.Value = 0

            'Creates the web request. 
            Dim hwrDownloader As HttpWebRequest = HttpWebRequest.Create(sURL & GetFilename(Filename))
            Dim webResponse As HttpWebResponse = hwrDownloader.GetResponse
            DownloadFilename = Filename & Suffix
            TargetFilename = DownloadFilename
            If Rename = True Then
                DownloadFilename = "Downloading_" & DownloadFilename
            End If
            ' Rejects names that resolve outside the current directory, such as "..\x" or a rooted
            ' path.
            If Not IsInsideFolder(Directory.GetCurrentDirectory(), DownloadFilename) Then
                Throw New ArgumentException("Invalid file name: " & Filename)
            End If
            ' With renaming, both names are later joined to GetAppPath() for the delete and move,
            ' so both must stay inside that folder too.
            If Rename = True AndAlso (Not IsInsideFolder(GetAppPath(), DownloadFilename) OrElse Not IsInsideFolder(GetAppPath(), TargetFilename)) Then
                Throw New ArgumentException("Invalid file name: " & Filename)
            End If
            Dim fsNewFile As New FileStream(DownloadFilename, FileMode.Create)
            Dim webStream As Stream = webResponse.GetResponseStream

            'Sets the maximum value of the progress bar; a server may not give the length (-1).
            pProgress.Maximum = Math.Max(webResponse.ContentLength, 0)

            'Reads from the web.
            Do While bytesRead <> 0
                bytesRead = webStream.Read(bytBuffer, 0, bytBuffer.Length)
                ' Writes only the bytes actually read; the final zero-byte read writes nothing.
                fsNewFile.Write(bytBuffer, 0, bytesRead)

                'Increments the progressbar

                If pProgress.Value + bytesRead <= pProgress.Maximum Then
                    pProgress.Value += bytesRead
                Else
                    pProgress.Value = pProgress.Maximum
                End If
                ' With an unknown length (-1), CInt(-1 / 1024) rounds to 0, so the label shows "of
                ' 0kb".
                filesizeLabel.Text = "Downloading " & CInt(pProgress.Value / 1024) & "kb of " & CInt(webResponse.ContentLength / 1024) & "kb"
                ' The download runs on the UI thread, so this lets the form repaint between
                ' chunks.
                Application.DoEvents()
            Loop

            'Ensures the progressbar reaches the max
            pProgress.Value = pProgress.Maximum

            'Closes the stream.
            webStream.Close()
            fsNewFile.Close()

            'Rename the file name to the original name.
            DownloadFile = True
            ' The old target is deleted first because File.Move throws when the destination
            ' already exists.
            If Rename = True Then
                File.Delete(GetAppPath() + "\" + TargetFilename)
                File.Move(GetAppPath() + "\" + DownloadFilename, GetAppPath() + "\" + TargetFilename)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Download", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
    End Function

    Private Function IsInsideFolder(ByVal baseFolder As String, ByVal relativePath As String) As Boolean
        ' The trailing separator keeps "C:\app" from matching "C:\app2\x" in the prefix test
        ' below.
        Dim baseFull As String = Path.GetFullPath(baseFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim targetFull As String = Path.GetFullPath(Path.Combine(baseFolder, relativePath))
        Return targetFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash, or the whole string when there is none.
    ''' </summary>
    Private Function GetFilename(ByVal Filename As String)
        Dim sData As String()
        sData = Split(Filename, "\")
        GetFilename = sData(UBound(sData))
    End Function

    ''' <summary>
    ''' Downloads the update list, compares its VersionScript with Version.dat's, and fetches the
    ''' listed files when they differ.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim NewVer As IniFile.INIFileClass
        Dim OldVer As IniFile.INIFileClass
        Dim iNewVersion As Integer
        Dim iOldVersion As Integer
        Dim i As Integer
        Dim bUptodate As Boolean
        Dim bAllDownloaded As Boolean = True
        i = 1
        Try
            cmdStart.Enabled = False
            StatusLabel.Text = "Checking for updates  ..."
            Application.DoEvents()

            If DownloadFile(DownloadURL, pbrPercent, UpdateDatFile, "", False) = True Then
                NewVer = New IniFile.INIFileClass
                OldVer = New IniFile.INIFileClass
                NewVer.LoadFromFile(UpdateDatFile)
                ' The list is already parsed into NewVer, so its file is removed.
                File.Delete(Application.StartupPath + "\" + UpdateDatFile)
                Application.DoEvents()
                OldVer.LoadFromFile("Version.dat")
                bUptodate = False
                ' Plain string equality; when equal nothing is fetched, i stays 1 and the status
                ' reads "up to date".
                If NewVer.Find("Versionlist", "VersionScript") = OldVer.Find("Versionlist", "VersionScript") Then
                    bUptodate = True
                End If

                If bUptodate = False Then
                    ' Dots are stripped before comparing: "1.2.1" becomes 121 and "1.2.3" becomes
                    ' 123. A gap above 1 (here 2) picks the FILE-UPDATESCRIPT list, while 122 to
                    ' 123 picks FILESCRIPT.
                    iOldVersion = CInt(Replace(OldVer.Find("Versionlist", "VersionScript"), ".", ""))
                    iNewVersion = CInt(Replace(NewVer.Find("Versionlist", "VersionScript"), ".", ""))

                    If iNewVersion - iOldVersion > 1 Then
                        ' Keys are read as FILE-UPDATESCRIPT1, 2, ...; the first missing or empty
                        ' one ends the loop.
                        While NewVer.Find("UPDATELIST", "FILE-UPDATESCRIPT" & i) > ""
                            StatusLabel.Text = "Downloading  " & GetFilename(NewVer.Find("UPDATELIST", "FILE-UPDATESCRIPT" & i)) & " ..."
                            ' A failed file only clears bAllDownloaded; the remaining files are
                            ' still tried.
                            If Not DownloadFile(DownloadURL, pbrPercent, NewVer.Find("UPDATELIST", "FILE-UPDATESCRIPT" & i), "", bRenameUntilDownloaded) Then bAllDownloaded = False
                            i = i + 1
                        End While
                    Else
                        While NewVer.Find("UPDATELIST", "FILESCRIPT" & i) > ""
                            StatusLabel.Text = "Downloading  " & GetFilename(NewVer.Find("UPDATELIST", "FILESCRIPT" & i)) & " ..."
                            If Not DownloadFile(DownloadURL, pbrPercent, NewVer.Find("UPDATELIST", "FILESCRIPT" & i), "", bRenameUntilDownloaded) Then bAllDownloaded = False
                            i = i + 1
                        End While
                    End If
                    pbrPercent.Value = 0
                    OldVer.Addvalue("Versionlist", "VersionScript", NewVer.Find("Versionlist", "VersionScript"))
                    OldVer.Addvalue("Versionlist", "Last Script Update", Date.Now)
                    ' The new version is kept only when every listed file came, so a later check
                    ' fetches the missing ones again.
                    If bAllDownloaded Then OldVer.SaveToFile("Version.dat")
                End If
                ' Any failure wins. Otherwise i > 1 means at least one listed file was fetched. A
                ' version change with an empty list also reads "up to date".
                StatusLabel.Text = IIf(Not bAllDownloaded, "Not all files were downloaded.", IIf(i > 1, "All files successfully downloaded.", "All files are up to date."))
                filesizeLabel.Text = ""
                pbrPercent.Value = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Download", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' The button is re-enabled only after an exception; a normal run leaves it disabled.
            cmdStart.Enabled = True
        End Try
    End Sub

    Private Sub frmDownloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oSettings As Settings
        ' The IP value supplies the base URL; an empty one disables Start.
        oSettings = New Settings("DownloadSettings.xml")
        DownloadURL = oSettings.IP
        If DownloadURL = "" Then
            MsgBox("Cannot continue no valid URI\URL provided.")
            cmdStart.Enabled = False
        End If
        ' Compared in upper case, so "yes" or "Yes" also turns on renaming.
        If UCase$(oSettings.RenameUntilDownloaded) = "YES" Then
            bRenameUntilDownloaded = True
        End If
        Refresh()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
