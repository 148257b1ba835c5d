Imports DevExpress.XtraScheduler

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ' The new-item commands of the calendar menu (BuildSchedulerPopupMenu) and of the ribbon: each sets
    ' the kind the chooser would give, so InitNewAppointment skips the chooser while _isBusy is set, then
    ' opens the editor.
    Private Sub MyNewAssignment(ByVal sender As Object, ByVal e As EventArgs) Handles NewAssignmentButton.ItemClick
        NewAppointmentOfKind(0)
    End Sub

    Private Sub MyNewStudyTime(ByVal sender As Object, ByVal e As EventArgs) Handles NewStudyTimeButton.ItemClick
        NewAppointmentOfKind(1)
    End Sub

    Private Sub MyNewClass(ByVal sender As Object, ByVal e As EventArgs) Handles NewClassButton.ItemClick
        NewAppointmentOfKind(2)
    End Sub

    Private Sub MyNewEvent(ByVal sender As Object, ByVal e As EventArgs) Handles NewEventButton.ItemClick
        NewAppointmentOfKind(3)
    End Sub

    Private Sub MyNewTask(ByVal sender As Object, ByVal e As EventArgs) Handles NewTaskButton.ItemClick
        NewAppointmentOfKind(4)
    End Sub

    Private Sub NewAppointmentOfKind(ByVal kind As Integer)
        Dim apt As Appointment = Storage.CreateAppointment(AppointmentType.Normal)
        apt.Start = Scheduler.SelectedInterval.Start
        apt.End = Scheduler.SelectedInterval.End
        My.Forms.FormKind._selectedIndex = kind
        _isBusy = True
        OnAppointmentInserting(Scheduler, New AppointmentEventArgs(apt))
        _isBusy = False
        Scheduler.ShowEditAppointmentForm(apt)
    End Sub

    ' The appointment menu's delete command: removes the selected appointment from storage, which
    ' saves the change through SaveAppointments.
    Private Sub MyDeleteEvent(ByVal sender As Object, ByVal e As EventArgs)
        If Scheduler.SelectedAppointments.Count > 0 Then
            Storage.Appointments.Remove(Scheduler.SelectedAppointments(0))
        End If
    End Sub

End Class
