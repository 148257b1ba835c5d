Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports System.Data
Imports DevExpress.Data
Imports Microsoft.Win32
Imports System.Text
Partial Public Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Grades from the class grade scale"
    ''' <summary>
    ''' Returns one of the resource strings below, picked by the first threshold in the class's
    ''' stored notes that the trimmed percent text reaches. The comparisons are between the numbers
    ''' that the texts begin with. Example: notes "7,5,3,2,1|1,1,1,1,1" and percent text "4%" give 4;
    ''' 4 is below 7 and 5 but reaches 3, so index 2 of the five-entry list is returned.
    ''' </summary>
    Private Function ResolveGrade(ByVal strDateText As String, ByVal intClassID As Integer) As Object

        Dim objClass As [Class] 'this is the class we are working with for which we want to get the notes out of

        Dim strAssessNotes As String
        Dim strAssessNotesArr() As String
        Dim strDailyAssessNotesArr() As String

        ' Each threshold is paired by position with one of these labels, and the extra final entry
        ' is the fallback when no threshold is reached. The shorter list's strings appear again in
        ' the longer one, at positions 0, 3, 6, 9 and 12.
        Dim constAssessmentFiveTimesRed() As String = {App.ResourceStrings.GetString(24167), App.ResourceStrings.GetString(35910), App.ResourceStrings.GetString(35913), App.ResourceStrings.GetString(26365), App.ResourceStrings.GetString(35916)}
        Dim constAssessmentFourteenTimesRed() As String = {App.ResourceStrings.GetString(35919), App.ResourceStrings.GetString(24167), App.ResourceStrings.GetString(35924), App.ResourceStrings.GetString(35929), App.ResourceStrings.GetString(35910), App.ResourceStrings.GetString(35934), App.ResourceStrings.GetString(35939), App.ResourceStrings.GetString(35913), App.ResourceStrings.GetString(35944), App.ResourceStrings.GetString(35949), App.ResourceStrings.GetString(26365), App.ResourceStrings.GetString(35954), App.ResourceStrings.GetString(35916)}

        ' The text must hold at least one character, because Left is given a length one less than
        ' the input's.
        strDateText = Strings.Left(strDateText, Len(strDateText) - 1)

        ' The context is opened only to read one class's notes and is disposed straight
        ' afterwards, so only the notes string is kept.
        Dim db As DataClassStudyMinderDataContext = New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        objClass = (From tblClass In db.Classes
                    Where tblClass.ID = intClassID
                    Select tblClass).FirstOrDefault
        ' FirstOrDefault yields Nothing when no class has this ID; such a class has no notes, and
        ' the fallback below is used.
        If objClass IsNot Nothing Then strAssessNotes = objClass.Notes
        db.Dispose()

        If IsValidNotes(strAssessNotes) = False Then
            ' The fallback notes are used as they are, without going through IsValidNotes again.
            strAssessNotes = LastSelectedClass

        End If

        ' Only the part before the "|" is read here; the second group is never used in this
        ' function.
        strAssessNotesArr = Split(strAssessNotes, "|")

        ' Now split out the thresholds: the percentage each grade starts at
        strDailyAssessNotesArr = Split(strAssessNotesArr(0), ",")

        ' Now decide which string to send back
        If UBound(strDailyAssessNotesArr) > 5 Then
            ' Thirteen thresholds - so send back a string from the longer list
            If Val(strDateText) >= Val(strDailyAssessNotesArr(0)) Then
                ' The percentage reaches the first threshold, so return the first grade
                Return constAssessmentFourteenTimesRed(0)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(1)) Then
                ' Each branch is reached only when every earlier threshold was missed, so the
                ' thresholds are expected to run from largest to smallest.
                Return constAssessmentFourteenTimesRed(1)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(2)) Then
                Return constAssessmentFourteenTimesRed(2)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(3)) Then
                Return constAssessmentFourteenTimesRed(3)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(4)) Then
                Return constAssessmentFourteenTimesRed(4)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(5)) Then
                Return constAssessmentFourteenTimesRed(5)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(6)) Then
                Return constAssessmentFourteenTimesRed(6)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(7)) Then
                Return constAssessmentFourteenTimesRed(7)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(8)) Then
                Return constAssessmentFourteenTimesRed(8)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(9)) Then
                Return constAssessmentFourteenTimesRed(9)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(10)) Then
                Return constAssessmentFourteenTimesRed(10)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(11)) Then
                Return constAssessmentFourteenTimesRed(11)
            Else
                ' None of the twelve thresholds at indices 0 to 11 was reached, so the last label
                ' is returned. A thirteenth value in the notes is never compared.
                Return constAssessmentFourteenTimesRed(12)
            End If
        Else
            ' A five-entry group uses indices 0 to 3 as thresholds, and index 4 of the label list
            ' covers every smaller date.
            If Val(strDateText) >= Val(strDailyAssessNotesArr(0)) Then
                Return constAssessmentFiveTimesRed(0)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(1)) Then
                Return constAssessmentFiveTimesRed(1)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(2)) Then
                Return constAssessmentFiveTimesRed(2)
            ElseIf Val(strDateText) >= Val(strDailyAssessNotesArr(3)) Then
                Return constAssessmentFiveTimesRed(3)
            Else
                Return constAssessmentFiveTimesRed(4)
            End If

        End If


    End Function

    ''' <summary>
    ''' Accepts notes made of exactly two comma-separated groups joined by one "|". Each group holds
    ''' 5 or 13 numeric entries, and the two counts may differ, so "1,2,3,4,5|1,2,3,4,5" passes.
    ''' Nothing and the empty string both equal "" here, so both return False.
    ''' </summary>
    Friend Function IsValidNotes(ByVal strNotes As String) As Boolean

        Dim intI As Integer

        If strNotes = "" Then
            Return False
        End If

        ' The data is made up of two fields delimited by a single |
        Dim strAllArr() As String = Split(strNotes, "|")

        ' Zero or several "|" characters give an array whose upper bound is not 1, for example
        ' "a|b|c", and the notes are rejected.
        If UBound(strAllArr) <> 1 Then
            ' We are expecting one | in the data - if not then error
            Return False
        End If

        ' Now split out the times and check that 5 or 13 times were returned and no more, no less, and that they were numbers
        Dim strInnerArr() As String = Split(strAllArr(0), ",")

        ' An upper bound of 4 or 12 means 5 or 13 entries. A trailing comma adds an empty entry,
        ' changes the count and fails this check.
        If UBound(strInnerArr) <> 4 And UBound(strInnerArr) <> 12 Then
            ' Expecting 5 or 13 entries
            Return False
        End If

        For intI = 0 To UBound(strInnerArr)
            If IsNumeric(strInnerArr(intI)) = False Then
                Return False
            End If
        Next

        Dim strAllArr2() As String = Split(strNotes, "|")

        If UBound(strAllArr2) <> 1 Then
            Return False
        End If

        ' Now split out the times and check that 5 or 13 times were returned AND that they were numbers
        Dim strInnerArr2() As String = Split(strAllArr2(1), ",")

        ' The second group is checked the same way as the first, but on its own, so its count does
        ' not have to match the first group's.
        If UBound(strInnerArr2) <> 4 And UBound(strInnerArr2) <> 12 Then
            ' Expecting 5 or 13 entries
            Return False
        End If

        For intI = 0 To UBound(strInnerArr2)
            If IsNumeric(strInnerArr2(intI)) = False Then
                Return False
            End If
        Next

        Return True

    End Function

#End Region

#Region "To keep the grids and calendar control synchronised and update changes to the database immediately"

    ''' <summary>
    ''' Runs after a row in the main grid is committed. The alert list is always rebuilt. The
    ''' database save, statistics reload and alert recount happen only when the changed flag was
    ''' set, and the flag is then cleared. The alert timer is switched off first and is not switched
    ''' back on here.
    ''' </summary>
    Private Sub OnRowObjectChanged(ByVal sender As Object, ByVal e As RowObjectEventArgs) Handles MainGridView2.RowUpdated
        My.Forms.FormReminders.UpdateTimer.Enabled = False
        If _appointmentsChanged Then
            AlertedAppointments.Clear()
            Me.UpdateGridDatasource(MainGrid)
            LoadScheduleStatistics()
            CountPendingAlerts()
            If _alertCount > 0 Then
                CollectRecurringAlerts()
            End If
            _appointmentsChanged = False
        Else
            AlertedAppointments.Clear()
            ' This test uses whatever count the last call to CountPendingAlerts left, because no
            ' recount happens on this branch.
            If _alertCount > 0 Then
                CollectRecurringAlerts()
            End If
        End If
    End Sub

    ''' <summary>
    ''' VB's And evaluates both calls, so the editor value is posted and the row committed even when
    ''' one of them fails. The table is saved only when both return True.
    ''' </summary>
    Public Sub UpdateGridDatasource(ByVal grid As GridControl)
        Dim view As ColumnView = CType(grid.FocusedView, ColumnView)
        If view.PostEditor() And view.UpdateCurrentRow() Then
            Me.DoUpdateTable(ScheduleAdapter.Adapter, Database.Tables(App.ResourceStrings.GetString(23961)))
        End If
    End Sub

    ''' <summary>
    ''' The adapter writes the table's pending changes back to the database. Any failure is shown in
    ''' a message box and swallowed, so callers carry on as if the save worked.
    ''' </summary>
    Public Sub DoUpdateTable(ByVal dataAdapter As SqlCeDataAdapter, ByVal dataTable As DataTable)
        Try
            dataAdapter.Update(dataTable)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pending binding-source edits are ended first so the grid row matches the storage's data
    ''' before the search. When no appointment is found for the focused row, nothing is opened.
    ''' </summary>
    Private Sub OnEditAppointmentClicked(ByVal sender As Object, ByVal e As EventArgs) Handles MainGridView2.DoubleClick
        AppointmentsBindingSource.EndEdit()
        Dim apt As Appointment
        Dim row As DataRow
        Dim intRowHandle As Integer = MainGridView2.FocusedRowHandle
        row = MainGridView2.GetDataRow(intRowHandle)
        apt = Me.FindAppointmentForRow(Storage, row)
        If apt IsNot Nothing Then
            Scheduler.SelectedAppointments.Clear()
            ' The appointment is made the only selection before the edit form opens, so the
            ' scheduler shows it as the selected one.
            Scheduler.SelectedAppointments.Add(apt)
            Scheduler.ShowEditAppointmentForm(apt)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the main grid handler, but for the class grid. Its rows are looked up in
    ''' the same storage.
    ''' </summary>
    Private Sub OnTaskEditAppointmentClicked(ByVal sender As Object, ByVal e As EventArgs) Handles TasksGridView.DoubleClick
        AppointmentsBindingSource.EndEdit()
        Dim apt As Appointment
        Dim row As DataRow
        Dim intRowHandle As Integer = TasksGridView.FocusedRowHandle
        row = TasksGridView.GetDataRow(intRowHandle)
        apt = FindAppointmentForRow(Storage, row)
        If apt IsNot Nothing Then
            Scheduler.SelectedAppointments.Clear()
            Scheduler.SelectedAppointments.Add(apt)
            Scheduler.ShowEditAppointmentForm(apt)
        End If
    End Sub

    ''' <summary>
    ''' Scans the storage's appointments from last to first and returns the first one whose source
    ''' DataRow is the given row, or Nothing when none matches. Every appointment's source object is
    ''' expected to be a DataRowView, otherwise the cast fails.
    ''' </summary>
    Private Function FindAppointmentForRow(ByVal schedStorage As SchedulerStorage, ByVal sourceRow As DataRow) As Appointment
        Dim objRow As Object
        Dim apt As Appointment = Nothing
        objRow = Nothing
        For i As Integer = schedStorage.Appointments.Count - 1 To 0 Step -1
            objRow = schedStorage.Appointments.DataManager.GetObjectRow(schedStorage.Appointments(i))
            ' DataRow does not override Equals, so this is a reference comparison and needs the
            ' very same row object from the shared data table.
            If CType(objRow, DataRowView).Row.Equals(sourceRow) Then
                apt = schedStorage.Appointments(i)
                Exit For
            End If
        Next
        Return apt
    End Function

#End Region


End Class
