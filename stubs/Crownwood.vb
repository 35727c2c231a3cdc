' Stand-in for the Crownwood Magic library (docking manager and tab control), which no registry
' serves: only the members that frmMain and frmManual use, built on plain Windows Forms controls.

Namespace Crownwood.Magic.Common

    Public Enum VisualStyle
        IDE
        Plain
    End Enum

End Namespace

Namespace Crownwood.Magic.Docking

    Public Enum State
        Floating
        DockLeft
        DockRight
        DockTop
        DockBottom
    End Enum

    ''' <summary>
    ''' Docks contents in zones along the edges of its form, beneath OuterControl.
    ''' </summary>
    Public Class DockingManager
        Private _container As ContainerControl
        Private _style As Crownwood.Magic.Common.VisualStyle
        Private _contents As New ContentCollection(Me)
        Private _captionFont As Font = SystemFonts.DefaultFont
        Private _tabControlFont As Font = SystemFonts.DefaultFont
        Public OuterControl As Control

        Public Sub New(ByVal container As ContainerControl, ByVal style As Crownwood.Magic.Common.VisualStyle)
            _container = container
            ' The style is stored but never read, so IDE and Plain dock alike here, whereas the
            ' library draws its windows differently for each style.
            _style = style
        End Sub

        Public ReadOnly Property Contents() As ContentCollection
            Get
                Return _contents
            End Get
        End Property

        Public Property CaptionFont() As Font
            Get
                Return _captionFont
            End Get
            Set(ByVal Value As Font)
                _captionFont = Value
                For Each c As Content In _contents
                    If c.Window IsNot Nothing Then c.Window.Caption.Font = Value
                Next
            End Set
        End Property

        Public Property TabControlFont() As Font
            Get
                Return _tabControlFont
            End Get
            Set(ByVal Value As Font)
                ' The new font is only stored and applied to nothing here, unlike the library,
                ' which draws the tabs of its docked windows in it.
                _tabControlFont = Value
            End Set
        End Property

        Public Function AddContentWithState(ByVal c As Content, ByVal newState As State) As WindowContent
            Dim z As New Zone()
            Select Case newState
                Case State.DockRight
                    z.Dock = DockStyle.Right
                Case State.DockTop
                    z.Dock = DockStyle.Top
                Case State.DockBottom
                    z.Dock = DockStyle.Bottom
                ' State.Floating also falls here and docks on the left, unlike the library, which
                ' shows a floating content in a window of its own.
                Case Else
                    z.Dock = DockStyle.Left
            End Select
            z.Size = c.DisplaySize
            _container.Controls.Add(z)
            ' A docked control is laid out after those that follow it in the collection, so the
            ' zone takes the place of the outer control there and is laid out beneath it.
            If OuterControl IsNot Nothing Then
                _container.Controls.SetChildIndex(z, _container.Controls.GetChildIndex(OuterControl))
            End If
            Return AddContentToZone(c, z, 0)
        End Function

        Public Function AddContentToZone(ByVal c As Content, ByVal z As Zone, ByVal index As Integer) As WindowContent
            Dim w As New WindowContent(c, _captionFont)
            z.AddWindow(w, index)
            Return w
        End Function

        Public Sub ShowContent(ByVal c As Content)
            If c.Window Is Nothing Then Exit Sub
            c.Window.ParentZone.Visible = True
            c.Window.Visible = True
            c.Window.BringToFront()
            c.Control.Focus()
        End Sub
    End Class

    Public Class ContentCollection
        Inherits CollectionBase

        Private _manager As DockingManager

        Friend Sub New(ByVal manager As DockingManager)
            _manager = manager
        End Sub

        Public Function Add(ByVal control As Control, ByVal title As String) As Content
            Dim c As New Content(control, title)
            List.Add(c)
            Return c
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Content
            Get
                Return CType(List.Item(index), Content)
            End Get
        End Property
    End Class

    Public Class Content
        Private _title As String
        Public FullTitle As String
        Public Control As Control
        Public CaptionBar As Boolean = True
        ''' <summary>
        ''' This flag, like ImageList, ImageIndex and AutoHideSize below, is never read here, so no
        ''' close button, icon or auto-hide area appears, unlike the library, which shows them.
        ''' </summary>
        Public CloseButton As Boolean = True
        Public ImageList As ImageList
        Public ImageIndex As Integer = -1
        Public DisplaySize As New Size(150, 150)
        Public AutoHideSize As New Size(150, 150)
        Friend Window As WindowContent

        Friend Sub New(ByVal control As Control, ByVal title As String)
            Me.Control = control
            _title = title
            FullTitle = title
        End Sub

        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal Value As String)
                _title = Value
                If Window IsNot Nothing Then Window.Caption.Text = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One docked window: the content's control under a caption showing its title.
    ''' </summary>
    Public Class WindowContent
        Inherits Panel

        Friend Caption As New Label()

        Friend Sub New(ByVal c As Content, ByVal captionFont As Font)
            c.Window = Me
            Caption.Text = c.Title
            Caption.Font = captionFont
            Caption.Dock = DockStyle.Top
            Caption.Height = 20
            Caption.BackColor = SystemColors.ActiveCaption
            Caption.ForeColor = SystemColors.ActiveCaptionText
            Caption.Visible = c.CaptionBar
            c.Control.Dock = DockStyle.Fill
            Controls.Add(c.Control)
            Controls.Add(Caption)
        End Sub

        Public ReadOnly Property ParentZone() As Zone
            Get
                Return CType(Parent, Zone)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A docked area holding its windows one above the other, sharing its height.
    ''' </summary>
    Public Class Zone
        Inherits Panel

        Private _windows As New ArrayList()

        Friend Sub AddWindow(ByVal w As WindowContent, ByVal index As Integer)
            _windows.Insert(Math.Min(index, _windows.Count), w)
            Controls.Add(w)
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _windows.Count = 0 Then Exit Sub
            Dim h As Integer = ClientSize.Height \ _windows.Count
            For i As Integer = 0 To _windows.Count - 1
                CType(_windows(i), WindowContent).SetBounds(0, i * h, ClientSize.Width, h)
            Next
        End Sub
    End Class

End Namespace

Namespace Crownwood.Magic.Controls

    ''' <summary>
    ''' Tabs showing each page's Title; TabPages gives the stand-in pages.
    ''' </summary>
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl

        Private _pages As New Crownwood.Magic.Controls.TabPageCollection(Me)
        Public IDEPixelArea As Boolean

        Public Shadows ReadOnly Property TabPages() As Crownwood.Magic.Controls.TabPageCollection
            Get
                Return _pages
            End Get
        End Property
    End Class

    Public Class TabPageCollection
        Private _owner As TabControl

        Friend Sub New(ByVal owner As TabControl)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal pages() As TabPage)
            CType(_owner, System.Windows.Forms.TabControl).TabPages.AddRange(pages)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As TabPage
            Get
                Return CType(CType(_owner, System.Windows.Forms.TabControl).TabPages(index), TabPage)
            End Get
        End Property
    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.TabPage

        Public Property Title() As String
            Get
                Return Text
            End Get
            Set(ByVal Value As String)
                Text = Value
            End Set
        End Property

        Public Property Selected() As Boolean
            Get
                Return Parent IsNot Nothing AndAlso CType(Parent, System.Windows.Forms.TabControl).SelectedTab Is Me
            End Get
            Set(ByVal Value As Boolean)
                If Value AndAlso Parent IsNot Nothing Then CType(Parent, System.Windows.Forms.TabControl).SelectedTab = Me
            End Set
        End Property
    End Class

End Namespace
