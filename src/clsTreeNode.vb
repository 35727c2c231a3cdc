''' <summary>
''' Tree node whose label is ShowText and which also carries an ID and a Desc.
''' </summary>
Public Class clsTreeNode
    Inherits TreeNode

    Public ShowText As String
    Public ID As Integer
    Public Desc As String

    Public Sub New(ByVal _ShowText As String, ByVal _ID As Integer, ByVal _Desc As String)
        MyBase.New()

        ShowText = _ShowText
        ID = _ID
        Desc = _Desc

        Text = _ShowText
    End Sub
End Class
