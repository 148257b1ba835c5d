#Region " Imports "

Imports DevExpress.XtraEditors
Imports System.Windows.Forms

#End Region ' Imports

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Grade Scale "

    ''' <summary>
    ''' Runs when GradePointSpin12 changes. Any edit marks the scale as changed
    ''' and enables SaveWeightsButton.
    ''' </summary>
    Private Sub OnGradeFieldChanged12(ByVal c_sender As Object, ByVal c_e As System.EventArgs) Handles GradePointSpin12.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs when GradePointSpin13 changes, with the same effect as the GradePointSpin12 handler.
    ''' </summary>
    Private Sub OnGradeFieldChanged13(ByVal c_sender As Object, ByVal c_e As System.EventArgs) Handles GradePointSpin13.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads the selected course's scale to suit the current state of DetailedCheck. It picks one
    ''' of four loads by whether the check is set and whether the stored scale is detailed.
    ''' </summary>
    Private Sub ApplyWeightsPlusMinus()

        Dim c_describe As String

        If WeightsChanged Then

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
            ' reloads in turn and _weightsClassIndex ends on the last match.
            If WeightsClassComboBox.Text = ClassNames(i) Then
                _weightsClassIndex = i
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
                ' ShowClassGradePoints shows it; when the stored scale is short, LoadFullDefaultGradePoints runs
                ' instead.
                If DetailedCheck.Checked Then
                    If UBound(c_grades) > 5 Then
                        ShowClassGradePoints()
                    Else
                        LoadFullDefaultGradePoints()
                    End If
                Else
                    ' When the check is cleared and the stored scale is short, it is shown as
                    ' stored. When the stored scale is detailed, LoadShortDefaultGradePoints fills the
                    ' short layout from the default scale instead.
                    If UBound(c_grades) < 6 Then
                        ShowClassGradePoints()
                    Else
                        LoadShortDefaultGradePoints()
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the matched course without any prompt. ShowClassGradePoints then sets DetailedCheck from
    ''' the stored value count.
    ''' </summary>
    Private Sub LoadWeightsClass()

        ' Determine our current grade scale.
        For i As Integer = 1 To ClassNames.Count
            If WeightsClassComboBox.Text = ClassNames(i) Then
                _weightsClassIndex = i
                ShowClassGradePoints()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Parses the course's description the same way ApplyWeightsPlusMinus does. The layout comes from
    ''' the value count, not from DetailedCheck, and the method ends by setting WeightsChanged; after a
    ''' plain load ApplyClassSelection clears it again, so the next switch or reset does not ask.
    ''' </summary>
    Private Sub ShowClassGradePoints()

        Dim c_describe As String
        If App.MyShortcuts.AppSession.AppOptions.IsValidCourseGradeScale(CStr(GradeTexts(_weightsClassIndex))) Then
            c_describe = CStr(GradeTexts(_weightsClassIndex))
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
            ' to the spin set right after label n.
            GradePointLabel1.Text = (LongGradeLetters(0) & App.ResourceStrings.GetString(51146))
            GradePointSpin1.Value = CDec(c_grades(0))
            GradePointLabel2.Text = (LongGradeLetters(1) & App.ResourceStrings.GetString(51146))
            GradePointSpin2.Value = CDec(c_grades(1))
            GradePointLabel3.Text = (LongGradeLetters(2) & App.ResourceStrings.GetString(51146))
            GradePointSpin3.Value = CDec(c_grades(2))
            GradePointLabel4.Text = (LongGradeLetters(3) & App.ResourceStrings.GetString(51146))
            GradePointSpin4.Value = CDec(c_grades(3))
            GradePointLabel5.Text = (LongGradeLetters(4) & App.ResourceStrings.GetString(51146))
            GradePointSpin5.Value = CDec(c_grades(4))
            GradePointLabel6.Text = (LongGradeLetters(5) & App.ResourceStrings.GetString(51146))
            GradePointSpin6.Value = CDec(c_grades(5))
            GradePointLabel7.Text = (LongGradeLetters(6) & App.ResourceStrings.GetString(51146))
            GradePointSpin7.Value = CDec(c_grades(6))
            GradePointLabel8.Text = (LongGradeLetters(7) & App.ResourceStrings.GetString(51146))
            GradePointSpin8.Value = CDec(c_grades(7))
            GradePointLabel9.Text = (LongGradeLetters(8) & App.ResourceStrings.GetString(51146))
            GradePointSpin9.Value = CDec(c_grades(8))
            GradePointLabel10.Text = (LongGradeLetters(9) & App.ResourceStrings.GetString(51146))
            GradePointSpin10.Value = CDec(c_grades(9))
            GradePointLabel11.Text = (LongGradeLetters(10) & App.ResourceStrings.GetString(51146))
            GradePointSpin11.Value = CDec(c_grades(10))
            GradePointLabel12.Text = (LongGradeLetters(11) & App.ResourceStrings.GetString(51146))
            GradePointSpin12.Value = CDec(c_grades(11))
            GradePointLabel13.Text = (LongGradeLetters(12) & App.ResourceStrings.GetString(51146))
            GradePointSpin13.Value = CDec(c_grades(12))

            ' Shows the eight extra label and spin pairs that hold values 5 to 12.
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

        Else

            ' Update our flag.
            _isUpdating = True

            ' Show the short grades.
            DetailedCheck.Checked = False

            ' Update our flag.
            _isUpdating = False

            ' The short layout fills values 0 to 4 only; any further values in the description are
            ' ignored.
            GradePointLabel1.Text = ShortGradeLetters(0) & App.ResourceStrings.GetString(51146)
            GradePointSpin1.Value = CDec(c_grades(0))
            GradePointLabel2.Text = ShortGradeLetters(1) & App.ResourceStrings.GetString(51146)
            GradePointSpin2.Value = CDec(c_grades(1))
            GradePointLabel3.Text = ShortGradeLetters(2) & App.ResourceStrings.GetString(51146)
            GradePointSpin3.Value = CDec(c_grades(2))
            GradePointLabel4.Text = ShortGradeLetters(3) & App.ResourceStrings.GetString(51146)
            GradePointSpin4.Value = CDec(c_grades(3))
            GradePointLabel5.Text = ShortGradeLetters(4) & App.ResourceStrings.GetString(51146)
            GradePointSpin5.Value = CDec(c_grades(4))

            ' Hides the detailed-only pairs. Hidden spins keep whatever values they last held.
            GradePointLabel6.Visible = False
            GradePointSpin6.Visible = False
            GradePointLabel7.Visible = False
            GradePointSpin7.Visible = False
            GradePointLabel8.Visible = False
            GradePointSpin8.Visible = False
            GradePointLabel9.Visible = False
            GradePointSpin9.Visible = False
            GradePointLabel10.Visible = False
            GradePointSpin10.Visible = False
            GradePointLabel11.Visible = False
            GradePointSpin11.Visible = False
            GradePointLabel12.Visible = False
            GradePointSpin12.Visible = False
            GradePointLabel13.Visible = False
            GradePointSpin13.Visible = False

        End If

        ' Update our flag.
        WeightsChanged = True

    End Sub

    ''' <summary>
    ''' Handles WeightsDefaultsButton.Click. After confirmation, which uses its own
    ''' caption, it replaces the matched course's shown scale: LoadFullDefaultGradePoints runs when DetailedCheck is
    ''' set, and the default short scale loads otherwise.
    ''' </summary>
    Private Sub OnWeightsDefaultsClick(ByVal c_sender As Object, ByVal c_e As System.EventArgs) Handles WeightsDefaultsButton.Click

        If WeightsChanged Then

            ' Really want to lose all of those edits?
            Dim c_answer As DialogResult = MessageBox.Show(App.ResourceStrings.GetString(50647), App.ResourceStrings.GetString(41746), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' Any answer but Yes leaves everything as it is. Unlike ApplyWeightsPlusMinus, nothing is
            ' toggled back, since the check was not touched.
            If c_answer <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

        End If

        ' Determine our current grade scale.
        For i As Integer = 1 To ClassNames.Count
            If WeightsClassComboBox.Text = ClassNames(i) Then
                _weightsClassIndex = i
                If DetailedCheck.Checked Then
                    LoadFullDefaultGradePoints()
                Else
                    LoadShortDefaultGradePoints()
                End If
            End If
        Next

        ' Update our flag.
        WeightsChanged = True
        ' The reset counts as an edit, so SaveWeightsButton is enabled and the next switch or reset
        ' asks first.
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Parses the default scale from resource 51151 with the same two separators and always fills
    ''' the short layout from its first five values. It changes neither DetailedCheck nor
    ''' WeightsChanged and leaves those to its callers.
    ''' </summary>
    Private Sub LoadShortDefaultGradePoints()

        Dim c_grades As String()
        Dim c_grades_in_use As String()
        c_grades_in_use = Split(App.ResourceStrings.GetString(51151), App.ResourceStrings.GetString(35969))
        c_grades = Split(c_grades_in_use(1), App.ResourceStrings.GetString(35972))

        GradePointLabel1.Text = ShortGradeLetters(0) & App.ResourceStrings.GetString(51146)
        GradePointSpin1.Value = CDec(c_grades(0))
        GradePointLabel2.Text = ShortGradeLetters(1) & App.ResourceStrings.GetString(51146)
        GradePointSpin2.Value = CDec(c_grades(1))
        GradePointLabel3.Text = ShortGradeLetters(2) & App.ResourceStrings.GetString(51146)
        GradePointSpin3.Value = CDec(c_grades(2))
        GradePointLabel4.Text = ShortGradeLetters(3) & App.ResourceStrings.GetString(51146)
        GradePointSpin4.Value = CDec(c_grades(3))
        GradePointLabel5.Text = ShortGradeLetters(4) & App.ResourceStrings.GetString(51146)
        GradePointSpin5.Value = CDec(c_grades(4))

        ' Hides the detailed-only pairs, as the short branch of ShowClassGradePoints does, so the
        ' short layout looks the same whichever path filled it.
        GradePointLabel6.Visible = False
        GradePointSpin6.Visible = False
        GradePointLabel7.Visible = False
        GradePointSpin7.Visible = False
        GradePointLabel8.Visible = False
        GradePointSpin8.Visible = False
        GradePointLabel9.Visible = False
        GradePointSpin9.Visible = False
        GradePointLabel10.Visible = False
        GradePointSpin10.Visible = False
        GradePointLabel11.Visible = False
        GradePointSpin11.Visible = False
        GradePointLabel12.Visible = False
        GradePointSpin12.Visible = False
        GradePointLabel13.Visible = False
        GradePointSpin13.Visible = False

    End Sub

#End Region ' Grade Scale

End Class
