Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Layout and start time"

    ''' <summary>
    ''' Rebuilds the whole arrangement from scratch on every call, so repeated calls give the same
    ''' result for the same Kind and size. There are two shapes: Appointment, with schedule and
    ''' detail groups at the right, and a compact form for every other kind, where Task swaps the
    ''' second and third row controls for due-date, priority, percent-done and done controls.
    ''' </summary>
    Private Sub UpdateLayout()

        ' Gap kept between controls and the client edges; a full-width control subtracts it twice,
        ' once per side.
        Dim labelgap As Integer = 12
        ' Each caption label sits this many pixels above its editor, so an editor at Top 175 gets
        ' its label at 161.
        Dim indent As Integer = 14
        ' All Top values are offsets below the ribbon, so a taller ribbon pushes every field down
        ' by the same amount.
        Dim sx As Integer = MainRibbon.Height
        ' Used as a horizontal gap between SubjectEdit and ClassComboBox, not as a height.
        Const height2 As Integer = 22

        ' Extra space kept between SubjectEdit and the schedule group in the wide Appointment
        ' layout.
        Dim MoreOptionsHeight As Integer = 25

        ' Paired with ResumeLayout at the end so the many Top, Width and Visible changes are
        ' applied in one layout pass.
        SuspendLayout()


        ' Picks the header icon by kind; Task and any kind not listed share the Case Else image.
        Select Case _appointmentController.Kind
            Case MyAppointmentFormController.AppointmentKind.Appointment
                IconLabel.Appearance.Image = App.MyShortcuts.Forms.AppOptions.ReminderImages.Images(2)
                Exit Select
            Case MyAppointmentFormController.AppointmentKind.Exam
                IconLabel.Appearance.Image = App.MyShortcuts.Forms.AppOptions.ReminderImages.Images(5)
                Exit Select
            Case MyAppointmentFormController.AppointmentKind.Lesson
                IconLabel.Appearance.Image = App.MyShortcuts.Forms.AppOptions.ReminderImages.Images(4)
                Exit Select
            Case MyAppointmentFormController.AppointmentKind.Exercise
                IconLabel.Appearance.Image = App.MyShortcuts.Forms.AppOptions.ReminderImages.Images(6)
                Exit Select
            Case Else
                IconLabel.Appearance.Image = App.MyShortcuts.Forms.AppOptions.ReminderImages.Images(10)
                Exit Select
        End Select


        Select Case _appointmentController.Kind
            Case MyAppointmentFormController.AppointmentKind.Appointment

                ' Appointment uses the same caption as Lesson: a resource text followed by the
                ' current class name.
                DetailLabelOne.Text = App.ResourceStrings.GetString(35515) & App.MyShortcuts.Forms.AppOptions.CurrentClassName

                ' The appointment form has no end-date or end-time row and no label or location
                ' editors; they are hidden each time because the other branch may have shown them.
                DetailLabelEighteen.Visible = False
                EndDateEdit.Visible = False
                DetailLabelNineteen.Visible = False
                EndTimeCombo.Visible = False
                AppointmentLabelEditor.Visible = False
                DetailLabelFifteen.Visible = False
                LocationEdit.Visible = False
                DetailLabelSixteen.Visible = False

                ' Rows sit at 32, 71 and 110 below the ribbon, with the description at 154; with a
                ' 143-pixel ribbon SubjectEdit lands at 175 and IconLabel at 156, which is its
                ' label's 161 minus 5.
                DetailLabelTen.Top = 0 + sx
                SubjectEdit.Top = 32 + sx
                DetailLabelFour.Top = SubjectEdit.Top - indent
                IconLabel.Top = DetailLabelFour.Top - 5
                ClassComboBox.Top = 71 + sx
                DetailLabelOne.Top = ClassComboBox.Top - indent
                AssignmentTypeCombo.Top = 71 + sx
                DetailLabelSeven.Top = AssignmentTypeCombo.Top - indent
                DurationComboBox.Top = 71 + sx
                DetailLabelSix.Top = DurationComboBox.Top - indent
                StartDateEdit.Top = 110 + sx
                DetailLabelTwo.Top = StartDateEdit.Top - indent
                StartTimeCombo.Top = 110 + sx
                StartTimeLabel.Top = StartTimeCombo.Top - indent
                AllDayCheck.Visible = True
                AllDayCheck.Top = 111 + sx
                DescriptionEdit.Top = 154 + sx
                DescriptionLabel.Top = DescriptionEdit.Top - indent
                ProgressGroup.Top = 15 + sx
                GradeGroup.Top = 86 + sx

                ' Full width minus a gap on each side: a client width of 900 gives 876.
                DescriptionEdit.Width = ClientSize.Width - labelgap - labelgap
                DetailLabelTen.Width = ClientSize.Width

                ' Compares the outer form width, borders included, not ClientSize; below 775 the
                ' controls get fixed positions and widths instead of following the window edge.
                If Me.Width < 775 Then
                    ProgressGroup.Left = 519
                    GradeGroup.Left = 519
                    ClassComboBox.Width = 207
                    AssignmentTypeCombo.Width = 129
                    DurationComboBox.Width = 103
                    SubjectEdit.Width = 482
                    StartDateEdit.Width = 207
                    StartTimeCombo.Width = 83
                Else
                    DescriptionEdit.Width = ClientSize.Width - labelgap - labelgap
                    ' Right-aligns both groups: with client width 900 and a group 240 wide, Left
                    ' becomes 900 - 12 - 240 = 648.
                    ProgressGroup.Left = ClientSize.Width - labelgap - ProgressGroup.Width
                    GradeGroup.Left = ClientSize.Width - labelgap - GradeGroup.Width
                    ' Taken from the group's new Left, so SubjectEdit ends the same gap before it.
                    SubjectEdit.Width = ProgressGroup.Left - labelgap - MoreOptionsHeight
                End If

                ' Stretches the description down to a gap above the bottom edge; in a short enough
                ' window the result is zero or negative.
                DescriptionEdit.Height = ClientSize.Height - labelgap - DescriptionEdit.Top
                Exit Select

            ' Exam, Lesson, Exercise, Task and any other kind share this compact layout with the
            ' class picker at the top right.
            Case Else

                Select Case _appointmentController.Kind
                    Case MyAppointmentFormController.AppointmentKind.Exam
                        DetailLabelOne.Text = App.ResourceStrings.GetString(37043)
                        Exit Select

                    Case MyAppointmentFormController.AppointmentKind.Lesson
                        DetailLabelOne.Text = App.ResourceStrings.GetString(35515) & App.MyShortcuts.Forms.AppOptions.CurrentClassName
                        Exit Select

                    ' Exercise, Task and any other kind not named above get this caption.
                    Case Else
                        DetailLabelOne.Text = App.ResourceStrings.GetString(1635)
                        Exit Select
                End Select


                ' For Task, DetailLabelTwo keeps whatever text it already had.
                If _appointmentController.Kind <> MyAppointmentFormController.AppointmentKind.Task Then
                    DetailLabelTwo.Text = App.ResourceStrings.GetString(34437)
                End If


                ' The type and duration pickers and both groups belong only to the appointment
                ' layout, so they are hidden here.
                DetailLabelSeven.Visible = False
                AssignmentTypeCombo.Visible = False
                DetailLabelSix.Visible = False
                DurationComboBox.Visible = False
                AppointmentLabelEditor.Visible = False
                DetailLabelFifteen.Visible = False
                LocationEdit.Visible = False
                DetailLabelSixteen.Visible = False
                ProgressGroup.Visible = False
                GradeGroup.Visible = False

                ' Task shows priority, percent done, done check and due-date check instead
                ' of the all-day check; every other kind shows the reverse.
                If _appointmentController.Kind <> MyAppointmentFormController.AppointmentKind.Task Then

                    PriorityCombo.Visible = False
                    PriorityLabel.Visible = False
                    HasDueDateCheck.Visible = False
                    TaskPercentCombo.Visible = False
                    TaskPercentLabel.Visible = False
                    CheckEditTaskDone.Visible = False
                    TaskDoneLabel.Visible = False
                    AllDayCheck.Visible = True
                Else

                    PriorityCombo.Visible = True
                    PriorityLabel.Visible = True
                    HasDueDateCheck.Visible = True
                    TaskPercentCombo.Visible = True
                    TaskPercentLabel.Visible = True
                    CheckEditTaskDone.Visible = True
                    TaskDoneLabel.Visible = True
                    AllDayCheck.Visible = False
                End If


                DetailLabelTen.Top = 0 + sx
                SubjectEdit.Top = 32 + sx
                DetailLabelFour.Top = SubjectEdit.Top - indent
                IconLabel.Top = DetailLabelFour.Top - 5
                ' The class picker shares the first row with SubjectEdit here, while in the
                ' appointment layout it sits one row lower.
                ClassComboBox.Top = 32 + sx
                DetailLabelOne.Top = ClassComboBox.Top - indent
                StartDateEdit.Top = 71 + sx
                DetailLabelTwo.Top = StartDateEdit.Top - indent
                StartTimeCombo.Top = 71 + sx
                StartTimeLabel.Top = StartTimeCombo.Top - indent

                ' The all-day check and the due-date check occupy the same spot on the second row;
                ' only one of them is visible for a given kind.
                If _appointmentController.Kind <> MyAppointmentFormController.AppointmentKind.Task Then
                    AllDayCheck.Top = 71 + sx
                Else
                    HasDueDateCheck.Top = 71 + sx
                End If

                ' Applies the same visibility split as above and also places the third-row
                ' controls, so each kind ends with exactly one set on that row.
                If _appointmentController.Kind <> MyAppointmentFormController.AppointmentKind.Task Then
                    PriorityLabel.Visible = False
                    PriorityCombo.Visible = False
                    TaskPercentLabel.Visible = False
                    TaskPercentCombo.Visible = False
                    TaskDoneLabel.Visible = False
                    CheckEditTaskDone.Visible = False
                    EndDateEdit.Visible = True
                    DetailLabelEighteen.Visible = True
                    EndTimeCombo.Visible = True
                    DetailLabelNineteen.Visible = True

                    EndDateEdit.Top = 110 + sx
                    DetailLabelEighteen.Top = EndDateEdit.Top - indent
                    EndTimeCombo.Top = 110 + sx
                    DetailLabelNineteen.Top = EndTimeCombo.Top - indent

                Else

                    EndDateEdit.Visible = False
                    DetailLabelEighteen.Visible = False
                    EndTimeCombo.Visible = False
                    DetailLabelNineteen.Visible = False

                    PriorityLabel.Visible = True
                    PriorityCombo.Visible = True
                    TaskPercentLabel.Visible = True
                    TaskPercentCombo.Visible = True
                    TaskDoneLabel.Visible = True
                    CheckEditTaskDone.Visible = True

                    PriorityCombo.Top = 110 + sx
                    PriorityLabel.Top = PriorityCombo.Top - indent
                    TaskPercentCombo.Top = 110 + sx
                    TaskPercentLabel.Top = TaskPercentCombo.Top - indent
                    ' TaskDoneLabel sits 6 pixels above the 110 row rather than at the usual label
                    ' indent.
                    TaskDoneLabel.Top = 104 + sx

                    CheckEditTaskDone.Top = 110 + sx
                End If


                DescriptionEdit.Top = 151 + sx
                DescriptionLabel.Top = DescriptionEdit.Top - indent

                ' The class picker has a fixed width and is pinned to the right edge: a client
                ' width of 900 gives Left 900 - 12 - 175 = 713, and SubjectEdit fills the space up
                ' to it, 713 - 22 - 12 = 679 wide.
                ClassComboBox.Width = 175
                ClassComboBox.Left = ClientSize.Width - labelgap - ClassComboBox.Width
                ' DetailLabelOne moves left with the picker so its caption stays above it.
                DetailLabelOne.Top = ClassComboBox.Top - indent
                DetailLabelOne.Left = ClassComboBox.Left
                SubjectEdit.Width = ClassComboBox.Left - height2 - labelgap

                DescriptionEdit.Width = ClientSize.Width - labelgap - labelgap
                DetailLabelTen.Width = ClientSize.Width
                DescriptionEdit.Height = ClientSize.Height - labelgap - DescriptionEdit.Top

        End Select

        ResumeLayout()
    End Sub


    ''' <summary>
    ''' Runs whenever the ribbon's client size changes, rebuilding the layout for the new size.
    ''' </summary>
    Private Sub OnRibbonClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MainRibbon.ClientSizeChanged
        UpdateLayout()
    End Sub

    ''' <summary>
    ''' Commits a typed date on Enter; other keys pass through untouched.
    ''' </summary>
    Private Sub OnStartTimeKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles StartTimeCombo.KeyDown
        If Me._isUpdating Then Return

        If e.KeyCode = Keys.Enter Then
            CommitStartTime()
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 while the text matches no list item, so free text is left for Enter or
    ''' Validating to commit.
    ''' </summary>
    Private Sub OnStartTimeSelected(ByVal sender As Object, ByVal e As EventArgs) Handles StartTimeCombo.SelectedIndexChanged
        If Me._isUpdating Then Return
        If StartTimeCombo.SelectedIndex >= 0 Then CommitStartTime()
    End Sub

    ''' <summary>
    ''' Each spin step commits the date straight away.
    ''' </summary>
    Private Sub OnStartTimeSpin(ByVal sender As Object, ByVal e As SpinEventArgs) Handles StartTimeCombo.Spin
        If Me._isUpdating Then Return
        CommitStartTime()
    End Sub

    ''' <summary>
    ''' Never sets e.Cancel, so focus can always leave; unparseable text is replaced rather than
    ''' rejected.
    ''' </summary>
    Private Sub OnStartTimeValidating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles StartTimeCombo.Validating
        If Me._isUpdating Then Return
        CommitStartTime()
    End Sub

    ''' <summary>
    ''' Normalises StartTimeCombo's text to one date format and then refreshes dependent state; all four
    ''' StartTimeCombo handlers end here.
    ''' </summary>
    Private Sub CommitStartTime()


        Dim value As Object = StartTimeCombo.Text
        ' Text that IsDate cannot parse under the current culture is replaced by a fallback
        ' resource string, which must itself be a date, or CDate below throws
        ' InvalidCastException.
        If Not IsDate(value) Then
            value = App.ResourceStrings.GetString(29149)
        End If

        ' Format returns a string, so EditValue holds formatted text, not a DateTime.
        value = Format(CDate(value), App.ResourceStrings.GetString(26332))
        ' Guards the write so that StartTimeCombo events raised by it return early instead of
        ' re-entering this method.
        Me._isUpdating = True
        StartTimeCombo.EditValue = value
        Me._isUpdating = False
        ' Marked dirty even when the normalised text equals what was already there.
        _isDirty = True
        ' Called only after the normalised text is in place and _isUpdating is False again.
        PopulateTimeSlots(True)
        SyncStartTimeToEdit()
    End Sub
#End Region
End Class
