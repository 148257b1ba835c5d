Imports DevExpress.XtraEditors

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Flips the shared CGPA option held in the session's AppOptions. HintLabel and InfoLabel do
    ''' the same, so a click on any of the three labels inverts it, and two clicks in total restore
    ''' the starting value.
    ''' </summary>
    Private Sub ToggleOptionOne(ByVal sender As System.Object, ByVal e As EventArgs) Handles HelpLabel.Click
        If App.MyShortcuts.AppSession.AppOptions.CGPA Then
            App.MyShortcuts.AppSession.AppOptions.CGPA = False
        Else
            App.MyShortcuts.AppSession.AppOptions.CGPA = True
        End If
    End Sub

    Private Sub ToggleOptionTwo(ByVal sender As System.Object, ByVal e As EventArgs) Handles HintLabel.Click
        If App.MyShortcuts.AppSession.AppOptions.CGPA Then
            App.MyShortcuts.AppSession.AppOptions.CGPA = False
        Else
            App.MyShortcuts.AppSession.AppOptions.CGPA = True
        End If
    End Sub

    Private Sub ToggleOptionThree(ByVal sender As System.Object, ByVal e As EventArgs) Handles InfoLabel.Click
        If App.MyShortcuts.AppSession.AppOptions.CGPA Then
            App.MyShortcuts.AppSession.AppOptions.CGPA = False
        Else
            App.MyShortcuts.AppSession.AppOptions.CGPA = True
        End If
    End Sub

    ''' <summary>
    ''' Hover feedback: each of the three clickable labels gains a HotFlat border on MouseEnter and
    ''' drops back to NoBorder on MouseLeave.
    ''' </summary>
    Private Sub ShowThreeDBorderOnEditorOne(ByVal sender As System.Object, ByVal e As EventArgs) Handles HelpLabel.MouseEnter
        HelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub

    Private Sub RemoveBorderFromEditorOne(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpLabel.MouseLeave
        HelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    Private Sub ShowThreeDBorderOnEditorTwo(ByVal sender As Object, ByVal e As System.EventArgs) Handles HintLabel.MouseEnter
        HintLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub

    Private Sub RemoveBorderFromEditorTwo(ByVal sender As Object, ByVal e As System.EventArgs) Handles HintLabel.MouseLeave
        HintLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    Private Sub ShowThreeDBorderOnEditorThree(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoLabel.MouseEnter
        InfoLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub

    Private Sub RemoveBorderFromEditorThree(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoLabel.MouseLeave
        InfoLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    Private Sub HandleSelectionChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles CourseComboBox.SelectedIndexChanged
        ConfirmSelectionChange()
    End Sub
    ''' <summary>
    ''' Runs on every course selection change, including the revert it makes itself. It decides
    ''' whether to load the newly picked course or restore the previous one.
    ''' </summary>
    Private Sub ConfirmSelectionChange()
        ' _isDirty marks a change this form made in code. The handler raised by that change clears
        ' the flag and returns, so it does not prompt or reload a second time.
        If _isDirty Then
            _isDirty = False
            Exit Sub
        End If
        Dim fVar As String
        ' Any spin editor edit sets GradesChanged, so unsaved values trigger a Yes/No/Cancel
        ' prompt before they are replaced.
        If GradesChanged Then
            fVar = App.ResourceStrings.GetString(50647)
            Dim msgresult = MessageBox.Show(fVar, App.ResourceStrings.GetString(50824), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' No and Cancel are treated alike: the combo goes back to _studyHours, the last index
            ' accepted here. Setting SelectedIndex re-enters this method, and the raised flag
            ' turns that call into a no-op.
            If msgresult <> Windows.Forms.DialogResult.Yes Then
                _isDirty = True
                CourseComboBox.SelectedIndex = _studyHours
                ' Clears the flag here as well, whether or not the revert raised the event.
                _isDirty = False
                Exit Sub
            End If
        End If
        ' Remembers the accepted index so a later refusal can return to it.
        _studyHours = CourseComboBox.SelectedIndex
        SelectMatchingItem()
        ' Loading assigns the spin editors, whose EditValueChanged handlers set GradesChanged and
        ' enable PreviousButton. Both are reset after the load, so a freshly loaded course counts
        ' as unchanged.
        GradesChanged = False
        PreviousButton.Enabled = False
    End Sub
    ''' <summary>
    ''' Fires when the scale checkbox changes, whether the user clicked it or code set it. Changes
    ''' made in code are skipped through _isDirty.
    ''' </summary>
    Private Sub HandleEditorDropdownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles IncludeWeightedCheck.CheckedChanged
        If _isDirty Then
            _isDirty = False
            Exit Sub
        End If
        ValidateAndSelectItem()
        ' Marks the form changed even when the prompt was refused and the checkbox restored, so
        ' the edited values stay flagged as unsaved.
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    ''' <summary>
    ''' All thirteen spin editors share this behavior: any value change, typed or assigned in code,
    ''' marks grades as changed and enables PreviousButton.
    ''' </summary>
    Private Sub EnableEditorOnLoad(sender As Object, e As EventArgs) Handles MaximumSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnRefresh(sender As Object, e As EventArgs) Handles MinimumSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnReset(sender As Object, e As EventArgs) Handles ExtraSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnClear(sender As Object, e As EventArgs) Handles BonusSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnFocus(sender As Object, e As EventArgs) Handles TotalSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnActivate(sender As Object, e As EventArgs) Handles AverageSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnShown(sender As Object, e As EventArgs) Handles TargetSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnValidated(sender As Object, e As EventArgs) Handles ScoreSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnEnter(sender As Object, e As EventArgs) Handles GradeTotalSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnLeave(sender As Object, e As EventArgs) Handles WeightSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnPaint(sender As Object, e As EventArgs) Handles PointsSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnResize(sender As Object, e As EventArgs) Handles HoursSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    Private Sub EnableEditorOnMove(sender As Object, e As EventArgs) Handles CourseCountSpinEdit.EditValueChanged
        GradesChanged = True
        PreviousButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Handles a scale switch. After an optional prompt, it finds the selected course and counts
    ''' the values in its stored grade string. It then either reloads those values or hands over to
    ''' ShowFullGradeSet or ShowShortGradeSet when the stored scale differs from the one now ticked.
    ''' </summary>
    Private Sub ValidateAndSelectItem()
        If GradesChanged Then
            Dim fVar = App.ResourceStrings.GetString(50647)
            Dim fProgram = App.ResourceStrings.GetString(50867)
            Dim msgresult = MessageBox.Show(fVar, fProgram, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' On refusal the checkbox is flipped back to its previous state under the _isDirty
            ' guard, so the nested CheckedChanged returns at once and nothing is reloaded.
            If msgresult <> Windows.Forms.DialogResult.Yes Then
                _isDirty = True
                If IncludeWeightedCheck.Checked Then
                    IncludeWeightedCheck.Checked = False
                Else
                    IncludeWeightedCheck.Checked = True
                End If
                _isDirty = False
                Exit Sub
            End If
        End If
        ' ClassNames is indexed from 1 and lines up with GradeTexts by position, and the matching
        ' index becomes _classCount for ShowGradeDetails. The loop has no early exit; if no name
        ' matches, nothing is loaded and _classCount keeps its old value.
        For i = 1 To ClassNames.Count
            If CourseComboBox.Text = ClassNames(i) Then
                Dim fVar, fContent() As String
                _classCount = i
                ' Courses without stored grade data fall back to strNoGPAvalue from the session
                ' options.
                If App.MyShortcuts.AppSession.AppOptions.HasGradeData(CStr(GradeTexts(_classCount))) Then
                    fVar = CStr(GradeTexts(_classCount))
                Else
                    fVar = App.MyShortcuts.AppSession.AppOptions.strNoGPAvalue
                End If
                ' Only the segment before the first 35969 separator is used. It is split again on
                ' the 35972 separator into one entry per grade value.
                fContent = Split(fVar, App.ResourceStrings.GetString(35969))
                Dim fStudent() As String = Split(fContent(0), App.ResourceStrings.GetString(35972))
                ' Worked example with the box ticked: thirteen stored values give UBound 12, so
                ' the stored extended set is reloaded. Five values give UBound 4, so
                ' ShowFullGradeSet is called instead.
                If IncludeWeightedCheck.Checked Then
                    If UBound(fStudent, 1) > 5 Then
                        ShowGradeDetails()
                    Else
                        ShowFullGradeSet()
                    End If
                Else
                    ' With the box unticked, a stored set of at most six values (UBound below 6)
                    ' is reloaded as it is, while a longer one goes to ShowShortGradeSet.
                    If UBound(fStudent, 1) < 6 Then
                        ShowGradeDetails()
                    Else
                        ShowShortGradeSet()
                    End If
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Loads the course whose name equals the combo text, using the same one-based lookup as
    ''' ValidateAndSelectItem but without the scale check.
    ''' </summary>
    Private Sub SelectMatchingItem()
        For i = 1 To ClassNames.Count
            If CourseComboBox.Text = ClassNames(i) Then
                _classCount = i
                ShowGradeDetails()
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Fills the editors from the stored grade string of course _classCount. It sets the scale
    ''' checkbox to match the number of values found and shows or hides the extra editors to suit.
    ''' </summary>
    Private Sub ShowGradeDetails()
        'Figure out what kind of format
        Dim fVar, fContent() As String
        If App.MyShortcuts.AppSession.AppOptions.HasGradeData(CStr(GradeTexts(_classCount))) Then
            fVar = CStr(GradeTexts(_classCount))
        Else
            fVar = App.MyShortcuts.AppSession.AppOptions.strNoGPAvalue
        End If
        fContent = Split(fVar, App.ResourceStrings.GetString(35969))
        Dim fStudent() As String = Split(fContent(0), App.ResourceStrings.GetString(35972))
        ' An upper bound above 5 means seven or more values and selects the extended layout; this
        ' branch reads fStudent(0) through fStudent(12).
        If UBound(fStudent, 1) > 5 Then
            ' The checkbox is set under the _isDirty guard, so HandleEditorDropdownClosed neither
            ' prompts nor calls back into this method.
            _isDirty = True
            IncludeWeightedCheck.Checked = True
            _isDirty = False
            ' Each label is a resource prefix plus the letter from LongGradeLetters at the same
            ' position as the value placed in the editor beside it. Each string field is assigned
            ' straight to Value, relying on VB's conversion to a number.
            MinimumLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(0)
            MaximumSpinEdit.Value = fStudent(0)
            ExtraLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(1)
            MinimumSpinEdit.Value = fStudent(1)
            BonusLabel2.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(2)
            ExtraSpinEdit.Value = fStudent(2)
            TotalLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(3)
            BonusSpinEdit.Value = fStudent(3)
            AverageLabel2.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(4)
            TotalSpinEdit.Value = fStudent(4)

            TargetLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(5)
            AverageSpinEdit.Value = fStudent(5)
            ScoreLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(6)
            TargetSpinEdit.Value = fStudent(6)
            GradeTotalLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(7)
            ScoreSpinEdit.Value = fStudent(7)
            WeightLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(8)
            GradeTotalSpinEdit.Value = fStudent(8)
            PointsLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(9)
            WeightSpinEdit.Value = fStudent(9)
            HoursLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(10)
            PointsSpinEdit.Value = fStudent(10)
            CourseCountLabel.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(11)
            HoursSpinEdit.Value = fStudent(11)
            TitleLabel3.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(12)
            CourseCountSpinEdit.Value = fStudent(12)

            ' The eight extended-scale label and editor pairs are shown only in this branch.
            TargetLabel.Visible = True
            AverageSpinEdit.Visible = True
            ScoreLabel.Visible = True
            TargetSpinEdit.Visible = True
            GradeTotalLabel.Visible = True
            ScoreSpinEdit.Visible = True
            WeightLabel.Visible = True
            GradeTotalSpinEdit.Visible = True
            PointsLabel.Visible = True
            WeightSpinEdit.Visible = True
            HoursLabel.Visible = True
            PointsSpinEdit.Visible = True
            CourseCountLabel.Visible = True
            HoursSpinEdit.Visible = True
            TitleLabel3.Visible = True
            CourseCountSpinEdit.Visible = True

        Else
            ' Short layout: only fStudent(0) to fStudent(4) are read, with labels taken from
            ' ShortGradeLetters.
            _isDirty = True
            IncludeWeightedCheck.Checked = False
            _isDirty = False
            MinimumLabel.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(0)
            MaximumSpinEdit.Value = fStudent(0)
            ExtraLabel.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(1)
            MinimumSpinEdit.Value = fStudent(1)
            BonusLabel2.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(2)
            ExtraSpinEdit.Value = fStudent(2)
            TotalLabel.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(3)
            BonusSpinEdit.Value = fStudent(3)
            AverageLabel2.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(4)
            TotalSpinEdit.Value = fStudent(4)

            ' Hides the extended pairs; their editors keep whatever values they last held.
            TargetLabel.Visible = False
            AverageSpinEdit.Visible = False
            ScoreLabel.Visible = False
            TargetSpinEdit.Visible = False
            GradeTotalLabel.Visible = False
            ScoreSpinEdit.Visible = False
            WeightLabel.Visible = False
            GradeTotalSpinEdit.Visible = False
            PointsLabel.Visible = False
            WeightSpinEdit.Visible = False
            HoursLabel.Visible = False
            PointsSpinEdit.Visible = False
            CourseCountLabel.Visible = False
            HoursSpinEdit.Visible = False
            TitleLabel3.Visible = False
            CourseCountSpinEdit.Visible = False
        End If

        ' Leaves the form marked changed. ConfirmSelectionChange resets this right after loading,
        ' while the scale-switch path keeps it.
        GradesChanged = True
    End Sub

End Class
