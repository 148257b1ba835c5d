Imports DevExpress.XtraEditors

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Flips the shared CGPA option held in the session's AppOptions. ConversionsHelpLabel and WeightsHelpLabel do
    ''' the same, so a click on any of the three labels inverts it, and two clicks in total restore
    ''' the starting value.
    ''' </summary>
    Private Sub ToggleCgpaOnHelpLabelClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles HelpLabel.Click
        If App.MyShortcuts.AppSession.AppOptions.CGPA Then
            App.MyShortcuts.AppSession.AppOptions.CGPA = False
        Else
            App.MyShortcuts.AppSession.AppOptions.CGPA = True
        End If
    End Sub

    Private Sub ToggleCgpaOnConversionsHelpClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles ConversionsHelpLabel.Click
        If App.MyShortcuts.AppSession.AppOptions.CGPA Then
            App.MyShortcuts.AppSession.AppOptions.CGPA = False
        Else
            App.MyShortcuts.AppSession.AppOptions.CGPA = True
        End If
    End Sub

    Private Sub ToggleCgpaOnWeightsHelpClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles WeightsHelpLabel.Click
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
    Private Sub HighlightHelpLabel(ByVal sender As System.Object, ByVal e As EventArgs) Handles HelpLabel.MouseEnter
        HelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub

    Private Sub UnhighlightHelpLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpLabel.MouseLeave
        HelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    Private Sub HighlightConversionsHelpLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConversionsHelpLabel.MouseEnter
        ConversionsHelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub

    Private Sub UnhighlightConversionsHelpLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConversionsHelpLabel.MouseLeave
        ConversionsHelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    Private Sub HighlightWeightsHelpLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles WeightsHelpLabel.MouseEnter
        WeightsHelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub

    Private Sub UnhighlightWeightsHelpLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles WeightsHelpLabel.MouseLeave
        WeightsHelpLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    Private Sub OnConversionsClassChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ConversionsClassComboBox.SelectedIndexChanged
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
        ' Any spin editor edit sets ConversionsChanged, so unsaved values trigger a Yes/No/Cancel
        ' prompt before they are replaced.
        If ConversionsChanged Then
            Dim msgresult = MessageBox.Show(App.ResourceStrings.GetString(50647), App.ResourceStrings.GetString(50824), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' No and Cancel are treated alike: the combo goes back to _conversionsComboIndex, the last index
            ' accepted here. Setting SelectedIndex re-enters this method, and the raised flag
            ' turns that call into a no-op.
            If msgresult <> Windows.Forms.DialogResult.Yes Then
                _isDirty = True
                ConversionsClassComboBox.SelectedIndex = _conversionsComboIndex
                ' Clears the flag here as well, whether or not the revert raised the event.
                _isDirty = False
                Exit Sub
            End If
        End If
        ' Remembers the accepted index so a later refusal can return to it.
        _conversionsComboIndex = ConversionsClassComboBox.SelectedIndex
        LoadConversionsClass()
        ' Loading assigns the spin editors, whose EditValueChanged handlers set ConversionsChanged and
        ' enable SaveConversionsButton. Both are reset after the load, so a freshly loaded course counts
        ' as unchanged.
        ConversionsChanged = False
        SaveConversionsButton.Enabled = False
    End Sub
    ''' <summary>
    ''' Fires when the scale checkbox changes, whether the user clicked it or code set it. Changes
    ''' made in code are skipped through _isDirty.
    ''' </summary>
    Private Sub OnConversionsPlusMinusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles IncludeWeightedCheck.CheckedChanged
        If _isDirty Then
            _isDirty = False
            Exit Sub
        End If
        ApplyConversionsPlusMinus()
        ' Marks the form changed even when the prompt was refused and the checkbox restored, so
        ' the edited values stay flagged as unsaved.
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    ''' <summary>
    ''' All thirteen spin editors share this behavior: any value change, typed or assigned in code,
    ''' marks grades as changed and enables SaveConversionsButton.
    ''' </summary>
    Private Sub OnCutoffFieldChanged01(sender As Object, e As EventArgs) Handles CutoffSpin1.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged02(sender As Object, e As EventArgs) Handles CutoffSpin2.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged03(sender As Object, e As EventArgs) Handles CutoffSpin3.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged04(sender As Object, e As EventArgs) Handles CutoffSpin4.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged05(sender As Object, e As EventArgs) Handles CutoffSpin5.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged06(sender As Object, e As EventArgs) Handles CutoffSpin6.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged07(sender As Object, e As EventArgs) Handles CutoffSpin7.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged08(sender As Object, e As EventArgs) Handles CutoffSpin8.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged09(sender As Object, e As EventArgs) Handles CutoffSpin9.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged10(sender As Object, e As EventArgs) Handles CutoffSpin10.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged11(sender As Object, e As EventArgs) Handles CutoffSpin11.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged12(sender As Object, e As EventArgs) Handles CutoffSpin12.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    Private Sub OnCutoffFieldChanged13(sender As Object, e As EventArgs) Handles CutoffSpin13.EditValueChanged
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Handles a scale switch. After an optional prompt, it finds the selected course and counts
    ''' the values in its stored grade string. It then either reloads those values or hands over to
    ''' ShowFullGradeSet or ShowShortGradeSet when the stored scale differs from the one now ticked.
    ''' </summary>
    Private Sub ApplyConversionsPlusMinus()
        If ConversionsChanged Then
            Dim msgresult = MessageBox.Show(App.ResourceStrings.GetString(50647), App.ResourceStrings.GetString(50867), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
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
        ' index becomes _conversionsClassIndex for ShowClassCutoffs. The loop has no early exit; if no name
        ' matches, nothing is loaded and _conversionsClassIndex keeps its old value.
        For i = 1 To ClassNames.Count
            If ConversionsClassComboBox.Text = ClassNames(i) Then
                Dim fVar, fContent() As String
                _conversionsClassIndex = i
                ' Courses without stored grade data fall back to strNoGPAvalue from the session
                ' options.
                If App.MyShortcuts.AppSession.AppOptions.HasGradeData(CStr(GradeTexts(_conversionsClassIndex))) Then
                    fVar = CStr(GradeTexts(_conversionsClassIndex))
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
                        ShowClassCutoffs()
                    Else
                        ShowFullGradeSet()
                    End If
                Else
                    ' With the box unticked, a stored set of at most six values (UBound below 6)
                    ' is reloaded as it is, while a longer one goes to ShowShortGradeSet.
                    If UBound(fStudent, 1) < 6 Then
                        ShowClassCutoffs()
                    Else
                        ShowShortGradeSet()
                    End If
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Loads the course whose name equals the combo text, using the same one-based lookup as
    ''' ApplyConversionsPlusMinus but without the scale check.
    ''' </summary>
    Private Sub LoadConversionsClass()
        For i = 1 To ClassNames.Count
            If ConversionsClassComboBox.Text = ClassNames(i) Then
                _conversionsClassIndex = i
                ShowClassCutoffs()
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Fills the editors from the stored grade string of course _conversionsClassIndex. It sets the scale
    ''' checkbox to match the number of values found and shows or hides the extra editors to suit.
    ''' </summary>
    Private Sub ShowClassCutoffs()
        'Figure out what kind of format
        Dim fVar, fContent() As String
        If App.MyShortcuts.AppSession.AppOptions.HasGradeData(CStr(GradeTexts(_conversionsClassIndex))) Then
            fVar = CStr(GradeTexts(_conversionsClassIndex))
        Else
            fVar = App.MyShortcuts.AppSession.AppOptions.strNoGPAvalue
        End If
        fContent = Split(fVar, App.ResourceStrings.GetString(35969))
        Dim fStudent() As String = Split(fContent(0), App.ResourceStrings.GetString(35972))
        ' An upper bound above 5 means seven or more values and selects the extended layout; this
        ' branch reads fStudent(0) through fStudent(12).
        If UBound(fStudent, 1) > 5 Then
            ' The checkbox is set under the _isDirty guard, so OnConversionsPlusMinusChanged neither
            ' prompts nor calls back into this method.
            _isDirty = True
            IncludeWeightedCheck.Checked = True
            _isDirty = False
            ' Each label is a resource prefix plus the letter from LongGradeLetters at the same
            ' position as the value placed in the editor beside it. Each string field is assigned
            ' straight to Value, relying on VB's conversion to a number.
            CutoffLabel1.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(0)
            CutoffSpin1.Value = fStudent(0)
            CutoffLabel2.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(1)
            CutoffSpin2.Value = fStudent(1)
            CutoffLabel3.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(2)
            CutoffSpin3.Value = fStudent(2)
            CutoffLabel4.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(3)
            CutoffSpin4.Value = fStudent(3)
            CutoffLabel5.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(4)
            CutoffSpin5.Value = fStudent(4)

            CutoffLabel6.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(5)
            CutoffSpin6.Value = fStudent(5)
            CutoffLabel7.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(6)
            CutoffSpin7.Value = fStudent(6)
            CutoffLabel8.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(7)
            CutoffSpin8.Value = fStudent(7)
            CutoffLabel9.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(8)
            CutoffSpin9.Value = fStudent(8)
            CutoffLabel10.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(9)
            CutoffSpin10.Value = fStudent(9)
            CutoffLabel11.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(10)
            CutoffSpin11.Value = fStudent(10)
            CutoffLabel12.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(11)
            CutoffSpin12.Value = fStudent(11)
            CutoffLabel13.Text = App.ResourceStrings.GetString(50892) & LongGradeLetters(12)
            CutoffSpin13.Value = fStudent(12)

            ' The eight extended-scale label and editor pairs are shown only in this branch.
            CutoffLabel6.Visible = True
            CutoffSpin6.Visible = True
            CutoffLabel7.Visible = True
            CutoffSpin7.Visible = True
            CutoffLabel8.Visible = True
            CutoffSpin8.Visible = True
            CutoffLabel9.Visible = True
            CutoffSpin9.Visible = True
            CutoffLabel10.Visible = True
            CutoffSpin10.Visible = True
            CutoffLabel11.Visible = True
            CutoffSpin11.Visible = True
            CutoffLabel12.Visible = True
            CutoffSpin12.Visible = True
            CutoffLabel13.Visible = True
            CutoffSpin13.Visible = True

        Else
            ' Short layout: only fStudent(0) to fStudent(4) are read, with labels taken from
            ' ShortGradeLetters.
            _isDirty = True
            IncludeWeightedCheck.Checked = False
            _isDirty = False
            CutoffLabel1.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(0)
            CutoffSpin1.Value = fStudent(0)
            CutoffLabel2.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(1)
            CutoffSpin2.Value = fStudent(1)
            CutoffLabel3.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(2)
            CutoffSpin3.Value = fStudent(2)
            CutoffLabel4.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(3)
            CutoffSpin4.Value = fStudent(3)
            CutoffLabel5.Text = App.ResourceStrings.GetString(50892) & ShortGradeLetters(4)
            CutoffSpin5.Value = fStudent(4)

            ' Hides the extended pairs; their editors keep whatever values they last held.
            CutoffLabel6.Visible = False
            CutoffSpin6.Visible = False
            CutoffLabel7.Visible = False
            CutoffSpin7.Visible = False
            CutoffLabel8.Visible = False
            CutoffSpin8.Visible = False
            CutoffLabel9.Visible = False
            CutoffSpin9.Visible = False
            CutoffLabel10.Visible = False
            CutoffSpin10.Visible = False
            CutoffLabel11.Visible = False
            CutoffSpin11.Visible = False
            CutoffLabel12.Visible = False
            CutoffSpin12.Visible = False
            CutoffLabel13.Visible = False
            CutoffSpin13.Visible = False
        End If

        ' Leaves the form marked changed. ConfirmSelectionChange resets this right after loading,
        ' while the scale-switch path keeps it.
        ConversionsChanged = True
    End Sub

End Class
