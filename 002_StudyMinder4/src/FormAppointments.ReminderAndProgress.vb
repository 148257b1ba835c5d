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
        Dim ff As Integer  ' For loop controls
        Dim si As String  ' Controls string manipulation later
        Dim temp_double_1, temp_double_2 As Double  ' Temporary value
        Dim TS_X As TimeSpan
        ' Starts at zero, so input with no number or an unknown unit hands the controller a zero
        ' lead time.
        TS_X = New TimeSpan(0, 0, 0, 0, 0)
        Try
            If ReminderTimeItem.Enabled Then
                Dim InS As Object
                Dim sUnit As String
                ' An empty EditValue trims to an empty string, so both loops are skipped and the
                ' number check below fails.
                InS = Trim(ReminderTimeItem.EditValue)
                si = ""

                ' Get number
                For ff = 1 To Len(InS)
                    ' Stops at the first non-digit. A decimal part is dropped, and text that
                    ' starts with a letter yields no number.
                    If Mid(InS, ff, 1) = "0" Or (Mid(InS, ff, 1) >= "1" And Mid(InS, ff, 1) <= "9") Then
                        si = si & Mid(InS, ff, 1)
                    Else : Exit For
                    End If
                Next

                ' No leading digits means the editor is cleared and the lead time stays zero.
                If Not IsNumeric(si) Then
                    InS = Nothing
                Else

                    ' Validate number
                    If si > 250000 Then temp_double_1 = 250000 Else temp_double_1 = si

                    ' Get component
                    si = ""
                    ' Walks back from the end collecting letters until a non-letter. "15 min"
                    ' gives "min".
                    For ff = Len(InS) To 1 Step -1
                        If (Mid(InS, ff, 1) >= "a" And Mid(InS, ff, 1) <= "z") Or (Mid(InS, ff, 1) >= "A" And Mid(InS, ff, 1) <= "Z") Then
                            si = Mid(InS, ff, 1) & si
                        Else : Exit For
                        End If
                    Next

                    si = LCase(si)
                    ' Only the first letter picks the unit, so "m", "min" and "mins" all mean
                    ' minutes. Anything else jumps to A0 with the text cleared.
                    If Strings.Left(si, 1) = "m" Then
                        sUnit = "minute"
                    ElseIf Strings.Left(si, 1) = "h" Then
                        sUnit = "hour"
                    ElseIf Strings.Left(si, 1) = "d" Then
                        sUnit = "day"
                    ElseIf Strings.Left(si, 1) = "w" Then
                        sUnit = "week"
                    Else : InS = Nothing
                        GoTo A0
                    End If

                    ' Pluralize
                    If Not temp_double_1 = 1 Then
                        ' Any count other than 1 gets a plural unit, such as "2 hours". The checks
                        ' below still see the same first letter.
                        sUnit = sUnit & "s"
                    End If

                    ' Validate component
                    If Strings.Left(sUnit, 1) = "m" Then
                        ' Minutes are capped only by the general 250000 limit above.
                        temp_double_1 = Int(temp_double_1)
                        TS_X = New TimeSpan(0, 0, temp_double_1, 0, 0)
                    ElseIf Strings.Left(sUnit, 1) = "h" Then
                        ' Hours are capped at 4320 and converted to minutes: 3 hours gives 180.
                        If temp_double_1 > 4320 Then temp_double_1 = 4320
                        temp_double_2 = Int(temp_double_1 * 60)
                        TS_X = New TimeSpan(0, 0, temp_double_2, 0, 0)
                    ElseIf Strings.Left(sUnit, 1) = "d" Then
                        ' Days are capped at 180. Example: 2 days gives 2 × 24 × 60 = 2880
                        ' minutes.
                        If temp_double_1 > 180 Then temp_double_1 = 180
                        temp_double_2 = temp_double_1 * 24
                        temp_double_2 = Int(temp_double_2 * 60)
                        TS_X = New TimeSpan(0, 0, temp_double_2, 0, 0)
                    ElseIf Strings.Left(sUnit, 1) = "w" Then
                        ' Weeks are capped at 26. Example: 1 week gives 7 × 24 × 60 = 10080
                        ' minutes.
                        If temp_double_1 > 26 Then temp_double_1 = 26
                        temp_double_2 = temp_double_1 * 7
                        temp_double_2 = temp_double_2 * 24
                        temp_double_2 = Int(temp_double_2 * 60)
                        TS_X = New TimeSpan(0, 0, temp_double_2, 0, 0)
                    End If

                    InS = Format(temp_double_1, ScheduleFmtNo)
                    If Strings.Right(InS, 1) = "0" Then InS = Strings.Left(InS, Len(InS) - 1)
                    ' If formatting yields nothing, the editor is cleared instead of showing a
                    ' bare unit.
                    If InS <> "" Then
                        InS = InS & " " & sUnit
                    Else : InS = Nothing
                    End If

                End If
