Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Outlook
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler.Drawing
Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Normalizes the text in TaskPercentCombo to a whole percentage from 0 to 100 with a trailing
    ''' "%", falling back to "0" on any bad input. For example, "75%" becomes "75" and passes every
    ''' check, giving "75%"; "1000" is over three characters, "-5" fails the digit test on "-", and
    ''' "150" fails the range test, so each becomes "0%".
    ''' </summary>
    Private Sub ApplyPercentComplete()

        ' _isUpdating is raised only around the write-back below, so a call that arrives during it
        ' returns without validating again.
        If _isUpdating Then Return

        Dim i As Integer

        Dim value2 As Object


        value2 = TaskPercentCombo.EditValue
        value2 = Replace(value2, "%", "")

        If Len(value2) > 3 Then value2 = "0"

        For i = 1 To Len(value2)

            ' Only the characters 0 to 9 (codes 48 to 57) are accepted, so signs, spaces and
            ' decimal points all reset the value.
            If Asc(Mid(value2, i, 1)) < 48 Or Asc(Mid(value2, i, 1)) > 57 Then
                value2 = "0"
                Exit For
            End If
        Next

        If value2 = "" Or Not IsNumeric(value2) Then
            value2 = "0"
        End If

        If CInt(value2) > 100 Or CInt(value2) < 0 Then value2 = "0"

        _isUpdating = True
        TaskPercentCombo.EditValue = value2 & "%"

        ' Only an exact "100%" sets the done check and green colors; every other percentage clears
        ' it and uses the other color.
        If TaskPercentCombo.EditValue = "100%" Then
            CheckEditTaskDone.Checked = True
            CheckEditTaskDone.BackColor = Color.Green
            TaskDoneLabel.BackColor = Color.Green
        Else
            CheckEditTaskDone.Checked = False
            CheckEditTaskDone.BackColor = ColorTranslator.FromHtml("#b43c41")
            TaskDoneLabel.BackColor = ColorTranslator.FromHtml("#b43c41")
        End If
        _isUpdating = False
        _isDirty = True

    End Sub


    ''' <summary>
    ''' Enables the due date and time controls while HasDueDateCheck is checked. Unchecking also
    ''' clears ReminderCheckItem before disabling it, so it cannot stay checked while disabled.
    ''' </summary>
    Private Sub UpdateDateSetControls(ByVal S As System.Object, ByVal e As System.EventArgs) Handles HasDueDateCheck.CheckedChanged
        If HasDueDateCheck.Checked Then

            StartDateEdit.Enabled = True

            StartTimeCombo.Enabled = True
            ReminderCheckItem.Enabled = True

        Else

            StartDateEdit.Enabled = False

            StartTimeCombo.Enabled = False
            ReminderCheckItem.Checked = False
            ReminderCheckItem.Enabled = False

        End If
        UpdateOverdueLabel()
        _isDirty = True
    End Sub

    Private Sub OnStartDateChanged(sender As System.Object, e As System.EventArgs) Handles StartDateEdit.EditValueChanged
        If Not IsUpdateSuspended Then

            ' The start is built from the date in StartDateEdit plus the time of day parsed from
            ' StartTimeCombo's text; for example, 3/4 and "2:30 PM" give 3/4 2:30 PM.
            _appointmentController.DisplayStart = StartDateEdit.DateTime.Date + CDate(StartTimeCombo.EditValue).TimeOfDay

        End If

        ' Rewrites the date and time controls from the controller's stored Start and End.
        UpdateIntervalControls()
        _isDirty = True

    End Sub

    Private Sub OnStartTimeComboChanged(sender As System.Object, e As System.EventArgs) Handles StartTimeEdit.EditValueChanged
        If Not IsUpdateSuspended Then

            _appointmentController.DisplayStart = StartDateEdit.DateTime.Date + (CDate(StartTimeCombo.EditValue).TimeOfDay)

        End If

        UpdateIntervalControls()
        _isDirty = True
    End Sub

    Private Sub OnEndTimeComboChanged(sender As System.Object, e As System.EventArgs) Handles EndTimeEdit2.EditValueChanged
        If IsUpdateSuspended Then Return

        ' An end before the start is rejected: instead of storing it, EndTimeEdit2 is reset to
        ' DisplayEnd's time of day, carried on DateTime's zero date.
        If IsEndAfterStart() Then
            _appointmentController.DisplayEnd = EndDateEdit.DateTime.Date + CDate(EndTimeCombo.EditValue).TimeOfDay
        Else
            EndTimeEdit2.EditValue = New DateTime(_appointmentController.DisplayEnd.TimeOfDay.Ticks)
        End If
        _isDirty = True
    End Sub

    ''' <summary>
    ''' Performs the same end-time check and store as OnEndTimeComboChanged, for callers that are
    ''' not events.
    ''' </summary>
    Private Sub SyncEndTimeToEdit()
        If IsUpdateSuspended Then Return

        If IsEndAfterStart() Then
            _appointmentController.DisplayEnd = EndDateEdit.DateTime.Date + CDate(EndTimeCombo.EditValue).TimeOfDay
        Else
            EndTimeEdit2.EditValue = New DateTime(_appointmentController.DisplayEnd.TimeOfDay.Ticks)
        End If
        _isDirty = True
    End Sub

    ''' <summary>
    ''' Performs the same start-time store and control refresh as OnStartDateChanged, for
    ''' callers that are not events.
    ''' </summary>
    Private Sub SyncStartTimeToEdit()
        If Not IsUpdateSuspended Then

            _appointmentController.DisplayStart = StartDateEdit.DateTime.Date + CDate(StartTimeCombo.EditValue).TimeOfDay

        End If

        UpdateIntervalControls()
        _isDirty = True
    End Sub

    Private Sub OnEndDateChanged(sender As System.Object, e As System.EventArgs) Handles EndDateEdit.EditValueChanged
        If IsUpdateSuspended Then Return

        If IsEndAfterStart() Then
            _appointmentController.DisplayEnd = EndDateEdit.DateTime.Date + CDate(EndTimeCombo.EditValue).TimeOfDay
        Else
            ' When the new end date would fall before the start, EndDateEdit is set back to the
            ' date of DisplayEnd.
            EndDateEdit.EditValue = _appointmentController.DisplayEnd.Date
        End If
        _isDirty = True
    End Sub

    ''' <summary>
    ''' Compares the date and time pairs as the controls show them now, not the controller's values.
    ''' Equality counts as valid, so a 9:00 start with a 9:00 end returns True.
    ''' </summary>
    Private Function IsEndAfterStart() As Boolean
        Dim rEnd As DateTime
        Dim s As DateTime
        s = StartDateEdit.DateTime + CDate(StartTimeCombo.EditValue).TimeOfDay
        rEnd = EndDateEdit.DateTime + CDate(EndTimeCombo.EditValue).TimeOfDay
        Return rEnd >= s

    End Function

    Private Sub OnAllDayChanged(sender As System.Object, e As System.EventArgs) Handles AllDayCheck.CheckedChanged
        ' AllDay is written to the controller before the suspension check, so setting AllDayCheck
        ' while loading also writes back.
        _appointmentController.AllDay = AllDayCheck.Checked
        If Not IsUpdateSuspended Then
            RefreshAllDayLayout()
        End If
        UpdateIntervalControls()
        _isDirty = True
    End Sub

    ''' <summary>
    ''' A nesting counter: every SuspendUpdate needs a matching ResumeUpdate, and ResumeUpdate stops
    ''' at zero so an extra call cannot make it negative.
    ''' </summary>
    Protected Sub SuspendUpdate()
        _suspendUpdateCount = _suspendUpdateCount + 1
    End Sub

    Protected Sub ResumeUpdate()
        If _suspendUpdateCount > 0 Then
            _suspendUpdateCount = _suspendUpdateCount - 1
        End If
    End Sub

    Private Sub LoadAppointmentValues()

        ' Suspension is released in Finally, so the counter returns to its earlier level even if a
        ' lookup or assignment throws.
        SuspendUpdate()
        Try

            AppointmentStatusRepository2.Storage = _schedulerControl.Storage

            StatusItem.EditValue = Appointments.Statuses(_appointmentController.StatusId)
            AppointmentLabelEditor.Storage = _schedulerControl.Storage

            AppointmentLabelEditor.Label = Appointments.Labels(_appointmentController.LabelId)


            ' Kinds 0 and 2 select the stored ClassID unless it is DBNull, kind 1 always selects
            ' the first entry, and any other kind uses LabelId as the list index.
            If (_appointmentController.Kind = TaskKindType.Class_Assignment Or _appointmentController.Kind = TaskKindType.In_Class_Event) Then
                If Not IsDBNull(_appointmentController.ClassID) Then
                    ClassComboBox.Value = _appointmentController.ClassID
                End If
            ElseIf _appointmentController.Kind = TaskKindType.Appointment Then
                ClassComboBox.SelectedIndex = 0
            Else
                ClassComboBox.SelectedIndex = _appointmentController.LabelId

            End If

            SubjectEdit.Text = Trim(_appointmentController.Subject)

            StartDateEdit.DateTime = _appointmentController.Start.Date
            EndDateEdit.DateTime = _appointmentController.End.Date

            ' Only the time of day is kept, on DateTime's zero date, and shown as "h:mm tt"; for
            ' example, 14:30 shows as "2:30 PM".
            StartTimeCombo.EditValue = Format(Date.MinValue.AddTicks(_appointmentController.Start.TimeOfDay.Ticks), "h:mm tt")
            EndTimeCombo.EditValue = Format(Date.MinValue.AddTicks(_appointmentController.End.TimeOfDay.Ticks), "h:mm tt")

            AllDayCheck.Checked = _appointmentController.AllDay

            AssignmentTypeCombo.EditValue = Trim(_appointmentController.AssignmentType)

            DurationComboBox.EditValue = Trim(_appointmentController.EstTime)
            AssignmentPercentCombo.EditValue = Trim(_appointmentController.PercentComplete)
            TimeLeftEdit.EditValue = Trim(_appointmentController.TimeLeft)

            AssignmentDoneCheck.Checked = _appointmentController.Done
            If AssignmentDoneCheck.Checked Then
                AssignmentDoneCheck.BackColor = Color.Green
                DetailLabelSeventeen.BackColor = Color.Green
                DetailLabelTwelve.ForeColor = Color.Green
            Else
                AssignmentDoneCheck.BackColor = ColorTranslator.FromHtml("#b43c41")
                DetailLabelSeventeen.BackColor = ColorTranslator.FromHtml("#b43c41")
                DetailLabelTwelve.ForeColor = ColorTranslator.FromHtml("#b43c41")
            End If
            PointsEarnedEdit.EditValue = Trim(_appointmentController.Score)
            PointsPossibleEdit.Text = Trim(_appointmentController.Total)
            GradeEdit.Text = Trim(_appointmentController.Grade)
            GradePercentEdit.EditValue = Trim(_appointmentController.GradePercent)
            ' An empty grade grays its label; otherwise the label takes DetailLabelFourteen's
            ' color.
            If GradeEdit.EditValue = "" Then
                DetailLabelNine.ForeColor = Color.DarkGray
            Else
                DetailLabelNine.ForeColor = DetailLabelFourteen.ForeColor
            End If
            If GradePercentEdit.EditValue = "" Then
                DetailLabelThirteen.ForeColor = Color.DarkGray
            Else
                DetailLabelThirteen.ForeColor = DetailLabelFourteen.ForeColor
            End If
            DescriptionEdit.RtfText = _appointmentController.RTFDescription
            ' Without a reminder, ReminderTimeItem keeps whatever value it already held.
            If (_appointmentController.HasReminder) Then
                ReminderTimeItem.EditValue = _appointmentController.ReminderTime
            End If

            TaskPercentCombo.EditValue = Trim(_appointmentController.PercentComplete)
            CheckEditTaskDone.Checked = _appointmentController.Done
            If CheckEditTaskDone.Checked Then
                CheckEditTaskDone.BackColor = Color.Green
                TaskDoneLabel.BackColor = Color.Green
            Else
                CheckEditTaskDone.BackColor = ColorTranslator.FromHtml("#b43c41")
                TaskDoneLabel.BackColor = ColorTranslator.FromHtml("#b43c41")
            End If
            PriorityCombo.EditValue = Trim(_appointmentController.Priority)

            HasDueDateCheck.Checked = _appointmentController.DateSet


            If HasDueDateCheck.Checked Then

                StartDateEdit.Enabled = True

                StartTimeCombo.Enabled = True

            Else

                StartDateEdit.Enabled = False

                StartTimeCombo.Enabled = False


            End If

        Finally
            ResumeUpdate()
        End Try
        ' Called after ResumeUpdate so the counter is back to its earlier level before
        ' IsUpdateSuspended is checked.
        UpdateIntervalControls()
        ' For kind 4, the due-date check decides again whether the start date and time controls
        ' are enabled, replacing what UpdateIntervalControls just set.
        If _appointmentController.Kind = TaskKindType.Personal_Tasks Then
            If HasDueDateCheck.Checked Then

                StartDateEdit.Enabled = True

                StartTimeCombo.Enabled = True

            Else

                StartDateEdit.Enabled = False

                StartTimeCombo.Enabled = False


            End If
        End If
    End Sub


    Protected Sub UpdateIntervalControls()

        ' Setting the controls below raises their change handlers; suspending here makes those
        ' handlers skip their writes back to the controller.
        If IsUpdateSuspended Then Return

        SuspendUpdate()
        Try

            StartDateEdit.EditValue = _appointmentController.Start.Date
            EndDateEdit.EditValue = _appointmentController.End.Date
            StartTimeCombo.EditValue = Format(Date.MinValue.AddTicks(_appointmentController.Start.TimeOfDay.Ticks), "h:mm tt")
            EndTimeCombo.EditValue = Format(Date.MinValue.AddTicks(_appointmentController.End.TimeOfDay.Ticks), "h:mm tt")

            Dim editedAppointmentCopy As Appointment = _appointmentController.EditedAppointmentCopy

            ' An existing appointment of type Pattern cannot have its dates edited here, but a new
            ' one always can. Time controls are also disabled for all-day items, so a new all-day
            ' item has dates enabled and times disabled.
            Dim isVisible As Boolean = IsNewAppointment OrElse (editedAppointmentCopy.Type <> AppointmentType.Pattern)
            StartDateEdit.Enabled = isVisible
            EndDateEdit.Enabled = isVisible

            Dim isIntervalVisible As Boolean = isVisible AndAlso (Not _appointmentController.AllDay)
            StartTimeCombo.Enabled = isIntervalVisible
            EndTimeCombo.Enabled = isIntervalVisible

            AllDayCheck.Enabled = isVisible
            UpdateOverdueLabel()
        Finally
            ResumeUpdate()
        End Try
    End Sub

    Private Sub RefreshAllDayLayout()

    End Sub

    Private Sub OnSaveItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ConfirmButton.ItemClick
        ' Saves on every click, whether or not _isDirty was set by the handlers above.
        SaveAppointment()
    End Sub

End Class
