' The main form's views beside the calendar: the list of coming items, the assignment grid and the task grid (view
' switching, periods, double-click, cell edits, the command column, layouts kept, print preview), and the rules they
' rest on (the current term's filters, grade, time left, percent done).
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports StudyMinder4
Imports Xunit

Public Class ListTests

    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Private Shared Function Query(sql As String, ParamArray values() As Object) As String()
        Dim rows As New List(Of String)
        Using connection As New SqlCeConnection("Data Source=" & MainStart.Database), command As New SqlCeCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
            Next
            connection.Open()
            Using reader As SqlCeDataReader = command.ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) Convert.ToString(reader(i)))))
                End While
            End Using
        End Using
        Return rows.ToArray()
    End Function

    ' The program started on a fresh HOME, then again after the term Fall (ID 2; ID 1 is the trial's marker) was put
    ' in the database with Math (ID 1, grade notes) and the deleted History (ID 2), and these items: assignments Essay
    ' (today, 40% of 1:30 done) and Quiz (tomorrow) of Math, Paper of another term, Report of History; tasks Laundry
    ' (dated) and Desk (undated); study time Study (today), event Concert (next month), and Note without a kind.
    Private Shared Function OpenMain(start As MainStart) As FormMain
        start.Start()
        start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        Query("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)", Today.AddDays(-30), Today.AddDays(90))
        Query("INSERT INTO Classes (TermID, ClassName, BackColor, Notes, Deleted) VALUES (2, 'Math', '#FF0000', '7,5,3,2,1|1,1,1,1,1', 0)")
        Query("INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'History', '#00FF00', 1)")
        For Each item As Object() In {New Object() {0, "Essay", 1, 2, 1, Today.AddHours(20), "0130", "40", 22}, New Object() {0, "Quiz", 1, 2, 1, Today.AddHours(33), "0200", "0", 22},
                                      New Object() {0, "Paper", 1, 1, 1, Today.AddHours(20), "", "", 22}, New Object() {0, "Report", 2, 2, 1, Today.AddHours(20), "", "", 23},
                                      New Object() {4, "Laundry", 0, 2, 1, Today.AddHours(36), "0100", "0", 0}, New Object() {4, "Desk", 0, 2, 0, Today.AddHours(37), "0045", "0", 0},
                                      New Object() {1, "Study", 1, 2, 1, Today.AddHours(18), "", "", 22}, New Object() {3, "Concert", 0, 2, 1, DateSerial(Year(Today), Month(Today) + 1, 15), "", "", 5},
                                      New Object() {DBNull.Value, "Note", 1, 2, 1, Today.AddHours(20), "", "", 22}}
            Query("INSERT INTO Schedule (Kind, Type, Subject, ClassID, TermID, DateSet, StartDate, EndDate, EstTime, PercentComplete, Label, AllDay, Status, Done, " &
                  "Score, Total, Grade, GradePercent, TimeLeft, Priority, ReminderTime) VALUES (@p0, 0, @p1, @p2, @p3, @p4, @p5, @p5, @p6, @p7, @p8, 0, 0, 0, '', '', '', '', '', '', '')", item)
        Next
        start.Close()
        start.Start()
        start.Show()
        Return start.Main
    End Function

    ' Runs action while a timer works the windows it opens: the item editor's subject is noted and the editor closed,
    ' other dialogs (message boxes, print preview) are noted and take answers in turn (OK past the end), after the
    ' tick (a closing preview can open a message box).
    Private Shared Function Work(action As Action, ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each shown As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
                        If Not seen.Add(shown) Then Continue For
                        Dim editor = TryCast(shown, FormAppointments)
                        If editor IsNot Nothing Then
                            texts.Add(editor.SubjectEdit.Text)
                            editor.BeginInvoke(New Action(AddressOf editor.Close))
                            Continue For
                        End If
                        texts.Add(If(TypeOf shown Is PrintPreviewDialog, "preview", MessageText(shown)))
                        Dim answer As DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        shown.BeginInvoke(Sub() shown.DialogResult = answer)
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ' The subjects of a grid view's rows, in order.
    Private Shared Function Subjects(view As GridView) As String()
        Return Enumerable.Range(0, view.DataRowCount).Select(Function(h) CStr(view.GetDataRow(h)("Subject"))).ToArray()
    End Function

    Private Shared Function Handle(view As GridView, subject As String) As Integer
        Return Array.IndexOf(Subjects(view), subject)
    End Function

    ' Edits a cell as the user does: the row is focused, the cell's in-place editor opened and given value (False when
    ' no editor opens); the edit is posted when a row is focused.
    Private Shared Function EditCell(grid As GridControl, view As GridView, column As GridColumn, row As Integer, value As Object) As Boolean
        view.FocusedRowHandle = row
        Dim display As DataGridView = grid.Controls.OfType(Of DataGridView)().Single()
        display.CurrentCell = display(display.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.Tag Is column).Index, row)
        GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("ShowEditor", Hidden).Invoke(view, Nothing)
        Dim editor = CType(GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetField("Editor", Hidden).GetValue(view), DevExpress.XtraEditors.BaseEdit)
        If editor Is Nothing Then Return False
        Dim picker As DateTimePicker = editor.Controls.OfType(Of DateTimePicker)().SingleOrDefault()
        If picker Is Nothing Then editor.EditValue = value Else picker.Value = CDate(value)
        Return True
    End Function

    Private Shared Function Column(view As GridView, caption As Integer) As GridColumn
        Return view.Columns.Single(Function(c) c.Caption = App.ResourceStrings.GetString(caption))
    End Function

    Private Shared Function Cell(view As GridView, row As Integer, field As Integer) As String
        Return Convert.ToString(view.GetDataRow(row)(App.ResourceStrings.GetString(field)))
    End Function

    Private Shared Function Rule(main As FormMain, name As String, ParamArray args() As Object) As Object
        Return GetType(FormMain).GetMethod(name, Hidden).Invoke(main, args)
    End Function

    ' Each view shows the current term's items: the list those of the chosen period except tasks (with their type and
    ' calendar mark), the assignment grid the assignments of live classes, the task grid the tasks; and each view
    ' opens a print preview (Mono, without a printer, also says so).
    <Fact>
    Public Sub ViewsShowTheCurrentTermsItems()
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)
            Dim list = Function() CType(main.ListGrid.DataSource, GridIBindingListTodayRecords).Cast(Of GridIBindingListTodayRecord)().Where(Function(r) r.Description <> "").ToList()

            Assert.True(main.ListCheckItem.Checked AndAlso main.ListGrid.Visible)
            Assert.Equal({"Essay", "Quiz", "Study"}, list().Select(Function(r) r.Description).OrderBy(Function(s) s).ToArray())
            Dim view As GridView = main.CustomDataGridView
            Dim study As Integer = Enumerable.Range(0, view.DataRowCount).Single(Function(h) CType(view.GetRow(h), GridIBindingListTodayRecord).Description = "Study")
            Dim essay As Integer = Enumerable.Range(0, view.DataRowCount).Single(Function(h) CType(view.GetRow(h), GridIBindingListTodayRecord).Description = "Essay")
            Assert.Equal({1, 1}, {CInt(view.GetRowCellValue(study, view.Columns(App.ResourceStrings.GetString(61923)))), CInt(view.GetRowCellValue(study, view.Columns(App.ResourceStrings.GetString(1872))))})
            Assert.Equal({0, 0}, {CInt(view.GetRowCellValue(essay, view.Columns(App.ResourceStrings.GetString(61923)))), CInt(view.GetRowCellValue(essay, view.Columns(App.ResourceStrings.GetString(1872))))})
            Assert.Contains("preview", Work(AddressOf main.PrintButton.PerformClick))

            main.SelectionComboBox.SelectedIndex = 4
            Assert.Equal({"Concert"}, list().Select(Function(r) r.Description).ToArray())
            Assert.Equal(CStr(DateDiff(DateInterval.Day, Today, DateSerial(Year(Today), Month(Today) + 2, 1))), main.DetailLabelThird.Text)

            main.RibbonCheckFirst.PerformClick()
            Assert.True(main.MainGrid.Visible AndAlso main.MainGrid.MainView Is main.MainGridView2 AndAlso main.RibbonCheckFirst.Checked AndAlso Not main.ListCheckItem.Checked)
            Assert.Equal({"Essay", "Quiz"}, Subjects(main.MainGridView2))
            Assert.Contains("preview", Work(AddressOf main.PrintButton.PerformClick))

            main.RibbonCheckThird.PerformClick()
            Assert.True(main.MainGrid.MainView Is main.TasksGridView AndAlso Not main.RibbonCheckFirst.Checked)
            Assert.Equal({"Laundry", "Desk"}, Subjects(main.TasksGridView))

            main.RibbonCheckSecond.PerformClick()
            Assert.True(main.Scheduler.Visible AndAlso Not main.MainGrid.Visible AndAlso Not main.ListGrid.Visible)
        End Using
    End Sub

    ' A double-click opens the focused row's item in the editor: in the list (whose rows keep the item's place), the
    ' assignment grid and the task grid; so does the command column's first choice.
    <Fact>
    Public Sub DoubleClickOpensTheFocusedItem()
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)
            Dim view As GridView = main.CustomDataGridView
            view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(h) CType(view.GetRow(h), GridIBindingListTodayRecord).Description = "Quiz")
            Dim texts = Work(Sub() GetType(Control).GetMethod("OnDoubleClick", Hidden).Invoke(main.ListGrid, {EventArgs.Empty}))

            main.RibbonCheckFirst.PerformClick()
            main.MainGridView2.FocusedRowHandle = Handle(main.MainGridView2, "Quiz")
            texts.AddRange(Work(Sub() GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("RaiseDoubleClick", Hidden).Invoke(main.MainGridView2, {EventArgs.Empty})))
            texts.AddRange(Work(Sub() EditCell(main.MainGrid, main.MainGridView2, Column(main.MainGridView2, 24242), Handle(main.MainGridView2, "Essay"), 0)))

            main.RibbonCheckThird.PerformClick()
            main.TasksGridView.FocusedRowHandle = Handle(main.TasksGridView, "Desk")
            texts.AddRange(Work(Sub() GetType(DevExpress.XtraGrid.Views.Base.BaseView).GetMethod("RaiseDoubleClick", Hidden).Invoke(main.TasksGridView, {EventArgs.Empty})))

            Assert.Equal({"Quiz", "Quiz", "Essay", "Desk"}, texts)
        End Using
    End Sub

    ' Assignment grid: score and total give the percent and the grade (from the class's notes), ticking Done gives
    ' 100% and no time left; leaving the row saves the row; a new date keeps the time and moves the end along. The command column copies (stored at once; the new ID is
    ' fetched with a hidden query, which fails with a message) and deletes after Yes, in either grid.
    <Fact>
    Public Sub AssignmentEditsAndCommandsAreSaved()
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)
            main.RibbonCheckFirst.PerformClick()
            Dim view As GridView = main.MainGridView2
            EditCell(main.MainGrid, view, Column(view, 1896), 0, "3")
            EditCell(main.MainGrid, view, Column(view, 1907), 0, "4")
            EditCell(main.MainGrid, view, Column(view, 1872), 0, True)
            view.FocusedRowHandle = 1

            Dim percent As String = Format(75.0, App.ResourceStrings.GetString(35959)) & App.ResourceStrings.GetString(35657)
            Assert.Equal({percent, App.ResourceStrings.GetString(24167), App.ResourceStrings.GetString(25499)}, {Cell(view, 0, 1975), Cell(view, 0, 1918), Cell(view, 0, 1841)})
            Assert.Equal({"Essay|3|4|" & percent & "|" & App.ResourceStrings.GetString(24167) & "|True|" & App.ResourceStrings.GetString(25499) & "|" & CStr(Rule(main, "ComputeAdjustedTime", "0130", "0", "True"))},
                         Query("SELECT Subject, Score, Total, GradePercent, Grade, Done, PercentComplete, TimeLeft FROM Schedule WHERE Subject = 'Essay'"))

            Dim quiz As Date = Today.AddDays(3).AddHours(9)
            EditCell(main.MainGrid, view, Column(view, 26572), 1, Today.AddDays(3))
            view.FocusedRowHandle = 0
            Assert.Equal({Convert.ToString(quiz) & "|" & Convert.ToString(quiz.AddMinutes(10))}, Query("SELECT StartDate, EndDate FROM Schedule WHERE Subject = 'Quiz'"))

            Dim texts = Work(Sub() EditCell(main.MainGrid, view, Column(view, 24242), Handle(view, "Quiz"), 1))
            Assert.Contains(App.ResourceStrings.GetString(70296), Assert.Single(texts))
            Assert.Equal(2, Query("SELECT ID FROM Schedule WHERE Subject = 'Quiz'").Length)
            Assert.Equal({App.ResourceStrings.GetString(71177)}, Work(Sub() EditCell(main.MainGrid, view, Column(view, 24242), Handle(view, "Essay"), 2), DialogResult.Yes))
            main.RibbonCheckThird.PerformClick()
            Assert.Equal({App.ResourceStrings.GetString(71274)}, Work(Sub() EditCell(main.MainGrid, main.TasksGridView, Column(main.TasksGridView, 24242), Handle(main.TasksGridView, "Desk"), 2), DialogResult.No))
            Assert.Equal({App.ResourceStrings.GetString(71274)}, Work(Sub() EditCell(main.MainGrid, main.TasksGridView, Column(main.TasksGridView, 24242), Handle(main.TasksGridView, "Laundry"), 2), DialogResult.Yes))
            Assert.Equal({"Desk", "Quiz", "Quiz"}, Query("SELECT Subject FROM Schedule WHERE Kind IN (0, 4) AND TermID = 2 AND ClassID <> 2 ORDER BY Subject"))
        End Using
    End Sub

    ' Task grid: an undated task shows no date and its date cannot be edited, and sorts after the dated ones either
    ' way; percent done is kept as a whole percent and Done follows it (and back); a task made undated loses its
    ' reminder. The edits are saved by the time the program closes, which also keeps the columns as they were left.
    <Fact>
    Public Sub TaskEditsAndLayoutsAreKept()
        Using home As New TempHome(), start As New MainStart()
            Dim main As FormMain = OpenMain(start)
            main.RibbonCheckThird.PerformClick()
            Dim view As GridView = main.TasksGridView
            Dim dateColumn As GridColumn = Column(view, 26572)
            Dim desk As Integer = Handle(view, "Desk")
            Assert.Equal("", CStr(GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("GetDisplayText", Hidden).Invoke(view, {desk, dateColumn})))
            Assert.False(EditCell(main.MainGrid, view, dateColumn, desk, Today))
            For Each order As DevExpress.Data.ColumnSortOrder In {DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending}
                view.SortInfo.Clear()
                view.SortInfo.Add(New GridColumnSortInfo(dateColumn, order))
                Assert.Equal({"Laundry", "Desk"}, Subjects(view))
            Next

            EditCell(main.MainGrid, view, Column(view, 25508), Handle(view, "Desk"), "50")
            EditCell(main.MainGrid, view, Column(view, 1872), Handle(view, "Laundry"), True)
            EditCell(main.MainGrid, view, Column(view, 65154), Handle(view, "Laundry"), False)
            view.FocusedRowHandle = Handle(view, "Desk")
            Column(view, 25508).Width = 140
            main.MainGridView2.Columns("Subject").VisibleIndex = 3
            start.Close()

            Assert.Equal({"Desk|50" & App.ResourceStrings.GetString(35657) & "|False|False||", "Laundry|" & App.ResourceStrings.GetString(25499) & "|True|False|" & App.ResourceStrings.GetString(18364) & "|0"},
                         Query("SELECT Subject, PercentComplete, Done, DateSet, ReminderTime, ReminderSet FROM Schedule WHERE Kind = 4 ORDER BY Subject"))
            start.Start()
            start.Show()
            Assert.Equal(140, Column(start.Main.TasksGridView, 25508).Width)
            Assert.Equal(3, start.Main.MainGridView2.Columns("Subject").VisibleIndex)
        End Using
    End Sub

    ' The rules under the grids: percent of score and total (nothing when either is not a number or the total is 0);
    ' the grade is the label of the first threshold in the class's notes that the percent (a number and its sign; the
    ' program's format is hidden, so given here as plain text) reaches as a number, the last when none is, and a class no
    ' longer in the database grades as one without notes; time left is the estimate less the share done, at least a
    ' minute until done, none when done.
    <Theory>
    <InlineData("3", "4", 75.0, 35913)>
    <InlineData("4", "4", 100.0, 24167)>
    <InlineData("1", "10", 10.0, 35916)>
    <InlineData("3", "0", -1.0, 0)>
    Public Sub GradeFromScoreAndTotal(score As String, total As String, percent As Double, grade As Integer)
        Using home As New TempHome(), start As New MainStart()
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Query("INSERT INTO Classes (TermID, ClassName, BackColor, Notes, Deleted) VALUES (2, 'Math', '#FF0000', '90,80,70,60,0|4,3,2,1,0', 0)")
            Dim text As String = CStr(Rule(start.Main, "ComputePercentage", score, total))
            Assert.Equal(If(percent < 0, "", Format(percent, App.ResourceStrings.GetString(35959)) & App.ResourceStrings.GetString(35657)), text)
            If percent >= 0 Then Assert.Equal(App.ResourceStrings.GetString(grade), Rule(start.Main, "ResolveGrade", percent & "%", 1))
            Query("INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'Art', '#00FF00', 0)")
            If percent >= 0 Then Assert.Equal(Rule(start.Main, "ResolveGrade", percent & "%", 2), Rule(start.Main, "ResolveGrade", percent & "%", 9))
        End Using
    End Sub

    <Theory>
    <InlineData("0130", "40", False, 0, 54)>
    <InlineData("0001", "99", False, 0, 1)>
    <InlineData("0200", "0", True, 0, 0)>
    <InlineData("1000", "", False, 0, 0)>
    Public Sub TimeLeftAndPercentDone(time As String, percent As String, done As Boolean, hours As Integer, minutes As Integer)
        Using home As New TempHome(), start As New MainStart()
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            If percent = "" Then percent = App.ResourceStrings.GetString(25499)
            Dim pad As String = App.ResourceStrings.GetString(35552)
            Assert.Equal(Strings.Right(pad & hours, 2) & App.ResourceStrings.GetString(35678) & Strings.Right(pad & minutes, 2), Rule(start.Main, "ComputeAdjustedTime", time, percent, CStr(done)))
            Assert.Equal("40" & App.ResourceStrings.GetString(35657), Rule(start.Main, "NormalizePercent", "40" & App.ResourceStrings.GetString(35657)))
        End Using
    End Sub

End Class
