' Plain stand-in for System.Data.SqlServerCe (SQL Server Compact, which has no Linux build), on SQLite through
' Mono.Data.Sqlite: an .sdf file is an SQLite file. Holds only the members the programs call and what LINQ to SQL
' needs (it takes the connection from SqlCeProviderFactory, registered as System.Data.SqlServerCe.3.5).
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Public NotInheritable Class SqlCeConnection
    Inherits DbConnection

    Friend ReadOnly Inner As New SqliteConnection()
    Private _connectionString As String = ""

    Public Sub New()
    End Sub

    Public Sub New(connectionString As String)
        Me.ConnectionString = connectionString
    End Sub

    ' The file named by Data Source, |DataDirectory| filled in as on Windows, its '\' read as this system's separator.
    Friend Shared Function FilePath(connectionString As String) As String
        Dim builder As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
        Dim dataDirectory As String = If(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), AppDomain.CurrentDomain.BaseDirectory)
        Return CStr(builder("Data Source")).Replace("|DataDirectory|", dataDirectory).Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    ' Like SQL Server Compact, a missing file is an error rather than a new empty database.
    Public Overrides Property ConnectionString As String
        Get
            Return _connectionString
        End Get
        Set(value As String)
            _connectionString = value
            Inner.ConnectionString = "Data Source=" & FilePath(value) & ";FailIfMissing=True"
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return ""
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return FilePath(_connectionString)
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return SqliteConnection.SQLiteVersion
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

    Public Overrides Sub ChangeDatabase(databaseName As String)
        Inner.ChangeDatabase(databaseName)
    End Sub

    ' SQLite runs every transaction serializable, so the level asked for is not passed on.
    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return New SqlCeTransaction(Me, Inner.BeginTransaction())
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New SqlCeCommand("", Me)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

' LINQ to SQL asks for the transaction's Connection, which must be the SqlCeConnection.
Public NotInheritable Class SqlCeTransaction
    Inherits DbTransaction

    Private ReadOnly _connection As SqlCeConnection
    Friend ReadOnly Inner As SqliteTransaction

    Friend Sub New(connection As SqlCeConnection, inner As SqliteTransaction)
        _connection = connection
        Me.Inner = inner
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return _connection
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return Inner.IsolationLevel
        End Get
    End Property

    Public Overrides Sub Commit()
        Inner.Commit()
    End Sub

    Public Overrides Sub Rollback()
        Inner.Rollback()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

' Registered in each program's app.config under invariant System.Data.SqlServerCe.3.5 for LINQ to SQL.
Public NotInheritable Class SqlCeProviderFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New SqlCeProviderFactory()

    Public Overrides Function CreateConnection() As DbConnection
        Return New SqlCeConnection()
    End Function
End Class
