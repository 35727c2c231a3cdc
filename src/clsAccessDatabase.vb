Option Strict On
Option Explicit On

Imports System.Data
Imports Mono.Data.Sqlite

''' <summary>
''' The Access database of the catalogue, kept by SQLite. It takes the Jet connection string and
''' the Access SQL that the forms send as they are.
''' </summary>
Public Class clsAccessDatabase

    ''' <summary>
    ''' Every caught exception in this class is reported through this event instead of being thrown,
    ''' so callers get a default result (False, 0 or Nothing).
    ''' </summary>
    Event ErrorRaised(ByVal ErrorSource As String, ByVal ErrorMessage As String)

    Private m_ConnectionString As String
    Private m_QueryString As String
    Private m_Connection As SqliteConnection

    Public ReadOnly Property mConnection() As SqliteConnection
        Get
            Return m_Connection
        End Get
    End Property

    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal ConnectionString As String)
            m_ConnectionString = ConnectionString
        End Set
    End Property

    Public Property QueryString() As String
        Get
            QueryString = m_QueryString
        End Get
        Set(ByVal Value As String)
            m_QueryString = Value
        End Set
    End Property

    ''' <summary>
    ''' Any existing connection is closed and dropped, and a new one is built from ConnectionString.
    ''' Returns False, after raising ErrorRaised, when opening fails.
    ''' </summary>
    Public Function OpenDBConnection() As Boolean
        Try
            If m_Connection IsNot Nothing Then
                m_Connection.Close()
                m_Connection = Nothing
            End If
            m_Connection = New SqliteConnection(m_ConnectionString)
            m_Connection.Open()
            Return m_Connection.State = ConnectionState.Open
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs m_QueryString, the route for INSERT, UPDATE and DELETE. Returns the rows affected, or 0
    ''' on failure.
    ''' </summary>
    Public Function ExecuteNonQuery() As Integer
        Try
            Using NonQuery As New SqliteCommand(m_QueryString, m_Connection)
                Return NonQuery.ExecuteNonQuery
            End Using
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
            Return 0
        End Try
    End Function

    Public Function GetDataSet() As DataSet
        Try
            Using dbAdapter As New SqliteDataAdapter(m_QueryString, m_Connection)
                Dim Results As New DataSet
                dbAdapter.Fill(Results)
                Return Results
            End Using
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The caller closes the reader.
    ''' </summary>
    Public Function GetDataReader(ByVal QueryString As String) As SqliteDataReader
        Try
            Using QueryCmd As New SqliteCommand(QueryString, m_Connection)
                Return QueryCmd.ExecuteReader
            End Using
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
            Return Nothing
        End Try
    End Function

    Public Function ExecuteScalarQuery() As Object
        Try
            Using ScalarCmd As New SqliteCommand(m_QueryString, m_Connection)
                Return ScalarCmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
            Return Nothing
        End Try
    End Function

End Class
