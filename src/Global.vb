Option Strict On
Option Explicit On
Imports System.IO

Module [Global]

    ''' <summary>
    ''' The four fields below hold the SQL syntax for an Access-style database: "#" brackets date
    ''' literals, a double quote delimits strings and "%" is the wildcard. bDBAccess starts True to
    ''' match them.
    ''' </summary>
    Public bDBAccess As Boolean = True
    Public sDateBracket As String = "#" 'access type database
    Public sQuote As String = """" 'access type database
    Public sWildcard As String = "%" 'access type database

    ''' <summary>
    ''' Starts False and is set only by CheckRegistration during Main, before the main form runs.
    ''' </summary>
    Public bRegisteredUser As Boolean = False

    Public Enum EncDec
        Encrypt = 0
        Decrypt = 1
    End Enum

    ''' <summary>
    ''' These are created when the module is first used. AccessDB and SQLDB are declared WithEvents
    ''' so that Handles clauses, such as the ErrorRaised handler below, can attach to their events.
    ''' </summary>
    Public DB As clsDatabase = New clsDatabase

    Public WithEvents AccessDB As clsAccessDatabase = New clsAccessDatabase()
    Public WithEvents SQLDB As clsSQLDatabase = New clsSQLDatabase()

    Public fMovies As frmMovies = New frmMovies
    ''' <summary>
    ''' fMain is built here rather than in Main so that CheckRegistration can set fMain.mnuRegister
    ''' before Application.Run shows the form. fSplash and fManual start as Nothing and are created
    ''' when needed.
    ''' </summary>
    Public fMain As frmMain = New frmMain
    Public fSplash As frmSplash
    Public fManual As frmManual
    Public Const MyCrLf As String = vbCrLf
    ''' <summary>
    ''' File in the application folder that holds the two registration lines. WriteRegFile writes
    ''' it, ReadRegFile reads it, and CheckRegistration only tests whether it exists.
    ''' </summary>
    Public Const MyRegFile As String = "AxInterop.InetObjects.dll"

    ''' <summary>
    ''' Startup runs in a fixed order. A database that cannot be checked or opened ends the program.
    ''' Failures with the parse scripts, download settings or covers folder only show a warning.
    ''' Registration is checked before Application.Run so the Register menu state is set before the
    ''' main form appears.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        fSplash = New frmSplash
        fSplash.Show()
        fSplash.Status = "Checking Database..."
        ' The splash is closed before the message box so the error is not hidden behind it.
        ' CheckAndCreateDB also compacts an existing database, so this step may take some time.
        If CheckAndCreateDB() = False Then
            fSplash.Close()
            fSplash.Dispose()
            MessageBox.Show("Could not create the Database.", "Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        fSplash.Status = "Checking IMDb..."
        If CheckAndCreateParseScripts() = False Then
            MessageBox.Show("Could not create the IMDb parse strings.", "Parse Strings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        fSplash.Status = "Checking Download Settings..."
        If CheckAndCreateDownloadSettings() = False Then
            MessageBox.Show("Could not create the Download Settings.", "Download", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        fSplash.Status = "Checking Cover Image Directory..."
        If CheckAndCreateCoversDirectory() = False Then
            MessageBox.Show("Could not create the Directory for the Covers.", "Parse Strings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        fSplash.Status = "Checking Registration..."
        ' Returns nothing. It sets bRegisteredUser and enables or disables fMain.mnuRegister.
        CheckRegistration()

        fSplash.Status = "Opening Database..."
        If OpenDatabase() = True Then
            fSplash.Status = "Loading Movie Mania..."
            ' Application.Run blocks until fMain closes, so the backup steps below run only at
            ' shutdown, after a normal session.
            Application.Run(fMain)

            ' The old backup is deleted first because File.Copy without the overwrite flag throws
            ' when the target exists. CheckAndCreateDB restores from this copy when the main file
            ' is missing on a later start.
            Dim sAppPath As String = GetAppPath()
            If File.Exists(sAppPath & "\MovieManiaBackup.mmd") Then
                File.Delete(sAppPath & "\MovieManiaBackup.mmd")
            End If
            File.Copy(sAppPath & "\MovieMania.mmd", sAppPath & "\MovieManiaBackup.mmd")

        Else
            fSplash.Close()
            fSplash.Dispose()
            MessageBox.Show("Could not open the Database.", "Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Makes relative file paths resolve against the executable's folder.
    ''' </summary>
    Public Sub SetAppPath()
        System.IO.Directory.SetCurrentDirectory(GetAppPath)
    End Sub

    ''' <summary>
    ''' Returns the executable's folder with no trailing backslash, which is why every caller
    ''' appends "\name".
    ''' </summary>
    Public Function GetAppPath() As String
        GetAppPath = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
    End Function

    ''' <summary>
    ''' Builds a new bitmap from either a file or a picture box; the file wins when both are given.
    ''' The caller owns and must dispose the returned image. Nothing is returned when neither source
    ''' is given or the file does not exist.
    ''' </summary>
    Public Function ResizeImage( _
    ByVal bKeepAspectRatio As Boolean, _
    ByVal zSize As Size, _
    Optional ByVal FilePath As String = "", _
    Optional ByVal PicBox As PictureBox = Nothing) _
    As Image
        ' bKeepAspectRatio keeps the same image proportions when resized
        ' zSize determines the size of the image
        ' FilePath (sql access) is the path to the picture to resize (this often comes from a database)
        ' PicBox (app memory) is a reference to the app's picture box containing the image that needs resizing

        Dim width As Integer = 0, height As Integer = 0
        Dim bmpNew As Bitmap
        Dim intNewWidth As Integer = zSize.Width
        Dim intNewHeight As Integer = zSize.Height
        Dim grp As Graphics
        Dim imgSource As Image

        If FilePath = "" And PicBox Is Nothing Then
            ResizeImage = Nothing
            Exit Function
        End If

        If Not FilePath = "" Then
            If Not File.Exists(FilePath) Then
                ResizeImage = Nothing
                Exit Function
            End If

            ' The file is read into memory and decoded from a stream instead of Image.FromFile,
            ' which would keep the file locked while the image is alive.
            imgSource = Image.FromStream(New MemoryStream(File.ReadAllBytes(FilePath)))
        Else
            ' The picture box image is copied into a new Bitmap so that disposing imgSource at the
            ' end leaves the image the PictureBox still shows untouched.
            imgSource = New Bitmap(PicBox.Image)
        End If

        'Get the image's original width and height
        Dim intOldImageWidth As Integer = imgSource.Width
        Dim intOldImageHeight As Integer = imgSource.Height

        If bKeepAspectRatio Then

            ' Height only: for a 400x600 source and height 300, width = 300 / 600 * 400 = 200. VB
            ' "/" divides as Double, so the ratio is not truncated before CType rounds it.
            If intNewWidth = 0 And Not (intNewHeight = 0) Then

                'user wants to change the size using height only
                height = intNewHeight
                width = CType(intNewHeight / intOldImageHeight * intOldImageWidth, Integer)

            End If
            ' Width only: for a 400x600 source and width 200, height = 200 / 400 * 600 = 300.
            If Not (intNewWidth = 0) And intNewHeight = 0 Then

                'user wants to change the size using width only
                width = intNewWidth
                height = CType(intNewWidth / intOldImageWidth * intOldImageHeight, Integer)

            End If
            ' Both given: the image is fitted inside the box by the side that limits it. An
            ' 800x600 source (ratio 1.33) in a 400x400 box (ratio 1.0) is wider, so width = 400
            ' and height = 600 / 800 * 400 = 300. A 400x600 source (0.67) takes the Else branch:
            ' height = 400 and width = 400 / 600 * 400 = 266.67, which rounds to 267.
            If Not (intNewWidth = 0) And Not (intNewHeight = 0) Then

                'user wants to change the height AND the width
                'so check the width and height ratio to find how we should resize
                If intOldImageWidth / intOldImageHeight > intNewWidth / intNewHeight Then

                    width = intNewWidth
                    height = CType(intOldImageHeight / intOldImageWidth * intNewWidth, Integer)

                Else

                    height = intNewHeight
                    width = CType(intOldImageWidth / intOldImageHeight * intNewHeight, Integer)
                End If
            End If

            ' With no size given, the original size is kept, so the result is a same-size redraw.
            If intNewWidth = 0 And intNewHeight = 0 Then

                'no dimensions have been specified
                height = intOldImageHeight
                width = intOldImageWidth

            End If
        Else

            'no need to keep the aspect ratio
            width = intNewWidth
            height = intNewHeight

        End If

        ' Images from a file get a 24-bit RGB bitmap with no alpha. Picture box images use the
        ' default 32-bit ARGB format, which keeps transparency. Without aspect ratio, a zero width
        ' or height reaches this constructor unchanged and makes it throw, so that mode needs both
        ' sizes.
        If FilePath <> "" Then
            bmpNew = New Bitmap(width, height, Imaging.PixelFormat.Format24bppRgb)
        Else
            bmpNew = New Bitmap(width, height)
        End If
        grp = Graphics.FromImage(bmpNew)

        'specify how the new image is redrawn
        grp.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        ' These settings trade speed for smoother scaling. DrawImage then stretches the whole
        ' source onto the full new bitmap.
        grp.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        grp.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        'draw the new image according to the details set
        grp.DrawImage(imgSource, 0, 0, bmpNew.Width, bmpNew.Height)
        ' The Graphics and the source are released here; only bmpNew leaves the function.
        grp.Dispose()
        imgSource.Dispose()

        'return the resized image
        Return bmpNew

    End Function

    ''' <summary>
    ''' Points AccessDB at MovieMania.mmd in the application folder through the Jet 4.0 OLE DB
    ''' provider and returns whatever OpenDBConnection reports. Any exception is shown to the user
    ''' and turned into False, which makes Main stop.
    ''' </summary>
    Public Function OpenDatabase(Optional ByVal bDBPwd As Boolean = True) As Boolean

        Try
            With AccessDB
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetAppPath() & "\MovieMania.mmd"
                OpenDatabase = .OpenDBConnection
            End With
            Return OpenDatabase
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Open Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks only fMain's MDI children. It compares the given text with each form's Name property
    ''' using case-sensitive equality, so it must match the form's design name exactly.
    ''' </summary>
    Public Function IsLoaded(ByVal Frm As String) As Boolean
        Dim fFrm As System.Windows.Forms.Form
        For Each fFrm In fMain.MdiChildren
            If fFrm.Name = Frm Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The Handles clause works because AccessDB is declared WithEvents. ErrorSource is not shown;
    ''' only the message is.
    ''' </summary>
    Public Sub AccessDB_ErrorRaised(ByVal ErrorSource As String, ByVal ErrorMessage As String) Handles AccessDB.ErrorRaised
        MessageBox.Show(ErrorMessage, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Compacts MovieMania.mmd into MovieMania1.mmd, then swaps that copy into place. It reads
    ''' fSplash.Status, so it must only run after Main has created the splash form.
    ''' </summary>
    Private Function CompactDB() As Boolean
        Dim jroEngine As New JRO.JetEngine
        Dim sAppPath As String = GetAppPath()

        fSplash.Status = "Compacting Database..."
        Try
            ' A leftover temporary file is removed first because CompactDatabase will not write to
            ' a destination that already exists.
            If File.Exists(sAppPath & "\MovieMania1.mmd") Then File.Delete(sAppPath & "\MovieMania1.mmd")

            'compacting database Access2003
            jroEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sAppPath & "\MovieMania.mmd", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sAppPath & "\MovieMania1.mmd" & ";Jet OLEDB:Engine Type = 5")

            ' The original is deleted only after the compacted copy has been fully written.
            File.Delete(sAppPath & "\MovieMania.mmd")
            File.Move(sAppPath & "\MovieMania1.mmd", sAppPath & "\MovieMania.mmd")

            Return True

        Catch ex As Exception
            ' On any failure the backup made at the last shutdown is moved over the main file.
            ' This uses up the backup until the next clean exit recreates it.
            If File.Exists(sAppPath & "\MovieManiaBackup.mmd") Then
                File.Delete(sAppPath & "\MovieMania.mmd")
                File.Move(sAppPath & "\MovieManiaBackup.mmd", sAppPath & "\MovieMania.mmd")
            Else
                MessageBox.Show("Database Compact failed.", "Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Handles three cases. If the main file is missing, the backup is copied in. If both are
    ''' missing, an empty Jet database is created and its tables are built. If the main file exists,
    ''' it is compacted; CompactDB's result is ignored, so a failed compaction still returns True.
    ''' Only an exception gives False, and Main then exits.
    ''' </summary>
    Private Function CheckAndCreateDB() As Boolean

        Dim sDBPath As String = GetAppPath() & "\MovieMania.mmd"
        Try
            If Not File.Exists(sDBPath) Then
                ' Look for backup file if main db missing...
                Dim sBackupPath As String = GetAppPath() & "\MovieManiaBackup.mmd"
                If File.Exists(sBackupPath) Then
                    File.Copy(sBackupPath, sDBPath)
                Else
                    ' Both MovieMania.mmd and MovieManiaBackup.mmd are missing, create main database in Access
                    Dim Cat As ADOX.Catalog = New ADOX.Catalog
                    ' Engine Type=5 asks Jet for its 4.0 file format, the same format the
                    ' compaction step writes.
                    Cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBPath & ";Jet OLEDB:Engine Type=5")
                    CreateDBTables(sDBPath, Cat)
                    ' Releases this code's reference to the COM catalog once the tables are built.
                    Cat = Nothing
                End If
            Else
                ' compact the database to fix DB index problem after DB too big.
                CompactDB()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds the Genre, MovieCast, Movies and Writers tables into a new catalog. Each table
    ''' follows the same order: set ParentCatalog, add columns and their properties, fill the xndx
    ''' array, append each index, then append the table to Cat.Tables.
    ''' </summary>
    Private Sub CreateDBTables(ByVal sDB As String, ByVal Cat As ADOX.Catalog)
        Dim tbls(9) As ADOX.Table
        Dim xndx() As ADOX.Index
        Dim tc As Integer

        tbls(0) = New ADOX.Table
        ' ParentCatalog must be set before the column Properties (Nullable, Default,
        ' AutoIncrement) are touched, because those provider properties are reachable only once
        ' the table knows its catalog.
        tbls(0).ParentCatalog = Cat

        With tbls(0)
            .Name = "Genre"
            .Columns.Append("Genre", ADOX.DataTypeEnum.adChar, 50)
            .Columns("Genre").Properties("Nullable").Value = False
            .Columns.Append("MovieID", ADOX.DataTypeEnum.adInteger)
            .Columns("MovieID").Properties("Nullable").Value = False
            .Columns("MovieID").Properties("Default").Value = "0"
        End With

        ' ReDim throws away the previous table's indexes and gives slots 0 to 1. The
        ' LBound-to-UBound loop below then appends every slot, so the array size must match the
        ' number of indexes built.
        ReDim xndx(1)

        xndx(0) = New ADOX.Index
        With xndx(0)
            .Name = "Genre"
            .Columns.Append("Genre")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With
        xndx(1) = New ADOX.Index
        With xndx(1)
            .Name = "MovieID"
            .Columns.Append("MovieID")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With

        For tc = LBound(xndx) To UBound(xndx)
            tbls(0).Indexes.Append(xndx(tc))
        Next
        Cat.Tables.Append(tbls(0))

        tbls(1) = New ADOX.Table
        tbls(1).ParentCatalog = Cat

        With tbls(1)
            .Name = "MovieCast"
            .Columns.Append("MovieID", ADOX.DataTypeEnum.adInteger)
            .Columns("MovieID").Properties("Default").Value = "0"
            .Columns.Append("Sequence", ADOX.DataTypeEnum.adSmallInt)
            .Columns("Sequence").Properties("Nullable").Value = False
            .Columns("Sequence").Properties("Default").Value = "0"
            .Columns.Append("Actor", ADOX.DataTypeEnum.adChar, 100)
            .Columns("Actor").Properties("Nullable").Value = False
            .Columns.Append("Character", ADOX.DataTypeEnum.adChar, 100)
            .Columns("Character").Properties("Nullable").Value = False
        End With

        ReDim xndx(2)
        xndx(0) = New ADOX.Index
        With xndx(0)
            .Name = "PrimaryKey"
            ' The primary key spans MovieID and Sequence, so each movie has one cast row per
            ' sequence number and a repeated pair is rejected.
            .PrimaryKey = True
            .Unique = True
            .Columns.Append("MovieID")
            .Columns.Append("Sequence")
        End With

        xndx(1) = New ADOX.Index
        With xndx(1)
            .Name = "Actor"
            .Columns.Append("Actor")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With
        xndx(2) = New ADOX.Index
        With xndx(2)
            .Name = "id"
            .Columns.Append("MovieID")
            .Columns.Append("Sequence")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With

        For tc = LBound(xndx) To UBound(xndx)
            tbls(1).Indexes.Append(xndx(tc))
        Next
        Cat.Tables.Append(tbls(1))

        tbls(2) = New ADOX.Table
        tbls(2).ParentCatalog = Cat

        With tbls(2)
            .Name = "Movies"
            .Columns.Append("MovieID", ADOX.DataTypeEnum.adInteger)
            ' Jet assigns MovieID itself. The other tables hold this value in their own MovieID
            ' columns, which default to 0.
            .Columns("MovieID").Properties("AutoIncrement").Value = True
            .Columns("MovieID").Properties("Nullable").Value = False
            .Columns.Append("IMDbNumber", ADOX.DataTypeEnum.adChar, 25)
            .Columns("IMDbNumber").Properties("Nullable").Value = False
            .Columns.Append("Title", ADOX.DataTypeEnum.adChar, 150)
            .Columns("Title").Properties("Nullable").Value = False
            .Columns.Append("Year", ADOX.DataTypeEnum.adChar, 5)
            .Columns("Year").Properties("Nullable").Value = False
            .Columns.Append("Color", ADOX.DataTypeEnum.adChar, 50)
            .Columns("Color").Properties("Nullable").Value = False
            .Columns.Append("Country", ADOX.DataTypeEnum.adChar, 150)
            .Columns("Country").Properties("Nullable").Value = False
            .Columns.Append("Cover", ADOX.DataTypeEnum.adChar, 50)
            .Columns("Cover").Properties("Nullable").Value = False
            .Columns.Append("DirectedBy", ADOX.DataTypeEnum.adChar, 150)
            .Columns("DirectedBy").Properties("Nullable").Value = False
            .Columns.Append("MovieLanguage", ADOX.DataTypeEnum.adChar, 100)
            .Columns("MovieLanguage").Properties("Nullable").Value = False
            .Columns.Append("Plot", ADOX.DataTypeEnum.adChar, 254)
            .Columns("Plot").Properties("Nullable").Value = False
            .Columns.Append("Rating", ADOX.DataTypeEnum.adChar, 254)
            .Columns("Rating").Properties("Nullable").Value = False
            .Columns.Append("Runtime", ADOX.DataTypeEnum.adChar, 10)
            .Columns("Runtime").Properties("Nullable").Value = False
        End With

        ReDim xndx(1)
        xndx(0) = New ADOX.Index
        With xndx(0)
            .Name = "PrimaryKey"
            .PrimaryKey = True
            .Unique = True
            .Columns.Append("MovieID")
        End With
        xndx(1) = New ADOX.Index
        With xndx(1)
            .Name = "MovieID"
            .Unique = False
            .Columns.Append("MovieID")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With

        For tc = LBound(xndx) To UBound(xndx)
            tbls(2).Indexes.Append(xndx(tc))
        Next
        Cat.Tables.Append(tbls(2))

        ' Writers uses slot 9 of tbls; each slot only holds one table while it is being built.
        tbls(9) = New ADOX.Table
        tbls(9).ParentCatalog = Cat

        With tbls(9)
            .Name = "Writers"
            .Columns.Append("MovieID", ADOX.DataTypeEnum.adInteger)
            .Columns("MovieID").Properties("Nullable").Value = False
            .Columns("MovieID").Properties("Default").Value = "0"
            .Columns.Append("Writer", ADOX.DataTypeEnum.adChar, 50)
            .Columns("Writer").Properties("Nullable").Value = False
        End With

        ReDim xndx(1)
        xndx(0) = New ADOX.Index
        With xndx(0)
            .Name = "MovieID"
            .Columns.Append("MovieID")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With
        xndx(1) = New ADOX.Index
        With xndx(1)
            .Name = "Writer"
            .Columns.Append("Writer")
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
        End With
        For tc = LBound(xndx) To UBound(xndx)
            tbls(9).Indexes.Append(xndx(tc))
        Next
        Cat.Tables.Append(tbls(9))

    End Sub

    ''' <summary>
    ''' Creates IMDb.xml with default address, cover and regular-expression settings only when the
    ''' file does not exist. An existing file is never rewritten, so edited patterns survive
    ''' restarts. Any exception gives False, which Main reports as a warning only.
    ''' </summary>
    Private Function CheckAndCreateParseScripts() As Boolean

        Dim s As Settings
        Dim sSettingsPath As String = GetAppPath() & "\IMDb.xml"

        Try
            If Not File.Exists(sSettingsPath) Then
                s = New Settings("IMDb.xml")
                With s
                    .ScriptVersion = "1.0"
                    .IMDbAddress = "http://us.imdb.com/"
                    .NoCover = "npa.gif"
                    ' Each pattern's capture groups carry the wanted values. For example,
                    ' patSearch captures the seven-digit title number and the link text. Changing
                    ' the group order changes what the matches return.
                    .patSearch = "<(?ims-)A\s(?ims-)HREF=\x22/(?ims-)title/tt(\d{7})/\x22>(.*?)?</(?ims-)A>"
                    .patTitleYear = "<(?i-msnx)strong\sclass=\x22?title\x22?>(.*?)\s<.*(\d{4}).*</(?i-msnx)strong>"
                    .patDirectedBy = "Directed\sby</(?i)b><.{2}><(?i)a\shref=\x22/name/nm\d*/\x22>(.*?)</(?i)a><"
                    .patWritersBlock = "Writing\scredits(.*)</(?:TABLE|table)>"
                    .patWriter = "<(?i)a\shref=\x22/name/nm\d*/\x22>(.*?)</(?i)a>.*?[\s|<]"
                    .patGenre = "\x22/Sections/Genres/\w+/\x22>(\w+)<"
                    .patPlot = "Plot\s(?:Outline|Summary):</.+>\s+(.*)<(?i-mnsx)a\shref=\x22plotsummary"
                    .patCast = "<TD vAlign=top><A href=\x22/name/nm\d*/\x22>(.*)</A></TD>\r\n<TD vAlign=top noWrap>.... </TD>\r\n<TD vAlign=top>(.*)</TD></TR>"
                    .patRating = "<(?i)a\shref=\x22/mpaa\x22>MPAA</(?i)a>:</(?i)b>\s?(.*?)<.{2}>"
                    .patRuntime = "Runtime:</(?i)b>[\r\n|\s]*(?:[USA:]*)(\d*)\smin"
                    .patCover = "(http://ia.imdb.com/media/imdb/.*[.][!swf|jpg|gif]{3}|http://i.imdb.com/Heads/npa.gif)"
                    .patLanguage = "<(?i)a\shref=\x22/Sections/Languages/\w*/\x22>(\w*)</(?i)a>"
                    .patCountry = "Sections/Countries/.*?/\x22?>(.*?)<"
                    .patColor = "Color:</(?i)b>[\r\n|\s]*<(?i)a\shref=.*;Color\x22>(.*?)</(?i)a>\s?(?:<(?i)I>)?(.*?)(?:</(?i)I>)?[\r\n|\s]*<[br|BR]*>"
                End With
            End If
            Return True
        Catch ex As Exception
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Same approach as the parse scripts: DownloadSettings.xml gets default values only if the
    ''' file is missing, and any exception becomes False.
    ''' </summary>
    Private Function CheckAndCreateDownloadSettings() As Boolean
        Dim s As Settings
        Dim sSettingsPath As String = GetAppPath() & "\DownloadSettings.xml"

        Try
            If Not File.Exists(sSettingsPath) Then
                s = New Settings("DownloadSettings.xml")
                With s
                    .AppVersion = "1.0"
                    .IP = "http://www.software-vendor.example/Downloads/"
                    .RenameUntilDownloaded = "YES"
                End With
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function CheckAndCreateCoversDirectory() As Boolean
        Dim sCoversPath As String = GetAppPath() & "\Covers"

        Try
            ' CreateDirectory also creates any missing parent folders. A folder that already
            ' exists is left as it is.
            If Not Directory.Exists(sCoversPath) Then
                Directory.CreateDirectory(sCoversPath)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Starts Internet Explorer through COM, makes it visible and navigates to the given address. A
    ''' failure, such as the COM class being unavailable, is only shown as a message.
    ''' </summary>
    Public Sub OpenBrowser(ByVal url As String)
        Dim ie As SHDocVw.IWebBrowserApp
        Try
            ie = New SHDocVw.InternetExplorer
            With ie
                .Visible = True
                .Navigate(url, Nothing, Nothing, Nothing)
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Web Site", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' CreateText replaces any existing registration file. The key is written on the first line and
    ''' the text on the second, the order ReadRegFile and CheckRegistration expect at indexes 0 and
    ''' 1.
    ''' </summary>
    Public Function WriteRegFile(ByVal sKey As String, ByVal RegFileText As String) As Boolean
        Dim regFile As System.IO.StreamWriter
        Dim strAppDir As String = GetAppPath() & "\" & MyRegFile
        Try
            'open/create file
            regFile = System.IO.File.CreateText(strAppDir)
            'write to file
            regFile.WriteLine(sKey)
            regFile.WriteLine(RegFileText)
            ' Flush writes the two lines before True is returned; Finally closes the writer on
            ' both success and failure.
            regFile.Flush()
            Return True
        Catch
            Return False
        Finally
            If Not regFile Is Nothing Then
                regFile.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns a list with two entries, the file's first and second lines. A missing file or a read
    ''' error gives two empty strings instead, so callers can index 0 and 1 without checking the
    ''' count.
    ''' </summary>
    Public Function ReadRegFile() As ArrayList
        Dim regFile As System.IO.StreamReader
        Dim arlRegFile As New ArrayList
        Dim strAppDir As String = GetAppPath() & "\" & MyRegFile

        If Not File.Exists(strAppDir) Then
            arlRegFile.Add(String.Empty)
            arlRegFile.Add(String.Empty)
            Return arlRegFile
        End If

        Try
            regFile = System.IO.File.OpenText(strAppDir)
            ' ReadLine returns Nothing when the file has fewer lines, so an entry can be Nothing
            ' rather than empty.
            arlRegFile.Add(regFile.ReadLine())
            arlRegFile.Add(regFile.ReadLine())
            Return arlRegFile
        Catch
            Dim arl As New ArrayList
            arl.Add(String.Empty)
            arl.Add(String.Empty)
            Return arl
        Finally
            If Not regFile Is Nothing Then
                regFile.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Decides registration in three cases. An empty stored name means not registered. A name
    ''' without the registration file also means not registered. Otherwise the name is re-encrypted
    ''' and compared with the file. Each case sets both bRegisteredUser and whether the Register
    ''' menu is enabled.
    ''' </summary>
    Private Sub CheckRegistration()
        Dim s As New Settings("RegUser.xml")
        Dim arlRegFile As ArrayList
        Dim sNewCrypt As String
        Dim sKey As String
        Dim sTemp As String
        sTemp = s.Name
        If sTemp.Length = 0 Then
            'unregistered user, app can still be evaluated or indefinitely
            'according to variables in preset parse strings
            fMain.mnuRegister.Enabled = True
            bRegisteredUser = False
        ElseIf Not File.Exists(GetAppPath() & "\" & MyRegFile) Then
            'registered user, but registration file has been deleted
            'user may think they are registered when really they are not
            fMain.mnuRegister.Enabled = True
            bRegisteredUser = False
        Else
            ' The first line is decrypted with the fixed pass phrase to recover the key. The
            ' stored name is then encrypted with that key, so the file's second line must equal
            ' cryEncrypt(name, key) to count as registered.
            arlRegFile = ReadRegFile()
            sKey = cryDecrypt(CStr(arlRegFile(0)), "REGISTRATION_KEY_PLACEHOLDER")
            sNewCrypt = cryEncrypt(sTemp, sKey)

            ' Ordinal string comparison: any changed character in the name, either line or the
            ' pass phrase makes the check fail.
            If sNewCrypt = CStr(arlRegFile(1)) Then
                'if no tampering has occured
                'disable registration
                fMain.mnuRegister.Enabled = False
                bRegisteredUser = True
            Else
                'this is a user from a previous installation
                'or a tampered registration. Let them reregister
                fMain.mnuRegister.Enabled = True
                bRegisteredUser = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses cryEncrypt. It reads the input as two-digit hex pairs and XORs each with the next
    ''' character of the expanded key. Any error, such as a non-hex pair or an empty pass key that
    ''' makes Asc throw, returns an empty string.
    ''' </summary>
    Public Function cryDecrypt(ByVal strInData As String, ByVal PassKey As String) As String
        ' Returns: original string,after decryption
        ' Arguments:
        '
        ' strInData:)   :Data string to be decrypted
        ' PassKey:)     :Password key'String' type data
        ' used to encrypt the data (max 256 Chars)'

        Dim strCurKey As String ' Current character of PassKey
        Dim lngCurKeyPos As Integer ' PassKey position to use for current character
        Dim intkeyChar As Integer ' ASCII code for current password char
        Dim lngCurPos As Integer ' Current position in original string
        Dim strHexChar As String ' Encrypted Hex character (2) from original string
        Dim intNewChar As Integer ' Decrypted Integer Character
        Dim lngCurOutPos As Integer ' Position in output string
        Dim strOutData As String ' Decrypted output string

        Try ' Setup:
            lngCurKeyPos = 0
            strCurKey = String.Empty
            strOutData = String.Empty
            ' The key is expanded to the decimal digits of each character code. For example, "AB"
            ' becomes "6566". Each key value used below is therefore a digit's code, 48 to 57.
            For lngCurPos = 1 To Len(PassKey) ' Get ASCII codes for each char
                strCurKey = strCurKey & Asc(Mid$(PassKey, lngCurPos, 1))

            Next  ' Decrypt original string to new string
            ' The loop steps two characters at a time, so each iteration uses one key digit for
            ' one output character. An odd-length input leaves a last single character that is
            ' read as a one-digit hex value.
            For lngCurPos = 1 To Len(strInData) Step 2
                ' Get the current password key character
                lngCurKeyPos = lngCurKeyPos + 1
                ' The position is reset to 0 after the last digit and increased before use, so a
                ' key of "65" cycles 1, 2, 1, 2. This matches cryEncrypt only if both start from
                ' the same position.
                intkeyChar = Asc(Mid$(strCurKey, lngCurKeyPos, 1))
                ' Set password key back to start if we have reached end
                If lngCurKeyPos >= Len(strCurKey) Then lngCurKeyPos = 0
                ' Get pairs and convert to Hex
                strHexChar = Mid$(strInData, lngCurPos, 2)
                ' The "&H" prefix makes CInt parse the pair as hexadecimal, so "7E" becomes 126.
                intNewChar = CInt("&H" & strHexChar)
                ' Decrypt Hex character
                lngCurOutPos = intkeyChar Xor intNewChar
                ' Add to output string
                strOutData = strOutData & Chr(lngCurOutPos)
            Next
            ' Return with new decrypted string
            Return strOutData
        Catch
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' XORs each character code with the next digit of the expanded key and writes the result as
    ''' two hex digits. With key "A" (expanded to "65"), "Hi" gives 72 Xor 54 = 126 = "7E" and 105
    ''' Xor 53 = 92 = "5C", so the output is "7E5C". An empty input returns an empty string, and any
    ''' exception also returns an empty string.
    ''' </summary>
    Public Function cryEncrypt(ByVal strInData As String, ByVal PassKey As String) As String
        ' cryEncrypt
        ' Returns:encrypted string. 'String' type
        '
        ' Arguments:
        '
        ' strInData :Data string to be encrypted
        ' PassKey   :Password key 'String' type data
        ' used to encrypt the data (max 256 Chars)'

        Dim strCurKey As String ' Current character of PassKey
        Dim lngCurKeyPos As Integer ' Current postion of PassKey
        Dim intkeyChar As Integer ' ASCII code for current password char
        Dim lngOriginalDataChar As Integer ' Current character in strInData
        Dim lngCurPos As Integer ' Current position in original string
        Dim strHexChar As String ' Encrypted Hex character (2) from original string
        Dim lngNewChar As Integer ' Encrypted character
        Dim strOutData As String ' Encrypted output string

        Try    ' Setup:
            lngCurKeyPos = 0
            strCurKey = String.Empty
            strOutData = String.Empty
            ' Builds the same digit string as cryDecrypt. Both functions must expand the key the
            ' same way or decryption will not reverse this.
            For lngCurPos = 1 To Len(PassKey) ' Get ASCII codes for each char
                strCurKey = strCurKey & Asc(Mid$(PassKey, lngCurPos, 1))

            Next
            ' Loop thru each character in original string '
            For lngCurPos = 1 To Len(strInData)
                ' Get the current key pos or reset to 1 if the last one
                lngCurKeyPos = lngCurKeyPos + 1
                intkeyChar = Asc(Mid$(strCurKey, lngCurKeyPos, 1))
                ' Wraps after the last key digit, so the digit sequence repeats over long inputs.
                If lngCurKeyPos >= Len(strCurKey) Then lngCurKeyPos = 0 ' Convert original string's char to its Ascii code value
                lngOriginalDataChar = Asc(Mid$(strInData, lngCurPos, 1)) ' Encode original character... some bit changing because of XOR
                lngNewChar = intkeyChar Xor lngOriginalDataChar ' Convert the encoded integer value to a character
                strHexChar = Hex(lngNewChar) 'Convert Decimal to Hex
                ' Results below 16 get a leading zero so every character takes exactly two hex
                ' digits, the fixed width cryDecrypt depends on.
                If Len(strHexChar) < 2 Then strHexChar = "0" & strHexChar ' Force HEX to 2 cahr (only 1 char)
                strOutData = strOutData & strHexChar ' Append to Output string
            Next

            ' Return encrypted string
            Return strOutData
        Catch

            Return String.Empty ' Error
        End Try

    End Function

End Module
