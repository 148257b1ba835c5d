Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the editors into the controller in a fixed order: first the conflict check, then the
    ''' class check for class-bound kinds, then the fields shared by all kinds, then the
    ''' kind-specific fields. It ends with ApplyChanges, clears the dirty flag and closes the form.
    ''' An early return leaves the form open with its changes still pending.
    ''' </summary>
    Private Sub SaveAppointment()
        If Not _appointmentController.IsConflictResolved() Then
            Return
        End If
        'ENSURE THAT A CLASS HAS BEEN PICKED - IF NOT, REJECT CHANGES

        If _appointmentController.Kind = TaskKindType.Class_Assignment Or _appointmentController.Kind = TaskKindType.In_Class_Event Then
            Dim intChoice As DialogResult

            ' SelectedIndex is -1 when no class is picked. Focus goes back to the class combo, and
            ' IsSaved is set False so that HandleFormClosing cancels the close instead of discarding
            ' the entry.
            If ClassComboBox.SelectedIndex = -1 Then
                intChoice = MessageBox.Show(App.ResourceStrings.GetString(35994), App.ResourceStrings.GetString(24020), MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)
                ClassComboBox.Focus()
                IsSaved = False
                Return
            End If
        End If

        IsSaved = True
        _appointmentController.Subject = Me.SubjectEdit.Text

        ' Only the first 500 characters of the plain text are kept, and shorter text passes
        ' through unchanged. The full formatted text is stored separately in RTFDescription.
        _appointmentController.Description = Strings.Left(DescriptionEdit.Text, 500)
        ' DirectCast requires the bar item's EditValue to already be an AppointmentStatusBase, and
        ' any other type throws InvalidCastException.
        _appointmentController.SetStatus(DirectCast(StatusItem.EditValue, AppointmentStatusBase))
        _appointmentController.AllDay = AllDayCheck.Checked

        ' The date part of one editor is added to the time of day from a combo. For example, a
        ' date at midnight plus a 14:30 value gives that date at 14:30.
        _appointmentController.DisplayStart =
            StartDateEdit.DateTime.Date + CDate(StartTimeCombo.EditValue).TimeOfDay

        ' For all-day entries the end is built from exactly the same date and time as the start.
        ' Otherwise it takes the EndDateEdit date with the EndTimeCombo time.
        If AllDayCheck.Checked Then
            _appointmentController.DisplayEnd = StartDateEdit.DateTime.Date + CDate(StartTimeCombo.EditValue).TimeOfDay
        Else
            _appointmentController.DisplayEnd = EndDateEdit.DateTime.Date + CDate(EndTimeCombo.EditValue).TimeOfDay
        End If

        _appointmentController.RTFDescription = DescriptionEdit.RtfText

        'APPLY VALUES BASED ON CLASS TYPE

        _appointmentController.ReminderTime = CStr(ReminderTimeItem.EditValue)

        ' From here each kind sets only its own fields. The final Else covers Personal_Tasks and
        ' any kind not named above.
        If _appointmentController.Kind = TaskKindType.Class_Assignment Then

            ' The label is the combo index offset by 22, so the first class (index 0) gives 22 and
            ' the second gives 23. Appointments use the fixed value 21 below.
            _appointmentController.LabelId = ClassComboBox.SelectedIndex + 22
            _appointmentController.ClassID = CInt(ClassComboBox.Value)
            _appointmentController.TermID = _termId
            ' Assignments, appointments, in-class events and goals all get today's date at
            ' midnight as DueDate, whatever the date editors hold.
            _appointmentController.DueDate = Today
            _appointmentController.AssignmentType = Trim(CStr(AssignmentTypeCombo.EditValue))
            _appointmentController.EstTime = Trim(CStr(DurationComboBox.EditValue))
            _appointmentController.PercentComplete = Trim(CStr(AssignmentPercentCombo.EditValue))
            _appointmentController.TimeLeft = Trim(CStr(TimeLeftEdit.EditValue))
            _appointmentController.Done = AssignmentDoneCheck.Checked
            _appointmentController.Score = Trim(CStr(PointsEarnedEdit.EditValue))
            _appointmentController.Total = Trim(CStr(PointsPossibleEdit.EditValue))
            _appointmentController.Grade = Trim(CStr(GradeEdit.EditValue))
            _appointmentController.GradePercent = Trim(CStr(GradePercentEdit.EditValue))
            ' HasReminder is stored as a numeric flag: 1 when set, 0 when not.
            If _appointmentController.HasReminder Then
                _appointmentController.ReminderSet = 1
            Else
                _appointmentController.ReminderSet = 0
            End If
            _appointmentController.DateSet = True

        ElseIf _appointmentController.Kind = TaskKindType.Appointment Then
            _appointmentController.LabelId = 21
            _appointmentController.DueDate = Today
            _appointmentController.DateSet = True

        ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
            _appointmentController.LabelId = ClassComboBox.SelectedIndex + 22
            _appointmentController.ClassID = CInt(ClassComboBox.Value)
            _appointmentController.TermID = _termId
            _appointmentController.DueDate = Today
            _appointmentController.DateSet = True

        ElseIf _appointmentController.Kind = TaskKindType.Goal Then
            ' Goals use the raw index with no offset, so a goal saved with nothing selected gets
            ' LabelId -1.
            _appointmentController.LabelId = ClassComboBox.SelectedIndex
            _appointmentController.DueDate = Today
            _appointmentController.DateSet = True

        Else
            ' For tasks, DateSet follows the due-date check box instead of always being True as it
            ' is for the other kinds.
            _appointmentController.DateSet = HasDueDateCheck.Checked
            _appointmentController.Priority = Trim(CStr(PriorityCombo.EditValue))
            _appointmentController.PercentComplete = Trim(CStr(TaskPercentCombo.EditValue))
            _appointmentController.Done = CheckEditTaskDone.Checked
            _appointmentController.LabelId = ClassComboBox.SelectedIndex

            If HasDueDateCheck.Checked Then
                _appointmentController.DueDate = StartDateEdit.DateTime.Date + CDate(StartTimeCombo.EditValue).TimeOfDay
            Else
                _appointmentController.DueDate = StartDateEdit.DateTime.Date + CDate(StartTimeCombo.EditValue).TimeOfDay
            End If


            If _appointmentController.HasReminder Then
                _appointmentController.ReminderSet = 1
            Else
                _appointmentController.ReminderSet = 0
            End If

        End If

        'NOW CALL METHOD IN BASE CLASS
        _appointmentController.ApplyChanges()

        ' The flag must be cleared before Close, because Close raises FormClosing. With the flag
        ' still set, the save prompt would appear again for changes that were just applied.
        _isDirty = False

        ' Window position and size are stored in HandleFormClosing, which this call triggers.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Picks a confirmation message and title by Kind. If Kind matches none of the listed kinds,
    ''' both stay empty strings and the box shows no text. Only a Yes answer acts; No and Cancel
    ''' leave the form open and unchanged.
    ''' </summary>
    Private Sub OnDeleteClick(sender As Object, e As ItemClickEventArgs) Handles DeleteButton.ItemClick

        Dim strMsg As String = ""
        Dim strTitle As String = ""
        Dim intChoice As DialogResult

        If _appointmentController.Kind = TaskKindType.Class_Assignment Then
            strMsg = App.ResourceStrings.GetString(36053)
            strTitle = App.ResourceStrings.GetString(36150)

        ElseIf _appointmentController.Kind = TaskKindType.Appointment Then
            strMsg = App.ResourceStrings.GetString(36185)
            strTitle = App.ResourceStrings.GetString(36282)

        ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
            strMsg = App.ResourceStrings.GetString(36317)
            strTitle = App.ResourceStrings.GetString(36404)

        ElseIf _appointmentController.Kind = TaskKindType.Goal Then
            strMsg = App.ResourceStrings.GetString(36429)
            strTitle = App.ResourceStrings.GetString(36516)

        ElseIf _appointmentController.Kind = TaskKindType.Personal_Tasks Then
            strMsg = App.ResourceStrings.GetString(36541)
            strTitle = App.ResourceStrings.GetString(36626)

        End If

        intChoice = MessageBox.Show(strMsg, strTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Select Case intChoice
            Case DialogResult.Yes
                'CHECK FOR CONFLICTING REMINDERS
                If _appointmentController.CanDeleteAppointment Then
                    _appointmentController.DeleteAppointment()
                    ' Sets the shared SuppressMessage option before the form closes after a
                    ' delete.
                    App.MyShortcuts.AppSession.AppOptions.SuppressMessage = True
                    ' Edits made before the delete belong to the deleted entry, so closing does not
                    ' offer to save them.
                    _isDirty = False
                    Me.Close()
                Else
                    intChoice = MessageBox.Show(App.ResourceStrings.GetString(36649), App.ResourceStrings.GetString(36516), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one that SaveAppointment and OnDeleteClick start
    ''' themselves. The prompt appears only while there are unsaved edits. The window layout is
    ''' saved on every close except a cancelled one.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim intChoice As DialogResult

        If _isDirty Then
            intChoice = MessageBox.Show(App.ResourceStrings.GetString(36722), App.ResourceStrings.GetString(36789), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If intChoice = DialogResult.Yes Then
                ' SaveAppointment calls Close itself, which re-enters this handler. By then
                ' _isDirty is False, so the nested pass skips the prompt and only stores the
                ' layout.
                Call SaveAppointment()
                If IsSaved Then
                    e.Cancel = False
                Else
                    ' Keeps the window open when the save stopped early, such as when no class was
                    ' chosen.
                    e.Cancel = True
                End If
            ElseIf intChoice = DialogResult.No Then
                e.Cancel = False
            Else
                ' Cancel keeps the form open. Exit Sub also skips storing the layout and disposing
                ' the tooltip controller, which the still-open form goes on using.
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The state, position and size are stored even when maximized. OnFormLoad reads these same
        ' options to rebuild the window.
        App.MyShortcuts.AppSession.AppOptions.FormState = Me.WindowState
        App.MyShortcuts.AppSession.AppOptions.FormLeft = Me.Left
        App.MyShortcuts.AppSession.AppOptions.FormTop = Me.Top
        App.MyShortcuts.AppSession.AppOptions.FormWidth = Me.Width
        App.MyShortcuts.AppSession.AppOptions.FormHeight = Me.Height


        ' The handler is detached before the controller is disposed, so ShowSuperToolTip is no
        ' longer attached to BeforeShow once the controller is gone.
        RemoveHandler ToolTipController.DefaultController.BeforeShow, AddressOf ShowSuperToolTip
        ToolTipController.Dispose()

    End Sub

    ''' <summary>
    ''' Restores the saved layout, sets the title from whether the entry is new and from its Kind,
    ''' then clears the dirty flag.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        'Restore Window according to saved layout

        If App.MyShortcuts.AppSession.AppOptions.FormState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            ' A stored width of 0 is treated as no saved layout, and the form is centered in the
            ' working area. For example, a width of 1920 and a form 800 wide gives Left = (1920 -
            ' 800) / 2 = 560.
            If App.MyShortcuts.AppSession.AppOptions.FormWidth = 0 Then
                Me.Left = CInt((App.MyShortcuts.Computer.Screen.WorkingArea.Width - Me.Width) / 2)
                Me.Top = CInt((App.MyShortcuts.Computer.Screen.WorkingArea.Height - Me.Height) / 2)

            Else
                ' Restores the exact position and size saved by HandleFormClosing. The stored values
                ' are not checked against the current screen.
                Me.Left = App.MyShortcuts.AppSession.AppOptions.FormLeft
                Me.Top = App.MyShortcuts.AppSession.AppOptions.FormTop
                Me.Width = App.MyShortcuts.AppSession.AppOptions.FormWidth
                Me.Height = App.MyShortcuts.AppSession.AppOptions.FormHeight
            End If
        End If

        ' The title depends on both flags. The final Else in each half covers Personal_Tasks and
        ' any other kind.
        If _appointmentController.IsNewAppointment Then
            If _appointmentController.Kind = TaskKindType.Class_Assignment Then
                Me.Text = App.ResourceStrings.GetString(36828)
            ElseIf _appointmentController.Kind = TaskKindType.Appointment Then
                Me.Text = App.ResourceStrings.GetString(36857)
            ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
                Me.Text = App.ResourceStrings.GetString(36886)
            ElseIf _appointmentController.Kind = TaskKindType.Goal Then
                Me.Text = App.ResourceStrings.GetString(36905)
            Else
                Me.Text = App.ResourceStrings.GetString(36924)
            End If
        Else
            If _appointmentController.Kind = TaskKindType.Class_Assignment Then
                Me.Text = App.ResourceStrings.GetString(36941)
            ElseIf _appointmentController.Kind = TaskKindType.Appointment Then
                Me.Text = App.ResourceStrings.GetString(36972)
            ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
                Me.Text = App.ResourceStrings.GetString(37003)
            ElseIf _appointmentController.Kind = TaskKindType.Goal Then
                Me.Text = App.ResourceStrings.GetString(31935)
            Else
                Me.Text = App.ResourceStrings.GetString(37024)
            End If
        End If

        ' Cleared last, so that any edits during setup do not count as user changes and trigger
        ' the save prompt.
        _isDirty = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' While minimized, the layout update is skipped. It runs again once the window is restored or
    ''' resized to a normal size.
    ''' </summary>
    Private Sub OnFormSizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        'call any procedure here that is affected by change in form size
        If Me.WindowState <> FormWindowState.Minimized Then
            UpdateLayout()
        End If

    End Sub

End Class
