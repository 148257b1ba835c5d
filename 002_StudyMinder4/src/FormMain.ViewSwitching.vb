Option Explicit On
Option Infer Off

Imports App
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows the tasks grid and hides the calendar, the list grid and the list's labels and
    ''' selector. The ribbon check items are cleared and set by hand so that only this one stays
    ''' checked. _pendingCommand is changed away from the list-view value, so later resizes no
    ''' longer move the list controls.
    ''' </summary>
    Private Sub SwitchToTasksView(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonCheckThird.ItemClick
        MainCategory.Visible = False
        StatusItem.Caption = ResourceStrings.GetString(71035)
        _pendingCommand = ResourceStrings.GetString(63957)
        RibbonCheckFirst.Checked = False
        RibbonCheckSecond.Checked = False
        ListCheckItem.Checked = False
        RibbonCheckThird.Checked = True
        NewClassButton.Enabled = False
        NewStudyTimeButton.Enabled = False
        NewEventButton.Enabled = False
        NewTaskButton.Enabled = True
        NewAssignmentButton.Enabled = False
        MainGrid.MainView = TasksGridView
        PopulateComboItems()
        DetailLabelSecond.Visible = False
        DetailLabelSeventh.Visible = False
        DetailLabelFourth.Visible = False
        DetailLabelSixth.Visible = False
        DetailLabelThird.Visible = False
        DetailLabelFifth.Visible = False
        SelectionComboBox.Visible = False
        Scheduler.Visible = False
        Scheduler.SendToBack()
        ListGrid.Visible = False
        ListGrid.SendToBack()

        MainGrid.Visible = True
        MainGrid.RefreshDataSource()
    End Sub

    Private Sub SwitchToSchedulerView(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonCheckSecond.ItemClick

        ' Shows the calendar. This is the only view that makes MainCategory visible and disables
        ' NewTaskButton.
        MainCategory.Visible = True
        StatusItem.Caption = ResourceStrings.GetString(71066)

        ' Commits any edit still pending in AppointmentsBindingSource before ResetGridData makes
        ' the scheduler reload its data.
        AppointmentsBindingSource.EndEdit()

        _pendingCommand = ResourceStrings.GetString(41827)
        RibbonCheckFirst.Checked = False
        RibbonCheckThird.Checked = False
        ListCheckItem.Checked = False
        RibbonCheckSecond.Checked = True
        NewClassButton.Enabled = True
        NewStudyTimeButton.Enabled = True
        NewEventButton.Enabled = True
        NewTaskButton.Enabled = False
        NewAssignmentButton.Enabled = True

        DetailLabelSecond.Visible = False
        DetailLabelSeventh.Visible = False
        DetailLabelFourth.Visible = False
        DetailLabelSixth.Visible = False
        DetailLabelThird.Visible = False
        DetailLabelFifth.Visible = False
        SelectionComboBox.Visible = False
        MainGrid.Visible = False
        MainGrid.SendToBack()
        ListGrid.Visible = False
        ListGrid.SendToBack()

        Scheduler.Visible = True

        ' Reloads the scheduler and rebuilds the alert state after the view is visible.
        ResetGridData()
    End Sub

    Private Sub OnListViewClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ListCheckItem.ItemClick
        Me.SwitchToListView()
    End Sub
    ''' <summary>
    ''' Shows the upcoming-task list. _pendingCommand must be set before LayoutListViewControls
    ''' runs, because that method only positions controls when _pendingCommand holds this same
    ''' string.
    ''' </summary>
    Private Sub SwitchToListView()
        MainCategory.Visible = False
        StatusItem.Caption = ResourceStrings.GetString(71097)

        _pendingCommand = ResourceStrings.GetString(70420)
        RibbonCheckFirst.Checked = False
        RibbonCheckSecond.Checked = False
        RibbonCheckThird.Checked = False
        ListCheckItem.Checked = True
        NewClassButton.Enabled = True
        NewStudyTimeButton.Enabled = True
        NewEventButton.Enabled = True
        NewTaskButton.Enabled = True
        NewAssignmentButton.Enabled = True

        ' Binds CustomDataGridView to ListGrid before rows are loaded, so
        ' RefreshAppointmentRows fills this view.
        ListGrid.MainView = CustomDataGridView
        PopulateComboItems()
        LayoutListViewControls()
        Scheduler.Visible = False
        Scheduler.SendToBack()
        MainGrid.Visible = False
        MainGrid.SendToBack()
        DetailLabelSecond.Visible = True
        DetailLabelSeventh.Visible = True
        DetailLabelFourth.Visible = True
        DetailLabelSixth.Visible = True
        DetailLabelThird.Visible = True
        DetailLabelFifth.Visible = True
        SelectionComboBox.Visible = True
        ListGrid.Visible = True
        ' Passing -1 loads the rows for the current period without moving the focused row.
        RefreshAppointmentRows(-1)
    End Sub

    ''' <summary>
    ''' Stops the reminders window's timer and empties AlertedAppointments before Scheduler.RefreshData.
    ''' Recurring alerts are collected again only when _alertCount is positive.
    ''' </summary>
    Private Sub ResetGridData()
        My.Forms.FormReminders.UpdateTimer.Enabled = False
        AlertedAppointments.Clear()
        Scheduler.RefreshData()
        If _alertCount > 0 Then
            CollectRecurringAlerts()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every ContentPanel size change. The layout only applies while the list view is
    ''' active.
    ''' </summary>
    Private Sub OnContentPanelResize(sender As System.Object, e As System.EventArgs) Handles ContentPanel.SizeChanged
        LayoutListViewControls()

    End Sub
#Region "List view"
    ''' <summary>
    ''' Lays out the list view against ContentPanel. For an 800x600 panel, the grid sits at (15,100)
    ''' and is 770 by 485, so its right edge is 785. The combo box is then right-aligned to 785 at
    ''' top 78, with DetailLabelFifth placed 8 pixels to its left.
    ''' </summary>
    Private Sub LayoutListViewControls()
        If _pendingCommand = ResourceStrings.GetString(70420) Then
            ListGrid.Width = ContentPanel.Width - 30
            ListGrid.Left = 15
            ListGrid.Top = 100
            ListGrid.Height = ContentPanel.Height - 115
            DetailLabelSecond.Left = 15
            DetailLabelSecond.Top = 10
            DetailLabelSecond.Width = ContentPanel.Width - 30
            DetailLabelSeventh.Left = 15
            DetailLabelSeventh.Top = DetailLabelSecond.Bottom + 5
            DetailLabelSixth.Left = 15
            DetailLabelSixth.Top = DetailLabelSeventh.Bottom + 4
            DetailLabelFourth.Left = 118
            DetailLabelFourth.Top = DetailLabelSecond.Bottom + 5
            DetailLabelThird.Left = 118
            DetailLabelThird.Top = DetailLabelFourth.Bottom + 4
            SelectionComboBox.Left = ListGrid.Right - SelectionComboBox.Width
            SelectionComboBox.Top = ListGrid.Top - 22
            DetailLabelFifth.Left = SelectionComboBox.Left - DetailLabelFifth.Width - 8
            DetailLabelFifth.Top = ListGrid.Top - 19
        End If
    End Sub
    ''' <summary>
    ''' Reloads the list whenever a different period is picked, with no row focused.
    ''' </summary>
    Private Sub OnPeriodChanged(sender As System.Object, e As System.EventArgs) Handles SelectionComboBox.SelectedIndexChanged
        RefreshAppointmentRows(-1)
    End Sub


    ''' <summary>
    ''' Builds the list rows for the period chosen in SelectionComboBox. passrecno is a row handle
    ''' to refocus afterwards, or a negative value to leave focus alone.
    ''' </summary>
    Private Sub RefreshAppointmentRows(ByVal passrecno As Int32)

        Dim startdate As DateTime, enddate As DateTime
        Dim vw2 As ColumnView = CustomDataGridView
        ' With no item selected (index -1), neither date is set, and both stay at the default
        ' DateTime value.
        If SelectionComboBox.SelectedIndex = 0 Then

            startdate = DateTime.Now.Date
            enddate = Date.Now.Date.AddDays(2)
        ElseIf SelectionComboBox.SelectedIndex = 1 Then

            startdate = DateTime.Now.Date
            ' DayOfWeek counts from Sunday as 0. On a Wednesday (3) this adds 7-3+1 = 5 days, so
            ' the range runs from today up to the next Monday.
            enddate = Date.Now.Date.AddDays(7 - Today.DayOfWeek + 1)

        ElseIf SelectionComboBox.SelectedIndex = 2 Then
            ' This period runs from next Monday to the Monday after. On a Wednesday that means
            ' from today+5 to today+12.
            startdate = Date.Now.Date.AddDays(7 - Today.DayOfWeek + 1)
            enddate = Date.Now.Date.AddDays(7 - Today.DayOfWeek + 8)


        ElseIf SelectionComboBox.SelectedIndex = 3 Then
            startdate = Date.Now.Date
            ' This range ends on the first day of next month. In a 30-day month on the 10th, it
            ' adds 30-10+1 = 21 days.
            enddate = Date.Today.AddDays(DateTime.DaysInMonth(Year(Today), Month(Today)) - Today.Day + 1)
        ElseIf SelectionComboBox.SelectedIndex = 4 Then
            ' DateSerial rolls month 13 or 14 into the next year, so in December this covers the
            ' whole of January.
            startdate = DateSerial(Year(Today), Month(Today) + 1, 1)
            enddate = DateSerial(Year(Today), Month(Today) + 2, 1)

        End If

        _appointmentCache = Storage.GetAppointments(startdate, enddate)

        ' Drops appointments whose custom field 1502 equals 4 while field 1881 is False. All other
        ' appointments are kept.
        _taskCache = _appointmentCache.FindAll(AddressOf IsVisibleAppointment)

        Dim myIBindingListTodayRecords As New GridIBindingListTodayRecords ' this collection will contain grid records for display
        For i As Int32 = 0 To _taskCache.Count - 1


            Dim myapp As Appointment = _taskCache(i)
            ' Each record takes the type from custom field 1502 as an Int32, the label text, the
            ' subject, the start time twice and the 1872 flag (False when unset, as the editor
            ' leaves it on appointments, classes and goals). The last argument is i, the
            ' appointment's position in _taskCache. EditFocusedAppointment later converts a cell
            ' back to an index into _taskCache, so that cell must keep this position.
            myIBindingListTodayRecords.Add(New GridIBindingListTodayRecord(myIBindingListTodayRecords, CType(myapp.CustomFields(ResourceStrings.GetString(1502)), Int32), Storage.Appointments.Labels.Item(myapp.LabelId).ToString, myapp.Subject, myapp.Start, myapp.Start, Equals(myapp.CustomFields(ResourceStrings.GetString(1872)), True), i.ToString))
        Next


        ListGrid.DataSource = myIBindingListTodayRecords

        ' Clamps the requested handle to the last row. If there are no rows, aaz-1 gives -1, which
        ' is the handle that ends up focused.
        If passrecno >= 0 Then
            Dim aaz As Int32 = vw2.DataRowCount
            If passrecno > aaz - 1 Then
                passrecno = aaz - 1
            End If
            CustomDataGridView.FocusedRowHandle = passrecno
        End If

        DetailLabelSecond.Text = Format(Now.Date, ResourceStrings.GetString(26365))
        DetailLabelFourth.Text = CurrentTermName

        ' Visual Basic names are case-insensitive, so EndDate is the local enddate. The label
        ' shows the days from today to the end of the range, for example 5 for this week on a
        ' Wednesday.
        DetailLabelThird.Text = CStr(DateDiff(DateInterval.Day, Now.Date, EndDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        CurrentDateItem.Caption = Format(Now.Date, ResourceStrings.GetString(26365))

    End Sub
    ''' <summary>
    ''' Used as the Predicate for FindAll. Because it uses And rather than AndAlso, both custom
    ''' fields are read for every appointment.
    ''' </summary>
    Private Shared Function IsVisibleAppointment(ByVal appt As Appointment) As Boolean
        If (appt.CustomFields.Item(ResourceStrings.GetString(1502)) = 4) And (appt.CustomFields.Item(ResourceStrings.GetString(1881)) = False) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Supplies the unbound column named by 1872. When the type column (61923) holds any value
    ''' other than 0 or 4, the cell shows 1; for types 0 and 4 it shows the integer from column
    ''' 62146. For example, type 2 gives 1.
    ''' </summary>
    Private Sub OnCustomColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles CustomDataGridView.CustomUnboundColumnData
        If e.Column.FieldName = ResourceStrings.GetString(1872) And e.IsGetData Then
            If CustomDataGridView.GetListSourceRowCellValue(e.ListSourceRowIndex, ResourceStrings.GetString(61923)) <> 0 And CustomDataGridView.GetListSourceRowCellValue(e.ListSourceRowIndex, ResourceStrings.GetString(61923)) <> 4 Then
                e.Value = 1
            Else

                e.Value = CInt(CustomDataGridView.GetListSourceRowCellValue(e.ListSourceRowIndex, ResourceStrings.GetString(62146)))
            End If

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Makes the type column (61923) show an icon per value. Item values 0 to 4 map to
    ''' AppointmentImages entries 2, 5, 4, 6 and 10, so a row of type 3 shows image 6.
    ''' </summary>
    Private Sub ConfigureStatusImageColumn()
        ' The assignments below need an image combo box item in the list's repository.
        Dim rep As New RepositoryItemImageComboBox
        ListGrid.RepositoryItems.Add(rep)
        ' Assign a collection of images to repository item.
        Dim statusImages As New ImageCollection With {.ImageSize = New System.Drawing.Size(16, 16)}
        With statusImages
            .AddImage(AppointmentImages.Images(2))
            .AddImage(AppointmentImages.Images(5))
            .AddImage(AppointmentImages.Images(4))
            .AddImage(AppointmentImages.Images(6))

            .AddImage(AppointmentImages.Images(10))
        End With
        ' Assign the collection.
        rep.SmallImages = statusImages
        ' Populate the collection with values and assign image indexes to them.
        Dim i_course As Integer = rep.Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(27646), 0, 0))
        Dim i_read As Integer = rep.Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(37043), 1, 1))
        Dim i_test As Integer = rep.Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(51509), 2, 2))
        Dim i_test2 As Integer = rep.Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(51481), 3, 3))

        Dim i_uncategorised As Integer = rep.Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(63957), 4, 4))


        ' Change the glyph alignment.
        rep.GlyphAlignment = DevExpress.Utils.HorzAlignment.Default
        ' The column is found by the same field name that OnCustomColumnData reads as the type.
        ' The values added above must match the type numbers stored in that column.
        Dim column As GridColumn = CustomDataGridView.Columns(ResourceStrings.GetString(61923))
        ' Assign the repository to the column.
        column.ColumnEdit = rep
    End Sub


    ''' <summary>
    ''' Opens the focused list row in the scheduler's appointment editor on double-click. It does
    ''' nothing when the list is empty or the focused handle is negative.
    ''' </summary>
    Private Sub EditFocusedAppointment(sender As System.Object, e As System.EventArgs) Handles ListGrid.DoubleClick

        Dim grvrecordnumber As Integer = 0
        If _taskCache.Count > 0 Then
            If CustomDataGridView.FocusedRowHandle >= 0 Then
                Dim row1 As GridIBindingListTodayRecord = CType(CustomDataGridView.GetRow(CustomDataGridView.FocusedRowHandle), GridIBindingListTodayRecord)
                Dim ibind As GridIBindingListTodayRecords = CType(Me.ListGrid.DataSource, GridIBindingListTodayRecords)
                Dim grlistindex As Integer = ibind.IndexOf(row1)

                ' The index comes from the row's cell (column 1272), not from the row handle, so
                ' it still points at the right _taskCache item after the grid is sorted or
                ' filtered.
                grvrecordnumber = CType(CustomDataGridView.GetRowCellValue(CustomDataGridView.FocusedRowHandle, CustomDataGridView.Columns(ResourceStrings.GetString(1272))), Int32)

                Dim appt As Appointment = _taskCache.Item(grvrecordnumber)

                Me.Scheduler.ShowEditAppointmentForm(appt)

                ' Reloads the list after editing and tries to keep focus on the same handle.
                ' RefreshAppointmentRows clamps that handle if rows disappear.
                RefreshAppointmentRows(CustomDataGridView.FocusedRowHandle)
            End If
        End If
    End Sub


End Class
