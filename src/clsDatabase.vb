Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Wraps two backends, the AccessDB and SQLDB objects. Every method below picks one by DB.SQLType
''' rather than by this instance's own field. Any caught exception is shown in a message box and not
''' rethrown, so callers get Nothing, 0 or no effect on failure.
''' </summary>
Public Class clsDatabase

    ''' <summary>
    ''' Access is 0, so a new instance starts in Access mode; SQL_TYPE_SQL is 1.
    ''' </summary>
    Public Enum SQL_TYPE
        SQL_TYPE_ACCESS = 0
        SQL_TYPE_SQL
    End Enum

    Private piSQLType As SQL_TYPE

    Public Property SQLType() As SQL_TYPE
        Get
            SQLType = piSQLType
        End Get

        Set(ByVal Value As SQL_TYPE)
            ' Values outside the two members, such as CType(5, SQL_TYPE), are ignored and the
            ' previous setting is kept.
            If Value = SQL_TYPE.SQL_TYPE_ACCESS Or Value = SQL_TYPE.SQL_TYPE_SQL Then
                piSQLType = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Yields Nothing if DB.SQLType matches neither case.
    ''' </summary>
    Public ReadOnly Property Connection() As System.Data.IDbConnection
        Get
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    Return AccessDB.mConnection
                Case SQL_TYPE.SQL_TYPE_SQL
                    Return SQLDB.mConnection
            End Select
        End Get
    End Property
    ''' <summary>
    ''' GetDataSet takes no argument, so the query must be stored in QueryString before the call;
    ''' returns Nothing after a caught error.
    ''' </summary>
    Public Function DSet(ByVal QueryString As String) As System.Data.DataSet
        Try
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    With AccessDB
                        .QueryString = QueryString
                        Return .GetDataSet()
                    End With
                Case SQL_TYPE.SQL_TYPE_SQL
                    With SQLDB
                        .QueryString = QueryString
                        Return .GetDataSet()
                    End With
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Get Data Set", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Unlike DSet, the query is passed straight to GetDataReader; returns Nothing after a caught
    ''' error.
    ''' </summary>
    Public Function DReader(ByVal QueryString As String) As System.Data.IDataReader
        Try
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    Return AccessDB.GetDataReader(QueryString)
                Case SQL_TYPE.SQL_TYPE_SQL
                    Return SQLDB.GetDataReader(QueryString)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Data Reader", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Each adapter is built from the connection string, not from Connection, so it opens and
    ''' closes its own connection when filling or updating.
    ''' </summary>
    Public Function DAdapter(ByVal QueryString As String) As System.Data.IDataAdapter
        Try
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    Dim da As New OleDbDataAdapter(QueryString, AccessDB.ConnectionString)
                    Return da
                Case SQL_TYPE.SQL_TYPE_SQL
                    Dim da As New SqlDataAdapter(QueryString, SQLDB.ConnectionString)
                    Return da
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Data Adapter", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' da must be the concrete adapter type for the current backend, such as one from DAdapter; a
    ''' mismatch fails the cast and only shows a message. The builder attaches itself to the
    ''' adapter, so after this Sub returns, Update can still generate INSERT, UPDATE and DELETE
    ''' commands from the adapter's SELECT.
    ''' </summary>
    Public Sub CommandBuilder(ByRef da As IDataAdapter)
        Try
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    Dim cb As New System.Data.OleDb.OleDbCommandBuilder(CType(da, OleDbDataAdapter))
                    ' Brackets quote the generated table and column names, so names with spaces or
                    ' reserved words still work.
                    cb.QuotePrefix = "["
                    cb.QuoteSuffix = "]"
                Case SQL_TYPE.SQL_TYPE_SQL
                    Dim cb As New System.Data.SqlClient.SqlCommandBuilder(CType(da, SqlDataAdapter))
                    cb.QuotePrefix = "["
                    cb.QuoteSuffix = "]"
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Command Builder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' A caught exception gives 0, which callers cannot tell apart from a statement that affected
    ''' no rows.
    ''' </summary>
    Public Function ExNonQuery(ByVal QueryString As String) As Integer
        Try
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    With AccessDB
                        .QueryString = QueryString
                        ExNonQuery = .ExecuteNonQuery()
                    End With
                Case SQL_TYPE.SQL_TYPE_SQL
                    With SQLDB
                        .QueryString = QueryString
                        ExNonQuery = .ExecuteNonQuery()
                    End With
            End Select
        Catch ex As Exception
            ExNonQuery = 0
            MessageBox.Show(ex.Message, "Execute Non Query", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Public Function ExScalarQuery(ByVal QueryString As String) As Object
        Try
            Select Case DB.SQLType
                Case SQL_TYPE.SQL_TYPE_ACCESS
                    With AccessDB
                        .QueryString = QueryString
                        ExScalarQuery = .ExecuteScalarQuery()
                    End With
                Case SQL_TYPE.SQL_TYPE_SQL
                    With SQLDB
                        .QueryString = QueryString
                        ExScalarQuery = .ExecuteScalarQuery()
                    End With
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Execute Non Query", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' bIn True escapes text for a quoted literal, and False undoes it; the branch follows the
    ''' bDBAccess flag, not SQLType.
    ''' </summary>
    Public Function SQLSafe(ByVal sString As String, Optional ByVal bIn As Boolean = True) As String
        Try
            If bDBAccess Then
                If bIn Then
                    ' Turns He said "hi" into He said ''hi''; bIn False turns it back.
                    SQLSafe = Replace(sString, ControlChars.Quote, "''")
                Else
                    SQLSafe = Replace(sString, "''", ControlChars.Quote)
                End If
            Else
                If bIn Then
                    ' O'Brien becomes O''Brien, and bIn False restores O'Brien.
                    SQLSafe = Replace(sString, "'", "''")
                Else
                    SQLSafe = Replace(sString, "''", "'")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SQL Safe", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
