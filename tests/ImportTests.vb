Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports StudyMinder4Import
Imports Xunit

''' <summary>
''' The import program as it opens: FormImport shown over the seed database in a temporary HOME, with older-version
''' files written to AppData/StudyMinder, and its Import button pressed; then the rules the import rests on.
''' </summary>
Public Class ImportTests

    ' Writes one older-version file as FormImport's readers parse it: a header line, the root element, and per record
    ' one "<tag>value</tag>" line for each "tag=value" of fields ("|" between fields).
    Private Shared Sub WriteOld(home As TempHome, file As String, root As String, record As String, ParamArray records As String())
        Dim folder As String = Path.Combine(home.AppData, "StudyMinder")
        Dim lines As New List(Of String) From {"<?xml version=""1.0"" encoding=""utf-8""?>", "<" & root & ">"}
        For Each fields As String In records
            lines.Add("  <" & record & ">")
            For Each field As String In fields.Split("|"c)
                Dim tag As String = field.Split("="c)(0)
                lines.Add("    <" & tag & ">" & field.Substring(tag.Length + 1) & "</" & tag & ">")
            Next
            lines.Add("  </" & record & ">")
        Next
        lines.Add("</" & root & ">")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllLines(Path.Combine(folder, file), lines)
    End Sub

    Private Shared Function Assignment(id As Integer, classId As Integer, day As String, desc As String, done As String, score As String, total As String, notes As String) As String
        Return String.Format("id={0}|class={1}|date={2}|type=Homework|priority=High|est_time=2 hours|desc={3}|time_left=1 hour|percent_complete=50%|done={4}|score={5}|total={6}|grade=|notes={7}",
                             id, classId, day, desc, done, score, total, notes)
    End Function

    ' The rows of a query, each as its values joined by "|" (dates as yyyy-MM-dd HH:mm, NULL as "").
    Private Shared Function Rows(file As String, sql As String) As String()
        Dim table As New DataTable
        Using connection As New SqlCeConnection("Data Source=" & file), command As New SqlCeCommand(sql, connection)
            connection.Open()
            table.Load(command.ExecuteReader())
        End Using
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(
            Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm"), Convert.ToString(v))))).ToArray()
    End Function

    ' FormImport's readers ChDir into the data folder: the tests go back to the folder they were in.
    Private Shared Function InFolder(Of T)(action As Func(Of T)) As T
        Dim folder As String = Directory.GetCurrentDirectory()
        Try
            Return action()
        Finally
            Directory.SetCurrentDirectory(folder)
        End Try
    End Function

    ' Runs one of FormImport's own routines.
    Private Shared Function Run(form As FormImport, name As String, ParamArray args As Object()) As Object
        Return InFolder(Function() GetType(FormImport).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, args))
    End Function

    Private Shared Function Field(form As FormImport, name As String) As Object
        Return GetType(FormImport).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

    ' Two terms (a live term already holds the first one's imported name), three classes, three assignments and a task.
    <Fact>
    Public Sub ImportAddsTermsClassesAssignmentsAndTasks()
        Using home As New TempHome(), form As New FormImport()
            Dim file As String = home.CopySeed("QuadeVik/StudyMinder4")
            Using connection As New SqlCeConnection("Data Source=" & file), command As New SqlCeCommand("INSERT INTO [Terms] ([TermName], [Deleted]) VALUES (@p1, 0)", connection)
                command.Parameters.Add(New SqlCeParameter With {.ParameterName = "@p1", .Value = "fall 2010 (imported)"})
                connection.Open()
                command.ExecuteNonQuery()
            End Using
            WriteOld(home, "terms.xml", "term_data", "term", "id=1|name=Fall 2010|start=2010-09-01|end=2010-12-20", "id=2|name=Spring 2011|start=2011.01.10|end=2011.05.15")
            ' A space after a closing tag is read as if it were not there.
            Dim terms As String = Path.Combine(home.AppData, "StudyMinder", "terms.xml")
            IO.File.WriteAllText(terms, IO.File.ReadAllText(terms).Replace("Fall 2010</name>", "Fall 2010</name> "))
            WriteOld(home, "classes.xml", "class_data", "class",
                     "id=10|term=1|name=Biology|credits=4|forecolor=0|backcolor=255|notes=",
                     "id=11|term=1|name=History|credits=3.5|forecolor=0|backcolor=65280|notes=",
                     "id=12|term=2|name=Chemistry|credits=none|forecolor=0|backcolor=blue|notes=")
            WriteOld(home, "assignments_1.xml", "assignment_data", "assignment",
                     Assignment(1, 10, "2010-09-15", "Cell essay", "True", "83", "100", "Read chapter 3" & vbLf & "then write"),
                     Assignment(2, 11, "2010-10-01", "Timeline", "False", "2", "3", ""),
                     Assignment(3, 99, "2010-10-02", "No such class", "False", "", "", ""))
            WriteOld(home, "assignments_2.xml", "assignment_data", "assignment", Assignment(4, 12, "2011-02-14", "Lab report", "True", "45", "50", "Titration"))
            WriteOld(home, "tasks.xml", "task_data", "task", "id=1|desc=Buy books|date_exists=False|date=2010-08-30|type=|priority=Low|percent_complete=0%|done=False|notes=Campus store")
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))

            Assert.Equal({"Importing of assignments and tasks complete."}, InFolder(Function() Dialogs.Press(form, "ButtonImport")))

            Assert.Equal({"1|fall 2010 (imported)||", "2|Fall 2010 (Imported) 2|2010-09-01 00:00|2010-12-20 00:00", "3|Spring 2011 (Imported)|2011-01-10 00:00|2011-05-15 00:00"},
                         Rows(file, "SELECT ID, TermName, StartDate, EndDate FROM Terms ORDER BY ID"))
            ' Credits go through CInt (3.5 gives 4, text gives 1); the back color is a Win32 color, white when unreadable.
            Dim classes As String() = Rows(file, "SELECT ID, TermID, ClassName, Credits, BackColor FROM Classes ORDER BY ID")
            Assert.Equal({"1|2|Biology|4", "2|2|History|4", "3|3|Chemistry|1"}, classes.Select(Function(c) c.Substring(0, c.LastIndexOf("|"c))))
            Assert.Equal({Color.Red, Color.Lime, Color.White}.Select(Function(c) c.ToArgb()), classes.Select(Function(c) ColorTranslator.FromHtml(c.Split("|"c)(4)).ToArgb()))
            Assert.Equal({"0|2010-09-15 09:00|Cell essay|Read chapter 3" & vbCrLf & "then write|22|1|2|True|True|83|100|B|83%|Homework",
                          "0|2010-10-01 09:00|Timeline||23|2|2|False|True|2|3|D|67%|Homework",
                          "0|2011-02-14 09:00|Lab report|Titration|22|3|3|True|True|45|50|A-|90%|Homework",
                          "4|2010-08-30 09:00|Buy books|Campus store|0|0|0|False|False|||||"},
                         Rows(file, "SELECT Kind, StartDate, Subject, Description, Label, ClassID, TermID, Done, DateSet, Score, Total, Grade, GradePercent, AssignmentType FROM Schedule ORDER BY ID"))
            ' The notes reach RTFDescription as RTF through the clipboard and the rich edit control.
            Dim rtf As String() = Rows(file, "SELECT RTFDescription FROM Schedule ORDER BY ID")
            Assert.All(rtf, Sub(r) Assert.StartsWith("{\rtf", r))
            Assert.Contains("then write", rtf(0))
            Assert.Contains("Campus store", rtf(3))
            Assert.DoesNotContain("Campus store", rtf(1))
        End Using
    End Sub

    ' Another program locks the database once the terms and classes are in: saving the appointments fails, and the
    ' import stops with that error instead of reporting success.
    <Fact>
    Public Sub AFailedSaveOfTheAppointmentsIsNotReportedAsSuccess()
        Using home As New TempHome(), form As New FormImport(), other As New SqlCeConnection("Data Source=" & home.CopySeed("QuadeVik/StudyMinder4"))
            WriteOld(home, "terms.xml", "term_data", "term", "id=1|name=Fall|start=2010-09-01|end=2010-12-20")
            WriteOld(home, "classes.xml", "class_data", "class", "id=10|term=1|name=Biology|credits=4|forecolor=0|backcolor=255|notes=")
            WriteOld(home, "assignments_1.xml", "assignment_data", "assignment", Assignment(1, 10, "2010-09-15", "Cell essay", "True", "83", "100", ""))
            WriteOld(home, "tasks.xml", "task_data", "task")
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))
            Dim progress As Label = Dialogs.Find(Of Label)(form, "LabelProgress")
            AddHandler progress.TextChanged,
                Sub()
                    If progress.Text.StartsWith("Importing: Fall") Then
                        other.Open()
                        Call New SqlCeCommand("BEGIN EXCLUSIVE", other).ExecuteNonQuery()
                    End If
                End Sub

            Assert.Contains("locked", Assert.ThrowsAny(Of Exception)(Function() InFolder(Function() Dialogs.Press(form, "ButtonImport"))).Message)
        End Using
    End Sub

    <Theory>
    <InlineData("100", "100", "A+", "100%")>
    <InlineData("83", "100", "B", "83%")>
    <InlineData("82", "100", "B-", "82%")>
    <InlineData("2", "3", "D", "67%")>
    <InlineData("59", "100", "E", "59%")>
    <InlineData("5", "0", "", "")>
    <InlineData("", "10", "", "")>
    Public Sub GradeAndPercentComeFromScoreAndTotal(score As String, total As String, grade As String, percent As String)
        Using form As New FormImport()
            Assert.Equal(grade, Run(form, "CalculateGrade", score, total))
            Assert.Equal(percent, Run(form, "CalculateGradePercent", score, total))
        End Using
    End Sub

    ' Each field goes to its own list in file order: a record without a field hands that place to the next record's value.
    <Fact>
    Public Sub AMissingFieldShiftsTheNextRecordsValueUp()
        Using home As New TempHome(), form As New FormImport()
            WriteOld(home, "terms.xml", "term_data", "term", "id=1|name=Fall|end=2010-12-20", "id=2|name=Spring|start=2011-01-10|end=2011-05-15|colour=red")
            WriteOld(home, "classes.xml", "class_data", "class")
            Run(form, "InitImportDirectory")
            Run(form, "ImportTerms")
            Assert.Equal({"1", "2"}, CType(Field(form, "TermIDArray"), Collection).Cast(Of String))
            Assert.Equal({"2011/01/10"}, CType(Field(form, "TermStartArray"), Collection).Cast(Of String))
            Assert.Equal({"2010/12/20", "2011/05/15"}, CType(Field(form, "TermEndArray"), Collection).Cast(Of String))
        End Using
    End Sub

    ' Only terms.xml is looked for: without it the import takes its error path (a message, then the program ends).
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub OnlyTermsXmlDecidesWhetherThereIsDataToImport(withTerms As Boolean)
        Using home As New TempHome(), form As New FormImport()
            WriteOld(home, "classes.xml", "class_data", "class")
            WriteOld(home, "tasks.xml", "task_data", "task")
            If withTerms Then WriteOld(home, "terms.xml", "term_data", "term")
            Run(form, "InitImportDirectory")
            Assert.Equal(withTerms, Field(form, "DirExists"))
        End Using
    End Sub
End Class
