''' <summary>
''' Holds one genre name in clsGenre and keeps a list of them in GenreCollection, a CollectionBase
''' wrapper that casts entries back to clsGenre. Reading the indexer with an out-of-range index or a
''' non-clsGenre entry yields Nothing instead of throwing, but setting an out-of-range index still
''' throws. Dispose only clears the name, and ItemCount equals the inherited Count.
''' </summary>
Public Class clsGenre

    Private _Genre As String

    Public Sub Dispose()
        _Genre = Nothing
    End Sub

    Public Sub New()
        _Genre = String.Empty
    End Sub

    Public Sub New(ByVal Genre As String)
        _Genre = Genre
    End Sub

    Public Property Genre() As String
        Get
            Return (_Genre)
        End Get
        Set(ByVal Value As String)
            _Genre = Value
        End Set
    End Property
End Class

#Region " Genre Collection "
Public Class GenreCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal Index As Integer) As clsGenre
        Get
            Dim Result As clsGenre
            Try
                Result = CType(List.Item(Index), clsGenre)
            Catch
                Result = Nothing
            End Try
            Item = Result
        End Get
        Set(ByVal Value As clsGenre)
            List.Item(Index) = Value
        End Set
    End Property

    ' add a new genre to the collection
    Public Sub Add(ByVal newGenre As clsGenre)
        List.Add(newGenre)
    End Sub

    Public ReadOnly Property ItemCount() As Integer
        Get
            ItemCount = Me.Count
        End Get
    End Property
End Class
#End Region
