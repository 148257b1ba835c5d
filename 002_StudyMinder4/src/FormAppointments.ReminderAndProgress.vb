#Region "Imports"
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
#End Region

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Created Variables"
    ' Private created variables
#End Region

    ''' <summary>
    ''' Parses the reminder text as leading digits plus trailing letters. For example, "1.5 h" gives
    ''' the digits "1" and the letters "h", so it becomes 1 hour, 60 minutes. The cleaned text goes
    ''' back into the editor and the span goes to the controller.
    ''' </summary>
    Private Sub NormalizeReminderTime()
        ' This method suspends updates itself and resumes them in Finally, so a call made while
        ' that suspension is active returns here without doing anything.
        If IsUpdateSuspended Then
            Return
        End If
        SuspendUpdate()
        Dim i As Integer  ' For loop controls
        Dim part As String  ' Controls string manipulation later
        Dim amount, minutes As Double  ' Temporary value
        Dim leadTime As TimeSpan
        ' Starts at zero, so input with no number or an unknown unit hands the controller a zero
        ' lead time.
        leadTime = New TimeSpan(0, 0, 0, 0, 0)
        Try
            If ReminderTimeItem.Enabled Then
                Dim entry As Object
                Dim unit As String
                ' An empty EditValue trims to an empty string, so both loops are skipped and the
                ' number check below fails.
                entry = Trim(ReminderTimeItem.EditValue)
                part = ""

                ' Get number
                For i = 1 To Len(entry)
                    ' Stops at the first non-digit. A decimal part is dropped, and text that
                    ' starts with a letter yields no number.
                    If Mid(entry, i, 1) = "0" Or (Mid(entry, i, 1) >= "1" And Mid(entry, i, 1) <= "9") Then
                        part = part & Mid(entry, i, 1)
                    Else : Exit For
                    End If
                Next

                ' No leading digits means the editor is cleared and the lead time stays zero.
                If Not IsNumeric(part) Then
                    entry = Nothing
                Else

                    ' Validate number
                    If part > 250000 Then amount = 250000 Else amount = part

                    ' Get component
                    part = ""
                    ' Walks back from the end collecting letters until a non-letter. "15 min"
                    ' gives "min".
                    For i = Len(entry) To 1 Step -1
                        If (Mid(entry, i, 1) >= "a" And Mid(entry, i, 1) <= "z") Or (Mid(entry, i, 1) >= "A" And Mid(entry, i, 1) <= "Z") Then
                            part = Mid(entry, i, 1) & part
                        Else : Exit For
                        End If
                    Next

                    part = LCase(part)
                    ' Only the first letter picks the unit, so "m", "min" and "mins" all mean
                    ' minutes. Anything else jumps to StoreResult with the text cleared.
                    If Strings.Left(part, 1) = "m" Then
                        unit = "minute"
                    ElseIf Strings.Left(part, 1) = "h" Then
                        unit = "hour"
                    ElseIf Strings.Left(part, 1) = "d" Then
                        unit = "day"
                    ElseIf Strings.Left(part, 1) = "w" Then
                        unit = "week"
                    Else : entry = Nothing
                        GoTo StoreResult
                    End If

                    ' Pluralize
                    If Not amount = 1 Then
                        ' Any count other than 1 gets a plural unit, such as "2 hours". The checks
                        ' below still see the same first letter.
                        unit = unit & "s"
                    End If

                    ' Validate component
                    If Strings.Left(unit, 1) = "m" Then
                        ' Minutes are capped only by the general 250000 limit above.
                        amount = Int(amount)
                        leadTime = New TimeSpan(0, 0, amount, 0, 0)
                    ElseIf Strings.Left(unit, 1) = "h" Then
                        ' Hours are capped at 4320 and converted to minutes: 3 hours gives 180.
                        If amount > 4320 Then amount = 4320
                        minutes = Int(amount * 60)
                        leadTime = New TimeSpan(0, 0, minutes, 0, 0)
                    ElseIf Strings.Left(unit, 1) = "d" Then
                        ' Days are capped at 180. Example: 2 days gives 2 × 24 × 60 = 2880
                        ' minutes.
                        If amount > 180 Then amount = 180
                        minutes = amount * 24
                        minutes = Int(minutes * 60)
                        leadTime = New TimeSpan(0, 0, minutes, 0, 0)
                    ElseIf Strings.Left(unit, 1) = "w" Then
                        ' Weeks are capped at 26. Example: 1 week gives 7 × 24 × 60 = 10080
                        ' minutes.
                        If amount > 26 Then amount = 26
                        minutes = amount * 7
                        minutes = minutes * 24
                        minutes = Int(minutes * 60)
                        leadTime = New TimeSpan(0, 0, minutes, 0, 0)
                    End If

                    entry = Format(amount, ScheduleFmtNo)
                    If Strings.Right(entry, 1) = "0" Then entry = Strings.Left(entry, Len(entry) - 1)
                    ' If formatting yields nothing, the editor is cleared instead of showing a
                    ' bare unit.
                    If entry <> "" Then
                        entry = entry & " " & unit
                    Else : entry = Nothing
                    End If

                End If
' Reached both after parsing and from the unknown-unit jump. It always stores the text and the
' span together and marks the form dirty.
StoreResult:             ReminderTimeItem.EditValue = entry
                _appointmentController.ReminderTimeBeforeStart = leadTime
                _isDirty = True
            End If
        Catch
            ' Any failure while parsing clears the text and resets the lead time to zero.
            ReminderTimeItem.EditValue = Nothing
            _appointmentController.ReminderTimeBeforeStart = New TimeSpan(0, 0, 0, 0, 0)
        Finally
            ResumeUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the controller into the toolbar. The reminder switch and the time editor are on
    ''' together, with the editor showing the controller's ReminderTime, or off together with the
    ''' editor emptied.
    ''' </summary>
    Private Sub RefreshReminderControls()
        If IsUpdateSuspended Then
            Return
        End If
        SuspendUpdate()
        Try
            If Not _appointmentController.HasReminder Then
                ReminderCheckItem.Checked = False
                ReminderTimeItem.Enabled = False
                ReminderTimeItem.EditValue = Nothing
            Else
                ReminderCheckItem.Checked = True
                ReminderTimeItem.Enabled = True
                ReminderTimeItem.EditValue = _appointmentController.ReminderTime
            End If
            ' A blackout-time appointment without a set date cannot toggle its reminder at all.
            If _appointmentController.Kind = AppointmentKind.BlackoutTime And Not _appointmentController.DateSet Then
                ReminderCheckItem.Enabled = False
            Else
                ReminderCheckItem.Enabled = True
            End If
        Finally
            ResumeUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the box sets the percent to "0" and turns the labels and box green. Unticking clears
    ''' the percent and turns them white. The time range is then recalculated.
    ''' </summary>
    Private Sub OnAssignmentDoneChanged(sender As Object, e As EventArgs) Handles AssignmentDoneCheck.CheckedChanged
        If _isUpdating Then
            Return
        End If
        _isUpdating = True
        If AssignmentDoneCheck.Checked = True Then
            ' Writing EditValue raises AssignmentPercentCombo events. _isUpdating, set just above, makes
            ' CommitPercent ignore them.
            AssignmentPercentCombo.EditValue = "0"
            AssignmentPercentLabel.ForeColor = Color.Green
            AssignmentDoneCheck.BackColor = Color.Green
            AssignmentDoneLabel.BackColor = Color.Green
        Else
            AssignmentPercentCombo.EditValue = Nothing
            AssignmentPercentLabel.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
            AssignmentDoneCheck.BackColor = ColorTranslator.FromHtml("#FFFFFF")
            AssignmentDoneLabel.BackColor = ColorTranslator.FromHtml("#FFFFFF")
        End If
        UpdateTimeLeft()
        _isUpdating = False
        _isDirty = True
    End Sub

    Private Sub PercentKeyDown(sender As Object, e As KeyEventArgs) Handles AssignmentPercentCombo.KeyDown
        If _isUpdating Then
            Return
        End If
        If e.KeyCode = Keys.Enter Then
            CommitPercent()
        End If
    End Sub

    ''' <summary>
    ''' A negative index means the text was typed rather than picked from the list, so nothing is
    ''' committed on this event.
    ''' </summary>
    Private Sub PercentSelectedIndexChanged(sender As Object, e As EventArgs) Handles AssignmentPercentCombo.SelectedIndexChanged
        If _isUpdating Then
            Return
        End If
        If AssignmentPercentCombo.SelectedIndex < 0 Then Return
        CommitPercent()
    End Sub

    Private Sub PercentValidating(sender As Object, e As CancelEventArgs) Handles AssignmentPercentCombo.Validating
        CommitPercent()
    End Sub

    ''' <summary>
    ''' Keeps the percent to one to three digits in 0..100, and anything else becomes "0". For
    ''' example, "75" stays, while "150", "1000" and "7a" all become "0". The value is written back
    ''' with a trailing tab.
    ''' </summary>
    Private Sub CommitPercent()
        If _isUpdating Then
            Return
        End If

        ' General
        Dim i As Integer  ' For loop controls
        Dim value As Object

        value = AssignmentPercentCombo.EditValue
        ' Strips the tab this method appends on write, so a committed value can be committed again
        ' unchanged.
        value = Replace(value, vbTab, "")
        If Len(value) > 3 Then value = "0"

        ' Make sure only digits are entered
        For i = 1 To Len(value)
            If Asc(Mid(value, i, 1)) < 48 Or Asc(Mid(value, i, 1)) > 57 Then
                value = "0"
                Exit For
            End If
        Next

        ' An empty or missing value falls back to "0".
        If value = "" Or Not IsNumeric(value) Then value = "0"
        If CInt(value) > 100 Or CInt(value) < 0 Then value = "0"

        _isUpdating = True
        AssignmentPercentCombo.EditValue = value & vbTab

        ' The committed value is compared without the tab, which the editor's value now carries.
        If value = "0" Then
            ' The CheckedChanged event this raises returns early, because _isUpdating is already
            ' True.
            AssignmentDoneCheck.Checked = True
            AssignmentPercentLabel.ForeColor = Color.Green
            AssignmentDoneCheck.BackColor = Color.Green
            AssignmentDoneLabel.BackColor = Color.Green

        Else
            AssignmentDoneCheck.Checked = False
            AssignmentPercentLabel.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
            AssignmentDoneCheck.BackColor = ColorTranslator.FromHtml("#FFFFFF")
            AssignmentDoneLabel.BackColor = ColorTranslator.FromHtml("#FFFFFF")
        End If

        UpdateTimeLeft()
        _isUpdating = False
        _isDirty = True
    End Sub

    ''' <summary>
    ''' Unlike the percent handlers there is no guard here; CommitDuration checks _isUpdating
    ''' itself.
    ''' </summary>
    Private Sub DurationKeyDown(sender As Object, e As KeyEventArgs) Handles DurationComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            CommitDuration()
        End If
    End Sub

    Private Sub DurationSelectedIndexChanged(sender As Object, e As EventArgs) Handles DurationComboBox.SelectedIndexChanged
        If DurationComboBox.SelectedIndex < 0 Then Return
        CommitDuration()
    End Sub

    ''' <summary>
    ''' Rewrites the duration as two-digit hours and minutes. For example, "1:5" becomes "01:05" and
    ''' "130 : 75" becomes "99:59". Text without a colon, such as "90", becomes "0".
    ''' </summary>
    Private Sub CommitDuration()
        If _isUpdating Then
            Return
        End If

        ' General
        Dim i As Integer  ' For loop controls
        Dim value As Object, parts() As String

        value = DurationComboBox.EditValue
        ' Empty text, or text longer than eight characters, is rejected as "0".
        If value = "" Or Len(value) > 8 Then value = "0"

        ' Allow only digits, colons and spaces
        For i = 1 To Len(value)
            ' Character code 58 is the colon, so only digits, colons and spaces pass.
            If Not Mid(value, i, 1) = " " And (Asc(Mid(value, i, 1)) < 48 Or Asc(Mid(value, i, 1)) > 58) Then
                value = "0"
                Exit For
            End If
        Next

        ' Separate hours and minutes
        parts = Split(value, ":", 2)
        ' Without a colon there are no separate hours and minutes, so the whole value becomes "0".
        If UBound(parts) < 1 Then
            value = "0"

        Else

            ' Trim
            parts(0) = Trim(parts(0))
            parts(1) = Trim(parts(1))

            ' Two digit hour
            If parts(0) = "" Or Not IsNumeric(parts(0)) Then parts(0) = "0"
            ' The string is compared as a number, so "120" hours is clamped to 99.
            If parts(0) > 99 Then parts(0) = 99

            ' Two digit minute
            If parts(1) = "" Or Not IsNumeric(parts(1)) Then parts(1) = "00"
            If parts(1) > 59 Then parts(1) = "59"

            ' A zero duration is raised to one minute, so "0:00" becomes "00:01".
            If parts(0) = 0 And parts(1) = 0 Then parts(1) = "1"

            ' Combine
            value = Strings.Right("0" & parts(0), 2) & ":" & Strings.Right("0" & parts(1), 2)

        End If

        ' Guards against the SelectedIndexChanged, Spin or Validating events that the write below
        ' may raise.
        _isUpdating = True
        DurationComboBox.EditValue = value
        UpdateTimeLeft()
        _isUpdating = False

        ' Update data
        _isDirty = True

    End Sub

    ''' <summary>
    ''' A spin commits the current text through the same normalisation as typing.
    ''' </summary>
    Private Sub DurationSpin(sender As Object, e As DevExpress.XtraEditors.Controls.SpinEventArgs) Handles DurationComboBox.Spin
        CommitDuration()
    End Sub

    Private Sub DurationValidating(sender As Object, e As CancelEventArgs) Handles DurationComboBox.Validating
        CommitDuration()
    End Sub

End Class
