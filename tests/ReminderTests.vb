' Reminders: an item's reminder falling due reaches the Reminders window (FormReminders) through the main program's
' own chain (the storage's check, HandleReminders, AppOptions.ReminderRecords, the window's timer); snooze and dismiss
' there; and the rules they rest on (the snooze spans, a series' occurrence index).
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.XtraScheduler
Imports StudyMinder4
Imports Xunit

Public Class ReminderTests

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using connection As New SqlCeConnection("Data Source=" & MainStart.Database), command As New SqlCeCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ' The program started a second time on a term "Fall" with its class, holding one assignment "Essay" of that class
    ' that starts in a minute (and daysAhead days) with a reminder 5 minutes (and those days) before it (so due now),
    ' stored as the scheduler stores it; a series when occurrences > 0: daily from yesterday, that many times, its
    ' reminder on today's occurrence (index 1); and a second one like it a minute later when second is given. Returns
    ' the Reminders window once the program has raised it.
    Private Shared Function StartWithDueReminder(start As MainStart, Optional occurrences As Integer = 0, Optional second As String = Nothing, Optional daysAhead As Integer = 0) As FormReminders
        start.Start()
        start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        Scalar("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)", Today.AddDays(-30), Today.AddDays(60))
        Scalar("INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'Math', '#FF0000', 0)")
        Dim first As Date = Now.AddMinutes(1).AddDays(If(occurrences > 0, -1, daysAhead))
        Dim reminder As New XElement("Reminder", New XAttribute("TimeBeforeStart", TimeSpan.FromMinutes(5).Add(TimeSpan.FromDays(daysAhead))), New XAttribute("AlertTime", Now.AddMinutes(-4)))
        Dim series As Object = DBNull.Value
        If occurrences > 0 Then
            reminder.Add(New XAttribute("AlertOccurrenceIndex", 1))
            series = New XElement("RecurrenceInfo", New XAttribute("Id", Guid.NewGuid()), New XAttribute("Type", "Daily"), New XAttribute("Periodicity", 1), New XAttribute("WeekDays", 0),
                                  New XAttribute("Range", "OccurrenceCount"), New XAttribute("OccurrenceCount", occurrences), New XAttribute("End", first)).ToString()
        End If
        Scalar("INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet, OccurrenceCount, ReminderSet, ReminderInfo, RecurrenceInfo) " &
               "VALUES (0, @p0, 'Essay', @p1, @p2, 0, 0, 22, 1, 2, 0, 1, -1, 1, @p3, @p4)", If(occurrences > 0, 1, 0), first, first.AddHours(1), reminder.ToString(), series)
        If second IsNot Nothing Then
            Scalar("INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet, OccurrenceCount, ReminderSet, ReminderInfo) " &
                   "VALUES (0, 0, @p0, @p1, @p2, 0, 0, 22, 1, 2, 0, 1, -1, 1, @p3)", second, first.AddMinutes(1), first.AddHours(1), reminder.ToString())
        End If
        start.Close()

        start.Start()
        start.Show()
        Dim window As FormReminders = Global.StudyMinder4.My.MyProject.Forms.FormReminders
        Dim until As Date = Now.AddSeconds(20)
        Do While Not window.Visible AndAlso Now < until
            Application.DoEvents()
        Loop
        Return window
    End Function

    Private Shared Function Cell(window As FormReminders, column As String) As Object
        Return window.GridView.GetRowCellValue(0, window.GridView.Columns.ColumnByFieldName(column))
    End Function

    <Fact>
    Public Sub DueReminderRaisesTheRemindersWindow()
        Using home As New TempHome(), start As New MainStart()
            Dim window As FormReminders = StartWithDueReminder(start, daysAhead:=3)

            Assert.True(window.Visible)
            Assert.Equal(1, window.GridView.DataRowCount)
            Assert.Equal("Essay", Cell(window, "Description"))
            Assert.Equal("3 Days Till Due", Cell(window, "Time"))
            Assert.Equal(0, CInt(Cell(window, "Icon")))
            Assert.Equal("Essay", window.EventDescriptionLabel.Text)
            Assert.Same(start.Main.ReminderRecords(1), start.Main.Storage.Appointments(0))
        End Using
    End Sub

    <Fact>
    Public Sub SnoozeMovesTheReminderByTheChosenSpan()
        Using home As New TempHome(), start As New MainStart()
            Dim window As FormReminders = StartWithDueReminder(start)
            window.TimeComboBox.SelectedIndex = window.TimeComboBox.Properties.Items.IndexOf("2 hours")
            window.SnoozeButton.PerformClick()

            Assert.Equal(0, window.GridView.DataRowCount)
            Assert.Equal(0, start.Main.ReminderRecords.Count)
            Dim alert As Date = CDate(XElement.Parse(CStr(Scalar("SELECT ReminderInfo FROM Schedule"))).Attribute("AlertTime"))
            Assert.InRange(alert, Now.AddMinutes(119), Now.AddMinutes(120))
            start.Main.Storage.TriggerAlerts()
            Assert.Equal(0, start.Main.ReminderRecords.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DismissRemovesTheReminder()
        Using home As New TempHome(), start As New MainStart()
            Dim window As FormReminders = StartWithDueReminder(start)
            window.DismissButton.PerformClick()

            Assert.Equal(0, window.GridView.DataRowCount)
            Assert.Equal(0, start.Main.ReminderRecords.Count)
            Assert.True(IsDBNull(Scalar("SELECT ReminderInfo FROM Schedule")))
            Assert.Equal(0, CInt(Scalar("SELECT ReminderSet FROM Schedule")))
            start.Main.Storage.TriggerAlerts()
            Assert.Equal(0, start.Main.ReminderRecords.Count)
            ' Closing passes the licence check of the trial and only hides the window, to be raised again.
            window.Close()
            Assert.False(window.Visible Or window.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub DismissAllDismissesEveryReminder()
        Using home As New TempHome(), start As New MainStart()
            Dim window As FormReminders = StartWithDueReminder(start, second:="Lab report")
            Assert.Equal(2, window.GridView.DataRowCount)

            Assert.Equal({"Dismiss all reminders?"}, Dialogs.Press(window, "btnDismissAll", DialogResult.Yes))
            Assert.Equal(0, window.GridView.DataRowCount)
            Assert.Equal({"0", "0", "0"}, {Scalar("SELECT COUNT(ReminderInfo) FROM Schedule"), Scalar("SELECT MAX(ReminderSet) FROM Schedule"), Scalar("SELECT MIN(ReminderSet) FROM Schedule")}.Select(AddressOf Convert.ToString))
        End Using
    End Sub

    ' The combo's choices, as ReadSnoozeTimespan reads them when one is picked.
    <Theory>
    <InlineData("5 minutes", 5)>
    <InlineData("1 hour", 60)>
    <InlineData("16 hours", 960)>
    <InlineData("1 day", 1440)>
    <InlineData("2 days", 2880)>
    <InlineData("1 week", 10080)>
    Public Sub SnoozeSpans(choice As String, minutes As Integer)
        Using window As New FormReminders()
            window.TimeComboBox.SelectedIndex = window.TimeComboBox.Properties.Items.IndexOf(choice)
            Dim span As Object = GetType(FormReminders).GetField("SnoozeTimespan", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window)
            Assert.Equal(TimeSpan.FromMinutes(minutes), span)
        End Using
    End Sub

    ' Dismissing today's occurrence of a series moves its reminder on to tomorrow's occurrence, or ends it when today's was
    ' the last (-1); the occurrence alerted is kept on the series, in its OccurrenceCount column, so that collecting the
    ' alerts again (as after a reload or at the next start) does not bring the dismissed one back.
    <Theory>
    <InlineData(3, 2)>
    <InlineData(2, -1)>
    Public Sub DismissedOccurrenceStaysDismissed(occurrences As Integer, nextAlert As Integer)
        Using home As New TempHome(), start As New MainStart()
            Dim window As FormReminders = StartWithDueReminder(start, occurrences)
            Assert.Equal(1, CType(start.Main.ReminderRecords(1), Appointment).RecurrenceIndex)
            window.DismissButton.PerformClick()

            Dim series As Appointment = start.Main.Storage.Appointments(0)
            Assert.Equal(nextAlert, DirectCast(series.Reminder, RecurringReminder).AlertOccurrenceIndex)
            Assert.Equal(1, CInt(Scalar("SELECT OccurrenceCount FROM Schedule")))
            GetType(FormMain).GetMethod("CollectRecurringAlerts", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(start.Main, Nothing)
            Assert.Equal(0, start.Main.ReminderRecords.Count)
        End Using
    End Sub

End Class
