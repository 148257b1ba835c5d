' Plain stand-in for System.Data.SqlServerCe's data reader (see SqlCeConnection.vb). LINQ to SQL reads through this
' type's typed getters, so each one converts the value SQLite holds (whole numbers as Int64, dates as text, bits as
' numbers) to the type asked for.
Imports System.Data.Common
Imports System.Globalization
Imports Mono.Data.Sqlite

Public NotInheritable Class SqlCeDataReader
    Inherits DbDataReader

    Private ReadOnly _inner As SqliteDataReader
    Private ReadOnly _command As SqliteCommand

    Friend Sub New(inner As SqliteDataReader, command As SqliteCommand)
        _inner = inner
        _command = command
    End Sub

    Public Overrides ReadOnly Property Depth As Integer
        Get
            Return _inner.Depth
        End Get
    End Property

    Public Overrides ReadOnly Property FieldCount As Integer
        Get
            Return _inner.FieldCount
        End Get
    End Property

    Public Overrides ReadOnly Property HasRows As Boolean
        Get
            Return _inner.HasRows
        End Get
    End Property

    Public Overrides ReadOnly Property IsClosed As Boolean
        Get
            Return _inner.IsClosed
        End Get
    End Property

    Public Overrides ReadOnly Property RecordsAffected As Integer
        Get
            Return _inner.RecordsAffected
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(name As String) As Object
        Get
            Return GetValue(GetOrdinal(name))
        End Get
    End Property

    Public Overrides Function Read() As Boolean
        Return _inner.Read()
    End Function

    Public Overrides Function NextResult() As Boolean
        Return _inner.NextResult()
    End Function

    Public Overrides Sub Close()
        _inner.Close()
        _command.Dispose()
    End Sub

    Public Overrides Function GetSchemaTable() As DataTable
        Return _inner.GetSchemaTable()
    End Function

    Public Overrides Function GetEnumerator() As IEnumerator
        Return New DbEnumerator(Me)
    End Function

    Public Overrides Function GetName(ordinal As Integer) As String
        Return _inner.GetName(ordinal)
    End Function

    Public Overrides Function GetOrdinal(name As String) As Integer
        Return _inner.GetOrdinal(name)
    End Function

    Public Overrides Function GetDataTypeName(ordinal As Integer) As String
        Return _inner.GetDataTypeName(ordinal)
    End Function

    Public Overrides Function GetFieldType(ordinal As Integer) As Type
        Return _inner.GetFieldType(ordinal)
    End Function

    Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
        Return _inner.IsDBNull(ordinal)
    End Function

    Public Overrides Function GetValue(ordinal As Integer) As Object
        Return _inner.GetValue(ordinal)
    End Function

    Public Overrides Function GetValues(values() As Object) As Integer
        Return _inner.GetValues(values)
    End Function

    ''' <summary>
    ''' Convert.ToBoolean turns a stored 0 or 1 into False or True, but a text value must read True
    ''' or False or it throws FormatException.
    ''' </summary>
    Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
        Return Convert.ToBoolean(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetByte(ordinal As Integer) As Byte
        Return Convert.ToByte(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetInt16(ordinal As Integer) As Short
        Return Convert.ToInt16(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetInt32(ordinal As Integer) As Integer
        Return Convert.ToInt32(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetInt64(ordinal As Integer) As Long
        Return Convert.ToInt64(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetFloat(ordinal As Integer) As Single
        Return Convert.ToSingle(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetDouble(ordinal As Integer) As Double
        Return Convert.ToDouble(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
        Return Convert.ToDecimal(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetDateTime(ordinal As Integer) As Date
        Return Convert.ToDateTime(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' A NULL field gives an empty string here, since Convert.ToString turns DBNull into one,
    ''' whereas the real reader throws; the number and date getters above throw InvalidCastException
    ''' on DBNull instead.
    ''' </summary>
    Public Overrides Function GetString(ordinal As Integer) As String
        Return Convert.ToString(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function GetChar(ordinal As Integer) As Char
        Return Convert.ToChar(GetValue(ordinal), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Unlike the getters above, this passes straight to SQLite with no conversion.
    ''' </summary>
    Public Overrides Function GetGuid(ordinal As Integer) As Guid
        Return _inner.GetGuid(ordinal)
    End Function

    Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
        Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
        Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function
End Class
