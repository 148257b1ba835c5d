' Terms and their classes through the main form's term button (OnRefreshTermsClick: FormSelectTerm, FormTermNew):
' create a term with its classes, edit it, change the current term; and the rules they rest on (the current term
' kept in the settings and taken at the start, the classes as the calendar's labels).
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports StudyMinder4
Imports Xunit

Public Class TermTests

    Private Shared Function Query(sql As String, ParamArray values() As Object) As String()
        Dim table As New DataTable
        Using connection As New SqlCeConnection("Data Source=" & MainStart.Database), command As New SqlCeCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
            Next
            connection.Open()
            table.Load(command.ExecuteReader())
        End Using
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ' A started program (first start: the term prompt cancelled) holding, when asked, Fall (ID 2: Math red, Art blue)
    ' and Spring (ID 3: Biology green).
    Private Shared Sub StartProgram(start As MainStart, withTerms As Boolean)
        start.Start()
        start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        If Not withTerms Then Return
        For Each name As String In {"Fall", "Spring"}
            Query("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES (@p0, @p1, @p2, 0)", name, Today, Today.AddDays(90))
        Next
        For Each row As Object() In {New Object() {2, "Math", "#FF0000"}, New Object() {2, "Art", "#0000FF"}, New Object() {3, "Biology", "#008000"}}
            Query("INSERT INTO Classes (TermID, ClassName, Credits, BackColor, Deleted) VALUES (@p0, @p1, 3, @p2, 0)", row)
        Next
    End Sub

    ' Clicks the term button while a timer works the dialogs it opens, as the user does on the shown dialog:
    ' FormSelectTerm gets pick, FormTermNew gets edit, message boxes OK.
    Private Shared Sub ClickTerms(main As FormMain, pick As Action(Of FormSelectTerm), edit As Action(Of FormTermNew))
        Dim seen As New HashSet(Of Form)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each shown As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
                        If Not seen.Add(shown) Then Continue For
                        If TypeOf shown Is FormSelectTerm Then
                            shown.BeginInvoke(Sub() pick(DirectCast(shown, FormSelectTerm)))
                        ElseIf TypeOf shown Is FormTermNew Then
                            shown.BeginInvoke(Sub() edit(DirectCast(shown, FormTermNew)))
                        Else
                            shown.DialogResult = DialogResult.OK
                        End If
                    Next
                End Sub
            timer.Start()
            main.TermsButton.PerformClick()
        End Using
    End Sub

    ' Adds a class row with the form's button and fills its cells in the grid.
    Private Shared Sub AddClass(form As FormTermNew, name As String, credits As Integer, color As Color)
        form.AddClassButton.PerformClick()
        Dim row As Integer = form.ClassGridView.FocusedRowHandle
        form.ClassGridView.SetRowCellValue(row, form.ClassNameColumn, name)
        form.ClassGridView.SetRowCellValue(row, form.CreditsColumn, credits)
        form.ClassGridView.SetRowCellValue(row, form.ColorColumn, color)
    End Sub

    ' The calendar's class labels (after none, 20 labels and the task label) as "name|#RRGGBB".
    Private Shared Function ClassLabels(main As FormMain) As String()
        Return main.Storage.Appointments.Labels.Skip(22).Select(Function(l) l.DisplayName & "|" & ColorTranslator.ToHtml(Color.FromArgb(l.Color.ToArgb()))).ToArray()
    End Function

    ' With no term yet the button goes straight to a new term; its classes are stored with their colours, it becomes
    ' the current term (settings, labels) and is the one shown after a restart. The trial marker row stays as it was.
    <Fact>
    Public Sub CreatingATermStoresItsClassesAndMakesItCurrent()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start, False)
            Dim marker As String() = Query("SELECT * FROM Terms WHERE ID = 1")

            ClickTerms(start.Main, Nothing,
                Sub(f)
                    Assert.Equal("New", f.DBAction)
                    f.TermNameEdit.Text = "Fall"
                    f.EndDateEdit.DateTime = Today.AddDays(90)
                    AddClass(f, "Math", 3, Color.Red)
                    AddClass(f, "History", 4, Color.FromArgb(128, 255, 0))
                    AddClass(f, "Art", 2, Color.Blue)
                    f.OkButton.PerformClick()
                End Sub)

            Assert.Equal(marker, Query("SELECT * FROM Terms WHERE ID = 1"))
            Assert.Equal({"2|Fall|False"}, Query("SELECT ID, TermName, Deleted FROM Terms WHERE ID > 1"))
            Assert.Equal(Today.AddDays(90), start.Main.EndDate)
            Assert.Equal({"2|Math|3|Red|False", "2|History|4|#80FF00|False", "2|Art|2|Blue|False"}, Query("SELECT TermID, ClassName, Credits, BackColor, Deleted FROM Classes ORDER BY ID"))
            Assert.Equal("Fall", Global.StudyMinder4.My.Settings.CurrentTerm)
            Assert.Equal(2, start.Main.CurrentTermId)
            Assert.Equal({"Math|#FF0000", "History|#80FF00", "Art|#0000FF"}, ClassLabels(start.Main))

            start.Close()
            start.Start()
            Assert.Equal({"Trial"}, start.Show())
            Assert.Equal("Fall", start.Main.DetailLabelFourth.Text)
            Assert.Equal({"Math|#FF0000", "History|#80FF00", "Art|#0000FF"}, ClassLabels(start.Main))
        End Using
    End Sub

    ' "Edit Term Dates" opens the selected term with its live classes; a changed class is updated in place and a removed
    ' one only flagged Deleted, so it leaves the labels while its items keep their ClassID.
    <Fact>
    Public Sub EditingATermChangesItsClasses()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start, True)

            ClickTerms(start.Main,
                Sub(f)
                    f.ComboBoxTerms.SelectedItem = "Fall"
                    f.EditTermButton.PerformClick()
                End Sub,
                Sub(f)
                    Assert.Equal({"Math", "Art"}, Enumerable.Range(0, f.ClassGridView.DataRowCount).Select(Function(i) CStr(f.ClassGridView.GetRowCellValue(i, f.ClassNameColumn))))
                    f.ClassGridView.SetRowCellValue(0, f.ClassNameColumn, "Algebra")
                    f.ClassGridView.SetRowCellValue(0, f.ColorColumn, Color.Orange)
                    f.ClassGridView.FocusedRowHandle = 1
                    f.RemoveClassButton.PerformClick()
                    f.OkButton.PerformClick()
                End Sub)

            Assert.Equal({"1|2|Algebra|Orange|False", "2|2|Art|#0000FF|True", "3|3|Biology|#008000|False"}, Query("SELECT ID, TermID, ClassName, BackColor, Deleted FROM Classes ORDER BY ID"))
            Assert.Equal("Fall", Global.StudyMinder4.My.Settings.CurrentTerm)
            Assert.Equal({"Algebra|#FFA500"}, ClassLabels(start.Main))
        End Using
    End Sub

    ' "Change Term" lists the live terms only (not the trial marker) and makes the chosen one current: the settings,
    ' the term shown and the labels follow it.
    <Fact>
    Public Sub ChangingTheTermMakesItCurrent()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start, True)

            For Each term As String In {"Spring", "Fall"}
                ClickTerms(start.Main,
                    Sub(f)
                        Assert.Equal({"Fall", "Spring"}, f.ComboBoxTerms.Properties.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                        f.ComboBoxTerms.SelectedItem = term
                        f.ChangeTermButton.PerformClick()
                    End Sub, Nothing)

                Assert.Equal(term, Global.StudyMinder4.My.Settings.CurrentTerm)
                Assert.Equal(term, start.Main.CurrentTermName)
                Assert.Equal(If(term = "Fall", {"Math|#FF0000", "Art|#0000FF"}, {"Biology|#008000"}), ClassLabels(start.Main))
            Next
        End Using
    End Sub

    ' At the start the saved term is taken; with none saved, the newest live term, which is then saved.
    <Theory>
    <InlineData("Fall", "Fall")>
    <InlineData("", "Spring")>
    Public Sub StartTakesTheSavedTermOrTheNewest(saved As String, current As String)
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start, True)
            start.Close()
            Global.StudyMinder4.My.Settings.CurrentTerm = saved

            start.Start()
            Assert.Equal({"Trial"}, start.Show())

            Assert.Equal(current, start.Main.CurrentTermName)
            Assert.Equal(current, Global.StudyMinder4.My.Settings.CurrentTerm)
        End Using
    End Sub

End Class
