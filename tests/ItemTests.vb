' Items (assignments, tasks, events) added, edited and deleted through the main form's calendar and the item editor
' (FormAppointments), and the editor's rules.
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Windows.Forms
Imports StudyMinder4
Imports Xunit

Public Class ItemTests

    ' The main program started twice on a fresh HOME: between the starts the term Fall (ID 2, ID 1 is the trial's
    ' marker) with its class Math (ID 1), the assignment "Essay" and the task "Laundry" are put in the database.
    Private Shared Function OpenMain(start As MainStart) As FormMain
        start.Start()
        start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        Using connection As New SqlCeConnection("Data Source=" & MainStart.Database)
            connection.Open()
            For Each sql As String In {"INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)",
                                       "INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'Math', '#FF0000', 0)",
                                       "INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet, DueDate) VALUES (0, 0, 'Essay', @p2, @p2, 0, 0, 22, 1, 2, 0, 1, @p2)",
                                       "INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, Done, DateSet, DueDate) VALUES (4, 0, 'Laundry', @p2, @p2, 0, 0, 0, 0, 1, @p2)"}
                Using command As New SqlCeCommand(sql, connection)
                    command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p0", .Value = Today.AddDays(-30)})
                    command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p1", .Value = Today.AddDays(60)})
                    command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p2", .Value = Today.AddHours(20)})
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        start.Close()
        start.Start()
        start.Show()
        Return start.Main
    End Function

    ' The Schedule rows as "Kind|Subject|ClassID|TermID|Label", by ID.
    Private Shared Function Rows() As String()
        Dim table As New DataTable
        Using connection As New SqlCeConnection("Data Source=" & MainStart.Database), command As New SqlCeCommand("SELECT Kind, Subject, ClassID, TermID, Label FROM Schedule ORDER BY ID", connection)
            connection.Open()
            table.Load(command.ExecuteReader())
        End Using
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ' Runs action while a timer works the windows it opens: FormKind gets its Task button, the item editor gets edit
    ' (run after the tick, so that the message boxes the editor opens are worked too), and message boxes take
    ' answers in turn (OK past the end). Returns the message boxes' texts.
    Private Shared Function Drive(action As Action, edit As Action(Of FormAppointments), ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each shown As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
                        If Not seen.Add(shown) Then Continue For
                        If TypeOf shown Is FormAppointments Then
                            shown.BeginInvoke(Sub() edit(DirectCast(shown, FormAppointments)))
                        ElseIf TypeOf shown Is FormKind Then
                            DirectCast(shown, FormKind).TaskButton.PerformClick()
                        Else
                            texts.Add(MessageText(shown))
                            shown.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    Private Shared Function Invoke(target As Object, type As Type, name As String, ParamArray args() As Object) As Object
        Return type.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Private Shared Function Editor(Of T)(form As FormAppointments, name As String) As T
        Return CType(GetType(FormAppointments).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), T)
    End Function

    Private Shared Sub Open(main As FormMain, subject As String)
        For i As Integer = 0 To main.Storage.Appointments.Count - 1
            If main.Storage.Appointments(i).Subject = subject Then
                main.Scheduler.ShowEditAppointmentForm(main.Storage.Appointments(i))
                Return
            End If
        Next
    End Sub

    ' A task added in the calendar (its kind chosen in FormKind), an assignment from the calendar menu, the stored
    ' assignment edited and the stored task edited, then deleted in the editor (Yes to any prompt, so a save of the
    ' deleted task would bring it back): each is in Schedule at once. The program's own ID query is a hidden string
    ' and fails with a message, but the adapter gives a new row its ID, so a new item can be edited in the same
    ' session and the item that the first start's closing adds and removes again is gone. An edit that the database
    ' does not take (its row removed meanwhile) is reported in the same way.
    <Fact>
    Public Sub AddEditAndDeleteItems()
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)

            Dim texts = Drive(Sub() Invoke(main.Scheduler, GetType(DevExpress.XtraScheduler.SchedulerControl), "CreateAppointment", False),
                              Sub(form)
                                  form.SubjectEdit.Text = "Call home"
                                  form.ConfirmButton.PerformClick()
                              End Sub)
            Assert.Equal(1, texts.Count)
            Assert.Contains(App.ResourceStrings.GetString(70296), texts(0))
            Drive(Sub() Invoke(main, GetType(FormMain), "MyNewAssignment", main, EventArgs.Empty),
                  Sub(form)
                      form.SubjectEdit.Text = "Quiz"
                      form.ClassComboBox.SelectedIndex = 0
                      form.ConfirmButton.PerformClick()
                  End Sub)
            Drive(Sub() Open(main, "Quiz"),
                  Sub(form)
                      form.SubjectEdit.Text = "Quiz 2"
                      form.ConfirmButton.PerformClick()
                  End Sub)
            Drive(Sub() Open(main, "Essay"),
                  Sub(form)
                      form.SubjectEdit.Text = "Long essay"
                      form.ConfirmButton.PerformClick()
                  End Sub)
            Drive(Sub() Open(main, "Laundry"),
                  Sub(form)
                      form.SubjectEdit.Text = "Wash"
                      form.DeleteButton.PerformClick()
                  End Sub, DialogResult.Yes, DialogResult.Yes)

            Assert.Equal({"0|Long essay|1|2|22", "4|Call home|-1|-1|0", "0|Quiz 2|1|2|22"}, Rows())
            Assert.Equal(0, main.Database.Tables(App.ResourceStrings.GetString(23961)).Select("[" & App.ResourceStrings.GetString(1272) & "] < 0").Length)

            MainStart.Execute("DELETE FROM Schedule WHERE Subject = 'Quiz 2'")
            texts = Drive(Sub() Open(main, "Quiz 2"),
                          Sub(form)
                              form.SubjectEdit.Text = "Quiz 3"
                              form.ConfirmButton.PerformClick()
                          End Sub)
            Assert.Contains("UpdateCommand", Assert.Single(texts))
        End Using
    End Sub

    ' Closing the editor with unsaved changes asks first: Yes saves and closes, No closes without saving, Cancel
    ' keeps it open; Yes on an assignment without a class says so and keeps it open.
    <Theory>
    <InlineData(DialogResult.Yes, False, "Changed", False)>
    <InlineData(DialogResult.No, False, "Essay", False)>
    <InlineData(DialogResult.Cancel, False, "Essay", True)>
    <InlineData(DialogResult.Yes, True, "Essay", True)>
    Public Sub ClosingAsksToSaveChanges(answer As DialogResult, withoutClass As Boolean, subject As String, staysOpen As Boolean)
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)
            Dim stayed As Boolean
            Dim texts = Drive(Sub() Open(main, "Essay"),
                              Sub(form)
                                  form.SubjectEdit.Text = "Changed"
                                  If withoutClass Then form.ClassComboBox.SelectedIndex = -1
                                  form.Close()
                                  stayed = form.Visible
                                  If stayed Then form.Close()
                              End Sub, answer, If(withoutClass, DialogResult.OK, DialogResult.No), DialogResult.No)

            Assert.Equal(staysOpen, stayed)
            Assert.Equal(App.ResourceStrings.GetString(36722), texts(0))
            Assert.Equal(subject, Rows()(0).Split("|"c)(1))
        End Using
    End Sub

    ' On a term without classes a new assignment opens with no class picked; saving says so, keeps the editor open
    ' and stores nothing.
    <Fact>
    Public Sub NewAssignmentOnATermWithoutClasses()
        Using home As New TempHome(), start As New MainStart()
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Using connection As New SqlCeConnection("Data Source=" & MainStart.Database), command As New SqlCeCommand("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Winter', @p0, @p0, 0)", connection)
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p0", .Value = Today})
                connection.Open()
                command.ExecuteNonQuery()
            End Using
            start.Close()
            start.Start()
            start.Show()
            Dim selected As Integer, stayed As Boolean
            Dim texts = Drive(Sub() Invoke(start.Main, GetType(FormMain), "MyNewAssignment", start.Main, EventArgs.Empty),
                              Sub(form)
                                  selected = form.ClassComboBox.SelectedIndex
                                  form.SubjectEdit.Text = "Quiz"
                                  form.ConfirmButton.PerformClick()
                                  stayed = form.Visible
                                  form.Close()
                              End Sub, DialogResult.OK, DialogResult.No)

            Assert.Equal(-1, selected)
            Assert.True(stayed)
            Assert.Equal(App.ResourceStrings.GetString(35994), texts(0))
            Assert.Empty(Rows())
        End Using
    End Sub

    ' A task's percent done is kept to a whole 0 to 100 (anything else is 0%), and exactly 100% ticks Done.
    ' An assignment's estimated time is kept to hh:mm (99:59 at most) and its time left is that time less the
    ' percent done, as hours and minutes; its percent falls back to 0 as a task's does, which ticks its Done and
    ' leaves no time. Total points that are not a number are refused; 0 gives no grade.
    <Theory>
    <InlineData("Laundry", "75", "75%|False")>
    <InlineData("Laundry", "100", "100%|True")>
    <InlineData("Laundry", "150", "0%|False")>
    <InlineData("Laundry", "7a", "0%|False")>
    <InlineData("Essay", "150|01:00", "True|20#35678" & "20")>
    <InlineData("Essay", "20:40|50", "20:40|10#35678" & "20")>
    <InlineData("Essay", "130 : 75|0", "99:59|99#35678" & "59")>
    <InlineData("Essay", "45|0", "0||")>
    <InlineData("Essay", "45|abc", "||")>
    Public Sub EditorRules(subject As String, input As String, expected As String)
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)
            Dim refused As Boolean = input.EndsWith("abc")
            Dim result As String = Nothing
            Dim texts = Drive(Sub() Open(main, subject),
                              Sub(form)
                                  Dim values() As String = input.Split("|"c)
                                  If subject = "Laundry" Then
                                      form.TaskPercentCombo.EditValue = values(0)
                                      Invoke(form, GetType(FormAppointments), "ApplyPercentComplete")
                                      result = form.TaskPercentCombo.EditValue & "|" & form.CheckEditTaskDone.Checked
                                  ElseIf values(0).Contains(":") Then
                                      form.DurationComboBox.EditValue = values(0)
                                      form.AssignmentPercentCombo.EditValue = values(1)
                                      Invoke(form, GetType(FormAppointments), "CommitDuration")
                                      result = form.DurationComboBox.EditValue & "|" & form.TimeLeftEdit.EditValue
                                  ElseIf values(1).Contains(":") Then
                                      form.AssignmentPercentCombo.EditValue = values(0)
                                      form.DurationComboBox.EditValue = values(1)
                                      Invoke(form, GetType(FormAppointments), "CommitPercent")
                                      result = form.AssignmentDoneCheck.Checked & "|" & form.TimeLeftEdit.EditValue
                                  Else
                                      Editor(Of DevExpress.XtraEditors.TextEdit)(form, "PointsEarnedEdit").EditValue = values(0)
                                      Editor(Of DevExpress.XtraEditors.TextEdit)(form, "PointsPossibleEdit").EditValue = values(1)
                                      Invoke(form, GetType(FormAppointments), "ValidatePointsPossible")
                                      result = Editor(Of DevExpress.XtraEditors.TextEdit)(form, "PointsPossibleEdit").EditValue & "|" &
                                               Editor(Of DevExpress.XtraEditors.TextEdit)(form, "GradePercentEdit").EditValue & "|" &
                                               Editor(Of DevExpress.XtraEditors.TextEdit)(form, "GradeEdit").EditValue
                                  End If
                                  form.Close()
                              End Sub, If(refused, {DialogResult.OK, DialogResult.No}, {DialogResult.No}))

            Assert.Equal(If(refused, {App.ResourceStrings.GetString(35807) & App.ResourceStrings.GetString(35549)}, {}).
                         Concat({App.ResourceStrings.GetString(36722)}), texts)
            Assert.Equal(expected.Replace("#35678", App.ResourceStrings.GetString(35678)), result)
        End Using
    End Sub

End Class
