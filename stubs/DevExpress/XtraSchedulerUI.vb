' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the appointment
' form controller, the recurrence dialog, a plain appointment form, the label and status editors, and the
' bar items that switch the view and move through time.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraScheduler.UI

    ' Edits a copy of the appointment (of its series, for an occurrence); ApplyChanges puts the copy's
    ' values into the appointment and adds it to the storage when it is new.
    Public Class AppointmentFormController
        Private ReadOnly _control As SchedulerControl

        Public Sub New(control As SchedulerControl, apt As Appointment)
            _control = control
            SourceAppointment = If(apt.RecurrencePattern, apt)
            EditedAppointmentCopy = New Appointment With {.Storage = SourceAppointment.Storage}
            EditedAppointmentCopy.CopyFrom(SourceAppointment, True)
        End Sub

        Public ReadOnly Property SourceAppointment As Appointment
        Public ReadOnly Property EditedAppointmentCopy As Appointment

        Public ReadOnly Property EditedPattern As Appointment
            Get
                Return If(EditedAppointmentCopy.Type = AppointmentType.Pattern, EditedAppointmentCopy, Nothing)
            End Get
        End Property

        Public ReadOnly Property IsNewAppointment As Boolean
            Get
                Return _control.Storage Is Nothing OrElse _control.Storage.Appointments.IsNewAppointment(SourceAppointment)
            End Get
        End Property

        Public Property Subject As String
            Get
                Return EditedAppointmentCopy.Subject
            End Get
            Set(value As String)
                EditedAppointmentCopy.Subject = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return EditedAppointmentCopy.Description
            End Get
            Set(value As String)
                EditedAppointmentCopy.Description = value
            End Set
        End Property

        Public Property Start As Date
            Get
                Return EditedAppointmentCopy.Start
            End Get
            Set(value As Date)
                EditedAppointmentCopy.Start = value
            End Set
        End Property

        Public Property [End] As Date
            Get
                Return EditedAppointmentCopy.End
            End Get
            Set(value As Date)
                EditedAppointmentCopy.End = value
            End Set
        End Property

        ' As shown to the user: an all-day appointment ends on its last day rather than the next midnight.
        Public Property DisplayStart As Date
            Get
                Return Start
            End Get
            Set(value As Date)
                Start = If(AllDay, value.Date, value)
            End Set
        End Property

        Public Property DisplayEnd As Date
            Get
                Return If(AllDay, [End].AddDays(-1), [End])
            End Get
            Set(value As Date)
                [End] = If(AllDay, value.Date.AddDays(1), value)
            End Set
        End Property

        Public Property AllDay As Boolean
            Get
                Return EditedAppointmentCopy.AllDay
            End Get
            Set(value As Boolean)
                EditedAppointmentCopy.AllDay = value
            End Set
        End Property

        Public Property StatusId As Integer
            Get
                Return EditedAppointmentCopy.StatusId
            End Get
            Set(value As Integer)
                EditedAppointmentCopy.StatusId = value
            End Set
        End Property

        Public Property LabelId As Integer
            Get
                Return EditedAppointmentCopy.LabelId
            End Get
            Set(value As Integer)
                EditedAppointmentCopy.LabelId = value
            End Set
        End Property

        Public Property HasReminder As Boolean
            Get
                Return EditedAppointmentCopy.HasReminder
            End Get
            Set(value As Boolean)
                EditedAppointmentCopy.HasReminder = value
            End Set
        End Property

        Public Property ReminderTimeBeforeStart As TimeSpan
            Get
                Return If(HasReminder, EditedAppointmentCopy.Reminder.TimeBeforeStart, TimeSpan.Zero)
            End Get
            Set(value As TimeSpan)
                If HasReminder Then EditedAppointmentCopy.Reminder.TimeBeforeStart = value
            End Set
        End Property

        Public Sub SetStatus(status As AppointmentStatusBase)
            Dim index = _control.Storage.Appointments.Statuses.IndexOf(status)
            If index >= 0 Then StatusId = index
        End Sub

        ' A copy of the edited series, or of the edited appointment made weekly on its start's day.
        Public Function PrepareToRecurrenceEdit() As Appointment
            Dim pattern As New Appointment With {.Storage = EditedAppointmentCopy.Storage}
            pattern.CopyFrom(EditedAppointmentCopy, False)
            If pattern.RecurrenceInfo Is Nothing Then pattern.SetRecurrence(New RecurrenceInfo With {.WeekDays = RecurrenceInfo.DayFlag(pattern.Start.DayOfWeek)})
            Return pattern
        End Function

        Public Sub ApplyRecurrence(pattern As Appointment)
            EditedAppointmentCopy.BeginUpdate()
            EditedAppointmentCopy.Start = pattern.Start
            EditedAppointmentCopy.End = pattern.End
            EditedAppointmentCopy.SetRecurrence(pattern.RecurrenceInfo.Clone())
            EditedAppointmentCopy.EndUpdate()
        End Sub

        Public Sub RemoveRecurrence()
            EditedAppointmentCopy.SetRecurrence(Nothing)
        End Sub

        ' Conflicting appointments are allowed.
        Public Function IsConflictResolved() As Boolean
            ' DevExpress checks for overlapping appointments here when the scheduler does not
            ' allow conflicts, but this stub makes no such check and always returns True.
            Return True
        End Function

        Public ReadOnly Property CanDeleteAppointment As Boolean
            Get
                Return Not IsNewAppointment
            End Get
        End Property

        Public Sub DeleteAppointment()
            If CanDeleteAppointment Then _control.Storage.Appointments.Remove(SourceAppointment)
        End Sub

        Public Overridable Function IsAppointmentChanged() As Boolean
            Return Not EditedAppointmentCopy.SameValues(SourceAppointment)
        End Function

        ' Custom fields are left to a derived controller.
        Protected Overridable Sub ApplyCustomFieldsValues()
        End Sub

        Public Sub ApplyChanges()
            Dim isNew = IsNewAppointment
            SourceAppointment.BeginUpdate()
            ApplyCustomFieldsValues()
            SourceAppointment.CopyFrom(EditedAppointmentCopy, False)
            SourceAppointment.EndUpdate()
            If isNew AndAlso _control.Storage IsNot Nothing Then _control.Storage.Appointments.Add(SourceAppointment)
        End Sub
    End Class

    ' Sets how the given series copy repeats. Returns OK to apply it, Abort to remove the recurrence, Cancel.
    Public Class AppointmentRecurrenceForm
        Inherits XtraForm
        Private ReadOnly _info As RecurrenceInfo
        Private ReadOnly _type As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly _every As New NumericUpDown With {.Minimum = 1, .Maximum = 999}
        Private ReadOnly _days As New FlowLayoutPanel With {.AutoSize = True}
        Private ReadOnly _noEnd As New RadioButton With {.Text = "No end date", .AutoSize = True}
        Private ReadOnly _after As New RadioButton With {.Text = "End after occurrences", .AutoSize = True}
        Private ReadOnly _count As New NumericUpDown With {.Minimum = 1, .Maximum = 9999}
        Private ReadOnly _endBy As New RadioButton With {.Text = "End by", .AutoSize = True}
        Private ReadOnly _end As New DateTimePicker With {.Format = DateTimePickerFormat.Short}

        Public Sub New(pattern As Appointment, firstDayOfWeek As FirstDayOfWeek, controller As AppointmentFormController)
            _info = pattern.RecurrenceInfo
            Text = "Recurrence"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            MinimizeBox = False
            MaximizeBox = False
            _type.Items.AddRange([Enum].GetNames(GetType(RecurrenceType)))
            _type.SelectedIndex = _info.Type
            _every.Value = Math.Max(1, _info.Periodicity)
            For i = 0 To 6
                Dim day = CType((firstDayOfWeek.Day + i) Mod 7, DayOfWeek)
                _days.Controls.Add(New CheckBox With {.Text = CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames(day), .Tag = day,
                    .AutoSize = True, .Checked = (_info.WeekDays And RecurrenceInfo.DayFlag(day)) <> 0})
            Next
            _count.Value = Math.Max(1, Math.Min(9999, _info.OccurrenceCount))
            _end.Value = If(_info.End > pattern.Start, _info.End, pattern.Start.AddMonths(1))
            _noEnd.Checked = _info.Range = RecurrenceRange.NoEndDate
            _after.Checked = _info.Range = RecurrenceRange.OccurrenceCount
            _endBy.Checked = _info.Range = RecurrenceRange.EndByDate
            Dim buttons As New FlowLayoutPanel With {.AutoSize = True}
            buttons.Controls.Add(New Button With {.Text = "OK", .DialogResult = DialogResult.OK})
            buttons.Controls.Add(New Button With {.Text = "Remove recurrence", .DialogResult = DialogResult.Abort, .AutoSize = True})
            buttons.Controls.Add(New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel})
            Dim table As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Padding = New Padding(8)}
            table.Controls.AddRange({New Label With {.Text = "Recurs", .AutoSize = True}, _type, New Label With {.Text = "Every", .AutoSize = True}, _every,
                New Label With {.Text = "On", .AutoSize = True}, _days, _noEnd, New Label, _after, _count, _endBy, _end, buttons})
            table.SetColumnSpan(buttons, 2)
            Controls.Add(table)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If DialogResult = DialogResult.OK Then
                _info.Type = CType(_type.SelectedIndex, RecurrenceType)
                _info.Periodicity = CInt(_every.Value)
                _info.WeekDays = 0
                For Each box As CheckBox In _days.Controls
                    If box.Checked Then _info.WeekDays = _info.WeekDays Or RecurrenceInfo.DayFlag(CType(box.Tag, DayOfWeek))
                Next
                _info.Range = If(_after.Checked, RecurrenceRange.OccurrenceCount, If(_endBy.Checked, RecurrenceRange.EndByDate, RecurrenceRange.NoEndDate))
                _info.OccurrenceCount = CInt(_count.Value)
                _info.End = _end.Value.Date
            End If
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    ' The form shown when no EditAppointmentFormShowing handler shows one: subject, start and end.
    Friend Class AppointmentEditForm
        Inherits Form
        Private ReadOnly _controller As AppointmentFormController
        Private ReadOnly _subject As New TextBox With {.Width = 240}
        Private Shared ReadOnly DateTimeFormat As String = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " " & CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
        Private ReadOnly _start As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = DateTimeFormat, .Width = 240}
        Private ReadOnly _end As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = DateTimeFormat, .Width = 240}

        Friend Sub New(controller As AppointmentFormController)
            _controller = controller
            Text = "Appointment"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            _subject.Text = controller.Subject
            _start.Value = controller.DisplayStart
            _end.Value = controller.DisplayEnd
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim table As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Padding = New Padding(8)}
            table.Controls.AddRange({New Label With {.Text = "Subject", .AutoSize = True}, _subject, New Label With {.Text = "Start", .AutoSize = True}, _start,
                New Label With {.Text = "End", .AutoSize = True}, _end, ok, New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}})
            Controls.Add(table)
            AcceptButton = ok
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If DialogResult = DialogResult.OK Then
                _controller.Subject = _subject.Text
                _controller.DisplayStart = _start.Value
                _controller.DisplayEnd = _end.Value
                _controller.ApplyChanges()
            End If
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    ' Lists the storage's labels.
    Public Class RepositoryItemAppointmentLabel
        Inherits RepositoryItemComboBox
        Private _storage As SchedulerStorage

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(value As SchedulerStorage)
                _storage = value
                Items.BeginUpdate()
                Items.Clear()
                If value IsNot Nothing Then Items.AddRange(value.Appointments.Labels.ToArray())
                Items.EndUpdate()
            End Set
        End Property
    End Class

    ' Lists the storage's statuses; the value is the status itself.
    Public Class RepositoryItemAppointmentStatus
        Inherits RepositoryItemComboBox
        Private _storage As SchedulerStorage

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(value As SchedulerStorage)
                _storage = value
                Items.BeginUpdate()
                Items.Clear()
                If value IsNot Nothing Then Items.AddRange(value.Appointments.Statuses.ToArray())
                Items.EndUpdate()
            End Set
        End Property
    End Class

    Public Class AppointmentLabelEdit
        Inherits ComboBoxEdit

        Public Sub New()
            MyBase.New(New RepositoryItemAppointmentLabel)
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemAppointmentLabel
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemAppointmentLabel)
            End Get
        End Property

        Public Property Storage As SchedulerStorage
            Get
                Return Properties.Storage
            End Get
            Set(value As SchedulerStorage)
                Properties.Storage = value
            End Set
        End Property

        Public Property Label As AppointmentLabel
            Get
                Return TryCast(SelectedItem, AppointmentLabel)
            End Get
            Set(value As AppointmentLabel)
                SelectedItem = value
            End Set
        End Property
    End Class

    ' A bar item that acts on the scheduler it is given.
    Public MustInherit Class SchedulerCommandBarItem
        Inherits BarButtonItem

        Public Property SchedulerControl As SchedulerControl

        Protected MustOverride Sub Execute(control As SchedulerControl)

        Private Sub OnClick(sender As Object, e As ItemClickEventArgs) Handles Me.ItemClick
            If SchedulerControl IsNot Nothing Then Execute(SchedulerControl)
        End Sub

        ' Views from the narrowest to the widest, for zooming.
        Protected Shared ReadOnly ZoomOrder As SchedulerViewType() = {SchedulerViewType.Day, SchedulerViewType.WorkWeek, SchedulerViewType.Week, SchedulerViewType.Month}

        Protected Shared Sub Zoom(control As SchedulerControl, direction As Integer)
            Dim index = Math.Max(0, Array.IndexOf(ZoomOrder, control.ActiveViewType)) + direction
            control.ActiveViewType = ZoomOrder(Math.Max(0, Math.Min(ZoomOrder.Length - 1, index)))
        End Sub
    End Class

    Public Class ViewNavigatorBackwardItem
        Inherits SchedulerCommandBarItem

        Protected Overrides Sub Execute(control As SchedulerControl)
            control.Start = control.Start.AddDays(If(control.ActiveViewType = SchedulerViewType.Day, -1, -7))
        End Sub
    End Class

    Public Class ViewNavigatorForwardItem
        Inherits SchedulerCommandBarItem

        Protected Overrides Sub Execute(control As SchedulerControl)
            control.Start = control.Start.AddDays(If(control.ActiveViewType = SchedulerViewType.Day, 1, 7))
        End Sub
    End Class

    Public Class ViewNavigatorTodayItem
        Inherits SchedulerCommandBarItem

        Protected Overrides Sub Execute(control As SchedulerControl)
            control.Start = Today
        End Sub
    End Class

    Public Class ViewNavigatorZoomInItem
        Inherits SchedulerCommandBarItem

        Protected Overrides Sub Execute(control As SchedulerControl)
            Zoom(control, -1)
        End Sub
    End Class

    Public Class ViewNavigatorZoomOutItem
        Inherits SchedulerCommandBarItem

        Protected Overrides Sub Execute(control As SchedulerControl)
            Zoom(control, 1)
        End Sub
    End Class

    ' Switches the scheduler to its View.
    Public Class ViewSelectorItem
        Inherits BarCheckItem

        Public Property SchedulerControl As SchedulerControl
        Public Property View As SchedulerViewType

        Private Sub OnClick(sender As Object, e As ItemClickEventArgs) Handles Me.ItemClick
            If SchedulerControl IsNot Nothing Then SchedulerControl.ActiveViewType = View
        End Sub
    End Class

    ''' <summary>
    ''' Only holds its control in this stub and creates no bar items, whereas DevExpress fills the
    ''' ribbon with items that switch the view.
    ''' </summary>
    Public Class ViewSelector
        Inherits Component
        Public Property SchedulerControl As SchedulerControl
    End Class

    Public Class RibbonViewSelector
        Inherits ViewSelector
    End Class

    ''' <summary>
    ''' Only holds its control in this stub and adds no items, whereas DevExpress fills the ribbon
    ''' with the backward, forward, today and zoom items.
    ''' </summary>
    Public Class RibbonViewNavigator
        Inherits Component
        Public Property SchedulerControl As SchedulerControl
    End Class

End Namespace