' Reached both after parsing and from the unknown-unit jump. It always stores the text and the
' span together and marks the form dirty.
A0:             ReminderTimeItem.EditValue = InS
                _appointmentController.ReminderTimeBeforeStart = TS_X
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
            DetailLabelTwelve.ForeColor = Color.Green
            AssignmentDoneCheck.BackColor = Color.Green
            DetailLabelSeventeen.BackColor = Color.Green
        Else
            AssignmentPercentCombo.EditValue = Nothing
            DetailLabelTwelve.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
            AssignmentDoneCheck.BackColor = ColorTranslator.FromHtml("#FFFFFF")
            DetailLabelSeventeen.BackColor = ColorTranslator.FromHtml("#FFFFFF")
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
        Dim bb As Integer  ' For loop controls
        Dim sa As Object

        sa = AssignmentPercentCombo.EditValue
        ' Strips the tab this method appends on write, so a committed value can be committed again
        ' unchanged.
        sa = Replace(sa, vbTab, "")
        If Len(sa) > 3 Then sa = "0"

        ' Make sure only digits are entered
        For bb = 1 To Len(sa)
            If Asc(Mid(sa, bb, 1)) < 48 Or Asc(Mid(sa, bb, 1)) > 57 Then
                sa = "0"
                Exit For
            End If
        Next

        ' An empty or missing value falls back to "0".
        If sa = "" Or Not IsNumeric(sa) Then sa = "0"
        If CInt(sa) > 100 Or CInt(sa) < 0 Then sa = "0"

        _isUpdating = True
        AssignmentPercentCombo.EditValue = sa & vbTab

        ' The committed value is compared without the tab, which the editor's value now carries.
        If sa = "0" Then
            ' The CheckedChanged event this raises returns early, because _isUpdating is already
            ' True.
            AssignmentDoneCheck.Checked = True
            DetailLabelTwelve.ForeColor = Color.Green
            AssignmentDoneCheck.BackColor = Color.Green
            DetailLabelSeventeen.BackColor = Color.Green

        Else
            AssignmentDoneCheck.Checked = False
            DetailLabelTwelve.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
            AssignmentDoneCheck.BackColor = ColorTranslator.FromHtml("#FFFFFF")
            DetailLabelSeventeen.BackColor = ColorTranslator.FromHtml("#FFFFFF")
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
        Dim bb As Integer  ' For loop controls
        Dim sa As Object, c() As String

        sa = DurationComboBox.EditValue
        ' Empty text, or text longer than eight characters, is rejected as "0".
        If sa = "" Or Len(sa) > 8 Then sa = "0"

        ' Allow only digits, colons and spaces
        For bb = 1 To Len(sa)
            ' Character code 58 is the colon, so only digits, colons and spaces pass.
            If Not Mid(sa, bb, 1) = " " And (Asc(Mid(sa, bb, 1)) < 48 Or Asc(Mid(sa, bb, 1)) > 58) Then
                sa = "0"
                Exit For
            End If
        Next

        ' Separate hours and minutes
        c = Split(sa, ":", 2)
        ' Without a colon there are no separate hours and minutes, so the whole value becomes "0".
        If UBound(c) < 1 Then
            sa = "0"

        Else

            ' Trim
            c(0) = Trim(c(0))
            c(1) = Trim(c(1))

            ' Two digit hour
            If c(0) = "" Or Not IsNumeric(c(0)) Then c(0) = "0"
            ' The string is compared as a number, so "120" hours is clamped to 99.
            If c(0) > 99 Then c(0) = 99

            ' Two digit minute
            If c(1) = "" Or Not IsNumeric(c(1)) Then c(1) = "00"
            If c(1) > 59 Then c(1) = "59"

            ' A zero duration is raised to one minute, so "0:00" becomes "00:01".
            If c(0) = 0 And c(1) = 0 Then c(1) = "1"

            ' Combine
            sa = Strings.Right("0" & c(0), 2) & ":" & Strings.Right("0" & c(1), 2)

        End If

        ' Guards against the SelectedIndexChanged, Spin or Validating events that the write below
        ' may raise.
        _isUpdating = True
        DurationComboBox.EditValue = sa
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
