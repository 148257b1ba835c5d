' The GPA window (FormGPA) of the main program: the current term's GPA from the ribbon, and the grade scales it rests on.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports StudyMinder4
Imports Xunit

Public Class GpaTests

    ''' <summary>
    ''' A first start (the term prompt cancelled; the trial's record is term 1), then the term "Fall" (ID 2) and a deleted
    ''' term of that name (ID 3) put in its database, and the next start run.
    ''' </summary>
    Private Shared Sub StartWithTerm(start As MainStart, addItems As Action)
        start.Start()
        start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        MainStart.Execute("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)", Today.AddDays(-30), Today.AddDays(60))
        MainStart.Execute("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p0, 1)", Today)
        addItems()
        start.Close()
        start.Start()
    End Sub

    Private Shared Sub AddClass(term As Integer, name As String, credits As Integer, notes As String)
        MainStart.Execute("INSERT INTO Classes (TermID, ClassName, Credits, BackColor, Notes, Deleted) VALUES (@p0, @p1, @p2, '#FF0000', @p3, 0)", term, name, credits, notes)
    End Sub

    Private Shared Sub AddAssignment(classId As Integer, estTime As String, score As String, total As String)
        MainStart.Execute("INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet, EstTime, Score, Total) VALUES (0, 0, 'Work', @p0, @p0, 0, 0, 22, @p1, 2, 0, 1, @p2, @p3, @p4)", Today.AddHours(9), classId, estTime, score, total)
    End Sub

    ''' <summary>Shows the main window, clicks its GPA button and returns the GPA page (credits, items, study time, GPA).</summary>
    Private Shared Function OpenGpa(start As MainStart) As String()
        start.Show(DialogResult.OK)
        Dim summary() As String = Nothing
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim gpa As FormGPA = Application.OpenForms.OfType(Of FormGPA)().FirstOrDefault()
                    If gpa IsNot Nothing AndAlso gpa.AverageBox.Text <> "" Then
                        summary = {gpa.TotalCreditsBox.Text, gpa.ItemCountBox.Text, gpa.StudyTimeBox.Text, gpa.AverageBox.Text}
                        gpa.Close()
                    End If
                End Sub
            timer.Start()
            start.Main.RibbonButtonSixth.PerformClick()
        End Using
        start.Close()
        Return summary
    End Function

    <Fact>
    Public Sub GpaOfTheCurrentTerm()
        Using home As New TempHome(), start As New MainStart()
            StartWithTerm(start,
                Sub()
                    AddClass(2, "Math", 3, "90,80,70,60,0|4,3,2,1,0")
                    AddClass(2, "Art", 4, "90,80,70,60,0|4,3,2,1,0")
                    AddClass(2, "Gym", 2, "")
                    AddClass(3, "Old", 5, "90,80,70,60,0|4,3,2,1,0")
                    AddAssignment(1, "01:30", "45", "50")
                    AddAssignment(2, "00:45", "17", "20")
                    AddAssignment(3, "00:15", "", "")
                    AddAssignment(4, "01:00", "1", "50")
                End Sub)

            ' Math 90% = 4 points and Art 85% = 3 points: (4 * 3 + 3 * 4) / 7; Gym has no score and Old is in a deleted term.
            Dim expected() As String = {"9", "3", "02:30", "3.4286"}
            Assert.Equal(expected, OpenGpa(start))
            ' The next start shows the same.
            start.Start()
            Assert.Equal(expected, OpenGpa(start))
        End Using
    End Sub

    ' Five or thirteen cutoffs, each with five or thirteen grade points; a term without scores has GPA 0.
    <Theory>
    <InlineData("97,93,90,87,83,80,77,73,70,67,63,60,0|4,4,3.7,3.3,3,2.7,2.3,2,1.7,1.3,1,0.7,0", "88", "3.3")>
    <InlineData("97,93,90,87,83,80,77,73,70,67,63,60,0|4,3,2,1,0", "88", "3")>
    <InlineData("90,80,70,60,0|4,4,3.7,3.3,3,2.7,2.3,2,1.7,1.3,1,0.7,0", "85", "3")>
    <InlineData("90,80,70,60,0|4,3,2,1,0", "", "0")>
    Public Sub GradeScaleGivesThePoints(scale As String, score As String, gpa As String)
        Using home As New TempHome(), start As New MainStart()
            StartWithTerm(start,
                Sub()
                    AddClass(2, "Math", 3, scale)
                    AddAssignment(1, "00:30", score, "100")
                End Sub)
            Assert.Equal(gpa, OpenGpa(start)(3))
        End Using
    End Sub

    ' A class's Notes hold its scale: cutoffs "|" points, 5 or 13 numbers each; anything else gets the default.
    <Theory>
    <InlineData("90,80,70,60,0|4,3,2,1,0", True)>
    <InlineData("", False)>
    <InlineData("90,80,70,60,0", False)>
    <InlineData("90,80,70,60|4,3,2,1,0", False)>
    <InlineData("90,80,70,60,0,|4,3,2,1,0", False)>
    <InlineData("A,B,C,D,E|4,3,2,1,0", False)>
    Public Sub GradeScaleFormat(scale As String, valid As Boolean)
        Using main As New FormMain()
            Assert.Equal(valid, main.IsValidNotes(scale))
        End Using
    End Sub

End Class
