' Splash form showing progress text through Status; its close button stays hidden until
' ShowCloseButton turns it on.
Option Strict Off
Option Explicit On
Public Class frmSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        cmdClose.Visible = False

    End Sub

    Public WriteOnly Property Status() As String
        Set(ByVal Value As String)
            Me.lblStatus.Text = Value
            ' DoEvents lets the label repaint at once while the caller keeps the UI thread busy.
            Application.DoEvents()
        End Set
    End Property

    Public WriteOnly Property ShowCloseButton() As Boolean
        Set(ByVal Value As Boolean)
            Me.lnkTormeVel.Enabled = Value
            Me.cmdClose.Visible = Value
            ' Dropping TopMost lets other windows cover the form once it can be closed.
            Me.TopMost = False
        End Set
    End Property

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lnkTormeVel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTormeVel.LinkClicked
        OpenBrowser("http://www.bluefield-software.example")
    End Sub
End Class
