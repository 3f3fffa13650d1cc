' Stand-in for the Jet/OLE DB provider (System.Data.OleDb.OleDbConnection with
' Microsoft.Jet.OLEDB.4.0), which Mono does not implement. Compiled into the program, so this type
' takes the place of System.Data's; the work is handed on to Mono.Data.Sqlite.
' Of the Jet connection string only the Data Source is used: it names the database file
' (backslashes mapped to the system's separator, quotes removed). Provider, password, locking and
' mode options are Jet's own and are ignored. As with Jet, a missing file is an error on Open.

Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private strConnectionString As String = ""
        Private strDataSource As String = ""
        Friend ReadOnly Inner As New SqliteConnection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return strConnectionString
            End Get
            Set(ByVal value As String)
                strConnectionString = If(value, "")
                Dim csb As New DbConnectionStringBuilder()
                csb.ConnectionString = strConnectionString
                Dim objSource As Object = Nothing
                strDataSource = ""
                If csb.TryGetValue("Data Source", objSource) Then
                    strDataSource = CStr(objSource).Trim().Trim("'"c, """"c).Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
                Inner.ConnectionString = "Data Source=" & strDataSource & ";Version=3;FailIfMissing=True"
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return strDataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException("A Jet database file holds one database.")
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
