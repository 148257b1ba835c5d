' Plain stand-in for System.Data.SqlServerCe's SqlCeEngine (see SqlCeConnection.vb): Verify runs SQLite's integrity
' check, Repair rebuilds the file in place with the rows that can still be read, Shrink vacuums the file.
Imports System.IO
Imports Mono.Data.Sqlite

Public Enum RepairOption
    DeleteCorruptedRows
End Enum

Public NotInheritable Class SqlCeEngine
    Implements IDisposable
    Private ReadOnly _connectionString As String

    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    ' A file too damaged for SQLite to read its schema counts as corrupt too; a missing file stays an error.
    Public Function Verify() As Boolean
        Try
            Return CStr(Scalar(_connectionString, "PRAGMA integrity_check")) = "ok"
        Catch ex As SqliteException When ex.ErrorCode = SQLiteErrorCode.Corrupt OrElse ex.ErrorCode = SQLiteErrorCode.NotADatabase
            Return False
        End Try
    End Function

    ' The schema is made anew in a fresh file, then each table's rows are copied one by one, as far as its pages read;
    ' the fresh file then takes the old one's place. Nothing as the connection string means the engine's own file.
    Public Sub Repair(connectionString As String, options As RepairOption)
        Dim dbPath As String = SqlCeConnection.FilePath(If(connectionString, _connectionString))
        Dim newPath As String = dbPath & ".repair"
        File.Delete(newPath)
        Using source As New SqliteConnection("Data Source=" & dbPath & ";FailIfMissing=True"), target As New SqliteConnection("Data Source=" & newPath)
            source.Open()
            target.Open()
            Dim tables As New List(Of String)
            Using schema As New SqliteCommand("SELECT type, name, sql FROM sqlite_master WHERE sql IS NOT NULL AND name NOT LIKE 'sqlite_%' ORDER BY type = 'table' DESC", source), reader As SqliteDataReader = schema.ExecuteReader()
                While reader.Read()
                    If reader.GetString(0) = "table" Then tables.Add(reader.GetString(1))
                    Using create As New SqliteCommand(reader.GetString(2), target)
                        create.ExecuteNonQuery()
                    End Using
                End While
            End Using
            target.Close()
            Using attach As New SqliteCommand("ATTACH DATABASE @path AS repaired", source)
                attach.Parameters.Add(New SqliteParameter("@path", newPath))
                attach.ExecuteNonQuery()
            End Using
            For Each table As String In tables
                Using rows As New SqliteCommand("SELECT rowid FROM main.[" & table & "]", source), copy As New SqliteCommand("INSERT INTO repaired.[" & table & "] SELECT * FROM main.[" & table & "] WHERE rowid = @id", source)
                    copy.Parameters.Add(New SqliteParameter("@id", DbType.Int64))
                    Try
                        Using reader As SqliteDataReader = rows.ExecuteReader()
                            While reader.Read()
                                copy.Parameters(0).Value = reader.GetInt64(0)
                                copy.ExecuteNonQuery()
                            End While
                        End Using
                    Catch ex As SqliteException
                        ' The rest of this table lies past an unreadable page and is dropped.
                    End Try
                End Using
            Next
        End Using
        File.Copy(newPath, dbPath, True)
        File.Delete(newPath)
    End Sub

    Public Sub Shrink()
        Scalar(_connectionString, "VACUUM")
    End Sub

    ' Each call opens and closes its own connection, so there is nothing left to release.
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    Private Shared Function Scalar(connectionString As String, text As String) As Object
        Using connection As New SqlCeConnection(connectionString)
            connection.Open()
            Using command As New SqliteCommand(text, connection.Inner)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
