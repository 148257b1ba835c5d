Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Global Variables "

#End Region

#Region " Set Term Toolbar "

    ''' <summary>
    ''' Prefers the term name saved in settings. Without one, it picks the undeleted term with the
    ''' highest ID and saves its name, so later starts take the settings branch.
    ''' </summary>
    Private Sub LoadCurrentTerm()

        If My.Settings.CurrentTerm <> "" Then
            CurrentTermName = My.Settings.CurrentTerm
            LoadSelectedTerm()
        Else
            'Changed on 11/27 to be able to account for later terms which existed before first term
            Dim ctx As DataClassStudyMinderDataContext
            ' The context is created and disposed only on this branch.
            ctx = New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)

            'Returns the most current term that is not deleted
            Dim qryTerms = From s In ctx.Terms
                        Where s.Deleted = False
                        Order By s.ID Descending
                        Select s

            Dim TermToSet As Term
            ' Descending ID order makes the first row the newest term. For example, with IDs 3, 5
            ' (deleted) and 7 it returns 7. With no undeleted rows it returns Nothing.
            TermToSet = qryTerms.FirstOrDefault

            If Not IsNothing(TermToSet) Then
                CurrentTermName = TermToSet.TermName
                CurrentTermId = TermToSet.ID
                SelectedTermStart = CType(TermToSet.StartDate, Date)
                EndDate = CType(TermToSet.EndDate, Date)
                My.Settings.CurrentTerm = CurrentTermName
            Else
                ' With CurrentTermId 0, only appointments whose AppointmentType is 0 pass the term
                ' filters used elsewhere.
                CurrentTermName = ""
                CurrentTermId = 0
            End If

            ctx.Dispose()

        End If

    End Sub

#End Region

