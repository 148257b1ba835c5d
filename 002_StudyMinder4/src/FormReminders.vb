Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports App
Imports App.MyShortcuts.AppSession

''' <summary>
''' The grid rows are built from AppOptions.ReminderRecords, which the loops here index from 1 to
''' Count. Each row keeps its position in that collection in the Index column, so every action reads
''' that column to find the Appointment behind the focused row.
''' </summary>
Public NotInheritable Class FormReminders

    ''' <summary>
    ''' Read by the TimeComboBox handlers; while it is True they return without snoozing.
    ''' </summary>
    Dim IsSorting As Boolean
    ''' <summary>
    ''' True while rows are rebuilt or a button action is running. TimerUpdate_Tick skips
    ''' UpdateReminderRows while it is set, so the timer never rebuilds the grid in the middle of an
    ''' action or an open edit dialog.
    ''' </summary>
    Dim IsLoading As Boolean
    ''' <summary>
    ''' The length ReminderSnooze passes to Reminder.Snooze for the focused appointment.
    ''' </summary>
    Dim SnoozeTimespan As System.TimeSpan
    ''' <summary>
    ''' Set only by UpdateReminderRows when ReminderRecords holds more entries than the grid has
    ''' rows. The next RefreshReminders then raises or shows the form, plays the sound, and clears
    ''' the flag.
    ''' </summary>
    Dim NewRemindersAdded As Boolean

#Region "Initializing"

    ''' <summary>
    ''' Setting SelectedIndex to 0 picks the first snooze choice, "5 minutes", and raises
    ''' SelectedIndexChanged, so TimeComboBox_SelectedIndexChanged calls ReadSnoozeTimespan once during load.
    ''' ImageColumn then attaches the icon editor to the Type column before any rows are shown.
    ''' </summary>
    Private Sub DefaultTime(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Set the comboboxitem to be first in list if possible
        Me.TimeComboBox.SelectedIndex = 0
        ImageColumn()
    End Sub

    ''' <summary>
    ''' Closing by the user never disposes the window. After the check below it is cancelled and
    ''' the form is only hidden, so the timer and the grid stay alive and RefreshReminders can show
    ''' the same instance again later. A close for any other reason, such as application exit or
    ''' system shutdown, goes ahead.
    ''' </summary>
    Private Sub FormReminder_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'Security Lock
        Dim j As New School

        ' If AppOptions.MainDataUnderline differs from what School.FileDecrypt returns for
        ' AppOptions.AppFile, End stops the whole application at once, and no FormClosing cleanup
        ' elsewhere gets a chance to run.
        If Not AppOptions.MainDataUnderline = j.FileDecrypt(AppOptions.AppFile) Then

            End
        End If

        ' Cancelling the close and then hiding keeps this one instance reusable for every later
        ' reminder.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If

    End Sub


#End Region

#Region "Back-end Code"

    ''' <summary>
    ''' Rebuilds the whole grid from ReminderRecords. IndexToFocus is a row handle to focus
    ''' afterwards; -1 keeps the current focus, and that focus is reset to row 0 if it now lies past
    ''' the last row.
    ''' </summary>
    Friend Sub RefreshReminders(IndexToFocus As Integer)

        ' Set first so a timer tick arriving during the rebuild is skipped; the last line of this
        ' method clears it again.
        IsLoading = True

        Dim ColumnView As DevExpress.XtraGrid.Views.Base.ColumnView = Me.GridView
        Dim reminderRows As New GridIBindingListReminderRecords

        'First, remove items that no longer have a reminder
        Dim y As Int32
        ' The loop walks backwards so that removing item y never shifts an item that has not been
        ' visited yet. Any entry that no longer has a reminder, or cannot be read as an
        ' Appointment (the Catch), is dropped.
        y = AppOptions.ReminderRecords.Count

        Do While (y >= 1)
            Try
                Dim AppointmentItem As Appointment
                AppointmentItem = AppOptions.ReminderRecords(y)

                If AppointmentItem.HasReminder = False Then
                    AppOptions.ReminderRecords.Remove(y)
                End If
            Catch ex As Exception
                AppOptions.ReminderRecords.Remove(y)
            End Try
            y -= 1
        Loop

        Dim j As Int32
        j = AppOptions.ReminderRecords.Count

        'Now add the rows
        Do While (j >= 1)

            ' Each row gets the label-ID custom field for the Type icon, the label text, the
            ' subject, the nearestTime text, j as the Index back into ReminderRecords, the "ID"
            ' custom field, and the minutes from now until Start as the Sort key used by
            ' GridSortingHandler.
            Dim itemAppointment As Appointment = AppOptions.ReminderRecords(j)

            reminderRows.Add( _
                New GridIBindingListReminderRecord(reminderRows, CInt(itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.Kind)), _
                    AppOptions.SchedulerStorage2.Appointments.Labels(itemAppointment.LabelId).ToString, _
                    itemAppointment.Subject, nearestTime(itemAppointment.Start), _
                    j.ToString, _
                    CStr(itemAppointment.CustomFields("ID")), _
                        DateDiff("n", Now, itemAppointment.Start)))

            j -= 1
        Loop


        ' Replacing the DataSource discards every old row, so Index values from before this call
        ' are stale after it.
        Me.GridControl.DataSource = reminderRows


        If ColumnView.FocusedRowHandle > ColumnView.DataRowCount - 1 Then
            ColumnView.FocusedRowHandle = 0
        End If

        ' The requested handle is clamped to the last row. With 3 rows, a request for 5 focuses
        ' handle 2; with 0 rows it becomes -1, which means no row is focused.
        If IndexToFocus >= 0 Then
            Dim irowcount As Integer = ColumnView.DataRowCount
            If IndexToFocus > irowcount - 1 Then
                IndexToFocus = irowcount - 1
            End If

            ColumnView.FocusedRowHandle = IndexToFocus
        End If


        ' Cleared before GridSelectionChanged runs. That method calls back into RefreshReminders
        ' while the flag is True, so leaving it set here would make the two methods call each
        ' other endlessly.
        AppOptions.WasLoadedIntoList = False

        ' The title reads "Your StudyMinder Reminder" for one item, "All Done" for none, and for
        ' example "4 Reminders" otherwise.
        If AppOptions.ReminderRecords.Count = 1 Then
            Me.Text = "Your StudyMinder Reminder"
        ElseIf AppOptions.ReminderRecords.Count = 0 Then
            Me.Text = "All Done"
        Else
            Me.Text = AppOptions.ReminderRecords.Count & " Reminders"
        End If


        ' With an empty list every action control is disabled and the snooze prompt is greyed.
        ' Otherwise the prompt takes the same colour as the time label.
        If AppOptions.ReminderRecords.Count < 1 Then
            SnoozeButton.Enabled = False
            DismissButton.Enabled = False
            ViewButton.Enabled = False
            DismissAllButton.Enabled = False
            TimeComboBox.Enabled = False

            ReminderLabel.ForeColor = Color.Gray

        Else
            SnoozeButton.Enabled = True
            DismissButton.Enabled = True
            ViewButton.Enabled = True
            DismissAllButton.Enabled = True
            TimeComboBox.Enabled = True

            ReminderLabel.ForeColor = Me.EventTimeLabel.ForeColor

        End If

        ' Updates the header labels, the icon and the Snooze button for whichever row is now
        ' focused.
        GridSelectionChanged()

        'Show the form
        If NewRemindersAdded = True Then
            ' A minimized window is restored and raised, a hidden one is shown, and a visible one
            ' is only brought to the front. The sound plays only if the ReminderSound setting is
            ' on.
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal
                Me.BringToFront()
            Else
                If Me.Visible = False Then
                    Me.Show()
                Else
                    Me.BringToFront()
                End If
            End If
            If AppConfig.Settings.ReminderSound = True Then
                MyShortcuts.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            End If
        End If

        NewRemindersAdded = False
        IsLoading = False

    End Sub

    ''' <summary>
    ''' Method to convert the relevant minutes into a string, ie 120 into "2 hours", 1 into "1 minute" or "1 minutes", depending
    ''' on if it's within a minute of 2 or more hours ago.
    ''' This is used in the Reminder splash screen
    ''' </summary>
    Private Function nearestTime(ByVal firstDate As DateTime)

        ' minutesUntilDue is Start minus Now in whole minutes, so it is positive when Start lies ahead.
        ' daysUntilDue is the same difference counted in calendar days.
        Dim minutesUntilDue As Double = DateDiff("n", Now, firstDate)
        Dim daysUntilDue As Double = DateDiff("d", Now.Date, firstDate.Date)

        ' The day checks come first. A Start three calendar days ahead gives daysUntilDue 3 and returns
        ' "3 Days Till Due", and one day ahead returns "Due tomorrow", whatever the minutes are.
        If daysUntilDue > 1 Then
            Return daysUntilDue & " Days Till Due"
        ElseIf daysUntilDue = 1 Then
            Return "Due tomorrow"
        Else
            ' This branch handles the same calendar day or earlier. For 150 minutes ahead, 150 >
            ' 119, so Int(150/60) = 2 and the text is "2 Hours Till Due". For 61 to 119 minutes the
            ' text is "1 Hour Till Due", and for 2 to 60 minutes it gives the count, for example
            ' "45 Mins Till Due".
            If minutesUntilDue > 119 Then
                Return Int(minutesUntilDue / 60) & " Hours Till Due"

            ElseIf minutesUntilDue > 60 Then
                Return "1 Hour Till Due"

            ElseIf minutesUntilDue > 1 Then
                Return minutesUntilDue & " Mins Till Due"

            ElseIf minutesUntilDue = 1 Then
                Return "1 Minute Till Due"

            ElseIf minutesUntilDue = 0 Then
                Return "Due Now"

            ElseIf Math.Abs(daysUntilDue) > 1 Then
                ' The branches from here on handle a Start in the past. Two or more calendar days
                ' back give "N Days Overdue", and one day back gives "Due yesterday".
                Return Math.Abs(daysUntilDue) & " Days Overdue"

            ElseIf Math.Abs(daysUntilDue) = 1 Then
                Return "Due yesterday"

            ElseIf Math.Abs(minutesUntilDue) > 119 Then
                ' The same day 150 minutes back gives minutesUntilDue -150, and Int(150/60) = 2 yields
                ' "2 Hours Overdue". Smaller gaps fall through to the hour, minute and "Due Now"
                ' texts below.
                Return Int(Math.Abs(minutesUntilDue) / 60) & " Hours Overdue"

            ElseIf Math.Abs(minutesUntilDue) > 60 Then
                Return "1 Hour Overdue"

            ElseIf Math.Abs(minutesUntilDue) > 1 Then
                Return Math.Abs(minutesUntilDue) & " Mins Overdue"

            ElseIf Math.Abs(minutesUntilDue) = 1 Then
                Return "1 Minute Overdue"
            Else

                Return "Due Now"
            End If
        End If

    End Function

    ''' <summary>
    ''' TimeColumn uses SortMode Custom, so the grid asks this handler to compare two rows. It
    ''' compares them by the Sort column, which holds the minutes until Start, not by the display
    ''' text.
    ''' </summary>
    Private Sub GridSortingHandler(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles GridView.CustomColumnSort
        ' Reminder time sort is customised manually based on custom column.  (Otherwise 9 am sorts lower than 12am)

        If e.Column.FieldName = "Time" Then

            'Get each row's value
            Dim Value1 As Integer = CInt(Me.GridView.GetListSourceRowCellValue(e.ListSourceRowIndex1, "Sort"))
            ' GetListSourceRowCellValue reads from the data-source rows, so the comparison does
            ' not depend on the current visual order.
            Dim Value2 As Integer = CInt(Me.GridView.GetListSourceRowCellValue(e.ListSourceRowIndex2, "Sort"))

            ' Compare values, assign sorting 'result'
            If Value1 = Value2 Then
                ' Returning 1 when Value1 is smaller puts the larger Sort first under the
                ' ascending sort set in the designer. Values 30 and -10 order the row 30 minutes
                ' ahead above the one 10 minutes past.
                e.Result = 0
                e.Handled = True
            ElseIf Value1 < Value2 Then
                e.Result = 1
                e.Handled = True
            ElseIf Value2 < Value1 Then
                e.Result = -1
                e.Handled = True
            Else
                e.Handled = False
            End If


        End If


    End Sub

    ''' <summary>
    ''' Called on each timer tick. When nothing was removed or added it edits the existing rows in
    ''' place, which keeps focus and scroll position. Otherwise it falls back to a full
    ''' RefreshReminders.
    ''' </summary>
    Friend Sub UpdateReminderRows()

        IsLoading = True

        Dim colItemType As DevExpress.XtraGrid.Columns.GridColumn = Me.GridView.Columns.ColumnByFieldName("Icon")
        Dim colTime As DevExpress.XtraGrid.Columns.GridColumn = Me.GridView.Columns.ColumnByFieldName("Time")
        Dim colDescription As DevExpress.XtraGrid.Columns.GridColumn = Me.GridView.Columns.ColumnByFieldName("Description")
        Dim colLabel As DevExpress.XtraGrid.Columns.GridColumn = Me.GridView.Columns.ColumnByFieldName("Label")
        Dim colIndex As DevExpress.XtraGrid.Columns.GridColumn = Me.GridView.Columns.ColumnByFieldName("Index") ' The column index associated with from this row
        Dim colID As DevExpress.XtraGrid.Columns.GridColumn = Me.GridView.Columns.ColumnByFieldName("ID")

        ' Either flag forces the full rebuild below. ClearSelection covers a pending
        ' WasLoadedIntoList request and any removed record, and HasNewRecords covers the case
        ' where ReminderRecords has grown beyond the grid.
        Dim ClearSelection As Boolean = False
        Dim HasNewRecords As Boolean = False

        'Since we preserve selection, we clear the selection to prevent changing the value of a random item that is selected.
        If AppOptions.WasLoadedIntoList Then
            ClearSelection = True
        End If

        'Disable removal of items from the list as it messes with row selection.  Instead, remove the items in the list based on primary key, then delete. 
        Dim GridCount As Int32 = Me.GridView.DataRowCount
        ' More records than rows means entries were added to ReminderRecords since the last
        ' rebuild. Marking this sets NewRemindersAdded so the rebuild alerts the user.
        If AppOptions.ReminderRecords.Count > GridCount Then
            HasNewRecords = True
        End If

        'Remove dismissed reminder items
        Dim idelete As Int32

        ' The same backward removal as in RefreshReminders. Any removal sets ClearSelection,
        ' because Index values for later records shift down by one and the grid rows would then
        ' point at the wrong appointments.
        idelete = AppOptions.ReminderRecords.Count
        Do While (idelete >= 1)
            Try
                Dim AppointmentItem As Appointment
                AppointmentItem = AppOptions.ReminderRecords.Item(idelete)

                If AppointmentItem.HasReminder = False Then
                    AppOptions.ReminderRecords.Remove(idelete)
                    ClearSelection = True
                End If
            Catch ex As Exception
                AppOptions.ReminderRecords.Remove(idelete)
                ClearSelection = True
            End Try
            idelete -= 1
        Loop

        'Reload records if necessary
        If HasNewRecords Or ClearSelection Then
            If HasNewRecords Then
                NewRemindersAdded = True
            End If
            RefreshReminders(-1)
        Else
            'If no dismissed items, vary values in the gridview
            Me.GridView.BeginSort()

            ' BeginSort above groups all cell changes so the grid re-sorts once, at EndSort, and
            ' not after every SetRowCellValue.
            Try
                'Update reminder records and reflect changes
                For i2 As Int32 = AppOptions.ReminderRecords.Count To 1 Step -1

                    Dim itemAppointment As Appointment
                    itemAppointment = AppOptions.ReminderRecords.Item(i2)

                    Dim gridcount2 As Int32 = Me.GridView.DataRowCount
                    Dim gridIndex As Int32

                    If gridcount2 > 0 Then
                        For gridIndex = 0 To gridcount2 - 1
                            ' A grid row matches record i2 when its Index cell equals i2. Index is
                            ' stored as text, for example "2", and the = compares it loosely
                            ' against the integer.
                            If Me.GridView.GetRowCellValue(gridIndex, colIndex) = i2 Then
                                Me.GridView.SetRowCellValue(gridIndex, colItemType, itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.Kind))
                                Me.GridView.SetRowCellValue(gridIndex, colLabel, AppOptions.SchedulerStorage2.Appointments.Labels(itemAppointment.LabelId).ToString)
                                Me.GridView.SetRowCellValue(gridIndex, colDescription, itemAppointment.Subject)
                                Me.GridView.SetRowCellValue(gridIndex, colTime, nearestTime(itemAppointment.Start))
                                ' Rewriting Sort with the current minutes-until-Start keeps
                                ' GridSortingHandler's order right as time passes.
                                Me.GridView.SetRowCellValue(gridIndex, Me.SortColumn, DateDiff("n", Now, itemAppointment.Start))

                            End If
                        Next
                    End If
                Next
            Catch ex As Exception
                ' EndSort must balance BeginSort before the rebuild. Exit Sub skips the IsLoading
                ' reset below, but RefreshReminders clears IsLoading itself.
                Me.GridView.EndSort()
                RefreshReminders(-1)
                Exit Sub
            End Try


            Me.GridView.EndSort()
            GridSelectionChanged()
        End If

        IsLoading = False


    End Sub
    ''' <summary>
    ''' Builds the Type column editor. Item value n shows image n of the collection, and values 0 to
    ''' 3 use the same ReminderImages entries (2, 5, 4, 6) that GridSelectionChanged uses for the
    ''' header icon. Index 10 serves as the blank image for any other value.
    ''' </summary>
    Private Sub ImageColumn()

        Dim riImageCombo As RepositoryItemImageComboBox

        ' Add creates a new repository item by editor name and registers it with the grid control.
        ' TryCast returns Nothing if the type does not match.
        riImageCombo = TryCast(Me.GridControl.RepositoryItems.Add("ImageComboBoxEdit"), RepositoryItemImageComboBox)


        ' Add images to the RepositoryItemImageComboBox via image collection. 
        Dim images As New DevExpress.Utils.ImageCollection()
        images.ImageSize = New System.Drawing.Size(16, 16)
        images.AddImage(AppOptions.ReminderImages.Images(2)) 'Add appointment icon
        images.AddImage(AppOptions.ReminderImages.Images(5)) ' Add bird icon
        images.AddImage(AppOptions.ReminderImages.Images(4)) ' add pen icon
        images.AddImage(AppOptions.ReminderImages.Images(6)) ' add task icon
        images.AddImage(AppOptions.ReminderImages.Images(10)) ' Blank icon
        ' Each ImageComboBoxItem below has a value and an image index that are equal, so a cell
        ' value of 2 shows the third image in this collection.
        riImageCombo.SmallImages = images

        ' Add names and values to the .Items collection of the RepositoryItemImageComboBox. 
        riImageCombo.Items.Add(New ImageComboBoxItem("Appointment", 0, 0))
        riImageCombo.Items.Add(New ImageComboBoxItem("Birthday", 1, 1))
        riImageCombo.Items.Add(New ImageComboBoxItem("Exam", 2, 2))
        riImageCombo.Items.Add(New ImageComboBoxItem("Task", 3, 3))
        riImageCombo.Items.Add(New ImageComboBoxItem("Unknown", 4, 4))


        ' Use the default glyph alignment in the ComboBoxEdit box. 
        riImageCombo.GlyphAlignment = DevExpress.Utils.HorzAlignment.Default

        ' Apply the custom images to the GridColumn. 
        ' The Icon column now draws its numeric label ID as image plus caption through this
        ' editor.
        GridView.Columns("Icon").ColumnEdit = riImageCombo

    End Sub
#End Region

    ''' <summary>
    ''' Pressing Enter in the snooze combo applies the choice through ReadSnoozeTimespan.
    ''' </summary>
    Private Sub TimeComboBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TimeComboBox.KeyDown

        If IsSorting = True Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            ReadSnoozeTimespan()
        End If
    End Sub

    ''' <summary>
    ''' Fires for every selection change, including the one DefaultTime makes at load. Index -1,
    ''' meaning no selection, is ignored.
    ''' </summary>
    Private Sub TimeComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TimeComboBox.SelectedIndexChanged

        If IsSorting = True Then
            Exit Sub
        End If

        If TimeComboBox.SelectedIndex >= 0 Then
            ReadSnoozeTimespan()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the combo also runs ReadSnoozeTimespan, so a typed value is applied when focus moves
    ''' away.
    ''' </summary>
    Private Sub TimeComboBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TimeComboBox.Validating
        ReadSnoozeTimespan()
    End Sub

    ''' <summary>
    ''' Turns the combo's text, a count and a unit ("5 minutes", "1 hour", "2 days", "1 week"),
    ''' into SnoozeTimespan. Text without a count and a known unit leaves the span as it was.
    ''' </summary>
    Private Sub ReadSnoozeTimespan()
        Dim words() As String = Split(Trim(TimeComboBox.Text), " ")
        If words.Length < 2 OrElse Not IsNumeric(words(0)) Then Exit Sub

        Select Case LCase(words(1)).TrimEnd("s"c)
            Case "minute"
                SnoozeTimespan = TimeSpan.FromMinutes(CDbl(words(0)))
            Case "hour"
                SnoozeTimespan = TimeSpan.FromHours(CDbl(words(0)))
            Case "day"
                SnoozeTimespan = TimeSpan.FromDays(CDbl(words(0)))
            Case "week"
                SnoozeTimespan = TimeSpan.FromDays(7 * CDbl(words(0)))
        End Select
    End Sub

    ''' <summary>
    ''' Snoozes the focused reminder by SnoozeTimespan and takes it off the list until it fires
    ''' again. An appointment whose reminder was switched off gets a reminder at start time
    ''' (TimeBeforeStart zero) before being snoozed.
    ''' </summary>
    Private Sub ReminderSnooze(sender As Object, e As System.EventArgs) Handles SnoozeButton.Click

        IsLoading = True

        Dim recordIndex As Integer = 0

        Try
            If AppOptions.ReminderRecords.Count > 0 Then
                If Me.GridView.FocusedRowHandle >= 0 Then
                    Dim row As GridIBindingListReminderRecord = DirectCast(Me.GridView.GetRow(Me.GridView.FocusedRowHandle), GridIBindingListReminderRecord)
                    Dim datasource As GridIBindingListReminderRecords = DirectCast(Me.GridControl.DataSource, GridIBindingListReminderRecords)
                    Dim index As Int32 = datasource.IndexOf(row)

                    ' The Index cell is the row's position in ReminderRecords. The check below
                    ' guards against an Index beyond the collection's current Count.
                    recordIndex = CInt(Me.GridView.GetRowCellValue(Me.GridView.FocusedRowHandle, Me.GridView.Columns.Item("Index")))

                    If recordIndex <= AppOptions.ReminderRecords.Count Then

                        Dim itemAppointment As Appointment
                        itemAppointment = AppOptions.ReminderRecords.Item(recordIndex)


                        If itemAppointment.HasReminder Then
                            itemAppointment.Reminder.Snooze(SnoozeTimespan)

                        Else
                            itemAppointment.HasReminder = True

                            itemAppointment.Reminder.TimeBeforeStart = New System.TimeSpan(0, 0, 0, 0, 0)
                            itemAppointment.Reminder.Snooze(SnoozeTimespan)

                        End If


                        ' Removing the record shifts every later position down by one. For
                        ' example, old record 3 becomes 2. RefreshReminders renumbers all Index
                        ' cells straight away, and it keeps focus on the same row handle, clamped
                        ' to the new last row.
                        AppOptions.ReminderRecords.Remove(recordIndex)
                        RefreshReminders(Me.GridView.FocusedRowHandle)

                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure during the snooze falls back to a plain rebuild, so the grid again
            ' matches ReminderRecords.
            RefreshReminders(-1)
        End Try

        IsLoading = False

    End Sub
    ''' <summary>
    ''' Dismisses the focused reminder and always removes it from ReminderRecords.
    ''' shouldDismiss decides whether Reminder.Dismiss is actually called.
    ''' </summary>
    Private Sub ReminderDismiss(sender As Object, e As System.EventArgs) Handles DismissButton.Click

        IsLoading = True

        Dim shouldDismiss As Boolean

        Dim recordIndex As Integer = 0

        If AppOptions.ReminderRecords.Count > 0 Then
            If Me.GridView.FocusedRowHandle >= 0 Then
                shouldDismiss = True

                Dim datasource As GridIBindingListReminderRecords
                Dim row As GridIBindingListReminderRecord = DirectCast(Me.GridView.GetRow(Me.GridView.FocusedRowHandle), GridIBindingListReminderRecord)
                datasource = DirectCast(Me.GridControl.DataSource, GridIBindingListReminderRecords)


                Dim index As Int32 = datasource.IndexOf(row)


                ' Index maps the focused row back to its Appointment in ReminderRecords; see
                ' RefreshReminders.
                recordIndex = CInt(Me.GridView.GetRowCellValue(Me.GridView.FocusedRowHandle, Me.GridView.Columns.Item("Index")))

                If recordIndex <= AppOptions.ReminderRecords.Count Then

                    Dim itemAppointment As Appointment = AppOptions.ReminderRecords(recordIndex)

                    If itemAppointment IsNot Nothing Then
                        If itemAppointment.IsRecurring Then
                            If itemAppointment.HasReminder = True Then
                                If itemAppointment.Type = AppointmentType.Occurrence Then
                                    If itemAppointment.RecurrencePattern IsNot Nothing Then

                                        Try

                                            Dim rp As Appointment = itemAppointment.RecurrencePattern

                                            Dim rRem As RecurringReminder = DirectCast(rp.Reminder, RecurringReminder)

                                            ' This applies to a recurring occurrence with a
                                            ' reminder. When the pattern's AlertOccurrenceIndex is
                                            ' -1 and this is the last occurrence (RecurrenceIndex
                                            ' = OccurrenceCount - 1), its index is stored in the
                                            ' pattern's colParentMax field and Dismiss is skipped.
                                            If rRem.AlertOccurrenceIndex = -1 Then
                                                'Set max here
                                                If itemAppointment.RecurrenceIndex = itemAppointment.RecurrenceInfo.OccurrenceCount - 1 Then
                                                    itemAppointment.RecurrencePattern.CustomFields(CustomFieldNames.ScheduleColumns.colParentMax) = itemAppointment.RecurrenceIndex
                                                    shouldDismiss = False
                                                End If
                                            Else
                                                ' Otherwise the occurrence just before
                                                ' AlertOccurrenceIndex is checked. With
                                                ' AlertOccurrenceIndex 4, RecurrenceIndex 3 and a
                                                ' stored max of 2, the max becomes 3 and Dismiss is
                                                ' skipped. A stored max of 3 or more lets Dismiss
                                                ' run.
                                                If (rRem.AlertOccurrenceIndex - 1 = itemAppointment.RecurrenceIndex) Then
                                                    If CDbl(itemAppointment.RecurrencePattern.CustomFields(CustomFieldNames.ScheduleColumns.colParentMax)) < itemAppointment.RecurrenceIndex Then
                                                        itemAppointment.RecurrencePattern.CustomFields(CustomFieldNames.ScheduleColumns.colParentMax) = itemAppointment.RecurrenceIndex
                                                        shouldDismiss = False
                                                    End If
                                                End If
                                            End If

                                        Catch ex As Exception
                                            'Do nothing, just dismiss.

                                        End Try

                                    Else
                                        'recurrencePattern not found for some reason
                                        itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0
                                    End If
                                Else
                                    'appointment is a recurrencePattern, new snooze behavior disabled
                                    itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0
                                End If

                            Else
                                'No reminder exists.
                                itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0
                            End If

                        Else
                            'Not a recurring item
                            itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0
                        End If


                    End If

                    ' In every other case, for example a non-recurring item, a pattern, no
                    ' reminder, or an exception in the block above, ReminderSet was set to 0 and the
                    ' reminder is dismissed.
                    If itemAppointment.HasReminder And shouldDismiss Then
                        itemAppointment.Reminder.Dismiss()
                    End If


                    ' The record leaves the list even when Dismiss was skipped. The rebuild then
                    ' renumbers Index and keeps the focus position.
                    AppOptions.ReminderRecords.Remove(recordIndex)
                    RefreshReminders(Me.GridView.FocusedRowHandle)

                End If

            End If
        End If

        IsLoading = False


    End Sub
    ''' <summary>
    ''' Applies the same per-item rules as ReminderDismiss to every record, then empties
    ''' ReminderRecords. Only a Yes answer acts; No and Cancel leave everything unchanged.
    ''' </summary>
    Private Sub ReminderDismissAll(sender As Object, e As System.EventArgs) Handles DismissAllButton.Click

        IsLoading = True

        Dim shouldDismiss As Boolean

        Dim ReminderQuery As String = "Dismiss all reminders?"
        Dim ReminderCaption As String = "StudyMinder: Dismiss All Reminders"

        If AppOptions.ReminderRecords.Count > 0 Then
            Dim result As Integer = MessageBox.Show(ReminderQuery, ReminderCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then
                For Each reminder As Appointment In AppOptions.ReminderRecords
                    ' shouldDismiss is reset to True for each item, so skipping Dismiss for one
                    ' occurrence never carries over to the next.
                    shouldDismiss = True
                    If reminder IsNot Nothing Then

                        If reminder.IsRecurring Then
                            If reminder.HasReminder Then
                                If reminder.Type = AppointmentType.Occurrence Then
                                    If reminder.RecurrencePattern IsNot Nothing Then


                                        Try
                                            Dim rp As Appointment = reminder.RecurrencePattern

                                            Dim rRem As RecurringReminder = DirectCast(rp.Reminder, RecurringReminder)

                                            If rRem.AlertOccurrenceIndex = -1 Then
                                                'Set max here
                                                If reminder.RecurrenceIndex = reminder.RecurrenceInfo.OccurrenceCount - 1 Then
                                                    reminder.RecurrencePattern.CustomFields(CustomFieldNames.ScheduleColumns.colParentMax) = reminder.RecurrenceIndex
                                                    shouldDismiss = False
                                                End If
                                            Else
                                                If (rRem.AlertOccurrenceIndex - 1 = reminder.RecurrenceIndex) Then
                                                    If CDbl(reminder.RecurrencePattern.CustomFields(CustomFieldNames.ScheduleColumns.colParentMax)) < reminder.RecurrenceIndex Then
                                                        reminder.RecurrencePattern.CustomFields(CustomFieldNames.ScheduleColumns.colParentMax) = reminder.RecurrenceIndex
                                                        shouldDismiss = False
                                                    End If
                                                End If
                                            End If

                                        Catch ex As Exception
                                            'Do nothing, just dismiss.
                                        End Try

                                    Else
                                        'recurrencePattern not found for some reason
                                        reminder.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0
                                    End If
                                Else
                                    'appointment is a recurrencePattern, new snooze behavior disabled
                                    reminder.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0

                                End If
                            Else
                                reminder.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0

                            End If
                        Else
                            reminder.CustomFields(CustomFieldNames.ScheduleColumns.ReminderSet) = 0

                        End If


                    End If

                    If reminder.HasReminder And shouldDismiss Then
                        reminder.Reminder.Dismiss()
                    End If

                Next

                ' The collection is cleared only after the loop, because removing items while For
                ' Each walks the collection would disturb the enumeration.
                AppOptions.ReminderRecords.Clear()
                RefreshReminders(-1)

            End If
        End If
        IsLoading = False

    End Sub

    ''' <summary>
    ''' Double-clicking a row and the View / Edit button both open the focused appointment's editor.
    ''' </summary>
    Private Sub OpenFocusedAppointment(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick, ViewButton.Click
        ShowAppointmentEditForm()
    End Sub


#Region "GridSelectionChanged"
    Private Sub GridKeyUpHandler(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyUp
        GridSelectionChanged()
    End Sub

    Private Sub GridRowClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView.RowClick
        GridSelectionChanged()
    End Sub

    ''' <summary>
    ''' Copies the focused appointment's subject, start and type icon into the header. It turns
    ''' Snooze off for a recurring occurrence whose pattern reminder has AlertOccurrenceIndex -1, or
    ''' whose RecurrenceIndex is one below AlertOccurrenceIndex.
    ''' </summary>
    Private Sub GridSelectionChanged()


        ' A pending reload request is served first, so the Index read below refers to the current
        ' ReminderRecords.
        If AppOptions.WasLoadedIntoList Then
            RefreshReminders(-1)
        End If

        Dim recordIndex As Integer = 0

        If AppOptions.ReminderRecords.Count > 0 Then
            If Me.GridView.FocusedRowHandle >= 0 Then


                ' Snooze is re-enabled for every new focus and turned off again below only when
                ' the recurrence rules apply.
                Me.SnoozeButton.Enabled = True

                Dim row As GridIBindingListReminderRecord = DirectCast(Me.GridView.GetRow(Me.GridView.FocusedRowHandle), GridIBindingListReminderRecord)
                Dim datasource As GridIBindingListReminderRecords = DirectCast(Me.GridControl.DataSource, GridIBindingListReminderRecords)


                Dim index As Int32 = datasource.IndexOf(row)

                recordIndex = CInt(Me.GridView.GetRowCellValue(Me.GridView.FocusedRowHandle, Me.GridView.Columns.Item("Index")))

                If recordIndex <= AppOptions.ReminderRecords.Count Then

                    Try


                        Dim itemAppointment As Appointment

                        itemAppointment = AppOptions.ReminderRecords(recordIndex)

                        Me.EventDescriptionLabel.Text = itemAppointment.Subject
                        ' The start is shown as "Time: ", then the short date, then a 12-hour time
                        ' with AM/PM.
                        Me.EventTimeLabel.Text = "Time: " & Format(itemAppointment.Start, "d") & " " & Format(itemAppointment.Start, "h:mm tt")

                        'set Icon here

                        Dim iconcode As Object

                        iconcode = itemAppointment.CustomFields(CustomFieldNames.ScheduleColumns.Kind)

                        ' Label IDs 0 to 3 pick the same images ImageColumn gives the Type column.
                        ' Any other value, including a missing field that throws into the empty
                        ' Catch, leaves or sets the blank image.
                        If iconcode = 0 Then
                            Me.IconLabel.Appearance.Image = AppOptions.ReminderImages.Images(2)
                        ElseIf iconcode = 1 Then
                            Me.IconLabel.Appearance.Image = AppOptions.ReminderImages.Images(5)
                        ElseIf iconcode = 2 Then
                            Me.IconLabel.Appearance.Image = AppOptions.ReminderImages.Images(4)
                        ElseIf iconcode = 3 Then
                            Me.IconLabel.Appearance.Image = AppOptions.ReminderImages.Images(6)
                        Else
                            Me.IconLabel.Appearance.Image = AppOptions.ReminderImages.Images(10)
                        End If


                        If itemAppointment IsNot Nothing Then
                            If itemAppointment.IsRecurring Then
                                If itemAppointment.HasReminder Then
                                    If itemAppointment.Type = AppointmentType.Occurrence Then
                                        If itemAppointment.RecurrencePattern IsNot Nothing Then

                                            Dim rp As Appointment = itemAppointment.RecurrencePattern

                                            Dim rRem As RecurringReminder = DirectCast(rp.Reminder, RecurringReminder)

                                            'Disable snooze if this is the last reminder
                                            If rRem.AlertOccurrenceIndex = -1 Then
                                                ' An AlertOccurrenceIndex of -1 disables Snooze for
                                                ' any occurrence of this pattern, whatever its
                                                ' RecurrenceIndex.
                                                SnoozeButton.Enabled = False

                                            Else
                                                If (rRem.AlertOccurrenceIndex >= 0) Then
                                                    If (rRem.AlertOccurrenceIndex - 1 = itemAppointment.RecurrenceIndex) Then
                                                        SnoozeButton.Enabled = False

                                                    End If
                                                End If
                                            End If

                                        End If
                                    End If
                                End If
                            End If

                        End If


                    Catch
                    End Try

                End If
            End If
        Else

            ' With no reminders the header is cleared and shows the task image (index 6).
            Me.EventDescriptionLabel.Text = ""
            Me.EventTimeLabel.Text = ""
            Me.IconLabel.Appearance.Image = AppOptions.ReminderImages.Images(6)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Opens the edit dialog for the focused appointment. IsLoading stays True while the dialog is
    ''' open, so timer ticks do not rebuild the grid underneath it.
    ''' </summary>
    Private Sub ShowAppointmentEditForm()

        If AppOptions.WasLoadedIntoList Then
            RefreshReminders(-1)
        End If

        IsLoading = True

        Dim recordIndex As Int32 = 0

        Try
            If AppOptions.ReminderRecords.Count > 0 Then

                If Me.GridView.FocusedRowHandle >= 0 Then
                    Dim row As GridIBindingListReminderRecord = DirectCast(Me.GridView.GetRow(Me.GridView.FocusedRowHandle), GridIBindingListReminderRecord)
                    Dim datasource As GridIBindingListReminderRecords = DirectCast(Me.GridControl.DataSource, GridIBindingListReminderRecords)


                    Dim index As Int32 = datasource.IndexOf(row)
                    recordIndex = CInt(Me.GridView.GetRowCellValue(Me.GridView.FocusedRowHandle, Me.GridView.Columns.Item("Index")))

                    Dim ItemAppointment As Appointment
                    ItemAppointment = AppOptions.ReminderRecords(recordIndex)

                    ' The edit dialog does not refresh the grid itself. Changes show up at the
                    ' next timer tick, or sooner if WasLoadedIntoList is set.
                    AppOptions.AppointmentForms.ShowEditAppointmentForm(ItemAppointment)


                End If
            End If

        Catch ex As Exception
            ' A failed lookup, such as an Index no longer in ReminderRecords, just rebuilds the
            ' grid.
            RefreshReminders(-1)


        End Try

        IsLoading = False

    End Sub

    ''' <summary>
    ''' Runs every 15 seconds (the designer's Interval of 15000). A tick is skipped entirely while
    ''' IsLoading is True, so an update can never start inside another one.
    ''' </summary>
    Private Sub TimerUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles UpdateTimer.Tick
        If IsLoading = False Then
            UpdateReminderRows()
            UpdateTimer.Interval = 15000
        End If
    End Sub
End Class
