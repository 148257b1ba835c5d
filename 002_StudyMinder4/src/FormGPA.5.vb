Imports App.MyShortcuts.AppSession
Imports System.Data.Linq

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prompts only when GradesChanged is set; any answer other than Yes (No or Cancel) leaves the
    ''' form as it is, and Yes saves the course shown, then lets the load go ahead.
    ''' </summary>
    Private Sub OnLoadRecordClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadRecordButton.Click

        If GradesChanged = True Then
            Dim message, caption As String
            Dim buttons As MessageBoxButtons
            Dim result As DialogResult

            ' Display a msgbox to ask the user to save changes.
            message = "Save changes?"
            caption = "GPA"
            buttons = MessageBoxButtons.YesNoCancel
            result = MessageBox.Show(message, caption, buttons, MessageBoxIcon.Warning)

            'Act on the result
            If result <> Windows.Forms.DialogResult.Yes Then 'not wanting to save - exit without saving
                Exit Sub
            End If
            If _classCount > 0 Then OnSaveGradesClick(PreviousButton, EventArgs.Empty)

        End If

        ' ClassNames is walked from 1, so it is indexed from one; the index of the name matching
        ' the combo text goes into _classCount, which the save handler later uses to index
        ' GradeTexts and ClassIds. If no name matches, _classCount keeps its old value and nothing
        ' is redrawn.
        For i = 1 To ClassNames.Count
            If CourseComboBox.Text = ClassNames(i) Then
                _classCount = i
                ' The checkbox chooses the layout: thirteen values when checked, five when not.
                ' The save handler reads the same checkbox, so it writes as many values as are
                ' shown.
                If IncludeWeightedCheck.Checked Then 'use theoretical marks
                    ShowFullGradeSet()
                Else
                    ShowShortGradeSet() 'use true marks
                End If
            End If
        Next

        ' Marking the grades changed and enabling PreviousButton, whose click runs the save
        ' handler, makes a later load prompt before replacing what is shown.
        GradesChanged = True
        PreviousButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Expects a record laid out as marks, "||", then a file name, with the marks joined by "##".
    ''' The first five values fill the five visible editors; the second-set editors are hidden.
    ''' </summary>
    Private Sub ShowShortGradeSet()

        'displays the marks for a truegrades
        Dim str4(), str6() As String
        Dim strX As String = "studiesmark"
        ' Keeps only the part before the first "||". For example, "80##75##90##60##85||notes.txt"
        ' gives "80##75##90##60##85", and the split on "##" then gives str6(0) = "80" through
        ' str6(4) = "85".
        str4 = Split(strX, "||")
        str6 = Split(str4(0), "##")

        'first set
        MinimumLabel.Text = "groupname0" & ShortGradeLetters(0)
        MaximumSpinEdit.Value = CDec(str6(0))
        ExtraLabel.Text = "groupname0" & ShortGradeLetters(1)
        MinimumSpinEdit.Value = CDec(str6(1))
        BonusLabel2.Text = "groupname0" & ShortGradeLetters(2)
        ExtraSpinEdit.Value = CDec(str6(2))
        TotalLabel.Text = "groupname0" & ShortGradeLetters(3)
        BonusSpinEdit.Value = CDec(str6(3))
        AverageLabel2.Text = "groupname0" & ShortGradeLetters(4)
        TotalSpinEdit.Value = CDec(str6(4))

        'second set - not used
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

    End Sub

    ''' <summary>
    ''' Same layout as the short set but with thirteen "##" values and LongGradeLetters 0 to 12. The
    ''' record needs at least thirteen values, or the later indexes fall outside str6.
    ''' </summary>
    Private Sub ShowFullGradeSet()

        'displays the marks for a subject's theoretical grades
        Dim str4(), str6() As String
        Dim strX As String = "theoryproposedmark"
        str4 = Split(strX, "||")
        str6 = Split(str4(0), "##")

        'first set
        MinimumLabel.Text = "groupname0" & LongGradeLetters(0)
        MaximumSpinEdit.Value = CDec(str6(0))
        ExtraLabel.Text = "groupname0" & LongGradeLetters(1)
        MinimumSpinEdit.Value = CDec(str6(1))
        BonusLabel2.Text = "groupname0" & LongGradeLetters(2)
        ExtraSpinEdit.Value = CDec(str6(2))
        TotalLabel.Text = "groupname0" & LongGradeLetters(3)
        BonusSpinEdit.Value = CDec(str6(3))
        AverageLabel2.Text = "groupname0" & LongGradeLetters(4)
        TotalSpinEdit.Value = CDec(str6(4))

        'second set
        TargetLabel.Text = "groupname0" & LongGradeLetters(5)
        AverageSpinEdit.Value = CDec(str6(5))
        ScoreLabel.Text = "groupname0" & LongGradeLetters(6)
        TargetSpinEdit.Value = CDec(str6(6))
        GradeTotalLabel.Text = "groupname0" & LongGradeLetters(7)
        ScoreSpinEdit.Value = CDec(str6(7))
        WeightLabel.Text = "groupname0" & LongGradeLetters(8)
        GradeTotalSpinEdit.Value = CDec(str6(8))
        PointsLabel.Text = "groupname0" & LongGradeLetters(9)
        WeightSpinEdit.Value = CDec(str6(9))
        HoursLabel.Text = "groupname0" & LongGradeLetters(10)
        PointsSpinEdit.Value = CDec(str6(10))
        CourseCountLabel.Text = "groupname0" & LongGradeLetters(11)
        HoursSpinEdit.Value = CDec(str6(11))
        TitleLabel3.Text = "groupname0" & LongGradeLetters(12)
        CourseCountSpinEdit.Value = CDec(str6(12))
        ' Makes visible the second set that ShowShortGradeSet hides, so switching between the
        ' layouts always leaves the right editors showing.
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

    End Sub

    ''' <summary>
    ''' Rebuilds the record for the course at _classCount from the editors and stores it both in
    ''' GradeTexts and in the Notes column of that course's database row.
    ''' </summary>
    Private Sub OnSaveGradesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousButton.Click

        'code to open up and save current values of all the achievements to the file name documented in the column notes
        Dim gradeClass As [Class]
        Dim achievestring, filename As String
        Dim subelements(), strY As String
        achievestring = ""
        filename = ""
        ' Falls back to AppOptions.DefaultGradeText when the course has no stored text. Either way
        ' the text must contain "|", because element 1 after the split is taken as the file name.
        If AppOptions.HasValue(GradeTexts(_classCount)) Then strY = GradeTexts(_classCount) Else strY = AppOptions.DefaultGradeText
        subelements = Split(strY, "|")
        filename = subelements(1)
        'Now save the achievements
        achievestring = achievestring & MaximumSpinEdit.Value & "," 'will contain each of the chievements for this one
        achievestring = achievestring & MinimumSpinEdit.Value & ","
        achievestring = achievestring & ExtraSpinEdit.Value & ","
        achievestring = achievestring & BonusSpinEdit.Value & ","
        achievestring = achievestring & TotalSpinEdit.Value & ","
        If IncludeWeightedCheck.Checked = True Then 'using theoretical marks
            achievestring = achievestring & AverageSpinEdit.Value & ","
            achievestring = achievestring & TargetSpinEdit.Value & ","
            achievestring = achievestring & ScoreSpinEdit.Value & ","
            achievestring = achievestring & GradeTotalSpinEdit.Value & ","
            achievestring = achievestring & WeightSpinEdit.Value & ","
            achievestring = achievestring & PointsSpinEdit.Value & ","
            achievestring = achievestring & HoursSpinEdit.Value & ","
            achievestring = achievestring & CourseCountSpinEdit.Value & ","
        End If
        achievestring = Microsoft.VisualBasic.Left(achievestring, Len(achievestring) - 1) 'removes the last character
        achievestring = achievestring & "|" & filename
        'and save the collection of achievements first
        GradeTexts.Add(achievestring, , , _classCount) 'and replaces the updated achievement collection into the correct spot in the collection
        GradeTexts.Remove(_classCount) 'removes the un-updated item

        'Then save them in the table Achievement
        Dim db As New DataClassStudyMinderDataContext(App.AppConfig.Settings.studyminder_dataConnectionString)
        ' The row is found through ClassIds at the same index, so ClassIds, ClassNames and
        ' GradeTexts must stay aligned position for position.
        gradeClass = (From cls In db.Classes Where cls.ID = CInt(ClassIds(_classCount)) Select cls).SingleOrDefault
        ' Notes is set from GradeTexts after the swap, so it receives the record just built.
        gradeClass.Notes = GradeTexts(_classCount)
        db.SubmitChanges()
        db.Dispose() 'disposes the database object as soon as it is finished with

        ' Clearing the flag and disabling the button means loading another course will not prompt
        ' until something changes again.
        GradesChanged = False
        PreviousButton.Enabled = False

        ' Setting this flag makes the closing handler recalculate letter grades, and it only does
        ' so after at least one save.
        _isClosing = True 'a change has been made

    End Sub

    Private Sub OnFormClosingPrompt(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' ApplyLetterGrades runs only when a save happened during this session; otherwise closing
        ' does no extra work.
        If _isClosing = True Then
            'means a change has been made, need to update the class average
            ApplyLetterGrades()
        End If

    End Sub

    Private Sub OnClassComboSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CourseCodeComboBox.SelectedIndexChanged

        ApplyClassSelection()

    End Sub

    ''' <summary>
    ''' Switches the form to the newly selected course code, first offering a prompt when edits
    ''' tracked by ClassesChanged would be lost.
    ''' </summary>
    Private Sub ApplyClassSelection()

        ' code to change achievement information for each subject - to set the correct achievements for each year in each subject
        'the gpa for that subject follows
        If _isUpdating = True Then 'in response to a programmatic change to the combo box index value
            _isUpdating = False
            Exit Sub
        End If

        If ClassesChanged = True Then '-means the previous entry has been changed - check to save or not
            Dim message, caption As String
            Dim buttons As MessageBoxButtons
            Dim result As DialogResult

            ' Display a msgbox to ask the user to save changes.
            message = "Save changes?"
            caption = "GPA"
            buttons = MessageBoxButtons.YesNoCancel
            result = MessageBox.Show(message, caption, buttons, MessageBoxIcon.Warning)

            'Act on the result
            If result = System.Windows.Forms.DialogResult.Yes Then 'saving the current state
                ' _selectedIndex2 still names the course shown, so its edits are saved before going forward.
                If _selectedIndex2 > 0 Then SaveButtonClick(CalculateButton, EventArgs.Empty)
            Else
                'they've chosen to not save, so overwrite the current page back to where it was before clicking
                _isUpdating = True
                CourseCodeComboBox.SelectedIndex = _selectedIndex 'resets the referer back to its original value
                _isUpdating = False
                Exit Sub
            End If
        End If

        ' _selectedIndex keeps the last accepted index, and a declined switch restores it.
        _selectedIndex = CourseCodeComboBox.SelectedIndex 'updates the calling variable so next time this point is reached, it calls the current index

        ' now set up page for next page
        SelectCourseIndex()
        ' A freshly loaded course starts unchanged, so the Calculate button stays disabled until
        ' an edit is made.
        ClassesChanged = False
        CalculateButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloads the current course when the grade mode is toggled by the user, and marks it changed.
    ''' A programmatic toggle made with _isUpdating set is skipped once.
    ''' </summary>
    Private Sub OnGradeEditStarted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailedCheck.CheckedChanged

        If _isUpdating = True Then 'in response to a programmatic change to the combo box index value
            _isUpdating = False
            Exit Sub
        End If
        ApplyCurrentCourse()
        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Each of the eleven GradeEdit handlers only marks the course as changed and enables
    ''' Calculate. ClassesChanged is what makes ApplyClassSelection prompt before switching courses.
    ''' </summary>
    Private Sub OnGradeFieldChanged01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditsSpinEdit.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same as GradeEdit01: marks the course changed so a course switch prompts first.
    ''' </summary>
    Private Sub OnGradeFieldChanged02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin1.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit03.
    ''' </summary>
    Private Sub OnGradeFieldChanged03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonusSpin.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit04.
    ''' </summary>
    Private Sub OnGradeFieldChanged04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin3.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit05.
    ''' </summary>
    Private Sub OnGradeFieldChanged05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin4.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit06.
    ''' </summary>
    Private Sub OnGradeFieldChanged06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin5.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit07.
    ''' </summary>
    Private Sub OnGradeFieldChanged07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin6.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit08.
    ''' </summary>
    Private Sub OnGradeFieldChanged08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamWeightSpin.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit09.
    ''' </summary>
    Private Sub OnGradeFieldChanged09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin8.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradeEdit10.
    ''' </summary>
    Private Sub OnGradeFieldChanged10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin9.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Last of the eleven change handlers, the same as the others; a new grade editor needs its own
    ''' handler like these to trigger the unsaved-changes prompt.
    ''' </summary>
    Private Sub OnGradeFieldChanged11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradeSpin10.EditValueChanged

        ClassesChanged = True
        CalculateButton.Enabled = True

    End Sub


End Class
