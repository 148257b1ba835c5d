' Items (assignments, tasks, ...) added, edited and deleted through the main form's calendar and the item editor
' (FormAppointments), and the editor's rules.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports StudyMinder4
Imports Xunit

Public Class ItemTests

    Private Shared Sub Execute(database As String, sql As String, ParamArray values() As Object)
        Using connection As New SqlCeConnection("Data Source=" & database), command As New SqlCeCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
            Next
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' The Schedule rows as "Kind|Subject|ClassID|TermID|Label", by ID.
    Private Shared Function Rows(database As String) As String()
        Dim table As New DataTable
        Using connection As New SqlCeConnection("Data Source=" & database), command As New SqlCeCommand("SELECT Kind, Subject, ClassID, TermID, Label FROM Schedule ORDER BY ID", connection)
            connection.Open()
            table.Load(command.ExecuteReader())
        End Using
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ' The seed database with the term Fall (ID 1), its class Math (ID 1), an assignment "Essay" (ID 1) and a task
    ' "Laundry" (ID 2); then the main form shown over it, its trial dialog continued and its messages answered.
    Private Shared Function OpenMain(home As TempHome, ByRef database As String) As FormMain
        database = home.CopySeed("QuadeVik/StudyMinder4")
        AppDomain.CurrentDomain.SetData("DataDirectory", Path.GetDirectoryName(database))
        Execute(database, "INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)", Today.AddDays(-30), Today.AddDays(60))
        Execute(database, "INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (1, 'Math', '#FF0000', 0)")
        Execute(database, "INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet) VALUES (0, 0, 'Essay', @p0, @p1, 0, 0, 22, 1, 1, 0, 1)", Today.AddHours(9), Today.AddHours(10))
        Execute(database, "INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, Done, DateSet) VALUES (4, 0, 'Laundry', @p0, @p1, 0, 0, 0, 0, 1)", Today.AddHours(11), Today.AddHours(12))
        Dim main As FormMain = Global.StudyMinder4.My.MyProject.Forms.FormMain
        Drive(Sub() main.Show(), Nothing)
        Return main
    End Function

    ' Runs action while a timer works the windows it opens: FormKind gets kind pressed, the item editor gets edit
    ' (run after the tick, so its own message boxes are worked too), and message boxes take answers in turn
    ' (OK past the end). Returns the message boxes' texts.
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
                            Dim field As FieldInfo = shown.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                            texts.Add(If(field Is Nothing, shown.Text, CStr(field.GetValue(shown))))
                            shown.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    Private Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Private Shared Function Field(Of T)(target As Object, name As String) As T
        Return CType(target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target), T)
    End Function

    Private Shared Function Item(main As FormMain, subject As String) As DevExpress.XtraScheduler.Appointment
        For i As Integer = 0 To main.Storage.Appointments.Count - 1
            If main.Storage.Appointments(i).Subject = subject Then Return main.Storage.Appointments(i)
        Next
        Return Nothing
    End Function

    ' A task added from the calendar (the kind chooser, then the editor), an assignment from the calendar menu, the
    ' stored assignment edited and the stored task deleted in the editor: each lands in Schedule at once.
    <Fact>
    Public Sub AddEditAndDeleteItems()
        Using home As New TempHome()
            Dim database As String = Nothing
            Dim main As FormMain = OpenMain(home, database)
            Try
                ' The new row's ID is fetched with the program's own (hidden) query, which fails: one message each.
                Dim texts = Drive(Sub() Invoke(main.Scheduler, "CreateAppointment", False),
                                  Sub(editor)
                                      editor.SubjectEdit.Text = "Call home"
                                      editor.ConfirmButton.PerformClick()
                                  End Sub)
                Assert.Equal(1, texts.Count)
                Drive(Sub() Invoke(main, "MyNewAssignment", main, EventArgs.Empty),
                      Sub(editor)
                          editor.SubjectEdit.Text = "Quiz"
                          editor.ClassComboBox.SelectedIndex = 0
                          editor.ConfirmButton.PerformClick()
                      End Sub)
                Drive(Sub() main.Scheduler.ShowEditAppointmentForm(Item(main, "Essay")),
                      Sub(editor)
                          editor.SubjectEdit.Text = "Long essay"
                          editor.ConfirmButton.PerformClick()
                      End Sub)
                Drive(Sub() main.Scheduler.ShowEditAppointmentForm(Item(main, "Laundry")),
                      Sub(editor) editor.CancelButton.PerformClick(), DialogResult.Yes)

                Assert.Equal({"0|Long essay|1|1|22", "4|Call home|||0", "0|Quiz|1|1|22"}, Rows(database))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

End Class
