' Wraps one SQL Server connection and runs text queries and stored procedures against it,
' reporting every caught exception through the ErrorRaised event instead of throwing. Text queries
' run on whatever connection m_Connection holds, so OpenDBConnection (or the SqlConnection
' constructor) must come first. Read-style methods (data set, reader, scalar, record count) first
' pass the query through ValidQuery, which rejects text containing insert, update or delete
' keywords, while ExecuteNonQuery does not. Stored procedures follow a fixed order:
' BuildNewSQLCommand, then AddParameterToSQLCommand for each parameter, then
' ExecuteStoredProcedure. On failure, callers get the return type's default (Nothing, 0 or False)
' plus the event.
Option Strict On
Option Explicit On 

Imports System.Data
Imports System.Data.SqlClient

Public Class clsSQLDatabase

    ''' <summary>
    ''' Raised from every Catch block with the exception's Source and Message, and by ValidQuery
    ''' with its own source and text; it is the only signal of failure besides the default return
    ''' values.
    ''' </summary>
    Event ErrorRaised(ByVal ErrorSource As String, ByVal ErrorMessage As String)

    Private m_ConnectionString As String
    Private m_QueryString As String
    Private m_Connection As SqlConnection
    Private m_DataSet As DataSet
    Private m_SQLCommand As SqlCommand
    ''' <summary>
    ''' Name of the most recent Output parameter added, used by ExecuteStoredProcedure to read the
    ''' result back; reset to empty by BuildNewSQLCommand.
    ''' </summary>
    Private m_OutputParameterName As String
#Region " Constructors / Destructors "
    Public Sub New()
        MyBase.New()

    End Sub

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New()
        m_ConnectionString = ConnectionString
    End Sub

    Public Sub New(ByVal DBConnection As SqlConnection)
        MyBase.New()
        m_Connection = DBConnection
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each later cleanup step still run if an earlier Dispose or the
    ''' close fails.
    ''' </summary>
    Public Sub Dispose()
        On Error Resume Next

        If m_SQLCommand IsNot Nothing Then
            m_SQLCommand.Dispose()
        End If

        If m_DataSet IsNot Nothing Then
            m_DataSet.Dispose()
        End If

        If m_Connection IsNot Nothing Then
            If m_Connection.State <> ConnectionState.Closed Then
                ' An open connection is closed through CloseDBConnection first, so a close failure
                ' is reported through ErrorRaised before the connection is disposed.
                CloseDBConnection()
            End If
            m_Connection.Dispose()
        End If

    End Sub
#End Region
#Region " Public Properites "

    Public ReadOnly Property mConnection() As SqlConnection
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

    Public Property DataSet() As DataSet
        Get
            Return m_DataSet
        End Get
        Set(ByVal Value As DataSet)
            m_DataSet = Value
        End Set
    End Property

#End Region
#Region " Public Functions "

    Public Function OpenDBConnection() As Boolean

        Try
            ' Any existing connection, including one passed to the constructor, is closed and
            ' replaced by a new one built from m_ConnectionString.
            If m_Connection IsNot Nothing Then
                m_Connection.Close()
                m_Connection = Nothing
            End If
            m_Connection = New SqlConnection(m_ConnectionString)
            m_Connection.Open()

            While m_Connection.State = ConnectionState.Connecting
                'Do nothing wait until the connection is finished
            End While

            ' Returns True only when the state is Open; if Open throws, the result stays at its
            ' default of False and the error is raised as an event.
            If m_Connection.State = ConnectionState.Open Then
                OpenDBConnection = True
            Else
                OpenDBConnection = False
            End If
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
        End Try


    End Function

    Public Sub CloseDBConnection()
        Try
            ' Throws and is caught here if no connection was ever set, so the failure surfaces
            ' only as an ErrorRaised event.
            m_Connection.Close()
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs m_QueryString without the ValidQuery check, so it is the path for insert, update and
    ''' delete statements; returns the rows affected, or 0 when the command fails.
    ''' </summary>
    Public Function ExecuteNonQuery() As Integer
        Dim retVal As Integer
        Dim NonQuery As New SqlCommand(m_QueryString, m_Connection)

        Try
            NonQuery.CommandType = CommandType.Text
            retVal = NonQuery.ExecuteNonQuery
        Catch ex As Exception
            retVal = 0
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
        Finally
            ExecuteNonQuery = retVal
        End Try

        NonQuery.Dispose()

    End Function

    Public Function ExecuteNonQuery(ByVal QueryString As String) As Integer
        Dim retVal As Integer
        Dim NonQuery As New SqlCommand(QueryString, m_Connection)

        Try
            NonQuery.CommandType = CommandType.Text
            retVal = NonQuery.ExecuteNonQuery
        Catch ex As Exception
            retVal = 0
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
        Finally
            ExecuteNonQuery = retVal
        End Try

        NonQuery.Dispose()

    End Function

    Public Function GetDataSet() As DataSet

        Dim dbAdapter As New SqlClient.SqlDataAdapter(m_QueryString, m_Connection)
        Dim Results As New DataSet

        ' The QueryString property returns m_QueryString, so this validates the same text the
        ' adapter was built with.
        If ValidQuery(QueryString) Then
            Try
                ' Fill opens and closes the connection itself if it is closed, so this method does
                ' not require OpenDBConnection beforehand.
                dbAdapter.Fill(Results)
                m_DataSet = Results
                GetDataSet = Results
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try
        End If

        dbAdapter.Dispose()
        Results.Dispose()

    End Function

    Public Function GetDataSet(ByVal QueryString As String) As DataSet

        Dim dbAdapter As New SqlClient.SqlDataAdapter(QueryString, m_Connection)
        Dim Results As New DataSet
        If ValidQuery(QueryString) Then
            Try
                dbAdapter.Fill(Results)
                m_DataSet = Results
                GetDataSet = Results
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try
        End If

        dbAdapter.Dispose()
        Results.Dispose()

    End Function

    ''' <summary>
    ''' Returns Nothing when the query is rejected or execution fails; otherwise the reader keeps
    ''' the connection busy until the caller closes it.
    ''' </summary>
    Public Function GetDataReader() As SqlDataReader

        Dim Results As SqlDataReader = Nothing
        Dim QueryCmd As New SqlCommand(m_QueryString, m_Connection)

        If ValidQuery(QueryString) Then
            Try
                Results = QueryCmd.ExecuteReader
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try
        End If

        QueryCmd.Dispose()

        Return Results

    End Function

    Public Function GetDataReader(ByVal QueryString As String) As SqlDataReader

        Dim Results As SqlDataReader = Nothing
        Dim QueryCmd As New SqlCommand(QueryString, m_Connection)

        If ValidQuery(QueryString) Then
            Try
                Results = QueryCmd.ExecuteReader
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try
        End If

        QueryCmd.Dispose()

        Return Results

    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when the query is rejected or fails.
    ''' </summary>
    Public Function ExecuteScalarQuery() As Object

        Dim ScalarCmd As New SqlCommand(m_QueryString, m_Connection)
        Dim ScalarValue As Object = Nothing

        If ValidQuery(QueryString) Then
            Try
                ScalarCmd.CommandType = CommandType.Text
                ScalarValue = ScalarCmd.ExecuteScalar()
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try
        End If

        ScalarCmd.Dispose()

        Return ScalarValue

    End Function

    Public Function ExecuteScalarQuery(ByVal QueryString As String) As Object

        Dim ScalarCmd As New SqlCommand(QueryString, m_Connection)
        Dim ScalarValue As Object = Nothing

        If ValidQuery(QueryString) Then
            Try
                ScalarCmd.CommandType = CommandType.Text
                ScalarValue = ScalarCmd.ExecuteScalar()
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try
        End If

        ExecuteScalarQuery = ScalarValue
        ScalarCmd.Dispose()

    End Function

    ''' <summary>
    ''' Counts rows by filling a whole DataSet and reading the first table, e.g. a query returning
    ''' 12 rows gives 12; a failed fill leaves RecordCount at 0, and a rejected query also returns
    ''' 0.
    ''' </summary>
    Public Function GetRecordCount() As Integer

        If ValidQuery(m_QueryString) Then

            Dim dbAdapter As New SqlClient.SqlDataAdapter(m_QueryString, m_Connection)
            Dim Results As New DataSet
            Dim RecordCount As Integer

            Try
                dbAdapter.Fill(Results)
                RecordCount = Results.Tables(0).Rows.Count()
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try

            Results.Dispose()
            dbAdapter.Dispose()

            Return RecordCount
        End If


    End Function

    Public Function GetRecordCount(ByVal QueryString As String) As Integer

        If ValidQuery(QueryString) Then
            Dim dbAdapter As New SqlClient.SqlDataAdapter(QueryString, m_Connection)
            Dim Results As New DataSet
            Dim RecordCount As Integer

            Try
                dbAdapter.Fill(Results)
                RecordCount = Results.Tables(0).Rows.Count()
            Catch ex As Exception
                RaiseEvent ErrorRaised(ex.Source, ex.Message)
            End Try

            Results.Dispose()
            dbAdapter.Dispose()

            Return RecordCount
        End If
    End Function

    ''' <summary>
    ''' Needs BuildNewSQLCommand to have run first. Returns True when ExecuteNonQuery reports a
    ''' nonzero count, which includes -1 when the procedure suppresses row counts.
    ''' </summary>
    Public Function ExecuteStoredProcedure(Optional ByRef ReturnValue As Object = Nothing) As Boolean
        Try
            With m_SQLCommand
                ExecuteStoredProcedure = (.ExecuteNonQuery <> 0)
                ' The output value is copied back only when the caller passes a non-Nothing
                ' placeholder, and it is looked up by the last Output parameter name recorded.
                If Not ReturnValue Is Nothing Then
                    ReturnValue = .Parameters.Item(m_OutputParameterName).Value
                End If
            End With
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reuses one command object: an existing one is cancelled and its parameters cleared, so
    ''' parameters never carry over between procedures. It binds to the current m_Connection, so
    ''' call it after OpenDBConnection.
    ''' </summary>
    Public Sub BuildNewSQLCommand(ByVal StoredProcedureName As String)

        Try
            m_OutputParameterName = ""
            If m_SQLCommand Is Nothing Then
                m_SQLCommand = New SqlCommand
            Else
                m_SQLCommand.Cancel()
                m_SQLCommand.Parameters.Clear()
            End If
            With m_SQLCommand
                .CommandText = StoredProcedureName
                .CommandType = CommandType.StoredProcedure
                .Connection = m_Connection
            End With
        Catch ex As Exception
            RaiseEvent ErrorRaised(ex.Source, ex.Message)
        End Try
    End Sub

    Public Sub AddParameterToSQLCommand(ByVal DataType As SqlDbType, ByVal ParameterName As String, ByVal ParameterValue As Object, ByVal ParameterDirection As ParameterDirection)

        Dim sqlParameter As SqlParameter

        ' Adds the @ prefix only when missing after trimming, e.g. "Id" becomes "@Id" while "@Id"
        ' is kept; the untrimmed name is what gets stored.
        If Mid(Trim(ParameterName), 1, 1) = "@" Then
            sqlParameter = New SqlParameter(ParameterName, DataType)
        Else
            sqlParameter = New SqlParameter("@" & ParameterName, DataType)
        End If

        sqlParameter.Value = ParameterValue
        sqlParameter.Direction = ParameterDirection
        ' Only Output direction is recorded; a later Output parameter replaces an earlier one's
        ' name, and InputOutput or ReturnValue parameters are not tracked.
        If ParameterDirection = ParameterDirection.Output Then
            m_OutputParameterName = sqlParameter.ParameterName
        End If
        m_SQLCommand.Parameters.Add(sqlParameter)

    End Sub

#End Region
#Region " Private Functions "

    ''' <summary>
    ''' Case-insensitive substring test for each keyword followed by a space, e.g. "select * from t"
    ''' passes, while "Delete from t" and "select 'update x'" are both rejected and raise
    ''' ErrorRaised.
    ''' </summary>
    Private Function ValidQuery(ByVal QueryString As String) As Boolean

        If InStr(UCase(QueryString), "INSERT ") = 0 And InStr(UCase(QueryString), "UPDATE ") = 0 And InStr(UCase(QueryString), "DELETE ") = 0 Then
            ValidQuery = True
        Else
            ValidQuery = False
            RaiseEvent ErrorRaised("Query String", "Insert, Updates and Deletes queries are not allowed")

        End If
    End Function

#End Region

End Class
