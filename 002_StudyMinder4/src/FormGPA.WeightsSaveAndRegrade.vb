Imports App.MyShortcuts.AppSession
Imports DevExpress.XtraScheduler

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the thirteen labels and spinners with default grade points and shows every control of the
    ''' detailed layout.
    ''' </summary>
    Private Sub LoadFullDefaultGradePoints()
        ' Only the segment after the first ";" is used, and it must hold at least thirteen
        ' comma-separated values, or indexing str fails.
        Dim tmp() As String = Split(App.ResourceStrings.GetString(51220), ";")
        Dim str() As String = Split(tmp(1), ",")
        GradePointLabel1.Text = LongGradeLetters(0) & " Grade"
        ' The spinners are paired with labels by position, not by name, so each spinner's value
        ' lines up with the LongGradeLetters entry on the label beside it.
        GradePointSpin1.Value = str(0)
        GradePointLabel2.Text = LongGradeLetters(1) & " Grade"
        GradePointSpin2.Value = str(1)
        GradePointLabel3.Text = LongGradeLetters(2) & " Grade"
        GradePointSpin3.Value = str(2)
        GradePointLabel4.Text = LongGradeLetters(3) & " Grade"
        GradePointSpin4.Value = str(3)
        GradePointLabel5.Text = LongGradeLetters(4) & " Grade"
        GradePointSpin5.Value = str(4)
        GradePointLabel6.Text = LongGradeLetters(5) & " Grade"
        GradePointSpin6.Value = str(5)
        GradePointLabel7.Text = LongGradeLetters(6) & " Grade"
        GradePointSpin7.Value = str(6)
        GradePointLabel8.Text = LongGradeLetters(7) & " Grade"
        GradePointSpin8.Value = str(7)
        GradePointLabel9.Text = LongGradeLetters(8) & " Grade"
        GradePointSpin9.Value = str(8)
        GradePointLabel10.Text = LongGradeLetters(9) & " Grade"
        GradePointSpin10.Value = str(9)
        GradePointLabel11.Text = LongGradeLetters(10) & " Grade"
        GradePointSpin11.Value = str(10)
        GradePointLabel12.Text = LongGradeLetters(11) & " Grade"
        GradePointSpin12.Value = str(11)
        GradePointLabel13.Text = LongGradeLetters(12) & " Grade"
        GradePointSpin13.Value = str(12)
        ' The first four levels are never hidden here; only the detailed levels are made visible.
        GradePointLabel6.Visible = True
        GradePointSpin6.Visible = True
        GradePointLabel7.Visible = True
        GradePointSpin7.Visible = True
        GradePointLabel8.Visible = True
        GradePointSpin8.Visible = True
        GradePointLabel9.Visible = True
        GradePointSpin9.Visible = True
        GradePointLabel10.Visible = True
        GradePointSpin10.Visible = True
        GradePointLabel11.Visible = True
        GradePointSpin11.Visible = True
        GradePointLabel12.Visible = True
        GradePointSpin12.Visible = True
        GradePointLabel13.Visible = True
        GradePointSpin13.Visible = True
    End Sub

    ''' <summary>
    ''' Builds a new notes string from the spinners, keeping the cutoff part of the existing notes, then
    ''' stores it both in GradeTexts and in the class's database row.
    ''' </summary>
    Private Sub OnSaveWeightsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveWeightsButton.Click
        Dim Notes As String = ""
        Dim HeaderSTR As String = ""
        Dim NotesSTR As String
        Dim tmp_array() As String

        'Use the helper function to decide which Notes string to write into the database
        If AppOptions.IsValidGradeScaleToSave(GradeTexts(_weightsClassIndex)) Then
            NotesSTR = GradeTexts(_weightsClassIndex)
        Else
            NotesSTR = AppOptions.DefaultGradeScaleToSave

        End If

        'Keep the cutoff part of the Notes (before "|") and replace the grade points after it
        'Then processes it and appends values as they are being formatted 
        'Until all the values for all levels are processed
        tmp_array = Split(NotesSTR, "|")
        ' Everything before the first "|" (the cutoffs) is kept unchanged.
        HeaderSTR = tmp_array(0)

        'Get the values from the spinners
        Notes = Notes & GradePointSpin1.Value & ","
        Notes = Notes & GradePointSpin2.Value & ","
        Notes = Notes & GradePointSpin3.Value & ","
        Notes = Notes & GradePointSpin4.Value & ","
        Notes = Notes & GradePointSpin5.Value & ","
        ' Unchecked, only five cutoffs are written, which ApplyLetterGrades grades with the short
        ' letters; checked, all thirteen are written for the long letters.
        If DetailedCheck.Checked Then
            Notes = Notes & GradePointSpin6.Value & ","
            Notes = Notes & GradePointSpin7.Value & ","
            Notes = Notes & GradePointSpin8.Value & ","
            Notes = Notes & GradePointSpin9.Value & ","
            Notes = Notes & GradePointSpin10.Value & ","
            Notes = Notes & GradePointSpin11.Value & ","
            Notes = Notes & GradePointSpin12.Value & ","
            Notes = Notes & GradePointSpin13.Value & ","
        End If
        ' Drops the trailing comma left by the last value appended.
        Notes = Strings.Left(Notes, Len(Notes) - 1)
        Notes = HeaderSTR & "|" & Notes

        'Replace the Class notes field with the new GPA settings
        GradeTexts.Add(Notes, After:=_weightsClassIndex)
        GradeTexts.Remove(_weightsClassIndex)

        'Update the database
        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        ' Finds the row by the ID stored at the same position in ClassIds.
        Dim MyClassDS = From c In db.Classes
                Where c.ID = CInt(ClassIds(_weightsClassIndex))
                Select c
        Dim Row1 = MyClassDS.SingleOrDefault()
        Row1.Notes = GradeTexts(_weightsClassIndex)
        db.SubmitChanges()
        db.Dispose()
        WeightsChanged = False

        ' Disabled after a save.
        SaveWeightsButton.Enabled = False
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

        Dim matches As AppointmentBaseCollection = AppOptions.SchedulerStorage2.GetAppointments(Now.Date.AddDays(-180), Now.Date.AddDays(180)).FindAll(AddressOf IsGradeAppointment)

        ' Appointments with an empty Score or MaxScore are skipped without change.
        For x = 0 To matches.Count - 1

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
