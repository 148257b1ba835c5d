Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Drawing
Imports DevExpress.XtraEditors.Controls

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm
    Friend WithEvents PriorityCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TaskPercentCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TaskPercentLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditTaskDone As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TaskDoneLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents IconLabel As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Only compared against zero: any positive value makes IsUpdateSuspended return True, and zero
    ''' or a negative value makes it False.
    ''' </summary>
    Private _suspendUpdateCount As Integer

    Protected ReadOnly Property Appointments() As DevExpress.XtraScheduler.AppointmentStorage
        Get
            Return _schedulerControl.Storage.Appointments
        End Get
    End Property
    Protected Friend ReadOnly Property IsNewAppointment() As Boolean
        Get
            ' With no controller assigned yet, the form reports a new appointment rather than
            ' failing on a null reference.
            If _appointmentController Is Nothing Then
                Return True
            End If
            Return _appointmentController.IsNewAppointment
        End Get
    End Property
    Protected ReadOnly Property IsUpdateSuspended() As Boolean
        Get
            Return _suspendUpdateCount > 0
        End Get
    End Property
    ''' <summary>
    ''' Flips the application-wide ShowToolTips option on each click. ShowSuperToolTip reads the
    ''' option again at every BeforeShow, so the change applies from the next hover without any
    ''' refresh.
    ''' </summary>
    Private Sub ToggleToolTips(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ToolTipsButton.ItemClick
        If App.MyShortcuts.AppSession.AppOptions.ShowToolTips = True Then
            App.MyShortcuts.AppSession.AppOptions.ShowToolTips = False
            Exit Sub
        Else
            App.MyShortcuts.AppSession.AppOptions.ShowToolTips = True
        End If
    End Sub

    ''' <summary>
    ''' Runs before each tooltip appears. When tooltips are switched off it cancels the display.
    ''' Otherwise it picks a title and body from the resource strings, chosen by the hovered control
    ''' and the controller's Kind.
    ''' </summary>
    Private Sub ShowSuperToolTip(ByVal sender As Object, ByVal e As ToolTipControllerShowEventArgs) Handles ToolTipControllerForm.BeforeShow
        If App.MyShortcuts.AppSession.AppOptions.ShowToolTips = False Then
            e.Show = False
            Exit Sub
        Else
            ' One setup object serves every branch. Each branch fills its Title and Contents,
            ' builds a SuperToolTip from them with Setup, and assigns that tip to the event's
            ' SuperTip.
            Dim eArgs As New SuperToolTipSetupArgs

            ' Hovering a spot that has no associated control leaves both the tip and e.Show
            ' untouched.
            If IsNothing(e.SelectedControl) = False Then
                ' Controls are matched by Name, not by reference, so these checks rely on each
                ' editor having a distinct name.
                If e.SelectedControl.Name = SubjectEdit.Name Then
                    If _appointmentController.Kind = TaskKindType.Appointment Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(31956)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(32001)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(32229)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(32264)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Goal Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(32472)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(32507)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Personal_Tasks Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(32715)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(32748)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    End If
                ElseIf e.SelectedControl.Name = AllDayCheck.Name Then
                    If _appointmentController.Kind = TaskKindType.Appointment Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(26028)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(32954)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(26028)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(33216)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Goal Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(26028)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(33458)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    End If
                ElseIf e.SelectedControl.Name = ClassComboBox.Name Then
                    If _appointmentController.Kind = TaskKindType.Appointment Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(1635)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(33700)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.In_Class_Event Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(33834)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(33855)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Goal Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(1635)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(34065)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Personal_Tasks Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(1635)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(34257)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    End If
                ElseIf e.SelectedControl.Name = StartDateEdit.Name Then
                    ' Covers every Kind except 0 and 4, so values 1, 2, 3 and any other non-zero
                    ' value all share this text. Kind 0 gets no tooltip for this editor.
                    If _appointmentController.Kind <> TaskKindType.Class_Assignment And _appointmentController.Kind <> TaskKindType.Personal_Tasks Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(34437)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(34458)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Personal_Tasks Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(26572)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(34706)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    End If
                ElseIf e.SelectedControl.Name = StartTimeCombo.Name Then
                    ' Uses the same Kind split as the start-date editor: one text for every Kind
                    ' except 0 and 4, a separate text for 4, and nothing for 0.
                    If _appointmentController.Kind <> TaskKindType.Class_Assignment And _appointmentController.Kind <> TaskKindType.Personal_Tasks Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(34757)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(34778)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    ElseIf _appointmentController.Kind = TaskKindType.Personal_Tasks Then
                        Dim sst As New SuperToolTip
                        eArgs.Title.Text = App.ResourceStrings.GetString(35194)
                        eArgs.Contents.Text = App.ResourceStrings.GetString(35211)
                        sst.Setup(eArgs)
                        e.SuperTip.Assign(sst)
                    End If
                End If
                ' Reached for every non-null selected control, whether or not a branch above
                ' assigned a tip.
                e.Show = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides DetailLabelTen as a past-due warning for the current item. The warning text
    ''' is wrapped between two resource strings, and its colours are swapped relative to
    ''' DetailLabelFour so it stands out.
    ''' </summary>
    Private Sub UpdateOverdueLabel()
        Dim text As String
        ' For Kind 0 the item's own AssignmentType names it in the warning. Kind 4 and all other
        ' kinds use fixed resource wording.
        If _appointmentController.Kind = TaskKindType.Class_Assignment Then
            text = _appointmentController.AssignmentType
        ElseIf _appointmentController.Kind = TaskKindType.Personal_Tasks Then
            text = App.ResourceStrings.GetString(35421)
        Else
            text = App.ResourceStrings.GetString(35430)
        End If
        ' A Kind 4 item without a due date is never flagged, whatever its end time.
        If _appointmentController.Kind = TaskKindType.Personal_Tasks And HasDueDateCheck.Checked = False Then
            DetailLabelTen.Visible = False
        Else
            ' The difference is positive once the controller's End lies before the current time.
            ' For example, an End of 10:00 checked at 10:30 gives 30, so the label shows. An End
            ' of 11:00 checked at 10:30 gives a negative value, so the label is hidden.
            Dim diff As Double = DateDiff(DateInterval.Minute, _appointmentController.End, Now)
            If diff > 0 Then
                DetailLabelTen.Visible = True
                ' The label's background takes DetailLabelFour's text colour, and its text takes
                ' the inverse of that colour. The result reads as an inverted-colour badge beside
                ' the normal labels.
                DetailLabelTen.BackColor = DetailLabelFour.ForeColor
                DetailLabelTen.ForeColor = InvertForeColor(DetailLabelFour.ForeColor)
                DetailLabelTen.Text = App.ResourceStrings.GetString(35441) + text + App.ResourceStrings.GetString(35460)
            Else
                DetailLabelTen.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Inverts each colour channel with a bitwise Not on the byte, which equals 255 minus the
    ''' value, and keeps the alpha unchanged. For example, (200, 50, 0) becomes (55, 205, 255).
    ''' </summary>
    Private Function InvertForeColor(ByVal original As Color) As Color
        Dim r, g, b As Byte
        r = (Not original.R)
        g = (Not original.G)
        b = (Not original.B)
        Return Color.FromArgb(original.A, r, g, b)
    End Function
End Class
