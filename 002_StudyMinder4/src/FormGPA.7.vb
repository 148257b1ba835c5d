Imports App.MyShortcuts.AppSession
Imports DevExpress.XtraScheduler

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the thirteen labels and spinners with default cutoffs and shows every control of the
    ''' detailed layout.
    ''' </summary>
    Private Sub LoadScores()
        ' Only the segment after the first ";" is used, and it must hold at least thirteen
        ' comma-separated values, or indexing str fails.
        Dim tmp() As String = Split(App.ResourceStrings.GetString(51220), ";")
        Dim str() As String = Split(tmp(1), ",")
        GradeLabel.Text = LongGradeLetters(0) & " Grade"
        ' The spinners are paired with labels by position, not by name, so each spinner's value
        ' lines up with the LongGradeLetters entry on the label beside it.
        CreditsSpinEdit.Value = str(0)
        BonusLabel.Text = LongGradeLetters(1) & " Grade"
        GradeSpin1.Value = str(1)
        GradeLabel2.Text = LongGradeLetters(2) & " Grade"
        BonusSpin.Value = str(2)
        GradeLabel32.Text = LongGradeLetters(3) & " Grade"
        GradeSpin3.Value = str(3)
        GradeLabel4.Text = LongGradeLetters(4) & " Grade"
        GradeSpin4.Value = str(4)
        GradeLabel5.Text = LongGradeLetters(5) & " Grade"
        GradeSpin5.Value = str(5)
        ExamWeightLabel.Text = LongGradeLetters(6) & " Grade"
        GradeSpin6.Value = str(6)
        GradeLabel7.Text = LongGradeLetters(7) & " Grade"
        ExamWeightSpin.Value = str(7)
        GradeLabel8.Text = LongGradeLetters(8) & " Grade"
        GradeSpin8.Value = str(8)
        GradeLabel9.Text = LongGradeLetters(9) & " Grade"
        GradeSpin9.Value = str(9)
        GradeLabel10.Text = LongGradeLetters(10) & " Grade"
        GradeSpin10.Value = str(10)
        CreditHoursLabel.Text = LongGradeLetters(11) & " Grade"
        GradeSpin11.Value = str(11)
        ClassLabel.Text = LongGradeLetters(12) & " Grade"
        CreditHoursSpin.Value = str(12)
        ' The first four levels are never hidden here; only the detailed levels are made visible.
        GradeLabel5.Visible = True
        GradeSpin5.Visible = True
        ExamWeightLabel.Visible = True
        GradeSpin6.Visible = True
        GradeLabel7.Visible = True
        ExamWeightSpin.Visible = True
        GradeLabel8.Visible = True
        GradeSpin8.Visible = True
        GradeLabel9.Visible = True
        GradeSpin9.Visible = True
        GradeLabel10.Visible = True
        GradeSpin10.Visible = True
        CreditHoursLabel.Visible = True
        GradeSpin11.Visible = True
        ClassLabel.Visible = True
        CreditHoursSpin.Visible = True
    End Sub

    ''' <summary>
    ''' Builds a new notes string from the spinners, keeping the header of the existing notes, then
    ''' stores it both in GradeTexts and in the class's database row.
    ''' </summary>
    Private Sub SaveButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateButton.Click
        Dim Notes As String = ""
        Dim HeaderSTR As String = ""
        Dim NotesSTR As String
        Dim tmp_array() As String

        'Use the helper function to decide which Notes string to write into the database
        If AppOptions.IsValidGradeScaleToSave(GradeTexts(_selectedIndex2)) Then
            NotesSTR = GradeTexts(_selectedIndex2)
        Else
            NotesSTR = AppOptions.DefaultGradeScaleToSave

        End If

        'Preserve any comments in the Notes field
        'Code isloates existing header in the Notes field
        'Then processes it and appends values as they are being formatted 
        'Until all the values for all levels are processed
        tmp_array = Split(NotesSTR, "|")
        ' Everything before the first "|" is kept unchanged as the header, so comments in the
        ' notes survive the rewrite.
        HeaderSTR = tmp_array(0)

        'Get the values from the spinners
        Notes = Notes & CreditsSpinEdit.Value & ","
        Notes = Notes & GradeSpin1.Value & ","
        Notes = Notes & BonusSpin.Value & ","
        Notes = Notes & GradeSpin3.Value & ","
        Notes = Notes & GradeSpin4.Value & ","
        ' Unchecked, only five cutoffs are written, which ApplyLetterGrades grades with the short
        ' letters; checked, all thirteen are written for the long letters.
        If DetailedCheck.Checked Then
            Notes = Notes & GradeSpin5.Value & ","
            Notes = Notes & GradeSpin6.Value & ","
            Notes = Notes & ExamWeightSpin.Value & ","
            Notes = Notes & GradeSpin8.Value & ","
            Notes = Notes & GradeSpin9.Value & ","
            Notes = Notes & GradeSpin10.Value & ","
            Notes = Notes & GradeSpin11.Value & ","
            Notes = Notes & CreditHoursSpin.Value & ","
        End If
        ' Drops the trailing comma left by the last value appended.
        Notes = Strings.Left(Notes, Len(Notes) - 1)
        Notes = HeaderSTR & "|" & Notes

        'Replace the Class notes field with the new GPA settings
        GradeTexts.Add(Notes, After:=_selectedIndex2)
        GradeTexts.Remove(_selectedIndex2)

        'Update the database
        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        ' Finds the row by the ID stored at the same position in ClassIds.
        Dim MyClassDS = From c In db.Classes
                Where c.ID = CInt(ClassIds(_selectedIndex2))
                Select c
        Dim Row1 = MyClassDS.SingleOrDefault()
        Row1.Notes = GradeTexts(_selectedIndex2)
        db.SubmitChanges()
        db.Dispose()
        ClassesChanged = False

        ' Disabled after a save.
        CalculateButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Re-grades scored grade appointments within 180 days either side of today, writing a letter
    ''' grade and percentage into each one whose letter has changed.
    ''' </summary>
    Private Sub ApplyLetterGrades()
        Dim x As Integer
        Dim y As Integer
        Dim z As Double
        Dim GPAStr As String
        Dim temp_array() As String
        Dim temp_array1() As String

        Dim appointments As AppointmentBaseCollection = AppOptions.SchedulerStorage2.GetAppointments(Now.Date.AddDays(-180), Now.Date.AddDays(180))
        Dim matches As AppointmentBaseCollection = appointments.FindAll(AddressOf IsGradeAppointment)
        Dim matchcount As Integer = matches.Count

        ' Appointments with an empty Score or MaxScore are skipped without change.
        For x = 0 To matchcount - 1

            If matches(x).CustomFields("MaxScore") <> "" And matches(x).CustomFields("Score") <> "" Then
                ' The inner loop keeps going after a match, so the last class whose ID matches
                ' decides the grade.
                For y = 1 To ClassNames.Count
                    If ClassIds(y) = matches(x).CustomFields("Class ID") Then
                        ' Format with "##0" rounds the percentage to a whole number; for example,
                        ' Score 45 and MaxScore 50 give 90.
                        z = Format((CDbl(matches(x).CustomFields("Score")) / CDbl(matches(x).CustomFields("MaxScore"))) * 100, "##0")
                        temp_array = Split(GradeTexts(y), "|")
                        ' The segment before the first "|" is split on commas, and the comparisons
                        ' below convert each text cutoff to a number.
                        temp_array1 = Split(temp_array(0), ",")

                        ' More than six values (UBound above 5) chooses the thirteen-level long
                        ' letters; otherwise there are five levels with short letters.
                        If UBound(temp_array1) > 5 Then

                            ' Cutoffs are tried from highest to lowest, and the first one the
                            ' percentage reaches picks the letter; a score below all of them falls
                            ' to the last letter.
                            If z >= temp_array1(0) Then
                                GPAStr = LongGradeLetters(0)

                            ElseIf z >= temp_array1(1) Then
                                GPAStr = LongGradeLetters(1)

                            ElseIf z >= temp_array1(2) Then
                                GPAStr = LongGradeLetters(2)

                            ElseIf z >= temp_array1(3) Then
                                GPAStr = LongGradeLetters(3)

                            ElseIf z >= temp_array1(4) Then
                                GPAStr = LongGradeLetters(4)

                            ElseIf z >= temp_array1(5) Then
                                GPAStr = LongGradeLetters(5)

                            ElseIf z >= temp_array1(6) Then
                                GPAStr = LongGradeLetters(6)

                            ElseIf z >= temp_array1(7) Then
                                GPAStr = LongGradeLetters(7)

                            ElseIf z >= temp_array1(8) Then
                                GPAStr = LongGradeLetters(8)

                            ElseIf z >= temp_array1(9) Then
                                GPAStr = LongGradeLetters(9)

                            ElseIf z >= temp_array1(10) Then
                                GPAStr = LongGradeLetters(10)

                            ElseIf z >= temp_array1(11) Then
                                GPAStr = LongGradeLetters(11)

                            Else
                                GPAStr = LongGradeLetters(12)

                            End If
                        Else
                            ' For example, with cutoffs 90,80,70,60 a percentage of 85 fails 90,
                            ' reaches 80, and takes ShortGradeLetters(1).
                            If z >= temp_array1(0) Then
                                GPAStr = ShortGradeLetters(0)

                            ElseIf z >= temp_array1(1) Then
                                GPAStr = ShortGradeLetters(1)

                            ElseIf z >= temp_array1(2) Then
                                GPAStr = ShortGradeLetters(2)

                            ElseIf z >= temp_array1(3) Then
                                GPAStr = ShortGradeLetters(3)

                            Else
                                GPAStr = ShortGradeLetters(4)

                            End If

                        End If


                        ' PercentageScore is rewritten only when the letter changes, so a new
                        ' percentage that keeps the same letter is not stored.
                        If GPAStr <> matches(x).CustomFields("LetterGrade") Then
                            matches(x).CustomFields("PercentageScore") = CStr(z) & "%"
                            matches(x).CustomFields("LetterGrade") = GPAStr
                        End If
                    End If
                Next
            End If

        Next
    End Sub

    ''' <summary>
    ''' Picks appointments whose DateOfWork is 0 and whose AppType equals the configured grade
    ''' appointment type name.
    ''' </summary>
    Private Shared Function IsGradeAppointment(ByVal appt As Appointment) As Boolean

        If appt.CustomFields("DateOfWork") = 0 And appt.CustomFields("AppType") = AppOptions.GradeApptTypeName Then

            Return True
        Else
            Return False
        End If
    End Function

End Class
