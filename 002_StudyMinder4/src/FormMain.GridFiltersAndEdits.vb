Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports System.Data.SqlServerCe
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports App



Partial Public Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' A row stays visible only if its GetString(1502) value is 0, its GetString(1277) value equals
    ''' CurrentTermId, its GetString(1779) value is above zero and no class with that ID is marked
    ''' Deleted; setting e.Handled makes the grid use e.Visible in place of its own filter result.
    ''' </summary>
    Private Sub FilterMainRows(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles MainGridView2.CustomRowFilter

        Dim dr2 As DataRow
        dr2 = MainGridView2.GetDataRow(e.ListSourceRow)

        If dr2 IsNot Nothing Then

            Dim thisGrid As New FormAppointments.ClassSelection

            ' Null is tested first, so the numeric comparisons in the following branches only see
            ' real values.
            If IsDBNull(dr2(ResourceStrings.GetString(1502))) Then

                e.Visible = False
                e.Handled = True
                Return

            ElseIf dr2(ResourceStrings.GetString(1502)) <> 0 Then

                e.Visible = False
                e.Handled = True
                Return

            ElseIf dr2(ResourceStrings.GetString(1277)) <> CurrentTermId Then

                e.Visible = False
                e.Handled = True
                Return

            End If

            ' ClassId takes the row's GetString(1779) value, and zero or a negative value hides
            ' the row through the Else branch below.
            With thisGrid
                .ClassId = dr2(ResourceStrings.GetString(1779))
            End With

            If thisGrid.ClassId > 0 Then

                ' A new data context is created for each row the filter visits, so every candidate
                ' row costs one query against Classes.
                Dim db As New DataClassStudyMinderDataContext(AppConfig.Settings.studyminder_dataConnectionString)
                Dim cRow = From c In db.Classes
                    Where c.ID = thisGrid.ClassId
                    Select c

                ' If no class has that ID, e.Handled stays False and the grid's default filtering
                ' decides the row.
                For Each c In cRow

                    If c.Deleted Then
                        e.Visible = False
                        e.Handled = True
                    End If

                Next

                ' Releases the context's connection once the lookup is done.
                db.Dispose()

            Else

                e.Visible = False
                e.Handled = True

            End If

        End If

    End Sub


    ''' <summary>
    ''' Blocks the editor from opening on the GetString(1520) column when the row's GetString(1881)
    ''' flag is false, making that cell read-only row by row.
    ''' </summary>
    Private Sub ValidateFocusedCell(sender As Object, e As CancelEventArgs) Handles TasksGridView.ShowingEditor

        Dim grid As GridView = TryCast(sender, GridView)

        If (grid.FocusedColumn.FieldName = ResourceStrings.GetString(1520)) Then
            If Not CBool(GetRowCellFlag(grid, grid.FocusedRowHandle)) Then
                e.Cancel = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Reads the flag as Boolean and returns CStr of it, "True" or "False", which
    ''' ValidateFocusedCell turns back into a Boolean with CBool.
    ''' </summary>
    Private Function GetRowCellFlag(cView As DevExpress.XtraGrid.Views.Grid.GridView, rowHandle As Integer) As String

        Dim flagColumn As GridColumn = cView.Columns(ResourceStrings.GetString(1881))
        Dim canSave As Boolean = CBool(cView.GetRowCellValue(rowHandle, flagColumn))

        Return CStr(canSave)

    End Function


    ''' <summary>
    ''' Posts the check box's value to the class grid as soon as it toggles, so the edit is
    ''' committed without waiting for focus to leave the cell.
    ''' </summary>
    Private Sub CommitClassEdits(sender As Object, e As EventArgs) Handles TaskDoneCheckEditor.CheckedChanged, ReminderCheckEditor.CheckedChanged

        TasksGridView.PostEditor()

    End Sub

    ''' <summary>
    ''' Posting the editor commits the value to MainGridView2, whose CellValueChanged event is
    ''' handled by OnAssignmentCellValueChanged.
    ''' </summary>
    Private Sub CommitMainEdits(sender As Object, e As EventArgs) Handles CompletedCheckEditor.CheckedChanged

        MainGridView2.PostEditor()

    End Sub

    ''' <summary>
    ''' The class grid shows only rows whose GetString(1502) value equals 4, and a null there hides
    ''' the row too.
    ''' </summary>
    Private Sub FilterClassRows(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles TasksGridView.CustomRowFilter

        Dim dr2 As DataRow
        dr2 = TasksGridView.GetDataRow(e.ListSourceRow)

        If dr2 IsNot Nothing Then

            If IsDBNull(dr2(ResourceStrings.GetString(1502))) Then

                e.Visible = False
                e.Handled = True
                Return

            ElseIf dr2(ResourceStrings.GetString(1502)) <> 4 Then

                e.Visible = False
                e.Handled = True
                Return

            End If

        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the edited column's caption, then reads the focused row, validates the input
    ''' and writes derived cells of that row.
    ''' </summary>
    Private Sub OnAssignmentCellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles MainGridView2.CellValueChanged

        If _isRefreshing = True Then
            Return
        End If

        If e.Column.Caption = ResourceStrings.GetString(26572) Or e.Column.Caption = ResourceStrings.GetString(35194) Then

            ' The GetString(1539) cell is set ten minutes after the GetString(1520) date, so 09:00
            ' becomes 09:10.
            Dim dr As DataRow = MainGridView2.GetDataRow(MainGridView2.FocusedRowHandle)
            Dim updateDate As Date = dr(ResourceStrings.GetString(1520))
            dr(ResourceStrings.GetString(1539)) = updateDate.AddMinutes(10)

        ElseIf e.Column.Caption = ResourceStrings.GetString(51509) Then

            ' The last matching position wins, and dp stays 0 when nothing matches; for example, a
            ' value found at position 3 stores 24.
            Dim temp As Int32 = e.Value
            Dim dp As Int32 = 0
            For k As Int32 = 1 To ClassList.Count
                If ClassList(k) = temp Then
                    dp = k + 21
                End If
            Next

            MainGridView2.SetRowCellValue(e.RowHandle, MainGridView2.Columns(ResourceStrings.GetString(1635)), dp)

        ElseIf e.Column.Caption = ResourceStrings.GetString(1896) Then

            Dim dr As DataRow = MainGridView2.GetDataRow(MainGridView2.FocusedRowHandle)
            Dim upg As String = dr(ResourceStrings.GetString(1896))

            ' Empty input is kept, while non-numeric text, negative numbers or text longer than
            ' five characters clear the cell, so "-3" and "123456" both become "".
            If Not upg = "" Then
                If Not IsNumeric(upg) Then
                    dr(ResourceStrings.GetString(1896)) = ""
                    upg = ""
                Else
                    If upg < 0 Then
                        dr(ResourceStrings.GetString(1896)) = ""
                        upg = ""
                    ElseIf Len(upg) > 5 Then
                        dr(ResourceStrings.GetString(1896)) = ""
                        upg = ""
                    End If
                End If
            End If

            ' ResolveGrade runs only when ComputePercentage returns non-empty text;
            ' otherwise both derived cells are set to "".
            Dim u As String = ComputePercentage(upg, dr(ResourceStrings.GetString(1907)))

            Dim v As String = ""

            If Not u = "" Then
                v = ResolveGrade(u, dr(ResourceStrings.GetString(1779)))
            End If

            dr(ResourceStrings.GetString(1975)) = u
            dr(ResourceStrings.GetString(1918)) = v

        ElseIf e.Column.Caption = ResourceStrings.GetString(1907) Then

            Dim dr As DataRow = MainGridView2.GetDataRow(MainGridView2.FocusedRowHandle)
            Dim upg As String = dr(ResourceStrings.GetString(1907))

            ' Same checks as the GetString(1896) branch, except that values below 1 are rejected,
            ' so "0" is cleared while "1" is kept.
            If Not upg = "" Then
                If Not IsNumeric(upg) Then
                    dr(ResourceStrings.GetString(1907)) = ""
                    upg = ""
                Else
                    If upg < 1 Then
                        dr(ResourceStrings.GetString(1907)) = ""
                        upg = ""
                    ElseIf Len(upg) > 5 Then
                        dr(ResourceStrings.GetString(1907)) = ""
                        upg = ""
                    End If
                End If
            End If

            ' ComputePercentage always receives the GetString(1896) value first and the
            ' GetString(1907) value second, in both branches.
            Dim u As String = ComputePercentage(dr(ResourceStrings.GetString(1896)), upg)

            Dim v As String = ""

            If Not u = "" Then
                v = ResolveGrade(u, dr(ResourceStrings.GetString(1779)))
            End If

            dr(ResourceStrings.GetString(1975)) = u
            dr(ResourceStrings.GetString(1918)) = v

        ElseIf e.Column.Caption = ResourceStrings.GetString(63141) Then

            Dim dr As DataRow = MainGridView2.GetDataRow(MainGridView2.FocusedRowHandle)
            Dim upg As String = dr(ResourceStrings.GetString(1826))
            Dim upt As String = dr(ResourceStrings.GetString(1841))
            Dim uptS As Boolean = dr(ResourceStrings.GetString(1872))

            ' The result of ComputeAdjustedTime from the row's GetString(1826), GetString(1841)
            ' and GetString(1872) values replaces the GetString(1958) cell.
            Dim dtn As String = ComputeAdjustedTime(upg, upt, uptS)
            dr(ResourceStrings.GetString(1958)) = dtn

        ElseIf e.Column.Caption = ResourceStrings.GetString(25508) Then

            ' Raised because this branch writes the GetString(1872) cell, whose own branch would
            ' otherwise run again and overwrite GetString(1841).
            _isRefreshing = True

            Dim dr As DataRow = MainGridView2.GetDataRow(MainGridView2.FocusedRowHandle)
            Dim upg As String = dr(ResourceStrings.GetString(1826))
            Dim upt As String = dr(ResourceStrings.GetString(1841))
            Dim uptS As Boolean = dr(ResourceStrings.GetString(1872))

            upt = NormalizePercent(upt)
            dr(ResourceStrings.GetString(1841)) = upt

            ' The Boolean column becomes True only when the normalized value equals
            ' GetString(25499), which keeps the two columns in step.
            If upt = ResourceStrings.GetString(25499) Then
                dr(ResourceStrings.GetString(1872)) = True
                uptS = True
            Else
                dr(ResourceStrings.GetString(1872)) = False
                uptS = False
            End If

            Dim dtn As String = ComputeAdjustedTime(upg, upt, uptS)
            dr(ResourceStrings.GetString(1958)) = dtn

            _isRefreshing = False

        ElseIf e.Column.Caption = ResourceStrings.GetString(1872) Then

            _isRefreshing = True

            Dim dr As DataRow = MainGridView2.GetDataRow(MainGridView2.FocusedRowHandle)
            Dim upg As String = dr(ResourceStrings.GetString(1826))
            Dim upt As String = dr(ResourceStrings.GetString(1841))
            Dim uptS As Boolean = dr(ResourceStrings.GetString(1872))

            ' In the reverse direction, the Boolean chooses the text written back:
            ' GetString(25499) for True and GetString(25417) for False.
            If uptS Then
                dr(ResourceStrings.GetString(1841)) = ResourceStrings.GetString(25499)
                upt = ResourceStrings.GetString(25499)
            Else
                dr(ResourceStrings.GetString(1841)) = ResourceStrings.GetString(25417)
                upt = ResourceStrings.GetString(25417)
            End If

            Dim dtn As String = ComputeAdjustedTime(upg, upt, uptS)
            dr(ResourceStrings.GetString(1958)) = dtn

            _isRefreshing = False

        End If

        ' Flags appointments for refresh after edits to these columns; edits handled only by the
        ' GetString(51509), GetString(1896) or GetString(1907) branches do not set the flag, and
        ' writes made while _isRefreshing is set never reach this point.
        If e.Column.Caption = ResourceStrings.GetString(1872) _
            Or e.Column.Caption = ResourceStrings.GetString(26572) _
            Or e.Column.Caption = ResourceStrings.GetString(35194) _
            Or e.Column.Caption = ResourceStrings.GetString(63141) _
            Or e.Column.Caption = ResourceStrings.GetString(25508) Then

            _appointmentsChanged = True

        End If

    End Sub


End Class
