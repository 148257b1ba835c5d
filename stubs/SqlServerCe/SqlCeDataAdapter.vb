' Plain stand-in for System.Data.SqlServerCe's data adapter (see SqlCeConnection.vb): the framework's DbDataAdapter
' does the filling and saving through SqlCeCommand; this adds the RowUpdated event the programs handle.
Imports System.Data.Common

Public NotInheritable Class SqlCeDataAdapter
    Inherits DbDataAdapter

    Public Event RowUpdated(sender As Object, e As SqlCeRowUpdatedEventArgs)

    Protected Overrides Function CreateRowUpdatedEvent(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As DataTableMapping) As RowUpdatedEventArgs
        Return New SqlCeRowUpdatedEventArgs(dataRow, command, statementType, tableMapping)
    End Function

    Protected Overrides Sub OnRowUpdated(value As RowUpdatedEventArgs)
        RaiseEvent RowUpdated(Me, CType(value, SqlCeRowUpdatedEventArgs))
    End Sub
End Class

Public NotInheritable Class SqlCeRowUpdatedEventArgs
    Inherits RowUpdatedEventArgs

    Public Sub New(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As DataTableMapping)
        MyBase.New(dataRow, command, statementType, tableMapping)
    End Sub
End Class
