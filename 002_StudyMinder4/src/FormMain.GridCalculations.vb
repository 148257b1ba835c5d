Imports DevExpress.XtraScheduler
Imports App

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub OnTaskCellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles TasksGridView.CellValueChanged

        ' Ignore changes that this handler makes to the row itself.
        If _isRefreshing Then Exit Sub

        If e.Column.Caption = ResourceStrings.GetString(65154) Then

            Dim CurrentRow As DataRow = TasksGridView.GetDataRow(TasksGridView.FocusedRowHandle)

            ' When field 1881 is False, the row's fields 1706, 1731 and 1756 are reset to an empty
            ' string, the resource string 18364 and 0.
            If CurrentRow(ResourceStrings.GetString(1881)) = False Then
                CurrentRow(ResourceStrings.GetString(1706)) = ""
                CurrentRow(ResourceStrings.GetString(1731)) = ResourceStrings.GetString(18364)
                CurrentRow(ResourceStrings.GetString(1756)) = 0
            End If

        ElseIf e.Column.Caption = ResourceStrings.GetString(26572) Or e.Column.Caption = ResourceStrings.GetString(35194) Then
            Dim CurrentRow As DataRow = TasksGridView.GetDataRow(TasksGridView.FocusedRowHandle)

            ' Field 1539 is always derived from field 1520, so editing either column recomputes
            ' it. For example, 09:00 in 1520 gives 09:10 in 1539.
            Dim t As Date = CDate(CurrentRow(ResourceStrings.GetString(1520)))

            CurrentRow(ResourceStrings.GetString(1539)) = t.AddMinutes(10)


        ElseIf e.Column.Caption = ResourceStrings.GetString(25508) Then
            _isRefreshing = True
            Dim CurrentRow As DataRow = TasksGridView.GetDataRow(TasksGridView.FocusedRowHandle)
            Dim TN As Boolean, TC As String

            ' Fields 1841 and 1872 are kept in step. This branch normalizes the text in 1841 and
            ' then sets the flag in 1872 from it. The next branch does the reverse.
            TC = CStr(CurrentRow(ResourceStrings.GetString(1841)))
            TN = CBool(CurrentRow(ResourceStrings.GetString(1872)))

            TC = CStr(NormalizePercent(TC))

            CurrentRow(ResourceStrings.GetString(1841)) = TC


            ' The flag becomes True only when the normalized text equals the resource string 25499
            ' exactly. Any other value, including a normalized fallback value, clears it.
            If TC = ResourceStrings.GetString(25499) Then
                CurrentRow(ResourceStrings.GetString(1872)) = True
                TN = True
            Else
                CurrentRow(ResourceStrings.GetString(1872)) = False
                TN = False
            End If


            _isRefreshing = False


        ElseIf e.Column.Caption = ResourceStrings.GetString(1872) Then
            _isRefreshing = True
            Dim CurrentRow As DataRow = TasksGridView.GetDataRow(TasksGridView.FocusedRowHandle)
            Dim TN As Boolean, TC As String


            TC = CStr(CurrentRow(ResourceStrings.GetString(1841)))
            TN = CBool(CurrentRow(ResourceStrings.GetString(1872)))

            ' Ticking the flag forces field 1841 to the resource string 25499. Clearing it forces
            ' 25417, so the two columns never disagree after an edit.
            If TN = True Then
                CurrentRow(ResourceStrings.GetString(1841)) = ResourceStrings.GetString(25499)
                TC = ResourceStrings.GetString(25499)
            Else
                CurrentRow(ResourceStrings.GetString(1841)) = ResourceStrings.GetString(25417)
                TC = ResourceStrings.GetString(25417)
            End If

            _isRefreshing = False

        End If

    End Sub

    Private Sub OnCustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles TasksGridView.CustomColumnDisplayText
        If e.Column.FieldName = ResourceStrings.GetString(1520) Then
            ' Only the displayed text is blanked. The underlying value in field 1520 is left
            ' unchanged and still takes part in sorting.
            If TasksGridView.GetRowCellValue(e.RowHandle, TasksGridView.Columns(ResourceStrings.GetString(1881))) = False Then
                e.DisplayText = ""
            End If

        End If
    End Sub

    Private Sub OnCustomColumnSort(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles TasksGridView.CustomColumnSort

        If e.Column.FieldName = ResourceStrings.GetString(1520) Then
            ' If either row's field 1881 is DBNull, the grid's default comparison is used for this
            ' pair.
            If IsDBNull(TasksGridView.GetListSourceRowCellValue(e.ListSourceRowIndex1, ResourceStrings.GetString(1881))) Then
                e.Handled = False
                Exit Sub
            End If
            If IsDBNull(TasksGridView.GetListSourceRowCellValue(e.ListSourceRowIndex2, ResourceStrings.GetString(1881))) Then
                e.Handled = False
                Exit Sub
            End If
            Dim isDateSet1 As Boolean = CBool(TasksGridView.GetListSourceRowCellValue(e.ListSourceRowIndex1, ResourceStrings.GetString(1881)))
            Dim isDateSet2 As Boolean = CBool(TasksGridView.GetListSourceRowCellValue(e.ListSourceRowIndex2, ResourceStrings.GetString(1881)))
            ' Two rows whose field 1881 is False compare equal, so their hidden values in 1520 do
            ' not order them among themselves.
            If (Not isDateSet1) And (Not isDateSet2) Then
                e.Result = 0
                e.Handled = True
            ElseIf (Not isDateSet1) Then
                ' The sign is flipped with SortOrder, so rows whose flag is False stay at the same
                ' end whether the column is sorted ascending or descending.
                If e.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending Then
                    e.Result = 1
                Else
                    e.Result = -1
                End If
                e.Handled = True
            ElseIf (Not isDateSet2) Then
                If e.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending Then
                    e.Result = -1
                Else
                    e.Result = +1
                End If
                e.Handled = True
            Else
                ' When both flags are True, the real values of field 1520 are compared by the
                ' grid.
                e.Handled = False
            End If
        End If


    End Sub

    Private Sub OnAssignmentCommandChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles MainGridView2.CellValueChanging
        If e.Column.Caption = ResourceStrings.GetString(24242) Then

            ' Commits any pending edit in the binding source before the focused row is read and
            ' matched to an appointment.
            AppointmentsBindingSource.EndEdit()
            Dim rowNumber As Integer = MainGridView2.FocusedRowHandle
            Dim currentRow As DataRow = MainGridView2.GetDataRow(rowNumber)

            Dim ThisAppt As Appointment = FindAppointmentForRow(Storage, currentRow)

            ' A row with no matching appointment is ignored, whatever command value was chosen.
            If ThisAppt Is Nothing Then
                Exit Sub
            End If

            ' e.Value selects the action: 0 opens the editor on the appointment, 1 adds a copy to
            ' storage, and 2 deletes after confirmation.
            If e.Value = 0 Then
                Scheduler.SelectedAppointments.Clear()
                Scheduler.SelectedAppointments.Add(ThisAppt)
                Scheduler.ShowEditAppointmentForm(ThisAppt)

            ElseIf e.Value = 1 Then
                'Need to create a new appt and store it.
                Dim newAppt As Appointment = ThisAppt.Copy
                Scheduler.Storage.Appointments.Add(newAppt)
                _appointmentsChanged = True

            ElseIf e.Value = 2 Then
                Dim ans As DialogResult
                ans = MessageBox.Show(ResourceStrings.GetString(71177), ResourceStrings.GetString(5483), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                ' Only Yes removes the appointment. No and Cancel both leave the storage
                ' unchanged.
                If ans = DialogResult.Yes Then
                    Scheduler.Storage.Appointments.Remove(ThisAppt)
                    _appointmentsChanged = True

                End If

            End If


        End If
    End Sub

    Private Sub OnTaskCommandChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles TasksGridView.CellValueChanging
        ' Same command handling as OnAssignmentCommandChanging, but it works on the focused row
        ' of TasksGridView and uses confirmation text 71274.
        If e.Column.Caption = ResourceStrings.GetString(24242) Then

            AppointmentsBindingSource.EndEdit()
            Dim rowNumber As Integer = TasksGridView.FocusedRowHandle
            Dim currentRow As DataRow = TasksGridView.GetDataRow(rowNumber)

            Dim ThisAppt As Appointment = FindAppointmentForRow(Storage, currentRow)

            If ThisAppt Is Nothing Then
                Exit Sub
            End If

            If e.Value = 0 Then
                Scheduler.SelectedAppointments.Clear()
                Scheduler.SelectedAppointments.Add(ThisAppt)
                Scheduler.ShowEditAppointmentForm(ThisAppt)

            ElseIf e.Value = 1 Then
                'Need to create a new appt and store it.
                Dim newAppt As Appointment = ThisAppt.Copy
                Scheduler.Storage.Appointments.Add(newAppt)


            ElseIf e.Value = 2 Then
                Dim ans As DialogResult
                ans = MessageBox.Show(ResourceStrings.GetString(71274), ResourceStrings.GetString(5483), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If ans = DialogResult.Yes Then
                    Scheduler.Storage.Appointments.Remove(ThisAppt)
                End If

            End If


        End If
    End Sub

    Private Function NormalizePercent(percent As String) As Object
        Dim i As Integer
        Dim result As Object = percent
        ' Strips the suffix 35657, validates the remaining digits, and appends the suffix again.
        ' Any input that fails a check becomes the resource string 35552 plus the suffix.
        result = Replace(CStr(result), ResourceStrings.GetString(35657), "")
        If Len(result) > 3 Then
            result = ResourceStrings.GetString(35552)
        End If
        For i = 1 To Len(result)
            ' Any character outside ASCII 48–57 (the digits 0–9) rejects the value, so signs,
            ' decimals and spaces all fall back.
            If Asc(Mid(CStr(result), i, 1)) < 48 Or Asc(Mid(CStr(result), i, 1)) > 57 Then
                result = ResourceStrings.GetString(35552)
                Exit For
            End If
        Next
        If result = "" Or Not IsNumeric(result) Then
            result = ResourceStrings.GetString(35552)
        End If
        ' Values such as 150 fall back; 45 survives and is returned as 45 followed by the suffix.
        If CInt(result) > 100 Or CInt(result) < 0 Then
            result = ResourceStrings.GetString(35552)
        End If
        Return result & ResourceStrings.GetString(35657)
    End Function

    Private Function ComputeAdjustedTime(time As String, percent As String, isComplete As String) As Object
        Dim elapsedMinutes, remainingMinutes, totalMinutes, adjustedMinutes As Long
        ' A completed task, or a percent equal to 25499, always has no time left.
        If CBool(isComplete) Or percent = ResourceStrings.GetString(25499) Then
            adjustedMinutes = 0
        Else
            remainingMinutes = 0
            elapsedMinutes = 0
            ' The first two characters of time are read as hours and the last two as minutes. For
            ' example, 0130 gives 30 + 60 = 90 minutes.
            totalMinutes = CInt(Strings.Right(time, 2)) + CInt(Strings.Left(time, 2)) * 60
            ' Removes the completed share. With 90 minutes and 40 percent, 90 − 90 / 100 × 40 =
            ' 54. CLng rounds the double result.
            adjustedMinutes = CLng(totalMinutes - totalMinutes / 100 * CInt(Replace(percent, ResourceStrings.GetString(35657), "")))
            ' An unfinished task is never shown with zero time left, even when rounding reaches 0.
            If adjustedMinutes = 0 Then
                adjustedMinutes = 1
            End If
        End If
        ' Hours come from integer division and minutes from Mod. Each part is padded with 35552
        ' and cut to two characters, so 54 minutes yields hours 0 and minutes 54 joined by 35678.
        Return Strings.Right(ResourceStrings.GetString(35552) & CStr(adjustedMinutes \ 60), 2) & ResourceStrings.GetString(35678) & Strings.Right(ResourceStrings.GetString(35552) & CStr(adjustedMinutes Mod 60), 2)
    End Function

    Private Function ComputePercentage(part As String, total As String) As Object
        ' Returns an empty string when either input is not numeric or total is zero. Otherwise the
        ' ratio is scaled to percent, so 3 of 4 gives 75, formatted with 35959 and suffixed with
        ' 35657.
        If IsNumeric(part) And IsNumeric(total) Then
            If CDbl(total) <> 0 Then
                Dim percentage As Double = CDbl(part) / CDbl(total) * 100
                Return Format(percentage, ResourceStrings.GetString(35959)) & ResourceStrings.GetString(35657)
            End If
            Return ""
        End If
        Return ""
    End Function
End Class