#Region " Check Overdue "

    ''' <summary>
    ''' Scans a window from 31 days before today up to midnight tomorrow, so all of today is
    ''' included. It adds recurring occurrences that reached an alert point not yet recorded on
    ''' their pattern.
    ''' </summary>
    Private Sub CollectRecurringAlerts()

        Dim qrysched As SchedulerStorageBase
        Dim qryapps As AppointmentBaseCollection
        Dim apps As Appointment
        Dim datEndDate As Date
        Dim blnRecurring As Boolean = False
        Dim datStartDate As Date = Today.AddDays(-31)
        datEndDate = Today.AddDays(1)

        qrysched = Scheduler.Storage
        qryapps = qrysched.GetAppointments(datStartDate, datEndDate)

        ' Only the counter is reset. Entries already in AlertedAppointments stay.
        _alertCount = 0

        For i As Integer = 0 To qryapps.Count - 1

            If qryapps(i) IsNot Nothing Then

                If qryapps(i).IsRecurring Then

                    'This tells if appointment has a reminder
                    If qryapps(i).HasReminder Then

                        If Not qryapps(i).RecurrencePattern Is Nothing Then
                            ' The reminder lives on the pattern. Its AlertOccurrenceIndex gives
                            ' the occurrence the reminder will alert for next.
                            Dim apprec As Appointment = qryapps(i).RecurrencePattern
                            Dim apprem As RecurringReminder = CType(apprec.Reminder, RecurringReminder)

                            ' Any exception inside this block, such as a missing custom field,
                            ' silently skips the remaining checks for this appointment only.
                            Try
                                If (qryapps(i).CustomFields.Item("AppointmentType") = 0 _
                                Or qryapps(i).CustomFields.Item("AppointmentType") = CurrentTermId) Then

                                    ' An occurrence is added when it sits just before the
                                    ' reminder's next alert occurrence and the pattern's stored
                                    ' index is older. Example: AlertOccurrenceIndex 4,
                                    ' RecurrenceIndex 3 and stored index 2 means it is added. If
                                    ' the stored index is 3, HandleReminders already recorded it
                                    ' and it is skipped.
                                    If qryapps(i).RecurrenceIndex >= 0 AndAlso apprem.AlertOccurrenceIndex >= 0 Then
                                        If apprem.AlertOccurrenceIndex - 1 = qryapps(i).RecurrenceIndex Then
                                            If qryapps(i).RecurrencePattern.CustomFields.Item("iAlertOccurrenceIndex") < qryapps(i).RecurrenceIndex Then
                                                AlertedAppointments.Add(qryapps(i))
                                                _alertCount = _alertCount + 1
                                            End If
                                        End If
                                    End If

                                End If


                                'Check if at the end of its recurrence, meaning that latest 
                                If apprem.AlertOccurrenceIndex = -1 Then
                                    ' When AlertOccurrenceIndex is -1, only the final occurrence
                                    ' qualifies. For example, with OccurrenceCount 5 only index 4
                                    ' can be added, and only if the stored index is below 4. This
                                    ' check runs without the term filter.
                                    If qryapps(i).RecurrenceIndex = qryapps(i).RecurrenceInfo.OccurrenceCount - 1 Then
                                        If qryapps(i).RecurrencePattern.CustomFields.Item("iAlertOccurrenceIndex") < qryapps(i).RecurrenceIndex Then

                                            AlertedAppointments.Add(qryapps(i))
                                            _alertCount = _alertCount + 1
                                        End If
                                    End If
                                End If

                            Catch ex As Exception

                            End Try
                        End If

                    End If

                End If

            End If

        Next


    End Sub

#End Region

    ''' <summary>
    ''' For each notification that passes the term filter, this stores the occurrence index on the
    ''' pattern, which CollectRecurringAlerts compares against. It then drops earlier entries of the
    ''' same series, adds the appointment unless an equal one is present, and marks the notification
    ''' handled.
    ''' </summary>
    Private Sub HandleReminders(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.ReminderEventArgs)

        'Adds alert to list of alerts, only if item doesnt already exist in alerts list
        Dim i As Integer
        Dim found As Boolean
        For i = 0 To e.AlertNotifications.Count - 1
            'Make sure only if this appointment's term type is set to current term, add it
            If (e.AlertNotifications.Item(i).ActualAppointment.CustomFields.Item("AppointmentType") = 0 _
                Or e.AlertNotifications.Item(i).ActualAppointment.CustomFields.Item("AppointmentType") = CurrentTermId) Then
                ' Writing RecurrenceIndex into iAlertOccurrenceIndex stops CollectRecurringAlerts
                ' from adding this occurrence again.
                If e.AlertNotifications.Item(i).ActualAppointment.IsRecurring Then 'recurring
                    'this line of code adds the current alert occurrence index to the recurring reminder variable
                    e.AlertNotifications.Item(i).ActualAppointment.RecurrencePattern.CustomFields.Item("iAlertOccurrenceIndex") = e.AlertNotifications.Item(i).ActualAppointment.RecurrenceIndex
                    'Loops through list of alerts.  Removes multiple reminders for the same recurring task
                    'When looping through, it will always remove the last item so that the most recent alert is always present
                    If AlertedAppointments.Count > 0 Then
                        Dim j As Integer
                        ' Runs from Count down to 1 because Remove shifts later items down.
                        ' Walking backward keeps the indexes still to be visited valid. Every
                        ' entry with the same RecurrenceInfo.Id is removed.
                        For j = AlertedAppointments.Count To 1 Step -1
                            ' An exception from one entry skips only that entry.
                            Try
                                If AlertedAppointments(j).IsRecurring Then
                                    If AlertedAppointments(j).RecurrenceInfo.Id = e.AlertNotifications.Item(i).ActualAppointment.RecurrenceInfo.Id Then
                                        AlertedAppointments.Remove(j)
                                    End If
                                End If
                            Catch
                            End Try
                        Next
                    End If
                End If

                'Checks for if the appointment is already in list of alerts, and if not, adds it
                found = False
                If AlertedAppointments.Count > 0 Then
                    ' Equals is used to find duplicates, so an appointment is only ever added once
                    ' per notification pass.
                    For Each obj As Appointment In AlertedAppointments
                        Try
                            If obj.Equals(e.AlertNotifications.Item(i).ActualAppointment) Then
                                found = True
                            End If
                        Catch
                        End Try
                    Next
                End If
                If found = False Then
                    AlertedAppointments.Add(e.AlertNotifications.Item(i).ActualAppointment)
                End If
                ' Set for every notification that passed the filter, whether or not it was added.
                e.AlertNotifications.Item(i).Handled = True
            End If
        Next

        ' Enabled after every reminder event, even when no notification passed the filter.
        FormReminders.UpdateTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Handles the ribbon's reminders button. The reminders window is activated before the check,
    ''' and the End statement stops the process at once without raising form closing events.
    ''' </summary>
    Private Sub VerifyLicenseOnClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonReminders.ItemClick

        ActivateMainWindow()

        Dim oSchool As New School

        If AccessKey <> oSchool.FileDecrypt(EncryptedLicense) Then
            End
        End If
    End Sub

    ''' <summary>
    ''' Works on the default FormReminders instance. It restores the form if minimized, shows it
    ''' if hidden, or otherwise just brings it forward.
    ''' </summary>
    Private Sub ActivateMainWindow()

        If FormReminders.WindowState = FormWindowState.Minimized Then
            FormReminders.WindowState = FormWindowState.Normal
            FormReminders.BringToFront()
        ElseIf FormReminders.Visible = False Then
            FormReminders.Show()
        Else
            FormReminders.BringToFront()
        End If
        ' Called on all three paths.
        FormReminders.RefreshReminders(-1)

    End Sub

    ''' <summary>
    ''' Every appointment shows its time as a clock. Week and Month views hide the end time when
    ''' WeekDayMonth is 0. Day and WorkWeek views hide both times, and other views keep the
    ''' defaults.
    ''' </summary>
    Private Sub CustomizeAppointmentView(ByVal sender As System.Object, ByVal e As DevExpress.XtraScheduler.AppointmentViewInfoCustomizingEventArgs) Handles Scheduler.AppointmentViewInfoCustomizing

        Dim appt_ As Appointment = e.ViewInfo.Appointment

        e.ViewInfo.ShowTimeAsClock = True

        If Scheduler.ActiveViewType = SchedulerViewType.Week _
            Or Scheduler.ActiveViewType = SchedulerViewType.Month Then

            If appt_.CustomFields.Item("WeekDayMonth") = 0 Then
                e.ViewInfo.ShowEndTime = False
            End If

        Else
            If Scheduler.ActiveViewType = SchedulerViewType.Day _
                Or Scheduler.ActiveViewType = SchedulerViewType.WorkWeek Then
                e.ViewInfo.ShowStartTime = False
                e.ViewInfo.ShowEndTime = False
            End If

        End If

        'Check if it has a reminder.  If so, check if it is within its current recurrence.  
        If appt_.HasReminder AndAlso appt_.Type = AppointmentType.Occurrence _
            AndAlso Not appt_.RecurrencePattern Is Nothing Then
            ' A negative AlertOccurrenceIndex hides the bell. Otherwise the bell shows from the
            ' next alert occurrence onward: with index 3, occurrences 0 to 2 have no bell and 3
            ' and later have one.
            Dim apprec As Appointment = appt_.RecurrencePattern
            Dim apprem As RecurringReminder = CType(apprec.Reminder, RecurringReminder)
            If apprem.AlertOccurrenceIndex < 0 Then
                e.ViewInfo.ShowBell = False
                _isBellShown = False
            Else
                e.ViewInfo.ShowBell = (apprem.AlertOccurrenceIndex <= appt_.RecurrenceIndex)
                _isBellShown = (apprem.AlertOccurrenceIndex <= appt_.RecurrenceIndex)
            End If
        Else
            ' ShowBell keeps its default here; only the field is set.
            _isBellShown = True
        End If

    End Sub

    Private Sub ShowAppointmentForm(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentFormEventArgs) Handles Scheduler.EditAppointmentFormShowing

        ' A value of -1 suppresses exactly one editor request. It resets the value to 0 and marks
        ' the event handled, so no form opens.
        If FormKind._pendingAction = -1 Then

            FormKind._pendingAction = 0
            e.Handled = True
            Cursor = Cursors.Default
            Exit Sub

        End If

        'Need the below because of the bug with the VB scheduler.
        '- When using interval, it sometimes fires two event forms which can bue up with the MsgBox.  
        'It may just be that the event form opens up when the appointment interval variable in the main form gets changed.
        'Need the following to set the bool.  This is updated in the AppointmentInterval method in the Event Form.

        IsDirty = True

        Cursor = Cursors.WaitCursor
        Dim apt As Appointment = e.Appointment

        Dim fe As FormAppointments
        Dim newAppt As Boolean
        ' True only for a recurring appointment that is not yet in storage. New non-recurring
        ' appointments pass False.
        If apt.IsRecurring AndAlso Storage.Appointments.IsNewAppointment(apt) Then
            newAppt = True
        Else
            newAppt = False
        End If
        ' The sender is the scheduler raising this event, so the cast gives the editor that
        ' control.
        fe = New FormAppointments(CType(sender, SchedulerControl), apt, newAppt)
        ' The editor follows the scheduler's skin.
        fe.LookAndFeel.ParentLookAndFeel = Scheduler.LookAndFeel

        If e.Appointment.IsRecurring Then

            fe.RecurrenceItem.Checked = True

        Else

            fe.RecurrenceItem.Checked = False

        End If

        Cursor = Cursors.Default

        ' The editor's result goes back to the scheduler through e.DialogResult. The form is
        ' disposed explicitly because ShowDialog does not dispose it on close.
        e.DialogResult = fe.ShowDialog()
        fe.Dispose()

        ' Redraws the scheduler so edits made in the dialog appear.
        Scheduler.Refresh()

        ' Setting Handled keeps the scheduler from opening its built-in editor as well.
        e.Handled = True

        'Need the below because of the bug with the VB scheduler.
        '- When using interval, it sometimes fires two event forms which can bue up with the MsgBox.  
        'It may just be that the event form opens up when the appointment interval variable in the main form gets changed.
        'Need the following to set the bool.  This is updated in the AppointmentInterval method in the Event Form.
        IsDirty = False

        'Resets the form after creating a new term
        If _pendingCommand = "New Term" Then

            ' Runs only when a new term was just created.
            RefreshAppointmentRows(-1)

        End If

        ' Statistics and the main view are rebuilt after every editor dialog, whatever its result.
        LoadScheduleStatistics()
        RefreshMainView()

    End Sub
End Class
