' Stand-in for the Jet/OLE DB provider (System.Data.OleDb.OleDbCommand), which Mono does not
' implement. Compiled into the program; each execution is handed on to a Mono.Data.Sqlite command
' on the connection's SQLite file.
' The SQL runs as the program wrote it. Jet accepts "DELETE table WHERE ...", SQLite needs the FROM,
' so only that form is translated. The "?" placeholders are bound by position, in the order the
' parameters were added; their names are not used, as with OLE DB.

Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private Shared ReadOnly rxDeleteOhneFrom As New Regex("^\s*DELETE\s+(?!FROM\s)", RegexOptions.IgnoreCase)

        Private strCommandText As String = ""
        Private objConnection As OleDbConnection
        Private objTransaction As DbTransaction
        Private ReadOnly colParameters As New OleDbParameterCollection()
        Private intCommandTimeout As Integer = 30
        Private enmCommandType As CommandType = CommandType.Text
        Private enmUpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        Private bolDesignTimeVisible As Boolean = True
        Private cmdLaufend As SqliteCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            objConnection = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return strCommandText
            End Get
            Set(ByVal value As String)
                strCommandText = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return intCommandTimeout
            End Get
            Set(ByVal value As Integer)
                intCommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return enmCommandType
            End Get
            Set(ByVal value As CommandType)
                enmCommandType = value
            End Set
        End Property

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return enmUpdatedRowSource
            End Get
            Set(ByVal value As UpdateRowSource)
                enmUpdatedRowSource = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
            Get
                Return bolDesignTimeVisible
            End Get
            Set(ByVal value As Boolean)
                bolDesignTimeVisible = value
            End Set
        End Property

        Public Shadows Property Connection As OleDbConnection
            Get
                Return objConnection
            End Get
            Set(ByVal value As OleDbConnection)
                objConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return objConnection
            End Get
            Set(ByVal value As DbConnection)
                objConnection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return objTransaction
            End Get
            Set(ByVal value As DbTransaction)
                objTransaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return colParameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return colParameters
            End Get
        End Property

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        ''' <summary>
        ''' Builds the SQLite command for one execution: the text with the Jet DELETE form
        ''' translated, and one unnamed parameter per "?" in the order of the collection.
        ''' </summary>
        Private Function MakeSqliteCommand() As SqliteCommand
            If objConnection Is Nothing Then Throw New InvalidOperationException("Connection property has not been initialized.")
            ' This message names ExecuteReader for every execute method. System.Data's
            ' OleDbCommand names the method that was actually called, such as ExecuteNonQuery.
            If objConnection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is " & objConnection.State.ToString() & ".")
            ' CommandType is never read, so TableDirect text runs as plain SQL. System.Data's
            ' OleDbCommand turns a TableDirect table name into a query on that table.
            Dim cmd As New SqliteCommand(rxDeleteOhneFrom.Replace(strCommandText, "DELETE FROM "), objConnection.Inner)
            cmd.CommandTimeout = intCommandTimeout
            If objTransaction IsNot Nothing Then cmd.Transaction = DirectCast(objTransaction, SqliteTransaction)
            For Each p As OleDbParameter In colParameters
                ' Only the value is carried over. The parameter's OleDbType, size and direction
                ' are dropped, and SQLite binds by the value's own type. A value of Nothing is
                ' bound as NULL here, whereas the OLE DB provider fails the execution for a
                ' parameter with no value.
                Dim sp As New SqliteParameter()
                sp.Value = If(p.Value, DBNull.Value)
                cmd.Parameters.Add(sp)
            Next
            If cmdLaufend IsNot Nothing Then cmdLaufend.Dispose()
            cmdLaufend = cmd
            Return cmd
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return MakeSqliteCommand().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return MakeSqliteCommand().ExecuteScalar()
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return MakeSqliteCommand().ExecuteReader(behavior)
        End Function

        Public Overrides Sub Prepare()
            ' SQLite prepares each statement when it runs; there is nothing to do before.
        End Sub

        Public Overrides Sub Cancel()
            If cmdLaufend IsNot Nothing Then cmdLaufend.Cancel()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso cmdLaufend IsNot Nothing Then
                cmdLaufend.Dispose()
                cmdLaufend = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
