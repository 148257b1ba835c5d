#Region " Imports "

Imports DevExpress.XtraEditors
Imports System.Windows.Forms

#End Region ' Imports

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Grade Scale "

    ''' <summary>
    ''' Runs when GradeSpin11 changes, whatever the name says. Any edit marks the scale as changed
    ''' and enables CalculateButton.
    ''' </summary>
    Private Sub OnCourseSelectionChanged(ByVal c_sender As Object, ByVal c_e As System.EventArgs) Handles GradeSpin11.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs when CreditHoursSpin changes, with the same effect as the GradeSpin11 handler.
    ''' </summary>
    Private Sub OnCourseTextChanged(ByVal c_sender As Object, ByVal c_e As System.EventArgs) Handles CreditHoursSpin.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads the selected course's scale to suit the current state of DetailedCheck. It picks one
    ''' of four loads by whether the check is set and whether the stored scale is detailed.
    ''' </summary>
    Private Sub ApplyCurrentCourse()

        Dim c_describe As String

        If ClassesChanged Then

            ' Really want to lose all of those edits?
            Dim c_answer As DialogResult = MessageBox.Show(App.ResourceStrings.GetString(50647), App.ResourceStrings.GetString(50867), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' Any answer but Yes, including Cancel, flips DetailedCheck to its opposite state and
            ' leaves the shown grades as they are.
            If c_answer <> Windows.Forms.DialogResult.Yes Then

                ' Update our flag.
                _isUpdating = True

                ' Toggle our check back.
                If DetailedCheck.Checked = True Then
                    DetailedCheck.Checked = False
                Else
                    DetailedCheck.Checked = True
                End If

                ' Update our flag.
                _isUpdating = False

                Exit Sub

            End If

        End If

        ' Determine our current grade scale.
        For i As Integer = 1 To ClassNames.Count
            ' If no name matches the combo text, nothing loads. If several names match, each one
            ' reloads in turn and _selectedIndex2 ends on the last match.
            If CourseCodeComboBox.Text = ClassNames(i) Then
                _selectedIndex2 = i
                ' The course's stored text is parsed only when IsValidCourseGradeScale accepts it;
                ' otherwise cm_default_grade_describe is parsed instead.
                If App.MyShortcuts.AppSession.AppOptions.IsValidCourseGradeScale(CStr(GradeTexts(i))) Then
                    c_describe = CStr(GradeTexts(i))
                Else
                    c_describe = App.MyShortcuts.AppSession.AppOptions.cm_default_grade_describe
                End If
                ' The description is cut on one resource separator, and the part after the first
                ' separator is cut again on a second separator into grade values. A description
                ' without the first separator has no c_hours(1).
                Dim c_hours As String() = Split(c_describe, App.ResourceStrings.GetString(35969))
                Dim c_grades As String() = Split(c_hours(1), App.ResourceStrings.GetString(35972))

                ' A UBound above 5 means seven or more values, which counts as a detailed scale.
                ' For example, 13 values give UBound 12 (detailed) and 5 values give UBound 4
                ' (short). When the check is set and the stored scale is detailed,
                ' LoadCourseDetails shows it; when the stored scale is short, LoadScores runs
                ' instead.
                If DetailedCheck.Checked Then
                    If UBound(c_grades) > 5 Then
                        LoadCourseDetails()
                    Else
                        LoadScores()
                    End If
                Else
                    ' When the check is cleared and the stored scale is short, it is shown as
                    ' stored. When the stored scale is detailed, LoadDefaultDetails fills the
                    ' short layout from the default scale instead.
                    If UBound(c_grades) < 6 Then
                        LoadCourseDetails()
                    Else
                        LoadDefaultDetails()
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the matched course without any prompt. LoadCourseDetails then sets DetailedCheck from
    ''' the stored value count.
    ''' </summary>
    Private Sub SelectCourseIndex()

        ' Determine our current grade scale.
        For i As Integer = 1 To ClassNames.Count
            If CourseCodeComboBox.Text = ClassNames(i) Then
                _selectedIndex2 = i
                LoadCourseDetails()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Parses the course's description the same way ApplyCurrentCourse does. The layout comes from
    ''' the value count, not from DetailedCheck, and the method ends by setting ClassesChanged; after a
    ''' plain load ApplyClassSelection clears it again, so the next switch or reset does not ask.
    ''' </summary>
    Private Sub LoadCourseDetails()

        Dim c_describe As String
        If App.MyShortcuts.AppSession.AppOptions.IsValidCourseGradeScale(CStr(GradeTexts(_selectedIndex2))) Then
            c_describe = CStr(GradeTexts(_selectedIndex2))
        Else
            c_describe = App.MyShortcuts.AppSession.AppOptions.cm_default_grade_describe
        End If
        Dim c_hours As String() = Split(c_describe, App.ResourceStrings.GetString(35969))
        Dim c_grades As String() = Split(c_hours(1), App.ResourceStrings.GetString(35972))

        ' The detailed layout reads values 0 through 12, so a detailed description needs at least
        ' 13 values. CDec converts each value with the current culture and throws on text that is
        ' not a number.
        If UBound(c_grades) > 5 Then

            ' Update our flag.
            _isUpdating = True

            ' Show the detailed grades.
            DetailedCheck.Checked = True

            ' Update our flag.
            _isUpdating = False

            ' Each label takes the letter at the same index plus a shared suffix, and value n goes
            ' to the spin set right after label n. The control names do not follow that order
            ' (GradeLabel goes with CreditsSpinEdit, BonusLabel with GradeSpin1, ExamWeightLabel
            ' with GradeSpin6), so keep the pairs by position when changing them.
            GradeLabel.Text = (LongGradeLetters(0) & App.ResourceStrings.GetString(51146))
            CreditsSpinEdit.Value = CDec(c_grades(0))
            BonusLabel.Text = (LongGradeLetters(1) & App.ResourceStrings.GetString(51146))
            GradeSpin1.Value = CDec(c_grades(1))
            GradeLabel2.Text = (LongGradeLetters(2) & App.ResourceStrings.GetString(51146))
            BonusSpin.Value = CDec(c_grades(2))
            GradeLabel32.Text = (LongGradeLetters(3) & App.ResourceStrings.GetString(51146))
            GradeSpin3.Value = CDec(c_grades(3))
            GradeLabel4.Text = (LongGradeLetters(4) & App.ResourceStrings.GetString(51146))
            GradeSpin4.Value = CDec(c_grades(4))
            GradeLabel5.Text = (LongGradeLetters(5) & App.ResourceStrings.GetString(51146))
            GradeSpin5.Value = CDec(c_grades(5))
            ExamWeightLabel.Text = (LongGradeLetters(6) & App.ResourceStrings.GetString(51146))
            GradeSpin6.Value = CDec(c_grades(6))
            GradeLabel7.Text = (LongGradeLetters(7) & App.ResourceStrings.GetString(51146))
            ExamWeightSpin.Value = CDec(c_grades(7))
            GradeLabel8.Text = (LongGradeLetters(8) & App.ResourceStrings.GetString(51146))
            GradeSpin8.Value = CDec(c_grades(8))
            GradeLabel9.Text = (LongGradeLetters(9) & App.ResourceStrings.GetString(51146))
            GradeSpin9.Value = CDec(c_grades(9))
            GradeLabel10.Text = (LongGradeLetters(10) & App.ResourceStrings.GetString(51146))
            GradeSpin10.Value = CDec(c_grades(10))
            CreditHoursLabel.Text = (LongGradeLetters(11) & App.ResourceStrings.GetString(51146))
            GradeSpin11.Value = CDec(c_grades(11))
            ClassLabel.Text = (LongGradeLetters(12) & App.ResourceStrings.GetString(51146))
            CreditHoursSpin.Value = CDec(c_grades(12))

            ' Shows the eight extra label and spin pairs that hold values 5 to 12.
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

        Else

            ' Update our flag.
            _isUpdating = True

            ' Show the short grades.
            DetailedCheck.Checked = False

            ' Update our flag.
            _isUpdating = False

            ' The short layout fills values 0 to 4 only; any further values in the description are
            ' ignored.
            GradeLabel.Text = ShortGradeLetters(0) & App.ResourceStrings.GetString(51146)
            CreditsSpinEdit.Value = CDec(c_grades(0))
            BonusLabel.Text = ShortGradeLetters(1) & App.ResourceStrings.GetString(51146)
            GradeSpin1.Value = CDec(c_grades(1))
            GradeLabel2.Text = ShortGradeLetters(2) & App.ResourceStrings.GetString(51146)
            BonusSpin.Value = CDec(c_grades(2))
            GradeLabel32.Text = ShortGradeLetters(3) & App.ResourceStrings.GetString(51146)
            GradeSpin3.Value = CDec(c_grades(3))
            GradeLabel4.Text = ShortGradeLetters(4) & App.ResourceStrings.GetString(51146)
            GradeSpin4.Value = CDec(c_grades(4))

            ' Hides the detailed-only pairs. Hidden spins keep whatever values they last held.
            GradeLabel5.Visible = False
            GradeSpin5.Visible = False
            ExamWeightLabel.Visible = False
            GradeSpin6.Visible = False
            GradeLabel7.Visible = False
            ExamWeightSpin.Visible = False
            GradeLabel8.Visible = False
            GradeSpin8.Visible = False
            GradeLabel9.Visible = False
            GradeSpin9.Visible = False
            GradeLabel10.Visible = False
            GradeSpin10.Visible = False
            CreditHoursLabel.Visible = False
            GradeSpin11.Visible = False
            ClassLabel.Visible = False
            CreditHoursSpin.Visible = False

        End If

        ' Update our flag.
        ClassesChanged = True

    End Sub

    ''' <summary>
    ''' Handles ResetButton.Click, whatever the name says. After confirmation, which uses its own
    ''' caption, it replaces the matched course's shown scale: LoadScores runs when DetailedCheck is
    ''' set, and the default short scale loads otherwise.
    ''' </summary>
    Private Sub OnCalculateClick(ByVal c_sender As Object, ByVal c_e As System.EventArgs) Handles ResetButton.Click

        If ClassesChanged Then

            ' Really want to lose all of those edits?
            Dim c_answer As DialogResult = MessageBox.Show(App.ResourceStrings.GetString(50647), App.ResourceStrings.GetString(41746), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' Any answer but Yes leaves everything as it is. Unlike ApplyCurrentCourse, nothing is
            ' toggled back, since the check was not touched.
            If c_answer <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

        End If

        ' Determine our current grade scale.
        For i As Integer = 1 To ClassNames.Count
            If CourseCodeComboBox.Text = ClassNames(i) Then
                _selectedIndex2 = i
                If DetailedCheck.Checked Then
                    LoadScores()
                Else
                    LoadDefaultDetails()
                End If
            End If
        Next

        ' Update our flag.
        ClassesChanged = True
        ' The reset counts as an edit, so CalculateButton is enabled and the next switch or reset
        ' asks first.
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Parses the default scale from resource 51151 with the same two separators and always fills
    ''' the short layout from its first five values. It changes neither DetailedCheck nor
    ''' ClassesChanged and leaves those to its callers.
    ''' </summary>
    Private Sub LoadDefaultDetails()

        Dim c_grades As String()
        Dim c_grades_in_use As String()
        c_grades_in_use = Split(App.ResourceStrings.GetString(51151), App.ResourceStrings.GetString(35969))
        c_grades = Split(c_grades_in_use(1), App.ResourceStrings.GetString(35972))

        GradeLabel.Text = ShortGradeLetters(0) & App.ResourceStrings.GetString(51146)
        CreditsSpinEdit.Value = CDec(c_grades(0))
        BonusLabel.Text = ShortGradeLetters(1) & App.ResourceStrings.GetString(51146)
        GradeSpin1.Value = CDec(c_grades(1))
        GradeLabel2.Text = ShortGradeLetters(2) & App.ResourceStrings.GetString(51146)
        BonusSpin.Value = CDec(c_grades(2))
        GradeLabel32.Text = ShortGradeLetters(3) & App.ResourceStrings.GetString(51146)
        GradeSpin3.Value = CDec(c_grades(3))
        GradeLabel4.Text = ShortGradeLetters(4) & App.ResourceStrings.GetString(51146)
        GradeSpin4.Value = CDec(c_grades(4))

        ' Hides the detailed-only pairs, as the short branch of LoadCourseDetails does, so the
        ' short layout looks the same whichever path filled it.
        GradeLabel5.Visible = False
        GradeSpin5.Visible = False
        ExamWeightLabel.Visible = False
        GradeSpin6.Visible = False
        GradeLabel7.Visible = False
        ExamWeightSpin.Visible = False
        GradeLabel8.Visible = False
        GradeSpin8.Visible = False
        GradeLabel9.Visible = False
        GradeSpin9.Visible = False
        GradeLabel10.Visible = False
        GradeSpin10.Visible = False
        CreditHoursLabel.Visible = False
        GradeSpin11.Visible = False
        ClassLabel.Visible = False
        CreditHoursSpin.Visible = False

    End Sub

#End Region ' Grade Scale

End Class
