' Stand-in for the Jet engine's COM libraries ADOX (create a database and its tables) and JRO
' (compact a database), handing on to SQLite through Mono.Data.Sqlite.

Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace ADOX

    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adChar = 129
    End Enum

    Public Enum AllowNullsEnum
        adIndexNullsAllow = 0
        adIndexNullsDisallow = 1
        adIndexNullsIgnore = 2
        adIndexNullsIgnoreAny = 4
    End Enum

    Friend Module JetFile
        ''' <summary>
        ''' The file named by a Jet connection string's Data Source.
        ''' </summary>
        Friend Function DataSource(ByVal connectionString As String) As String
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = connectionString
            Return CStr(b("Data Source"))
        End Function

        Friend Function Open(ByVal file As String) As SqliteConnection
            Dim cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Return cn
        End Function

        Friend Function Quote(ByVal name As String) As String
            Return "[" & name & "]"
        End Function
    End Module

    Public Class Catalog
        Private _tables As New Tables(Me)
        Friend File As String

        ''' <summary>
        ''' Makes the empty database file at the connection string's Data Source.
        ''' </summary>
        Public Sub Create(ByVal connectionString As String)
            File = DataSource(connectionString)
            ' Opening a SQLite connection makes the file when it is missing and simply opens it
            ' when it exists, so an existing database raises no error here, whereas ADOX's Create
            ' fails on one.
            Open(File).Close()
        End Sub

        Public ReadOnly Property Tables() As Tables
            Get
                Return _tables
            End Get
        End Property
    End Class

    Public Class Tables
        Private _catalog As Catalog

        Friend Sub New(ByVal catalog As Catalog)
            _catalog = catalog
        End Sub

        ''' <summary>
        ''' Creates the table with its columns, keys and indexes in the catalog's file.
        ''' </summary>
        Public Sub Append(ByVal table As Table)
            Dim defs As New List(Of String)
            Dim keyDone As Boolean = False
            For Each c As Column In table.Columns
                Dim d As String = Quote(c.Name)
                Select Case c.Type
                    Case DataTypeEnum.adChar
                        d &= " CHAR(" & c.DefinedSize & ") COLLATE NOCASE"
                    Case DataTypeEnum.adSmallInt
                        d &= " SMALLINT"
                    Case Else
                        d &= " INTEGER"
                End Select
                If CBool(c.Properties("AutoIncrement").Value) Then
                    d &= " PRIMARY KEY AUTOINCREMENT"
                    keyDone = True
                End If
                If Not CBool(c.Properties("Nullable").Value) Then d &= " NOT NULL"
                If c.Properties("Default").Value IsNot Nothing Then
                    d &= " DEFAULT '" & Replace(CStr(c.Properties("Default").Value), "'", "''") & "'"
                End If
                defs.Add(d)
            Next
            For Each ix As Index In table.Indexes
                If ix.PrimaryKey AndAlso Not keyDone Then defs.Add("PRIMARY KEY (" & ix.ColumnList() & ")")
            Next
            Using cn As SqliteConnection = Open(_catalog.File)
                Using cmd As New SqliteCommand("CREATE TABLE " & Quote(table.Name) & " (" & String.Join(", ", defs) & ")", cn)
                    cmd.ExecuteNonQuery()
                End Using
                ' Jet's index names belong to their table, SQLite's to the whole file.
                For Each ix As Index In table.Indexes
                    If Not ix.PrimaryKey Then
                        Using cmd As New SqliteCommand("CREATE " & If(ix.Unique, "UNIQUE ", "") & "INDEX " & Quote(table.Name & "_" & ix.Name) & " ON " & Quote(table.Name) & " (" & ix.ColumnList() & ")", cn)
                            cmd.ExecuteNonQuery()
                        End Using
                    End If
                Next
            End Using
        End Sub
    End Class

    Public Class Table
        Public Name As String
        Public ParentCatalog As Catalog
        Private _columns As New Columns()
        Private _indexes As New Indexes()

        Public ReadOnly Property Columns() As Columns
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Indexes() As Indexes
            Get
                Return _indexes
            End Get
        End Property
    End Class

    Public Class Columns
        Inherits CollectionBase

        ''' <summary>
        ''' Type defaults to adChar here, whereas ADOX's Columns.Append defaults to adVarWChar.
        ''' </summary>
        Public Sub Append(ByVal name As String, Optional ByVal type As DataTypeEnum = DataTypeEnum.adChar, Optional ByVal definedSize As Integer = 0)
            List.Add(New Column(name, type, definedSize))
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                For Each c As Column In List
                    If String.Compare(c.Name, name, True) = 0 Then Return c
                Next
                ' A name that is not in the collection gives Nothing here, whereas ADOX raises an
                ' error.
                Return Nothing
            End Get
        End Property
    End Class

    Public Class Column
        Public Name As String
        Public Type As DataTypeEnum
        Public DefinedSize As Integer
        Private _properties As New Properties()

        Friend Sub New(ByVal name As String, ByVal type As DataTypeEnum, ByVal definedSize As Integer)
            Me.Name = name
            Me.Type = type
            Me.DefinedSize = definedSize
            _properties("Nullable").Value = True
            _properties("AutoIncrement").Value = False
        End Sub

        Public ReadOnly Property Properties() As Properties
            Get
                Return _properties
            End Get
        End Property
    End Class

    Public Class Properties
        Private _items As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As [Property]
            Get
                ' Any property name is made on first use here, whereas ADOX raises an error for a
                ' name the provider does not have.
                If Not _items.ContainsKey(name) Then _items(name) = New [Property]()
                Return _items(name)
            End Get
        End Property
    End Class

    Public Class [Property]
        Public Value As Object
    End Class

    Public Class Index
        Public Name As String
        Public PrimaryKey As Boolean
        Public Unique As Boolean
        ''' <summary>
        ''' IndexNulls is stored but never used when the index is created, unlike ADOX, which
        ''' applies it.
        ''' </summary>
        Public IndexNulls As AllowNullsEnum
        Private _columns As New Columns()

        Public ReadOnly Property Columns() As Columns
            Get
                Return _columns
            End Get
        End Property

        Friend Function ColumnList() As String
            Dim names As New List(Of String)
            For Each c As Column In _columns
                names.Add(Quote(c.Name))
            Next
            Return String.Join(", ", names)
        End Function
    End Class

    Public Class Indexes
        Inherits CollectionBase

        Public Sub Append(ByVal index As Index)
            List.Add(index)
        End Sub
    End Class

End Namespace

Namespace JRO

    Public Class JetEngine
        ''' <summary>
        ''' Writes a compacted copy of the source database to the destination's Data Source.
        ''' </summary>
        Public Sub CompactDatabase(ByVal sourceConnection As String, ByVal destConnection As String)
            Dim dest As String = ADOX.JetFile.DataSource(destConnection)
            File.Copy(ADOX.JetFile.DataSource(sourceConnection), dest)
            Using cn As SqliteConnection = ADOX.JetFile.Open(dest)
                Using cmd As New SqliteCommand("VACUUM", cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
