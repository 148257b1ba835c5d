' Plain stand-in for System.Data.SqlServerCe's command and parameters (see SqlCeConnection.vb): each run hands the
' text, turned from the T-SQL that LINQ to SQL writes into SQLite's, and the parameter values to an SQLite command.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public NotInheritable Class SqlCeCommand
    Inherits DbCommand

    Private ReadOnly _parameters As New SqlCeParameterCollection()
    Private _connection As SqlCeConnection
    Private _transaction As SqlCeTransaction

    Public Sub New()
    End Sub

    Public Sub New(commandText As String, connection As SqlCeConnection)
        Me.CommandText = commandText
        _connection = connection
    End Sub

    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer
    Public Overrides Property CommandType As CommandType
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _connection
        End Get
        Set(value As DbConnection)
            _connection = CType(value, SqlCeConnection)
        End Set
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return _transaction
        End Get
        Set(value As DbTransaction)
            _transaction = CType(value, SqlCeTransaction)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return _parameters
        End Get
    End Property

    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New SqlCeParameter()
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Using command As SqliteCommand = ToSqlite()
            Return command.ExecuteNonQuery()
        End Using
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Using command As SqliteCommand = ToSqlite()
            Return command.ExecuteScalar()
        End Using
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Dim command As SqliteCommand = ToSqlite()
        Return New SqlCeDataReader(command.ExecuteReader(behavior), command)
    End Function

    ''' <summary>
    ''' Only the text, connection, transaction and each parameter's name and value reach SQLite;
    ''' CommandType, CommandTimeout and the parameters' type, size and direction are not passed on,
    ''' and a Value of Nothing is sent as DBNull.
    ''' </summary>
    Private Function ToSqlite() As SqliteCommand
        Dim command As New SqliteCommand(ToSqliteText(CommandText), _connection.Inner)
        If _transaction IsNot Nothing Then command.Transaction = _transaction.Inner
        For Each parameter As SqlCeParameter In _parameters
            command.Parameters.Add(New SqliteParameter(parameter.ParameterName, If(parameter.Value, DBNull.Value)))
        Next
        Return command
    End Function

    ' SQLite reads [brackets] and @names as they are; TOP (n) becomes LIMIT n and @@IDENTITY the last row id.
    Friend Shared Function ToSqliteText(text As String) As String
        ' Only @@IDENTITY wrapped in CONVERT(Int, ...) is replaced; a bare @@IDENTITY is left as
        ' it is.
        text = Regex.Replace(text, "CONVERT\(\s*Int\s*,\s*@@IDENTITY\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase)
        Dim top As Match = Regex.Match(text, "^\s*SELECT\s+TOP\s*\(\s*([@\w]+)\s*\)", RegexOptions.IgnoreCase)
        ' For example, SELECT TOP (@p0) [t0].[Id] FROM [T] AS [t0] becomes SELECT [t0].[Id] FROM
        ' [T] AS [t0] LIMIT @p0; only a TOP at the very start is rewritten, so one inside a
        ' subquery stays as T-SQL.
        If top.Success Then text = "SELECT" & text.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
        Return text
    End Function
End Class

Public NotInheritable Class SqlCeParameter
    Inherits DbParameter

    Public Sub New()
    End Sub

    Public Sub New(parameterName As String, dbType As SqlDbType, size As Integer, direction As ParameterDirection, isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion, value As Object)
        Me.ParameterName = parameterName
        Me.SqlDbType = dbType
        Me.Size = size
        Me.Direction = direction
        Me.IsNullable = isNullable
        Me.Precision = precision
        Me.Scale = scale
        Me.SourceColumn = sourceColumn
        Me.SourceVersion = sourceVersion
        Me.Value = value
    End Sub

    ''' <summary>
    ''' DbType and SqlDbType are separate properties here and neither is sent to SQLite, whereas in
    ''' the real class setting one also sets the other.
    ''' </summary>
    Public Property SqlDbType As SqlDbType
    Public Overrides Property DbType As DbType
    Public Overrides Property Direction As ParameterDirection
    Public Overrides Property IsNullable As Boolean
    Public Overrides Property ParameterName As String
    Public Overrides Property Size As Integer
    Public Overrides Property SourceColumn As String
    Public Overrides Property SourceColumnNullMapping As Boolean
    Public Overrides Property SourceVersion As DataRowVersion
    Public Overrides Property Value As Object
    Public Overrides Property Precision As Byte
    Public Overrides Property Scale As Byte

    Public Overrides Sub ResetDbType()
    End Sub
End Class

Public NotInheritable Class SqlCeParameterCollection
    Inherits DbParameterCollection

    Private ReadOnly _items As New List(Of SqlCeParameter)

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return _items.Count
        End Get
    End Property

    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return _items
        End Get
    End Property

    Public Overrides Function Add(value As Object) As Integer
        _items.Add(CType(value, SqlCeParameter))
        Return _items.Count - 1
    End Function

    Public Overrides Sub AddRange(values As Array)
        For Each value As Object In values
            Add(value)
        Next
    End Sub

    Public Overrides Sub Clear()
        _items.Clear()
    End Sub

    Public Overrides Function Contains(value As Object) As Boolean
        Return _items.Contains(TryCast(value, SqlCeParameter))
    End Function

    Public Overrides Function Contains(value As String) As Boolean
        Return IndexOf(value) >= 0
    End Function

    Public Overrides Sub CopyTo(array As Array, index As Integer)
        CType(_items, ICollection).CopyTo(array, index)
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return _items.GetEnumerator()
    End Function

    Protected Overrides Function GetParameter(index As Integer) As DbParameter
        Return _items(index)
    End Function

    Protected Overrides Function GetParameter(parameterName As String) As DbParameter
        Return _items(IndexOf(parameterName))
    End Function

    Public Overrides Function IndexOf(value As Object) As Integer
        Return _items.IndexOf(TryCast(value, SqlCeParameter))
    End Function

    Public Overrides Function IndexOf(parameterName As String) As Integer
        Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Overrides Sub Insert(index As Integer, value As Object)
        _items.Insert(index, CType(value, SqlCeParameter))
    End Sub

    Public Overrides Sub Remove(value As Object)
        _items.Remove(CType(value, SqlCeParameter))
    End Sub

    Public Overrides Sub RemoveAt(index As Integer)
        _items.RemoveAt(index)
    End Sub

    Public Overrides Sub RemoveAt(parameterName As String)
        _items.RemoveAt(IndexOf(parameterName))
    End Sub

    Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
        _items(index) = CType(value, SqlCeParameter)
    End Sub

    Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
        _items(IndexOf(parameterName)) = CType(value, SqlCeParameter)
    End Sub
End Class
