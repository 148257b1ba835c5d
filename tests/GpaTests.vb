' The GPA window (FormGPA) of the main program: the current term's GPA from the ribbon, and the grade scales it rests on.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Windows.Forms
Imports StudyMinder4
Imports Xunit

Public Class GpaTests

    Private Shared ReadOnly Property Main As FormMain
        Get
            Return Global.StudyMinder4.My.MyProject.Forms.FormMain
        End Get
    End Property

    Private Shared Sub Execute(database As String, sql As String, ParamArray values() As Object)
        Using connection As New SqlCeConnection("Data Source=" & database)
            connection.Open()
            Using command As New SqlCeCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A database with the term "Fall" (ID 1) and a deleted term of the same name (ID 2), as the program finds it.</summary>
    Private Shared Function TermDatabase(home As TempHome) As String
        Dim database As String = home.CopySeed("QuadeVik/StudyMinder4")
        AppDomain.CurrentDomain.SetData("DataDirectory", Path.GetDirectoryName(database))
        Execute(database, "INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)", Today.AddDays(-30), Today.AddDays(60))
        Execute(database, "INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p0, 1)", Today)
        Return database
    End Function

    Private Shared Sub AddClass(database As String, term As Integer, name As String, credits As Integer, notes As String)
        Execute(database, "INSERT INTO Classes (TermID, ClassName, Credits, Notes, Deleted) VALUES (@p0, @p1, @p2, @p3, 0)", term, name, credits, notes)
    End Sub

    Private Shared Sub AddAssignment(database As String, classId As Integer, estTime As String, score As String, total As String)
        Execute(database, "INSERT INTO Schedule (Kind, ClassID, TermID, Subject, StartDate, EndDate, EstTime, Score, Total) VALUES (0, @p0, 1, 'Work', @p1, @p1, @p2, @p3, @p4)", classId, Today, estTime, score, total)
    End Sub

    ''' <summary>Opens the GPA window from the main form's ribbon and returns its summary: credits, items, time, GPA.</summary>
    Private Shared Function OpenGpa() As String()
        Dim summary() As String = Nothing
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim gpa As FormGPA = Application.OpenForms.OfType(Of FormGPA)().FirstOrDefault()
                    If gpa IsNot Nothing AndAlso gpa.AverageBox.Text <> "" Then
                        summary = {gpa.RemarksTextEdit.Text, gpa.ClassCountBox.Text, gpa.NameTextEdit.Text, gpa.AverageBox.Text}
                        gpa.Close()
                    End If
                End Sub
            timer.Start()
            Main.DataPath = "Fall"
            Main.RibbonButtonSixth.PerformClick()
        End Using
        Return summary
    End Function

    <Fact>
    Public Sub GpaOfTheCurrentTerm()
        Using home As New TempHome()
            Dim database As String = TermDatabase(home)
            AddClass(database, 1, "Math", 3, "90,80,70,60,0|4,3,2,1,0")
            AddClass(database, 1, "Art", 4, "90,80,70,60,0|4,3,2,1,0")
            AddClass(database, 1, "Gym", 2, "")
            AddClass(database, 2, "Old", 5, "90,80,70,60,0|4,3,2,1,0")
            AddAssignment(database, 1, "01:30", "45", "50")
            AddAssignment(database, 2, "00:45", "17", "20")
            AddAssignment(database, 3, "00:15", "", "")
            AddAssignment(database, 4, "01:00", "1", "50")

            ' Math 90% = 4 points and Art 85% = 3 points: (4 * 3 + 3 * 4) / 7; Gym has no score and Old is in a deleted term.
            Dim expected() As String = {"9", "3", "02:30", "3.4286"}
            Assert.Equal(expected, OpenGpa())
            Assert.Equal(expected, OpenGpa())
        End Using
    End Sub

    <Theory>
    <InlineData("90,80,70,60,0|4,3,2,1,0", "85", "3")>
    <InlineData("97,93,90,87,83,80,77,73,70,67,63,60,0|4,4,3.7,3.3,3,2.7,2.3,2,1.7,1.3,1,0.7,0", "88", "3.3")>
    <InlineData("97,93,90,87,83,80,77,73,70,67,63,60,0|4,3,2,1,0", "88", "3")>
    <InlineData("90,80,70,60,0|4,4,3.7,3.3,3,2.7,2.3,2,1.7,1.3,1,0.7,0", "85", "3")>
    <InlineData("90,80,70,60,0|4,3,2,1,0", "50", "0")>
    <InlineData("90,80,70,60,0|4,3,2,1,0", "", "0")>
    Public Sub GradeScaleGivesThePoints(scale As String, score As String, gpa As String)
        Using home As New TempHome()
            Dim database As String = TermDatabase(home)
            AddClass(database, 1, "Math", 3, scale)
            AddAssignment(database, 1, "00:30", score, "100")
            Assert.Equal(gpa, OpenGpa()(3))
        End Using
    End Sub

    <Theory>
    <InlineData("90,80,70,60,0|4,3,2,1,0", True)>
    <InlineData("", False)>
    <InlineData("90,80,70,60,0", False)>
    <InlineData("90,80,70,60|4,3,2,1,0", False)>
    <InlineData("90,80,70,60,0,|4,3,2,1,0", False)>
    <InlineData("A,B,C,D,E|4,3,2,1,0", False)>
    Public Sub GradeScaleFormat(scale As String, valid As Boolean)
        Assert.Equal(valid, Main.IsValidNotes(scale))
    End Sub

End Class
