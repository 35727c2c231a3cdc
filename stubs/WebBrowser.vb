' Stand-ins for Internet Explorer's ActiveX web browser control (AxSHDocVw, SHDocVw, mshtml):
' the control fetches a page over HTTP in the background and hands on its body's markup; the
' InternetExplorer program hands an address to the desktop's browser (xdg-open).

Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace SHDocVw

    Public Enum tagREADYSTATE
        READYSTATE_UNINITIALIZED = 0
        READYSTATE_LOADING = 1
        READYSTATE_LOADED = 2
        READYSTATE_INTERACTIVE = 3
        READYSTATE_COMPLETE = 4
    End Enum

    Public Interface DWebBrowserEvents_Event
    End Interface

    Public Interface IWebBrowserApp
        Property Visible() As Boolean
        Sub Navigate(ByVal URL As String, ByVal Flags As Object, ByVal TargetFrameName As Object, ByVal PostData As Object)
    End Interface

    ''' <summary>
    ''' The browser program: Navigate opens the address in the desktop's browser.
    ''' </summary>
    Public Class InternetExplorer
        Implements IWebBrowserApp

        Private _visible As Boolean

        Public Property Visible() As Boolean Implements IWebBrowserApp.Visible
            Get
                Return _visible
            End Get
            Set(ByVal Value As Boolean)
                _visible = Value
            End Set
        End Property

        Public Sub Navigate(ByVal URL As String, ByVal Flags As Object, ByVal TargetFrameName As Object, ByVal PostData As Object) Implements IWebBrowserApp.Navigate
            ' Visible is ignored and the address always goes to the desktop's browser, whereas
            ' Internet Explorer's Navigate loads it in its own window, shown only when Visible is
            ' set.
            System.Diagnostics.Process.Start("xdg-open", """" & URL & """")
        End Sub
    End Class

End Namespace

Namespace mshtml

    Public Class HTMLDocument
        Private _body As HTMLBody

        Friend Sub New(ByVal outerHTML As String)
            _body = New HTMLBody(outerHTML)
        End Sub

        Public ReadOnly Property body() As HTMLBody
            Get
                Return _body
            End Get
        End Property
    End Class

    Public Class HTMLBody
        Private _outerHTML As String

        Friend Sub New(ByVal outerHTML As String)
            _outerHTML = outerHTML
        End Sub

        Public ReadOnly Property outerHTML() As String
            Get
                Return _outerHTML
            End Get
        End Property
    End Class

End Namespace

Namespace AxSHDocVw

    ''' <summary>
    ''' The web browser control: Navigate2 fetches the page on a background thread; ReadyState
    ''' reaches READYSTATE_COMPLETE when it is in.
    ''' </summary>
    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Public OcxState As AxHost.State
        Private _readyState As SHDocVw.tagREADYSTATE = SHDocVw.tagREADYSTATE.READYSTATE_UNINITIALIZED
        Private _request As HttpWebRequest
        Private _html As String = String.Empty

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property ReadyState() As SHDocVw.tagREADYSTATE
            Get
                Return _readyState
            End Get
        End Property

        Public ReadOnly Property Busy() As Boolean
            Get
                Return _readyState = SHDocVw.tagREADYSTATE.READYSTATE_LOADING
            End Get
        End Property

        Public ReadOnly Property Document() As Object
            Get
                Dim m As Match = Regex.Match(_html, "<body[\s\S]*</body>", RegexOptions.IgnoreCase)
                Return New mshtml.HTMLDocument(If(m.Success, m.Value, "<body>" & _html & "</body>"))
            End Get
        End Property

        ''' <summary>
        ''' The page is fetched but never drawn and no navigation events are raised, unlike the
        ''' ActiveX control, which shows the page and raises DocumentComplete; callers learn of
        ''' completion only by polling ReadyState or Busy.
        ''' </summary>
        Public Sub Navigate2(ByVal URL As String)
            Me.Stop()
            _html = String.Empty
            _readyState = SHDocVw.tagREADYSTATE.READYSTATE_LOADING
            Dim req As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)
            _request = req
            Dim t As New Thread(Sub() Fetch(req))
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub Fetch(ByVal req As HttpWebRequest)
            Dim html As String = String.Empty
            Try
                Using resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
                    Using sr As New StreamReader(resp.GetResponseStream())
                        html = sr.ReadToEnd()
                    End Using
                End Using
            Catch ex As WebException
                If ex.Response IsNot Nothing Then
                    Using sr As New StreamReader(ex.Response.GetResponseStream())
                        html = sr.ReadToEnd()
                    End Using
                End If
            End Try
            If req Is _request Then
                _html = html
                _readyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            End If
        End Sub

        Public Sub [Stop]()
            If _request IsNot Nothing Then
                _request.Abort()
                _request = Nothing
            End If
            If _readyState = SHDocVw.tagREADYSTATE.READYSTATE_LOADING Then
                _readyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            End If
        End Sub
    End Class

End Namespace

Namespace AxInetCtlsObjects

    ''' <summary>
    ''' The Internet Transfer control on frmMovies: placed on the form, never called, and like
    ''' the control it stands in for, invisible at run time.
    ''' </summary>
    Public Class AxInet
        Inherits Control
        Implements ISupportInitialize

        Public OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.Visible = False
        End Sub
    End Class

End Namespace
