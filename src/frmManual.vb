' Provides a window for entering or editing a movie by hand: title and details, writers, cast,
' genre checkboxes and a cover picture. LoadMovie fills the controls from the Movies, MovieCast,
' Writers and Genre tables, opening the shared fMovies window if needed and giving it the MovieID.
' cmdOK_Click validates the cover name, saves the cover as a JPEG under the Covers folder, copies
' every field and list into fMovies, then calls SaveMovie or UpdateMovie. EditMode defaults to
' Add, so it must be set to Edit before OK is pressed for an update.
Imports System.IO

Public Class frmManual
    Inherits System.Windows.Forms.Form

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        tabMovie.Selected = True
        ' Starts the fade-in; tmFadeIn_Tick stops the timer once the form is fully opaque.
        tmFadeIn.Enabled = True

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' Cancel leaves the cover as it was, even when a file was picked before.
        If ofdOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            If Not ofdOpen.FileName = "" Then
                ' The extension is stripped so the box holds only the base name, e.g.
                ' C:\pics\poster.png gives poster; cmdOK_Click later appends .jpg to it.
                Dim sFileName As String = Path.GetFileName(ofdOpen.FileName)
                If Path.HasExtension(ofdOpen.FileName) Then
                    Dim sExt As String = Path.GetExtension(ofdOpen.FileName)
                    sFileName = sFileName.Substring(0, sFileName.Length - sExt.Length)
                End If
                txtCoverFileName.Text = sFileName
                ' ResizeImage gets the picked file's path and Nothing as source control here,
                ' while cmdOK_Click passes an empty path and this form's picture box instead.
                imgCover.Image = ResizeImage(True, imgCover.Size, ofdOpen.FileName, Nothing)
            End If
        Catch exp As Exception
            MessageBox.Show("Could not open file." & vbNewLine & exp.Message, "Open File", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the shown cover at quality 100. Any exception from the encoder or file stream is
    ''' caught and shown here, so cmdOK_Click carries on filling fMovies even when the save failed.
    ''' </summary>
    Private Sub SavePicture(ByVal sFileName As String)
        Try
            SetAppPath()
            Me.SaveJPGWithCompression(imgCover.Image, sFileName, 100)
        Catch exp As Exception
            MessageBox.Show("Save to file failed. " & exp.Message, "Save Picture", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the installed GDI+ encoders and returns the first one whose MIME type equals the given
    ''' text exactly, e.g. image/jpeg.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders() As System.Drawing.Imaging.ImageCodecInfo

        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length()
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j

        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a single Quality parameter (0 to 100 for JPEG) and writes through a FileStream opened
    ''' with FileMode.Create, so an existing cover of the same name is replaced.
    ''' </summary>
    Private Sub SaveJPGWithCompression(ByVal image As Image, ByVal szFileName As String, ByVal lQuality As Long)
        Try
            Dim eps As System.Drawing.Imaging.EncoderParameters
            eps = New System.Drawing.Imaging.EncoderParameters(1)
            eps.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, lQuality)
            Dim ici As System.Drawing.Imaging.ImageCodecInfo
            ici = GetEncoderInfo("image/jpeg")
            Using fs As New FileStream(szFileName, FileMode.Create)
                image.Save(fs, ici, eps)
            End Using
        Catch
            ' SavePicture reports the failure.
            Throw
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Runs first so that a bad cover name stops the save before anything on fMovies is cleared
        ' or changed.
        If Not ValidateImageName() Then
            MessageBox.Show("Cover File Name is not valid.", "Cover File Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tabCover.Selected = True
            txtCoverFileName.Focus()
            Exit Sub
        End If
        ' Opens the shared movie window when it is not open, so the copying below always has a
        ' target.
        If Not IsLoaded("frmMovies") Then
            fMovies = New frmMovies
            fMovies.MdiParent = fMain
            fMovies.Show()
            fMovies.WindowState = FormWindowState.Maximized
        End If

        fMain.Status = "Parsing..."
        ' DoEvents lets the status text repaint before the slower work below.
        Application.DoEvents()

        ' Clears the target form before filling it, so fields and lists from a previously shown
        ' movie do not merge with this one. Add also clears the shown movie's IMDb number and
        ' MovieID; Edit keeps them for UpdateMovie.
        fMovies.ClearScreen(Me.EditMode = EditModes.Add)
        If imgCover.Image Is Nothing Then
            fMovies.DrawBox(fMovies.imgCover, "Cover Not Available")
        Else
            ' ImageName keeps the extension, e.g. poster.jpg, while txtCoverFileName holds only
            ' poster, because ValidateImageName cut off any extension the user typed.
            fMovies.ImageName = txtCoverFileName.Text & ".jpg"
            Me.SavePicture(GetAppPath() & "\Covers\" & txtCoverFileName.Text & ".jpg")
            ' The fMovies preview is scaled from this form's picture box rather than reread from
            ' the file just saved.
            fMovies.imgCover.Image = ResizeImage(True, fMovies.imgCover.Size, "", Me.imgCover)
        End If

        fMovies.txtTitle.Text = Me.txtTitle.Text
        fMovies.txtYear.Text = Me.txtYear.Text
        fMovies.txtDirectedBy.Text = Me.txtDirectedBy.Text
        fMovies.txtPlot.Text = Me.txtPlot.Text
        fMovies.txtRating.Text = Me.txtRating.Text
        fMovies.txtRuntime.Text = Me.txtRuntime.Text
        fMovies.txtLanguage.Text = Me.txtLanguage.Text
        fMovies.txtCountry.Text = Me.txtCountry.Text
        fMovies.txtColor.Text = Me.txtColor.Text

        ' Writers are joined into one text with "; " between them and also added to
        ' WriterCollection, e.g. Smith then Jones gives Smith; Jones. The separator test relies on
        ' ClearScreen having emptied txtWriter first.
        For i As Integer = 0 To Me.lvWriters.Items.Count - 1
            If fMovies.txtWriter.Text.Length > 1 Then
                fMovies.txtWriter.Text &= "; "
            End If
            fMovies.txtWriter.Text &= Me.lvWriters.Items(i).Text
            fMovies.WriterCollection.Add(New clsWriter(lvWriters.Items(i).Text))
        Next

        ' Every control in pnlGenre is read as a CheckBox; each checked one adds its caption to
        ' the genre text and to GenreCollection, in the panel's control order.
        For Each ckbox As CheckBox In pnlGenre.Controls
            If ckbox.Checked Then
                If fMovies.txtGenre.Text.Length > 1 Then
                    fMovies.txtGenre.Text &= "; "
                End If
                fMovies.txtGenre.Text &= ckbox.Text
                fMovies.GenreCollection.Add(New clsGenre(ckbox.Text))
            End If
        Next

        ' Copies each cast row with the character as item text and the actor as SubItems(1), the
        ' same layout cmdCastAdd and LoadMovie use.
        For i As Integer = 0 To Me.lvCast.Items.Count - 1
            Dim lvItem As New ListViewItem
            lvItem.Text = Me.lvCast.Items(i).Text
            lvItem.SubItems.Add(Me.lvCast.Items(i).SubItems(1).Text)
            fMovies.lvCast.Items.Add(lvItem)
            lvItem = Nothing
        Next
        ' Add inserts a new record; Edit updates the record whose MovieID LoadMovie set on
        ' fMovies.
        If Me.EditMode = EditModes.Add Then
            fMovies.SaveMovie()
        Else
            fMovies.UpdateMovie()
        End If
        fMain.Status = String.Empty
        Me.Close()
    End Sub

    ''' <summary>
    ''' With no cover the name is cleared and the check passes, which sends cmdOK_Click to the
    ''' "Cover Not Available" branch. Otherwise the name must pass ValidFileName and any extension
    ''' is cut off, e.g. cover.png becomes cover; an exception counts as invalid.
    ''' </summary>
    Private Function ValidateImageName() As Boolean
        If Me.imgCover.Image Is Nothing Then
            Me.txtCoverFileName.Text = String.Empty
            Return True
        Else
            Try
                If ValidFileName(txtCoverFileName.Text) Then
                    Dim sFileName As String = txtCoverFileName.Text
                    If Path.HasExtension(txtCoverFileName.Text) Then
                        Dim sExt As String = Path.GetExtension(txtCoverFileName.Text)
                        sFileName = sFileName.Substring(0, sFileName.Length - sExt.Length)
                        txtCoverFileName.Text = sFileName
                    End If
                    Return True
                Else
                    Return False
                End If
            Catch
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Trims the name and rejects it if it contains any of / \ : * ? " &lt; &gt; |. A name that is
    ''' empty after trimming skips the checks and the function returns the Boolean default, False,
    ''' so ValidateImageName refuses a blank name while a cover is shown.
    ''' </summary>
    Public Function ValidFileName(ByVal sFileName As String) As Boolean
        Dim bInvalid As Boolean
        sFileName = sFileName.Trim()
        If sFileName.Length > 0 Then
            bInvalid = sFileName.IndexOf("/") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf("\") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf(":") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf("*") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf("?") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf(ControlChars.Quote) >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf("<") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf(">") >= 0
            If bInvalid = False Then bInvalid = sFileName.IndexOf("|") >= 0
            Return Not bInvalid
        End If
    End Function

    ''' <summary>
    ''' Adds the typed writer as a new row and clears the box; the same name can be added more than
    ''' once.
    ''' </summary>
    Private Sub cmdWriterAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriterAdd.Click
        If Me.txtWriter.Text.Length = 0 Then
            MessageBox.Show("Please enter the writer's name then press '+'.", "Add", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtWriter.Focus()
            Exit Sub
        End If
        Dim lvItem As New ListViewItem
        lvItem.Text = Me.txtWriter.Text
        Me.lvWriters.Items.Add(lvItem)
        lvItem = Nothing
        Me.txtWriter.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Rewrites the one selected row from the text box; lvWriters_Click loads the selection into
    ''' the box first so it can be edited in place.
    ''' </summary>
    Private Sub cmdWriterUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriterUpdate.Click
        If Me.lvWriters.SelectedItems.Count <> 1 Then
            MessageBox.Show("Please select a writer's name to edit.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If Me.txtWriter.Text.Length = 0 Then
                MessageBox.Show("Please enter the writer's name then press 'Update'.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtWriter.Focus()
            Else
                lvWriters.SelectedItems(0).Text = Me.txtWriter.Text
                Me.txtWriter.Text = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs exactly one selected row; the text box is cleared so it no longer shows the removed
    ''' name.
    ''' </summary>
    Private Sub cmdWriterDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriterDelete.Click
        If Me.lvWriters.SelectedItems.Count <> 1 Then
            MessageBox.Show("Please select a writer's name to delete.", "Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.lvWriters.SelectedItems(0).Remove()
            Me.txtWriter.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Both names are required, character checked first; the character becomes the item text and
    ''' the actor SubItems(1), the layout every other cast method reads.
    ''' </summary>
    Private Sub cmdCastAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCastAdd.Click
        If Me.txtCharacter.Text.Length = 0 Then
            MessageBox.Show("Please enter the Character's name then press '+'.", "Add", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtCharacter.Focus()
            Exit Sub
        End If
        If Me.txtActor.Text.Length = 0 Then
            MessageBox.Show("Please enter the Actor's name then press '+'.", "Add", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtActor.Focus()
            Exit Sub
        End If
        Dim lvItem As New ListViewItem
        lvItem.Text = Me.txtCharacter.Text
        lvItem.SubItems.Add(Me.txtActor.Text)
        Me.lvCast.Items.Add(lvItem)
        lvItem = Nothing
        Me.txtCharacter.Text = String.Empty
        Me.txtActor.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Needs exactly one selected row; both boxes are cleared so they no longer show the removed
    ''' entry.
    ''' </summary>
    Private Sub cmdCastDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCastDelete.Click
        If Me.lvCast.SelectedItems.Count <> 1 Then
            MessageBox.Show("Please select a Character/Actor to delete.", "Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.lvCast.SelectedItems(0).Remove()
            Me.txtCharacter.Text = String.Empty
            Me.txtActor.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Needs exactly one selected row and both names, checked in that order, each failure stopping
    ''' with a prompt before anything is changed.
    ''' </summary>
    Private Sub cmdCastUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCastUpdate.Click
        If Me.lvCast.SelectedItems.Count <> 1 Then
            MessageBox.Show("Please select a Character/Actor to edit.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.txtCharacter.Text.Length = 0 Then
            MessageBox.Show("Please enter the character's name then press 'Update'.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtCharacter.Focus()
            Exit Sub
        End If
        If Me.txtActor.Text.Length = 0 Then
            MessageBox.Show("Please enter the actor's name then press 'Update'.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtActor.Focus()
            Exit Sub
        End If
        Me.lvCast.SelectedItems(0).Text = Me.txtCharacter.Text
        Me.lvCast.SelectedItems(0).SubItems(1).Text = Me.txtActor.Text
        Me.txtCharacter.Text = String.Empty
        Me.txtActor.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Copies the clicked row back into the text box so Update or Delete can follow.
    ''' </summary>
    Private Sub lvWriters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvWriters.Click
        If Me.lvWriters.SelectedItems.Count = 1 Then
            Me.txtWriter.Text = Me.lvWriters.SelectedItems(0).Text
        End If
    End Sub

    ''' <summary>
    ''' Fills both boxes from the clicked row, character from the item text and actor from
    ''' SubItems(1).
    ''' </summary>
    Private Sub lvCast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvCast.Click
        If Me.lvCast.SelectedItems.Count = 1 Then
            Me.txtCharacter.Text = Me.lvCast.SelectedItems(0).Text
            Me.txtActor.Text = Me.lvCast.SelectedItems(0).SubItems(1).Text
        End If
    End Sub

    ''' <summary>
    ''' An ID of 0 loads nothing and leaves fMovies untouched. Otherwise fMovies is opened if needed
    ''' and given the MovieID before any query, so a later UpdateMovie call targets this movie.
    ''' </summary>
    Public Sub LoadMovie(ByVal MovieID As Integer)
        If MovieID = 0 Then Exit Sub

        If Not IsLoaded("frmMovies") Then
            fMovies = New frmMovies
            fMovies.MdiParent = fMain
            fMovies.Show()
            fMovies.WindowState = FormWindowState.Maximized
        End If
        fMovies.MovieID = MovieID

        Try
            ' Get the information from the Movies table
            Dim dsMovies As IDataReader
            Dim strCoverImage As String

            dsMovies = DB.DReader("SELECT IMDbNumber, Title, DirectedBy, Plot, [Year], MovieLanguage, Runtime, Cover, Rating, Country, Color FROM Movies WHERE MovieID = " & MovieID)
            If dsMovies.Read() Then
                ' Each column is tested for NULL before GetString is called; a NULL becomes empty
                ' text, or a placeholder for the title.
                If dsMovies.IsDBNull(0) Then
                    fMovies.IMDbNumber = String.Empty
                Else
                    fMovies.IMDbNumber = dsMovies.GetString(0)
                End If
                If dsMovies.IsDBNull(1) Then
                    Me.txtTitle.Text = "(No Title)"
                Else
                    Me.txtTitle.Text = DB.SQLSafe(dsMovies.GetString(1), False)
                End If
                If dsMovies.IsDBNull(2) Then
                    txtDirectedBy.Text = String.Empty
                Else
                    txtDirectedBy.Text = DB.SQLSafe(dsMovies.GetString(2), False)
                End If
                If dsMovies.IsDBNull(3) Then
                    txtPlot.Text = String.Empty
                Else
                    txtPlot.Text = DB.SQLSafe(dsMovies.GetString(3), False)
                End If
                If dsMovies.IsDBNull(4) Then
                    txtYear.Text = String.Empty
                Else
                    txtYear.Text = dsMovies.GetString(4)
                End If
                If dsMovies.IsDBNull(5) Then
                    txtLanguage.Text = String.Empty
                Else
                    txtLanguage.Text = DB.SQLSafe(dsMovies.GetString(5), False)
                End If
                If dsMovies.IsDBNull(6) Then
                    txtRuntime.Text = String.Empty
                Else
                    txtRuntime.Text = dsMovies.GetString(6)
                End If
                If dsMovies.IsDBNull(7) Then
                    imgCover.Image = Nothing
                    fMovies.ImageName = String.Empty
                Else
                    ' The Cover column holds a file name inside the Covers folder; when that file
                    ' is missing the cover is treated as absent and ImageName is emptied.
                    strCoverImage = GetAppPath() & "\Covers\" & dsMovies.GetString(7)
                    If IO.File.Exists(strCoverImage) Then
                        Dim sFileName As String = dsMovies.GetString(7)
                        ' The base name and ImageName are set only when the stored name has an
                        ' extension; the preview is loaded either way.
                        If IO.Path.HasExtension(dsMovies.GetString(7)) Then
                            Dim sExt As String = Path.GetExtension(dsMovies.GetString(7))
                            sFileName = sFileName.Substring(0, sFileName.Length - sExt.Length)
                            txtCoverFileName.Text = sFileName
                            fMovies.ImageName = dsMovies.GetString(7)
                        End If
                        imgCover.Image = ResizeImage(True, imgCover.Size, strCoverImage, Nothing)
                    Else
                        imgCover.Image = Nothing
                        fMovies.ImageName = String.Empty
                    End If
                End If
                If dsMovies.IsDBNull(8) Then
                    txtRating.Text = String.Empty
                Else
                    txtRating.Text = DB.SQLSafe(dsMovies.GetString(8), False)
                End If
                If dsMovies.IsDBNull(9) Then
                    txtCountry.Text = String.Empty
                Else
                    txtCountry.Text = dsMovies.GetString(9)
                End If
                If dsMovies.IsDBNull(10) Then
                    txtColor.Text = String.Empty
                Else
                    txtColor.Text = dsMovies.GetString(10)
                End If
            End If
            dsMovies.Close()
            dsMovies = Nothing

            ' Get the Movie Cast
            dsMovies = DB.DReader("SELECT Actor, Character FROM MovieCast WHERE MovieID = " & MovieID & " ORDER BY Sequence")

            ' Rows arrive in Sequence order, so the list keeps the stored cast order; Character
            ' goes to the item text and Actor to SubItems(1).
            lvCast.Items.Clear()
            Do While dsMovies.Read()
                Dim lvwItem As New ListViewItem
                If dsMovies.IsDBNull(1) Then
                    lvwItem.Text = "(Not Listed)"
                Else
                    lvwItem.Text = DB.SQLSafe(dsMovies.GetString(1), False)
                End If
                If dsMovies.IsDBNull(0) Then
                    lvwItem.SubItems.Add("(Not Listed)")
                Else
                    lvwItem.SubItems.Add(DB.SQLSafe(dsMovies.GetString(0), False))
                End If
                lvCast.Items.Add(lvwItem)
                lvwItem = Nothing
            Loop
            dsMovies.Close()
            dsMovies = Nothing

            ' Load Writers
            dsMovies = DB.DReader("SELECT Writer FROM Writers WHERE MovieID = " & MovieID)
            Do While dsMovies.Read()
                Dim lvwWriter As New ListViewItem
                If dsMovies.IsDBNull(0) Then
                    lvwWriter.Text = "(Not Listed)"
                Else
                    lvwWriter.Text = DB.SQLSafe(dsMovies.GetString(0), False)
                End If
                lvWriters.Items.Add(lvwWriter)
                lvwWriter = Nothing
            Loop
            dsMovies.Close()
            dsMovies = Nothing

            ' Load Genres
            dsMovies = DB.DReader("SELECT Genre FROM Genre WHERE MovieID = " & MovieID)
            ' Each genre row ticks the first checkbox whose caption matches exactly, case
            ' included; a genre with no matching checkbox is skipped.
            Do While dsMovies.Read()
                For Each ck As System.Windows.Forms.CheckBox In Me.pnlGenre.Controls
                    If ck.Text = dsMovies.GetString(0) Then
                        ck.Checked = True
                        Exit For
                    End If
                Next
            Loop
            dsMovies.Close()
            dsMovies = Nothing
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Add is the first member and so the default value of EditMode.
    ''' </summary>
    Public Enum EditModes
        Add
        Edit
    End Enum
    Public Property EditMode() As EditModes

    ''' <summary>
    ''' The caption follows EditMode each time the form is activated, so setting EditMode after the
    ''' form is shown still takes effect on the next activation.
    ''' </summary>
    Private Sub frmManual_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Me.EditMode = EditModes.Add Then
            Me.Text = "Add Movie"
        Else
            Me.Text = "Edit Movie"
        End If
    End Sub

    ''' <summary>
    ''' Raises opacity by 0.06 per tick, but the test reads the current value, not the new one: from
    ''' 0.80 a tick gives 0.86, the next gives 0.92, and the one after sees 0.92 above 0.9, sets 1
    ''' and stops the timer.
    ''' </summary>
    Private Sub tmFadeIn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmFadeIn.Tick
        Dim dOpacity As Single = Me.Opacity + 0.06
        If Me.Opacity > 0.9 Then
            Me.Opacity = 1
            tmFadeIn.Enabled = False
        Else
            Me.Opacity = dOpacity
        End If
    End Sub
End Class
