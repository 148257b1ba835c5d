' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the scheduler
' control and the date navigator. The control shows the days of the active view (Day, WorkWeek, Week,
' Month; Timeline shows a week) as a list: a header row per day, then that day's appointments.
' Double-click or Enter opens an appointment (or creates one on a day row), Insert creates one,
' Delete removes the selected one, Ctrl+Left/Right moves it by a day and Ctrl+Up/Down by half an hour
' (a series moves as a whole); the right button opens the context menu.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.UI

Namespace DevExpress.XtraScheduler

    Public Class SchedulerControl
        Inherits UserControl
        Implements ISupportInitialize
        Private _storage As SchedulerStorage
        Private _start As Date = Today
        Private _viewType As SchedulerViewType
        Private _updates As Integer
        Private _selectedDay As Date = Today
        Private _refreshPending As Boolean
        Private ReadOnly _caption As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Private WithEvents _list As New DayList With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True,
            .HideSelection = False, .MultiSelect = False}
        Public Event InitNewAppointment As EventHandler(Of AppointmentEventArgs)
        Public Event EditAppointmentFormShowing As EventHandler(Of AppointmentFormEventArgs)
        Public Event InitAppointmentImages As EventHandler(Of AppointmentImagesEventArgs)
        Public Event AppointmentViewInfoCustomizing As EventHandler(Of AppointmentViewInfoCustomizingEventArgs)
        Public Event CustomDrawDayHeader As EventHandler(Of CustomDrawObjectEventArgs)
        Public Event PreparePopupMenu As EventHandler(Of PreparePopupMenuEventArgs)

        Public Sub New()
            _list.Columns.Add("Time", 120)
            _list.Columns.Add("Subject", 240)
            _list.Columns.Add("Label", 120)
            Dim bar As New Panel With {.Dock = DockStyle.Top, .Height = 26}
            bar.Controls.Add(_caption)
            bar.Controls.Add(NavButton(">", Sub() Navigate(1)))
            bar.Controls.Add(NavButton("Today", Sub() Start = Today))
            bar.Controls.Add(NavButton("<", Sub() Navigate(-1)))
            Controls.Add(_list)
            Controls.Add(bar)
            WorkDays.Add(WeekDays.WorkDays)
        End Sub

        Private Shared Function NavButton(text As String, click As Action) As Button
            Dim button As New Button With {.Text = text, .Dock = DockStyle.Right, .AutoSize = True}
            AddHandler button.Click, Sub(s, e) click()
            Return button
        End Function

        ''' <summary>
        ''' Views, OptionsBehavior and LookAndFeel are only held in this stub, since no code in the
        ''' control reads them, whereas in DevExpress they carry each view's settings, the user's
        ''' editing permissions and the skin.
        ''' </summary>
        Public ReadOnly Property Views As New SchedulerViewRepository
        Public ReadOnly Property OptionsBehavior As New SchedulerOptionsBehavior
        Public ReadOnly Property OptionsView As New SchedulerOptionsView
        Public ReadOnly Property WorkDays As New WorkDaysCollection
        Public ReadOnly Property SelectedAppointments As New AppointmentBaseCollection
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public ReadOnly Property SupportsRecurrence As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(value As SchedulerStorage)
                If _storage IsNot Nothing Then RemoveHandler _storage.ContentChanged, AddressOf OnStorageChanged
                _storage = value
                If _storage IsNot Nothing Then AddHandler _storage.ContentChanged, AddressOf OnStorageChanged
                RefreshData()
            End Set
        End Property

        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                _start = value
                _selectedDay = value.Date
                RefreshData()
            End Set
        End Property

        Public Property ActiveViewType As SchedulerViewType
            Get
                Return _viewType
            End Get
            Set(value As SchedulerViewType)
                _viewType = value
                RefreshData()
            End Set
        End Property

        ' Half an hour on the selected day, at the hour of Start.
        Public ReadOnly Property SelectedInterval As TimeInterval
            Get
                Dim first = _selectedDay.AddHours(_start.Hour)
                Return New TimeInterval(first, first.AddMinutes(30))
            End Get
        End Property

        Public Sub BeginUpdate()
            _updates += 1
        End Sub

        Public Sub EndUpdate()
            _updates -= 1
            RefreshData()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Overrides Sub Refresh()
            RefreshData()
            MyBase.Refresh()
        End Sub

        Public Sub ShowPrintPreview()
            XtraPrinting.PrintingSystem.ShowPrintPreview(Me)
        End Sub

        ' Raises EditAppointmentFormShowing; when no handler shows a form, a plain one edits subject and times.
        Public Function ShowEditAppointmentForm(apt As Appointment) As DialogResult
            Dim e As New AppointmentFormEventArgs(apt)
            RaiseEvent EditAppointmentFormShowing(Me, e)
            If e.Handled Then Return e.DialogResult
            Using form As New AppointmentEditForm(New AppointmentFormController(Me, apt))
                Return form.ShowDialog(Me)
            End Using
        End Function

        Private Sub CreateAppointment(allDay As Boolean)
            If _storage Is Nothing Then Return
            Dim apt = _storage.CreateAppointment(AppointmentType.Normal)
            apt.Start = SelectedInterval.Start
            apt.End = SelectedInterval.End
            apt.AllDay = allDay
            RaiseEvent InitNewAppointment(Me, New AppointmentEventArgs(apt))
            ShowEditAppointmentForm(apt)
        End Sub

        Private Sub DeleteAppointment(apt As Appointment)
            _storage.Appointments.Remove(apt)
        End Sub

        Private Sub MoveAppointment(apt As Appointment, offset As TimeSpan)
            Dim target = If(apt.RecurrencePattern, apt)
            target.Start += offset
        End Sub

        Private Sub Navigate(direction As Integer)
            Select Case _viewType
                Case SchedulerViewType.Day : Start = _start.AddDays(direction)
                Case SchedulerViewType.Month : Start = _start.AddMonths(direction)
                Case Else : Start = _start.AddDays(7 * direction)
            End Select
        End Sub

        Private Function VisibleDays() As List(Of Date)
            Dim first = _start.Date
            Select Case _viewType
                Case SchedulerViewType.Day
                    Return New List(Of Date) From {first}
                Case SchedulerViewType.Month
                    first = first.AddDays(1 - first.Day)
                    Return Enumerable.Range(0, Date.DaysInMonth(first.Year, first.Month)).Select(Function(i) first.AddDays(i)).ToList()
                Case Else
                    first = first.AddDays(-((7 + first.DayOfWeek - OptionsView.FirstDayOfWeek.Day) Mod 7))
                    Dim days = Enumerable.Range(0, 7).Select(Function(i) first.AddDays(i))
                    If _viewType = SchedulerViewType.WorkWeek Then days = days.Where(AddressOf WorkDays.IsWorkDay)
                    Return days.ToList()
            End Select
        End Function

        ' Storage changes come in bursts (a table fill, an import); the list is rebuilt once after them.
        Private Sub OnStorageChanged(sender As Object, e As EventArgs)
            If _refreshPending OrElse Not IsHandleCreated Then Return
            _refreshPending = True
            BeginInvoke(New MethodInvoker(AddressOf RefreshData))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            RefreshData()
        End Sub

        ' Lists the visible days and their appointments; the selection is kept where it can be.
        Public Sub RefreshData()
            _refreshPending = False
            If _updates > 0 OrElse Not IsHandleCreated Then Return
            Dim selected = SelectedAppointment()
            Dim days = VisibleDays()
            If days.Count = 0 Then days.Add(_start.Date)
            _caption.Text = days.First().ToLongDateString() & If(days.Count > 1, " - " & days.Last().ToLongDateString(), "")
            Dim appointments = If(_storage Is Nothing, New AppointmentBaseCollection, _storage.GetAppointments(days.First(), days.Last().AddDays(1)))
            _list.BeginUpdate()
            _list.Items.Clear()
            For Each day In days
                Dim header As New SchedulerHeader(New TimeInterval(day, day.AddDays(1)))
                RaiseEvent CustomDrawDayHeader(Me, New CustomDrawObjectEventArgs(header))
                Dim headerItem = _list.Items.Add(New ListViewItem({day.ToShortDateString(), header.Caption}))
                headerItem.Font = New Font(_list.Font, FontStyle.Bold)
                If Not header.CaptionAppearance.ForeColor.IsEmpty Then headerItem.ForeColor = header.CaptionAppearance.ForeColor
                headerItem.Tag = day
                If day = _selectedDay AndAlso selected Is Nothing Then headerItem.Selected = True
                For Each apt In appointments.Where(Function(a) a.Start < day.AddDays(1) AndAlso (a.End > day OrElse a.Start >= day)).OrderBy(Function(a) a.Start)
                    Dim item = _list.Items.Add(AppointmentItem(apt))
                    If selected IsNot Nothing AndAlso If(apt.RecurrencePattern, apt) Is If(selected.RecurrencePattern, selected) AndAlso _list.SelectedItems.Count = 0 Then item.Selected = True
                Next
            Next
            _list.EndUpdate()
        End Sub

        Private Function AppointmentItem(apt As Appointment) As ListViewItem
            Dim info As New AppointmentViewInfo(apt)
            RaiseEvent AppointmentViewInfoCustomizing(Me, New AppointmentViewInfoCustomizingEventArgs(info))
            Dim images As New AppointmentImagesEventArgs(apt)
            RaiseEvent InitAppointmentImages(Me, images)
            Dim times As New List(Of String)
            If apt.AllDay Then times.Add("All day")
            If Not apt.AllDay AndAlso info.ShowStartTime Then times.Add(apt.Start.ToShortTimeString())
            If Not apt.AllDay AndAlso info.ShowEndTime Then times.Add(apt.End.ToShortTimeString())
            Dim subject = apt.Subject & If(apt.HasReminder AndAlso info.ShowBell, " (reminder)", "") & If(apt.IsRecurring, " (recurring)", "")
            Dim labels = _storage.Appointments.Labels
            Dim label = If(apt.LabelId >= 0 AndAlso apt.LabelId < labels.Count, labels(apt.LabelId), Nothing)
            Dim item As New ListViewItem({String.Join(" - ", times), subject, If(label Is Nothing, "", label.DisplayName)}) With {.Tag = apt}
            If label IsNot Nothing AndAlso Not label.Color.IsEmpty Then item.BackColor = label.Color
            Dim image = images.ImageInfoList.FirstOrDefault(Function(i) i.ImageIndex >= 0)
            If image IsNot Nothing AndAlso images.ImageInfoList.Images IsNot Nothing Then
                If _list.SmallImageList Is Nothing Then _list.SmallImageList = New ImageList
                Dim key = image.ImageIndex.ToString()
                If Not _list.SmallImageList.Images.ContainsKey(key) Then _list.SmallImageList.Images.Add(key, images.ImageInfoList.Images.Images(image.ImageIndex))
                item.ImageKey = key
            End If
            Return item
        End Function

        Private Function SelectedAppointment() As Appointment
            Return If(_list.SelectedItems.Count = 0, Nothing, TryCast(_list.SelectedItems(0).Tag, Appointment))
        End Function

        Private Sub OnListSelectionChanged(sender As Object, e As EventArgs) Handles _list.SelectedIndexChanged
            ' The list allows a single selection, so SelectedAppointments holds at most one
            ' appointment here, unlike DevExpress, where several appointments can be selected at
            ' once.
            SelectedAppointments.Clear()
            If _list.SelectedItems.Count = 0 Then Return
            Dim apt = SelectedAppointment()
            If apt IsNot Nothing Then SelectedAppointments.Add(apt)
            For i = _list.SelectedItems(0).Index To 0 Step -1
                If TypeOf _list.Items(i).Tag Is Date Then
                    _selectedDay = CDate(_list.Items(i).Tag)
                    Exit For
                End If
            Next
        End Sub

        Private Sub OnListDoubleClick(sender As Object, e As EventArgs) Handles _list.DoubleClick
            Dim apt = SelectedAppointment()
            If apt Is Nothing Then CreateAppointment(False) Else ShowEditAppointmentForm(apt)
        End Sub

        Private Sub OnListKeyDown(sender As Object, e As KeyEventArgs) Handles _list.KeyDown
            Dim apt = SelectedAppointment()
            Select Case e.KeyCode
                Case Keys.Enter : OnListDoubleClick(sender, e)
                Case Keys.Insert : CreateAppointment(False)
                Case Keys.Delete : If apt IsNot Nothing Then DeleteAppointment(apt)
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    If Not e.Control OrElse apt Is Nothing Then Return
                    Dim offsets = New Dictionary(Of Keys, TimeSpan) From {{Keys.Left, TimeSpan.FromDays(-1)}, {Keys.Right, TimeSpan.FromDays(1)},
                        {Keys.Up, TimeSpan.FromMinutes(-30)}, {Keys.Down, TimeSpan.FromMinutes(30)}}
                    MoveAppointment(apt, offsets(e.KeyCode))
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        ' Builds the menu for the place clicked, lets PreparePopupMenu change it, then shows it.
        Private Sub OnListMouseUp(sender As Object, e As MouseEventArgs) Handles _list.MouseUp
            If e.Button <> MouseButtons.Right OrElse _storage Is Nothing Then Return
            Dim hit = _list.GetItemAt(e.X, e.Y)
            If hit IsNot Nothing Then hit.Selected = True
            Dim apt = SelectedAppointment()
            Dim menu As SchedulerPopupMenu
            If apt Is Nothing Then
                menu = New SchedulerPopupMenu(SchedulerMenuItemId.DefaultMenu)
                menu.Items.Add(MenuItem("New Appointment", SchedulerMenuItemId.NewAppointment, Sub() CreateAppointment(False)))
                menu.Items.Add(MenuItem("New All Day Event", SchedulerMenuItemId.NewAllDayEvent, Sub() CreateAppointment(True)))
            Else
                menu = New SchedulerPopupMenu(If(apt.IsRecurring, SchedulerMenuItemId.RecurringAppointmentMenu, SchedulerMenuItemId.AppointmentMenu))
                menu.Items.Add(MenuItem("Open", SchedulerMenuItemId.OpenAppointment, Sub() ShowEditAppointmentForm(apt)))
                menu.Items.Add(MenuItem("Delete", If(apt.IsRecurring, SchedulerMenuItemId.DeleteRecurringAppointment, SchedulerMenuItemId.DeleteAppointment), Sub() DeleteAppointment(apt)))
            End If
            RaiseEvent PreparePopupMenu(Me, New PreparePopupMenuEventArgs(menu))
            menu.CreateContextMenu().Show(_list, e.Location)
        End Sub

        Private Shared Function MenuItem(caption As String, id As SchedulerMenuItemId, click As Action) As SchedulerMenuItem
            Return New SchedulerMenuItem(caption, Sub(s, e) click(), Nothing) With {.Id = id}
        End Function
    End Class

    ' The day list takes the focus on a click and raises KeyDown before Mono's ListView acts on the key: Mono moves the
    ' selection on an arrow before any key event, and a click after a dialog closed does not always focus the list.
    Friend Class DayList
        Inherits ListView

        Public Overrides Function PreProcessMessage(ByRef msg As Message) As Boolean
            Const WM_KEYDOWN = &H100
            If msg.Msg <> WM_KEYDOWN Then Return MyBase.PreProcessMessage(msg)
            Dim e As New KeyEventArgs(CType(msg.WParam.ToInt32(), Keys) Or ModifierKeys)
            OnKeyDown(e)
            Return e.Handled OrElse MyBase.PreProcessMessage(msg)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub
    End Class

    ' A month calendar; picking a date moves the scheduler to it.
    Public Class DateNavigator
        Inherits UserControl
        Private WithEvents _calendar As New MonthCalendar With {.Dock = DockStyle.Fill, .MaxSelectionCount = 1}

        Public Sub New()
            Controls.Add(_calendar)
        End Sub

        Public Property SchedulerControl As SchedulerControl

        ''' <summary>
        ''' The calendar only pushes its pick into the scheduler, and moving the scheduler never
        ''' changes the calendar's selection in this stub, unlike the DevExpress DateNavigator,
        ''' which follows the dates the scheduler shows.
        ''' </summary>
        Private Sub OnDateSelected(sender As Object, e As DateRangeEventArgs) Handles _calendar.DateSelected
            If SchedulerControl IsNot Nothing Then SchedulerControl.Start = e.Start
        End Sub
    End Class

End Namespace
