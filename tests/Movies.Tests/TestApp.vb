Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's own Main once, in a fresh output folder, on its own thread, and lets the
''' tests act on its windows there.
''' </summary>
Friend Module TestApp
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Public StartTitle As String
    Public MainDone As New ManualResetEvent(False)
    Private mainThread As Thread

    Public Sub Start()
        If mainThread IsNot Nothing Then Exit Sub
        For Each f As String In {"MovieMania.mmd", "MovieManiaBackup.mmd", "IMDb.xml", "DownloadSettings.xml", "RegUser.xml", "AxInterop.InetObjects.dll"}
            File.Delete(Path.Combine(Folder, f))
        Next
        If Directory.Exists(Path.Combine(Folder, "Covers")) Then Directory.Delete(Path.Combine(Folder, "Covers"), True)
        Directory.SetCurrentDirectory(Folder)
        mainThread = New Thread(Sub()
                                    Movies.Global.Main()
                                    MainDone.Set()
                                End Sub)
        mainThread.SetApartmentState(ApartmentState.STA)
        mainThread.IsBackground = True
        mainThread.Start()
        WaitUntil(Function() Application.OpenForms.OfType(Of Movies.frmMain)().Any(Function(f) f.Visible) AndAlso fSplash.IsDisposed)
        StartTitle = Ui(Function() fMovies.Text)
    End Sub

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(30)
        Do Until condition()
            If Now > limit Then Throw New TimeoutException()
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Runs on the program's thread and waits for the result.
    ''' </summary>
    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Dim result As T, err As Exception = Nothing
        fMain.Invoke(New MethodInvoker(Sub()
                                           Try
                                               result = f()
                                           Catch ex As Exception
                                               err = ex
                                           End Try
                                       End Sub))
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
        Return result
    End Function

    Public Sub Ui(ByVal a As Action)
        Ui(Function()
               a()
               Return True
           End Function)
    End Sub

    ''' <summary>
    ''' Starts an action that may open a modal window, without waiting for it.
    ''' </summary>
    Public Sub UiBegin(ByVal a As Action)
        fMain.BeginInvoke(a)
    End Sub

    Public Function WaitForForm(Of T As Form)() As T
        Dim found As T = Nothing
        WaitUntil(Function()
                      found = Ui(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
                      Return found IsNot Nothing
                  End Function)
        Return found
    End Function

    ''' <summary>
    ''' Waits for a message box, answers it and returns its text.
    ''' </summary>
    Public Function Answer(Optional ByVal result As DialogResult = DialogResult.OK) As String
        Dim box As Form = Nothing
        WaitUntil(Function()
                      box = Ui(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm"))
                      Return box IsNot Nothing
                  End Function)
        Dim text As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
        Ui(Sub() box.DialogResult = result)
        ' The box leaves OpenForms while its modal loop still runs; ShowDialog has returned, and the
        ' caller goes on, once the loop has ended and the box's window is gone.
        WaitUntil(Function() Not box.Modal AndAlso Not box.IsHandleCreated)
        Return text
    End Function

    ''' <summary>
    ''' Raises a control's Click as the user's click does, also on a tab page not in view.
    ''' </summary>
    Public Sub Click(ByVal c As Object)
        c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Searches the movie list as the search bar does.
    ''' </summary>
    Public Sub SearchList(ByVal field As String, ByVal qualifier As String, ByVal text As String)
        Ui(Sub()
               fMain.cbField.Text = field
               fMain.cbQualifier.Text = qualifier
               fMain.txtFilter.Text = text
               Click(fMain.cmdSearch)
           End Sub)
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        Return Ui(Function() DB.ExScalarQuery(sql))
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        Return t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function

    ''' <summary>
    ''' Empties the catalogue and the Covers folder, so that each test starts from nothing, and
    ''' closes any dialog that a failed test left open.
    ''' </summary>
    Public Sub ClearCatalogue()
        Ui(Sub()
               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).Reverse().ToList()
                   f.DialogResult = DialogResult.Cancel
               Next
           End Sub)
        WaitUntil(Function() Not Ui(Function() Application.OpenForms.Cast(Of Form)().Any(Function(o) o.Modal)))
        Ui(Sub()
               For Each t As String In {"Movies", "MovieCast", "Genre", "Writers"}
                   DB.ExNonQuery("DELETE FROM " & t)
               Next
               For Each f As String In Directory.GetFiles(Path.Combine(Folder, "Covers"))
                   File.Delete(f)
               Next
               fMain.LoadMovieList()
           End Sub)
    End Sub

    ''' <summary>
    ''' Adds a movie through the Manual Add dialog as a user does.
    ''' </summary>
    Public Sub AddManual(ByVal title As String, ByVal year As String, ByVal director As String, ByVal writers() As String, ByVal genres() As String, ByVal cast(,) As String, Optional ByVal cover As String = Nothing, Optional ByVal rating As String = "Rated PG for peril")
        UiBegin(Sub() Click(fMain.cmdManualAdd))
        Dim m As Movies.frmManual = WaitForForm(Of Movies.frmManual)()
        Ui(Sub()
               m.txtTitle.Text = title
               m.txtYear.Text = year
               m.txtDirectedBy.Text = director
               m.txtPlot.Text = "Plot of " & title
               m.txtRating.Text = rating
               m.txtRuntime.Text = "100"
               m.txtLanguage.Text = "English"
               m.txtCountry.Text = "USA"
               m.txtColor.Text = "Color"
               For Each w As String In writers
                   m.txtWriter.Text = w
                   Click(m.cmdWriterAdd)
               Next
               For Each ck As CheckBox In m.pnlGenre.Controls
                   ck.Checked = genres.Contains(ck.Text)
               Next
               For i As Integer = 0 To cast.GetUpperBound(0)
                   m.txtCharacter.Text = cast(i, 0)
                   m.txtActor.Text = cast(i, 1)
                   Click(m.cmdCastAdd)
               Next
               If cover IsNot Nothing Then
                   m.imgCover.Image = ResizeImage(True, m.imgCover.Size, cover)
                   m.txtCoverFileName.Text = title.Replace(" ", "")
               End If
           End Sub)
        UiBegin(Sub() Click(m.cmdOK))
        WaitClosed(Of Movies.frmManual)()
    End Sub

    ''' <summary>
    ''' Writes numbered movies straight into the catalogue, for tests that need many.
    ''' </summary>
    Public Sub InsertMovies(ByVal count As Integer)
        Ui(Sub()
               For i As Integer = 1 To count
                   DB.ExNonQuery("INSERT INTO Movies (IMDbNumber, Title, DirectedBy, Plot, [Year], MovieLanguage, Runtime, Cover, Rating, Country, Color) Values ('', 'Movie " & i.ToString("00") & "', '', '', '2000', '', '', '', '', '', '')")
               Next
               fMain.LoadMovieList()
           End Sub)
    End Sub

    Public Sub WaitClosed(Of T As Form)()
        WaitUntil(Function() Not Ui(Function() Application.OpenForms.OfType(Of T)().Any()))
    End Sub

    Public Sub CloseForm(Of T As Form)(ByVal f As T)
        Ui(Sub() f.Close())
        WaitClosed(Of T)()
    End Sub

    ''' <summary>
    ''' Waits until a web server answers the address.
    ''' </summary>
    Public Sub WaitForSite(ByVal address As String)
        WaitUntil(Function()
                      Try
                          Using client As New Net.WebClient()
                              client.DownloadString(address)
                              Return True
                          End Using
                      Catch
                          Return False
                      End Try
                  End Function)
    End Sub

    ''' <summary>
    ''' Writes a small picture file to use as a cover.
    ''' </summary>
    Public Function MakePicture(ByVal name As String) As String
        Dim file As String = Path.Combine(Folder, name)
        Using bmp As New System.Drawing.Bitmap(60, 90)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                g.Clear(System.Drawing.Color.Firebrick)
            End Using
            bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function
End Module
