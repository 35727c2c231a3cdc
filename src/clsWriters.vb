''' <summary>
''' Stores one writer name in clsWriter, and WriterCollection holds clsWriter entries in a
''' CollectionBase list with a typed indexer. A failed read through the indexer, from a bad index or
''' a wrongly typed entry, returns Nothing, while assigning through it to an index that doesn't
''' exist throws. Dispose just sets the name to Nothing, and ItemCount repeats Count.
''' </summary>
Public Class clsWriter

    Private _Writer As String

    Public Sub Dispose()
        _Writer = Nothing
    End Sub

    Public Sub New()
        _Writer = String.Empty
    End Sub

    Public Sub New(ByVal Writer As String)
        _Writer = Writer
    End Sub

    Public Property Writer() As String
        Get
            Return (_Writer)
        End Get
        Set(ByVal Value As String)
            _Writer = Value
        End Set
    End Property
End Class

#Region " Writer Collection "
Public Class WriterCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal Index As Integer) As clsWriter
        Get
            Dim Result As clsWriter
            Try
                Result = CType(List.Item(Index), clsWriter)
            Catch
                Result = Nothing
            End Try
            Item = Result
        End Get
        Set(ByVal Value As clsWriter)
            List.Item(Index) = Value
        End Set
    End Property

    ' add a new writer to the collection
    Public Sub Add(ByVal newWriter As clsWriter)
        List.Add(newWriter)
    End Sub

    Public ReadOnly Property ItemCount() As Integer
        Get
            ItemCount = Me.Count
        End Get
    End Property
End Class
#End Region
