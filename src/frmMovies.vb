' Shows one movie record in a form, filling it either from a downloaded page or from the database,
' and writes it back. Parse runs the regular-expression patterns read from IMDb.xml against the
' Response text. It fills the text boxes, the cast list and the genre and writer collections, then
' downloads the cover into the Covers folder, named after IMDbNumber. Setting MovieID runs
' LoadMovie, which reads the Movies, MovieCast, Writers and Genre rows back into the same
' controls; SaveMovie inserts them as a new record and UpdateMovie replaces the record for the
' current MovieID. ClearScreen resets the controls between loads, and the resize handler rescales
' the cover and cast list from the change in form width.
Option Strict Off
Option Explicit On
Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Net

Friend Class frmMovies
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Holds the search dialog opened by IMDbAddMovie so that Parse can close it; Parse wraps the
	''' Close in a Try because the field is Nothing until a search has been started.
	''' </summary>
	Private fSearch As Form
	''' <summary>
	''' Page text that Parse searches with every pattern. FindMatches reads it directly, so it must
	''' be set before Parse runs, and an empty string makes Parse return without clearing the
	''' screen.
	''' </summary>
	Public Property Response() As String
        Get
            Return _Response
        End Get
        Set(ByVal value As String)
            _Response = value
        End Set
    End Property
    Private _Response As String
    Public Property IMDbNumber() As String
        Get
            Return _IMDbNumber
        End Get
        Set(ByVal value As String)
            ' An empty number turns off the view and trailer buttons and menu items on fMain,
            ' since there is no page to open; any other value turns them on. ClearScreen(True)
            ' goes through here, so clearing the form also disables them.
            If value = String.Empty Then
                fMain.cmdView.Enabled = False
                fMain.cmdTrailer.Enabled = False
                fMain.mnuViewWebPage.Enabled = False
                fMain.mnuTrailerWebPage.Enabled = False
            Else
                fMain.cmdView.Enabled = True
                fMain.cmdTrailer.Enabled = True
                fMain.mnuViewWebPage.Enabled = True
                fMain.mnuTrailerWebPage.Enabled = True
            End If
            _IMDbNumber = value
        End Set
    End Property
    Private _IMDbNumber As String
    ''' <summary>
    ''' Setting this property loads the record at once. Code that only needs to store an ID writes
    ''' _MovieID directly, as LoadMovie and SaveMovie do, so that no reload is triggered.
    ''' </summary>
    Public Property MovieID() As Integer
        Get
            Return _MovieID
        End Get
        Set(ByVal value As Integer)
            _MovieID = value
            ' A value of 0 makes LoadMovie return immediately, which is how ClearScreen resets the
            ' ID without touching the database.
            LoadMovie(_MovieID)
        End Set
    End Property
    Private _MovieID As Integer = 0
    ''' <summary>
    ''' File name of the cover inside the Covers folder under the application path. It is stored in
    ''' the Cover column, and an empty value means there is no cover file.
    ''' </summary>
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)
            _ImageName = value
        End Set
    End Property
    Private _ImageName As String
    ''' <summary>
    ''' Parse and LoadMovie fill these two collections, and ClearScreen empties them. SaveMovie and
    ''' UpdateMovie write Genre and Writers rows from them alone.
    ''' </summary>
    Public GenreCollection As New GenreCollection()
    Public WriterCollection As New WriterCollection()
    ''' <summary>
    ''' Fills the form from Response using the patterns held in IMDb.xml, then fetches the cover
    ''' image. The search dialog is closed first, and DoEvents lets pending window messages run so
    ''' the form repaints before parsing starts.
    ''' </summary>
    Public Sub Parse()
        Try
            fSearch.Close()
        Catch
        End Try

        If Response.Length = 0 Then
            Exit Sub
        End If

        System.Windows.Forms.Application.DoEvents()

        Dim Settings As New Settings("IMDb.xml")
        With Settings
            Dim Title As String = .patTitleYear
            Dim DirectedBy As String = .patDirectedBy
            Dim WritersBlock As String = .patWritersBlock
            Dim Writer As String = .patWriter
            Dim Genre As String = .patGenre
            Dim Plot As String = .patPlot
            Dim Cast As String = .patCast
            Dim Rating As String = .patRating
            Dim Runtime As String = .patRuntime
            Dim Cover As String = .patCover
            Dim Language As String = .patLanguage
            Dim Country As String = .patCountry
            Dim Color As String = .patColor
            Dim NoCover As String = .NoCover

            fMain.Status = "Parsing..."
            System.Windows.Forms.Application.DoEvents()
            ' Passing False keeps IMDbNumber and MovieID, since IMDbNumber is needed below to name
            ' the cover file.
            Me.ClearScreen(False)

            Dim Matches As MatchCollection
            Dim m As Match
            Matches = FindMatches(Title)
            ' For single-value fields, each match overwrites the last, so the last match on the
            ' page wins. Only "&amp;" is decoded; other HTML entities are left as they are.
            For Each m In Matches
                txtTitle.Text = Replace(m.Groups(1).Value, "&amp;", "&")
                txtYear.Text = m.Groups(2).Value
            Next
            Matches = FindMatches(DirectedBy)
            For Each m In Matches
                txtDirectedBy.Text = m.Groups(1).Value
            Next

            Matches = FindMatches(WritersBlock)
            Dim WriterBlock As String
            WriterBlock = String.Empty
            For Each m In Matches
                WriterBlock = m.Groups(1).Value
            Next
            ' The Writer pattern is run only inside the last block matched by WritersBlock, not
            ' over the whole page; if no block matched, the writer box and WriterCollection stay
            ' empty.
            If WriterBlock.Length > 0 Then
                Matches = Regex.Matches(WriterBlock, Writer, RegexOptions.IgnoreCase)
                For Each m In Matches
                    ' A text length above 1 is the test for a name already being present, so each
                    ' later name is prefixed with "; ". The same join is used for genre, language
                    ' and country.
                    If txtWriter.Text.Length > 1 Then
                        txtWriter.Text = txtWriter.Text & "; "
                    End If
                    ' Joins the two groups with one space only when the second is present. Groups
                    ' "First" and "Last" give "First Last", while "First" with an empty second
                    ' group gives just "First".
                    Dim WriterName As String = Replace(m.Groups(1).Value & IIf(m.Groups(2).Value = String.Empty, "", " ") & m.Groups(2).Value, "&amp;", "&")
                    txtWriter.Text = txtWriter.Text & WriterName
                    WriterCollection.Add(New clsWriter(WriterName))
                Next
            End If
            Matches = FindMatches(Genre)
            For Each m In Matches
                If txtGenre.Text.Length > 1 Then
                    txtGenre.Text = txtGenre.Text & "; "
                End If
                txtGenre.Text = txtGenre.Text & m.Groups(1).Value
                GenreCollection.Add(New clsGenre(m.Groups(1).Value))
            Next


            Matches = FindMatches(Plot)
            For Each m In Matches
                txtPlot.Text = Replace(m.Groups(1).Value, "&amp;", "&")
            Next

            Matches = FindMatches(Cast)
            For Each m In Matches
                ' The item text is the character from group 2 and its first subitem is the actor
                ' from group 1. SaveMovie and UpdateMovie read them back the same way: Text as
                ' Character and SubItems(1) as Actor.
                Dim lvi As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
                With lvi
                    .Text = Replace(m.Groups(2).Value, "&amp;", "&")
                    .SubItems.Add(m.Groups(1).Value)
                End With
                lvCast.Items.Add(lvi)
                lvi = Nothing
            Next

            Matches = FindMatches(Rating)
            For Each m In Matches
                txtRating.Text = m.Groups(1).Value
            Next

            Matches = FindMatches(Runtime)
            For Each m In Matches
                txtRuntime.Text = m.Groups(1).Value
            Next

            Matches = FindMatches(Language)
            For Each m In Matches
                If txtLanguage.Text.Length > 1 Then
                    txtLanguage.Text = txtLanguage.Text & "; "
                End If
                txtLanguage.Text = txtLanguage.Text & m.Groups(1).Value
            Next

            Matches = FindMatches(Country)
            For Each m In Matches
                If txtCountry.Text.Length > 1 Then
                    txtCountry.Text = txtCountry.Text & "; "
                End If
                txtCountry.Text = txtCountry.Text & m.Groups(1).Value
            Next

            Matches = FindMatches(Color)
            For Each m In Matches
                txtColor.Text = m.Groups(1).Value & " " & m.Groups(2).Value
            Next

            Matches = FindMatches(Cover)
            ' Only the first cover match is used. Captures(0) of a Match is the whole matched
            ' text, not a group, so the pattern's full match must be the image address itself.
            If Matches.Count > 0 Then
                Cover = Matches(0).Captures(0).Value
            Else
                Cover = String.Empty
            End If
            If Cover.Length > 0 Then
                ' An address ending with the NoCover setting is treated as having no cover: a
                ' drawn "Cover Not Available" box is shown and no file name is kept.
                If Cover.Substring(Cover.Length - NoCover.Length, NoCover.Length) = NoCover Then
                    imgCover.Image = Nothing
                    Me.DrawBox(Me.imgCover, "Cover Not Available")
                    Me.ImageName = String.Empty
                Else
                    ' The file is named after the IMDb number plus the last four characters of the
                    ' address. For example, an IMDbNumber of "abc" and an address ending in ".jpg"
                    ' give "abc.jpg".
                    Me.ImageName = Me.IMDbNumber & Cover.Substring(Cover.Length - 4, 4)
                    SetAppPath()
                    Me.DownloadImage(Cover, GetAppPath() & "\Covers\" & Me.ImageName)
                    Me.imgCover.Image = ResizeImage(True, Me.imgCover.Size, GetAppPath() & "\Covers\" & Me.ImageName, Nothing)
                    ' A failed download leaves no file, so no cover name is kept.
                    If Me.imgCover.Image Is Nothing Then Me.ImageName = String.Empty
                End If
            Else
                imgCover.Image = Nothing
                Me.DrawBox(Me.imgCover, "Cover Not Available")
            End If
            fMain.Status = String.Empty

        End With
    End Sub

    ''' <summary>
    ''' Downloads sSource over HTTP and writes the bytes to sDestination, replacing any existing
    ''' file. Reading stops when the stream ends or the buffer is full, so at most 100001 bytes are
    ''' kept. Any error is swallowed without a message.
    ''' </summary>
    Public Sub DownloadImage(ByVal sSource As String, ByVal sDestination As String)
        Try

            Dim req As HttpWebRequest, resp As HttpWebResponse
            ' Create the request object.
            req = HttpWebRequest.Create(sSource)

            ' Get the response.
            resp = req.GetResponse()

            ' Get the response stream in to a reader.
            Dim reader As Stream
            reader = resp.GetResponseStream()

            ' Create a 100 KB buffer.
            Const MAX_FILE_SIZE As Integer = 100000
            ' VB array bounds are inclusive, so this buffer holds MAX_FILE_SIZE + 1 bytes, and
            ' BytesToReceive starts at that length.
            Dim BytesBuffer(MAX_FILE_SIZE) As Byte
            Dim BytesToReceive As Integer = BytesBuffer.Length
            Dim BytesReceived As Integer = 0

            ' Read may return fewer bytes than were asked for. The offset therefore advances by
            ' what arrived, and the remaining room shrinks by the same amount; a return of 0 means
            ' the stream has ended.
            While BytesToReceive > 0
                ' Read the image
                Dim NumBytesReceived As Integer = reader.Read(BytesBuffer, _
                 BytesReceived, BytesToReceive)
                If NumBytesReceived = 0 Then
                    Exit While
                End If
                BytesReceived += NumBytesReceived
                BytesToReceive -= NumBytesReceived
            End While

            ' Save the image to disk.
            Dim fs As New FileStream( _
                sDestination, _
                FileMode.Create, _
                FileAccess.Write)
            ' Only the BytesReceived bytes actually filled are written, not the whole buffer.
            fs.Write(BytesBuffer, 0, BytesReceived)

            ' Close all streams.
            reader.Close()
            fs.Close()

        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Empties every field, the cover, the cast list and both collections. With bClearIMDb True it
    ''' also clears IMDbNumber, which disables the web buttons on fMain. It then sets MovieID to 0,
    ''' whose setter calls LoadMovie(0), and that returns without a query.
    ''' </summary>
    Public Sub ClearScreen(Optional ByVal bClearIMDb As Boolean = True)
        txtTitle.Text = String.Empty
        txtYear.Text = String.Empty
        txtDirectedBy.Text = String.Empty
        txtWriter.Text = String.Empty
        txtGenre.Text = String.Empty
        txtPlot.Text = String.Empty
        txtRating.Text = String.Empty
        txtRuntime.Text = String.Empty
        txtLanguage.Text = String.Empty
        txtCountry.Text = String.Empty
        txtColor.Text = String.Empty
        imgCover.Image = Nothing
        lvCast.Items.Clear()
        GenreCollection.Clear()
        WriterCollection.Clear()
        If bClearIMDb = True Then
            Me.IMDbNumber = String.Empty
            Me.MovieID = 0
        End If
    End Sub
    ''' <summary>
    ''' Runs one pattern over Response, ignoring case. An invalid pattern makes Regex throw, and
    ''' that exception is caught here and turned into Nothing.
    ''' </summary>
    Private Function FindMatches(ByVal RegExPattern As String) As MatchCollection
        Try
            Dim matches As MatchCollection = Regex.Matches(Response, _
                                                      RegExPattern, _
                                                      RegexOptions.IgnoreCase)
            Return matches
        Catch
            Return Nothing
        End Try
    End Function
	
	''' <summary>
	''' Opens the search form modally, centred on this form. The instance is kept in fSearch so
	''' Parse can close it, and it is disposed once ShowDialog returns.
	''' </summary>
	Public Sub IMDbAddMovie()
		fSearch = New frmSearch
		fSearch.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		fSearch.ShowDialog()
		fSearch.Dispose()
	End Sub
	
	''' <summary>
	''' Reads one record and its cast, writers and genres into the form. An ID of 0 means no record
	''' and returns at once. Any database error is swallowed, leaving whatever had been filled so
	''' far.
	''' </summary>
	Public Sub LoadMovie(ByVal MovieID As Integer)
        If MovieID = 0 Then
            Exit Sub
        End If

        ' ClearScreen resets MovieID to 0, so the ID is stored after it. It goes into the field
        ' rather than the property, because the property would call LoadMovie again.
        ClearScreen()

        Me._MovieID = MovieID

        Try
            With DB.DReader("SELECT IMDbNumber, Title, DirectedBy, Plot, [Year], " & _
                                    "MovieLanguage, Runtime, Cover, Rating, Country, Color FROM Movies " & _
                                    "WHERE MovieID = " & CStr(MovieID))
                Dim ImageFile As String = String.Empty
                ' Only the first row is read. If no Movies row has this ID the fields stay empty,
                ' but the cast, writer and genre queries still run.
                If .Read = True Then
                    ' IMDbNumber
                    If .IsDBNull(0) Then
                        Me.IMDbNumber = String.Empty
                    Else
                        Me.IMDbNumber = DB.SQLSafe(.GetString(0), False)
                    End If

                    ' Title
                    If .IsDBNull(1) Then
                        ' A missing title shows a placeholder, while other missing text columns
                        ' show as empty.
                        Me.txtTitle.Text = ("(No Title)")
                    Else
                        Me.txtTitle.Text = DB.SQLSafe(.GetString(1), False)
                    End If

                    ' DirectedBy
                    If .IsDBNull(2) Then
                        txtDirectedBy.Text = String.Empty
                    Else
                        Me.txtDirectedBy.Text = DB.SQLSafe(.GetString(2), False)
                    End If

                    ' Plot
                    If .IsDBNull(3) Then
                        Me.txtPlot.Text = String.Empty
                    Else
                        Me.txtPlot.Text = DB.SQLSafe(.GetString(3), False)
                    End If

                    ' Year
                    If .IsDBNull(4) Then
                        Me.txtYear.Text = String.Empty
                    Else
                        Me.txtYear.Text = DB.SQLSafe(.GetString(4), False)
                    End If

                    'Language
                    If .IsDBNull(5) Then
                        Me.txtLanguage.Text = String.Empty
                    Else
                        Me.txtLanguage.Text = DB.SQLSafe(.GetString(5), False)
                    End If

                    ' Runtime
                    If .IsDBNull(6) Then
                        Me.txtRuntime.Text = String.Empty
                    Else
                        Me.txtRuntime.Text = DB.SQLSafe(.GetString(6), False)
                    End If

                    ' Cover
                    If .IsDBNull(7) Then
                        Me.imgCover.Image = Nothing
                        Me.ImageName = String.Empty
                    Else
                        Me.ImageName = DB.SQLSafe(.GetString(7), False)
                        ImageFile = GetAppPath() & "\Covers\" & Me.ImageName
                        ' A stored name whose file is not in the Covers folder shows the drawn
                        ' placeholder but keeps ImageName, so a later save still writes that name.
                        If System.IO.File.Exists(ImageFile) Then
                            Me.imgCover.Image = ResizeImage(True, Me.imgCover.Size, ImageFile, Nothing)
                        Else
                            Me.imgCover.Image = Nothing
                            Me.DrawBox(Me.imgCover, "Cover Not Available")
                        End If
                    End If

                    'Rating
                    If .IsDBNull(8) Then
                        Me.txtRating.Text = String.Empty
                    Else
                        Me.txtRating.Text = DB.SQLSafe(.GetString(8), False)
                    End If

                    'Country
                    If .IsDBNull(9) Then
                        Me.txtCountry.Text = String.Empty
                    Else
                        Me.txtCountry.Text = DB.SQLSafe(.GetString(9), False)
                    End If

                    'Color
                    If .IsDBNull(10) Then
                        Me.txtColor.Text = String.Empty
                    Else
                        Me.txtColor.Text = DB.SQLSafe(.GetString(10), False)
                    End If

                End If

                .Close()
            End With

            ' Rows come back in Sequence order, which SaveMovie and UpdateMovie number from 1 in
            ' list order, so the cast list keeps its order across save and load. The character
            ' fills the item text and the actor the subitem, matching Parse.
            With DB.DReader("SELECT Actor, Character FROM MovieCast WHERE MovieID = " & CStr(MovieID) & " " & _
                                    "ORDER BY Sequence")
                Dim lvi As System.Windows.Forms.ListViewItem
                Me.lvCast.Items.Clear()
                Do While .Read = True
                    lvi = New System.Windows.Forms.ListViewItem
                    If .IsDBNull(1) Then
                        lvi.Text = "(Not Listed)"
                    Else
                        lvi.Text = DB.SQLSafe(.GetString(1), False)
                    End If
                    If .IsDBNull(0) Then
                        lvi.SubItems.Add("(Not Listed)")
                    Else
                        lvi.SubItems.Add(DB.SQLSafe(.GetString(0), False))
                    End If
                    Me.lvCast.Items.Add(lvi)
                    lvi = Nothing
                Loop
                .Close()
            End With

            ' Writers and genres are joined with "; " as in Parse and also refill the collections,
            ' so a following UpdateMovie rewrites the same rows.
            With DB.DReader("SELECT Writer FROM Writers WHERE MovieID = " & CStr(MovieID))
                Do While .Read = True
                    If Me.txtWriter.Text.Length > 1 Then
                        Me.txtWriter.Text = Me.txtWriter.Text & "; "
                    End If
                    Dim WriterName As String = DB.SQLSafe(.GetString(0), False)
                    Me.txtWriter.Text = Me.txtWriter.Text & WriterName
                    WriterCollection.Add(New clsWriter(WriterName))
                Loop
                .Close()
            End With
            With DB.DReader("SELECT Genre FROM Genre WHERE MovieID = " & CStr(MovieID))
                Do While .Read = True
                    If Me.txtGenre.Text.Length > 1 Then
                        Me.txtGenre.Text = Me.txtGenre.Text & "; "
                    End If
                    Dim GenreName As String = DB.SQLSafe(.GetString(0), False)
                    Me.txtGenre.Text = Me.txtGenre.Text & GenreName
                    GenreCollection.Add(New clsGenre(GenreName))
                Loop
                .Close()
            End With
        Catch
        End Try
	End Sub
	''' <summary>
	''' Inserts the form as a new Movies record plus its cast, genre and writer rows, then refreshes
	''' fMain's list with its current field, filter and qualifier. Errors are swallowed, so a
	''' failure part way through leaves the rows written before it.
	''' </summary>
	Public Sub SaveMovie()
        Dim i As Integer
        Dim lvi As ListViewItem
        Dim cnt As Integer
        Dim Seq As Integer

        Try
            ' For an unregistered user the Movies count is checked first. With 49 rows the save
            ' goes ahead and the caption reads "50 of 50"; with 50 or more the method returns
            ' without saving and without a message.
            If bRegisteredUser = False Then
                cnt = DB.ExScalarQuery("SELECT Count(*) FROM Movies")
                If cnt > 49 Then
                    ' We've exceeded our entry count
                    Exit Sub
                Else
                    ' Update the frmMovies reminder for this trial user
                    fMovies.Text = "Trial Version (" & cnt + 1 & " of 50 entries)"
                End If
            End If

            DB.ExNonQuery("INSERT INTO Movies (IMDbNumber, Title, DirectedBy, Plot, [Year], MovieLanguage, Runtime, " & _
                            "Cover, Rating, Country, Color) Values (" & sQuote & DB.SQLSafe(Me.IMDbNumber, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtTitle.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtDirectedBy.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtPlot.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtYear.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtLanguage.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtRuntime.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(Me.ImageName, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtRating.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtCountry.Text, True) & sQuote & ", " & _
                            sQuote & DB.SQLSafe(txtColor.Text, True) & sQuote & ")")

            ' The new record's ID is taken as the largest MovieID after the insert, which relies
            ' on the new row having the highest key. It is written to the field so no reload is
            ' triggered, and the child rows below use it.
            Me._MovieID = DB.ExScalarQuery("SELECT Max(MovieID) As MaxMovieID FROM Movies")

            Seq = 0
            For Each lvi In lvCast.Items
                ' Sequence numbers start at 1 and follow the list's current order; LoadMovie sorts
                ' on them.
                Seq = Seq + 1
                DB.ExNonQuery("INSERT INTO MovieCast (MovieID, [Sequence], Actor, [Character]) Values (" & CStr(Me.MovieID) & ", " & CStr(Seq) & ", " & sQuote & _
                                DB.SQLSafe(lvi.SubItems.Item(1).Text, True) & sQuote & ", " & sQuote & _
                                DB.SQLSafe(lvi.Text, True) & sQuote & ")")
            Next lvi

            For i = 0 To GenreCollection.Count - 1
                DB.ExNonQuery("INSERT INTO Genre (MovieID, Genre) Values (" & CStr(Me.MovieID) & ", " & sQuote & _
                                DB.SQLSafe(GenreCollection(i).Genre, True) & sQuote & ")")
            Next

            For i = 0 To WriterCollection.Count - 1
                DB.ExNonQuery("INSERT INTO Writers (MovieID, Writer) Values (" & CStr(Me.MovieID) & ", " & sQuote & _
                                DB.SQLSafe(WriterCollection(i).Writer, True) & sQuote & ")")
            Next

            fMain.LoadMovieList(False, fMain.sField, fMain.sFilter, fMain.Qualifier)
        Catch
        End Try
	End Sub

	''' <summary>
	''' Overwrites the Movies row for the current ID with the form's values. It then replaces the
	''' cast, genre and writer rows by deleting all of them and inserting the current ones. Errors
	''' are swallowed as in SaveMovie.
	''' </summary>
	Public Sub UpdateMovie()
        Dim i As Integer
        Dim lvi As ListViewItem
        Dim cnt As Integer
        Dim Seq As Integer

        Try
            If bRegisteredUser = False Then
                cnt = DB.ExScalarQuery("SELECT Count(*) FROM Movies")
                ' Here the existing count is compared with 50 and shown unchanged, since an update
                ' adds no row. For example, with 50 rows the caption reads "50 of 50" and the
                ' update goes ahead.
                If cnt > 50 Then
                    ' We've exceeded our entry count
                    Exit Sub
                Else
                    ' Update the frmMovies reminder for this trial user
                    fMovies.Text = "Trial Version (" & cnt & " of 50 entries)"
                End If
            End If

            ' An ID of 0 means no record was loaded or saved, so there is no row to update; the
            ' user is told and nothing is written.
            If fMovies.MovieID = 0 Then
                MessageBox.Show("Update failed since MovieID = 0", "Failed", MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                Exit Sub
            End If

            DB.ExNonQuery("UPDATE Movies SET IMDbNumber = " & sQuote & DB.SQLSafe(Me.IMDbNumber, True) & sQuote & ", " & _
                            "Title = " & sQuote & DB.SQLSafe(txtTitle.Text, True) & sQuote & ", " & _
                            "[Year] = " & sQuote & DB.SQLSafe(txtYear.Text, True) & sQuote & ", " & _
                            "Color = " & sQuote & DB.SQLSafe(txtColor.Text, True) & sQuote & ", " & _
                            "Country = " & sQuote & DB.SQLSafe(txtCountry.Text, True) & sQuote & ", " & _
                            "Cover = " & sQuote & DB.SQLSafe(Me.ImageName, True) & sQuote & ", " & _
                            "DirectedBy = " & sQuote & DB.SQLSafe(txtDirectedBy.Text, True) & sQuote & ", " & _
                            "MovieLanguage = " & sQuote & DB.SQLSafe(txtLanguage.Text, True) & sQuote & ", " & _
                            "Plot = " & sQuote & DB.SQLSafe(txtPlot.Text, True) & sQuote & ", " & _
                            "Rating = " & sQuote & DB.SQLSafe(txtRating.Text, True) & sQuote & ", " & _
                            "Runtime = " & sQuote & DB.SQLSafe(txtRuntime.Text, True) & sQuote & " " & _
                            "WHERE MovieID = " & fMovies.MovieID)

            ' Deleting all child rows first and then reinserting them means removed cast members,
            ' genres or writers disappear, and cast numbering starts again from 1.
            DB.ExNonQuery("DELETE FROM MovieCast WHERE MovieID = " & CStr(fMovies.MovieID))

            Seq = 0
            For Each lvi In Me.lvCast.Items
                Seq = Seq + 1
                DB.ExNonQuery("INSERT INTO MovieCast (MovieID, [Sequence], Actor, [Character]) Values (" & CStr(Me.MovieID) & ", " & CStr(Seq) & ", " & sQuote & _
                                DB.SQLSafe(lvi.SubItems.Item(1).Text, True) & sQuote & ", " & sQuote & _
                                DB.SQLSafe(lvi.Text, True) & sQuote & ")")
            Next lvi

            DB.ExNonQuery("DELETE FROM Genre WHERE MovieID = " & CStr(fMovies.MovieID))
            For i = 0 To GenreCollection.Count - 1
                DB.ExNonQuery("INSERT INTO Genre (MovieID, Genre) Values (" & CStr(Me.MovieID) & ", " & sQuote & _
                                DB.SQLSafe(GenreCollection(i).Genre, True) & sQuote & ")")
            Next

            DB.ExNonQuery("DELETE FROM Writers WHERE MovieID = " & CStr(fMovies.MovieID))
            For i = 0 To WriterCollection.Count - 1
                DB.ExNonQuery("INSERT INTO Writers (MovieID, Writer) Values (" & CStr(Me.MovieID) & ", " & sQuote & _
                                DB.SQLSafe(WriterCollection(i).Writer, True) & sQuote & ")")
            Next

            fMain.LoadMovieList(False, fMain.sField, fMain.sFilter, fMain.Qualifier)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Draws PicText centred, in dark blue 18-point Tahoma, on a bitmap the size of PicBox. The
    ''' bitmap is filled with the box's back colour, the text is inset by one pixel on each side,
    ''' and the result becomes the box's image. Parse and LoadMovie both show a missing cover this
    ''' way.
    ''' </summary>
    Public Sub DrawBox(ByVal PicBox As PictureBox, ByVal PicText As String)
        Dim BM As New Bitmap(PicBox.Width, PicBox.Height, Imaging.PixelFormat.Format24bppRgb)
        Dim gr As Graphics = Graphics.FromImage(BM)
        With gr
            .Clear(PicBox.BackColor)

            Dim FontFamily As New FontFamily("Tahoma")
            Dim drawFont As New Font(FontFamily, 18, System.Drawing.FontStyle.Regular, GraphicsUnit.Point)
            Dim drawRect As New Rectangle(1, 1, PicBox.Width - 2, PicBox.Height - 2)
            Dim drawFormat As New StringFormat
            drawFormat.Alignment = StringAlignment.Center
            drawFormat.LineAlignment = StringAlignment.Center
            .DrawString(PicText, drawFont, New System.Drawing.SolidBrush(Color.DarkBlue), drawRect, drawFormat)
            drawFont.Dispose()
            drawFormat.Dispose()
            PicBox.Image = BM
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Scales the cover's width by the change in form width and stretches the cover and cast list
    ''' down to 35 pixels above the form's bottom edge. The cast list takes the width left to the
    ''' right of the cover and sits 3 pixels after it. For example, growing the form from 800 to
    ''' 1000 pixels gives ScaleW 1.25, so a 200-pixel cover becomes 250 wide.
    ''' </summary>
    Private Sub frmMovies_Resize(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles Me.Resize
        ' PrevFormWidth is 0 until the constructor records it after InitializeComponent, so any
        ' resize before then is skipped, which also avoids dividing by zero.
        If PrevFormWidth = 0 Then Exit Sub

        Dim ScaleW As Double = Me.Size.Width / PrevFormWidth

        Me.imgCover.Size = New Size(imgCover.Size.Width * ScaleW, Me.Size.Height - imgCover.Location.Y - 35)
        Me.lvCast.Size = New Size((Me.Size.Width - (Me.imgCover.Location.X + Me.imgCover.Size.Width + 20)), Me.Size.Height - Me.lvCast.Location.Y - 35)
        Me.lvCast.Location = New Point(imgCover.Location.X + imgCover.Size.Width + 3, lvCast.Location.Y)

        ' The two columns share the list width less 20 pixels equally: a 420-pixel list gives
        ' columns of 200.
        Dim ColWidth As Integer = (Me.lvCast.Size.Width - 20) / 2
        Me.Role.Width = ColWidth
        Me.Actor.Width = ColWidth

        ' Storing the new width makes the next resize scale from this size, so each scaling is
        ' relative to the last size, not the original.
        PrevFormWidth = Me.Size.Width
    End Sub

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Records the designer width as the baseline the resize handler scales from.
        PrevFormWidth = Me.Size.Width
		
	End Sub
    Dim PrevFormWidth As Integer
End Class
