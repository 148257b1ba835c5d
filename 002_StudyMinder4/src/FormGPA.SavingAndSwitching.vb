Imports App.MyShortcuts.AppSession
Imports System.Data.Linq

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prompts only when ConversionsChanged is set; any answer other than Yes (No or Cancel) leaves the
    ''' form as it is, and Yes saves the course shown, then lets the load go ahead.
    ''' </summary>
    Private Sub OnConversionsDefaultsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConversionsDefaultsButton.Click

        If ConversionsChanged = True Then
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
            If _conversionsClassIndex > 0 Then OnSaveConversionsClick(SaveConversionsButton, EventArgs.Empty)

        End If

        ' ClassNames is walked from 1, so it is indexed from one; the index of the name matching
        ' the combo text goes into _conversionsClassIndex, which the save handler later uses to index
        ' GradeTexts and ClassIds. If no name matches, _conversionsClassIndex keeps its old value and nothing
        ' is redrawn.
        For i = 1 To ClassNames.Count
            If ConversionsClassComboBox.Text = ClassNames(i) Then
                _conversionsClassIndex = i
                ' The checkbox chooses the layout: thirteen values when checked, five when not.
                ' The save handler reads the same checkbox, so it writes as many values as are
                ' shown.
                If IncludeWeightedCheck.Checked Then 'thirteen values (plus and minus grades)
                    ShowFullGradeSet()
                Else
                    ShowShortGradeSet() 'five values
                End If
            End If
        Next

        ' Marking the grades changed and enabling SaveConversionsButton, whose click runs the save
        ' handler, makes a later load prompt before replacing what is shown.
        ConversionsChanged = True
        SaveConversionsButton.Enabled = True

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
        CutoffLabel1.Text = "groupname0" & ShortGradeLetters(0)
        CutoffSpin1.Value = CDec(str6(0))
        CutoffLabel2.Text = "groupname0" & ShortGradeLetters(1)
        CutoffSpin2.Value = CDec(str6(1))
        CutoffLabel3.Text = "groupname0" & ShortGradeLetters(2)
        CutoffSpin3.Value = CDec(str6(2))
        CutoffLabel4.Text = "groupname0" & ShortGradeLetters(3)
        CutoffSpin4.Value = CDec(str6(3))
        CutoffLabel5.Text = "groupname0" & ShortGradeLetters(4)
        CutoffSpin5.Value = CDec(str6(4))

        'second set - not used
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

    End Sub

    ''' <summary>
    ''' Same layout as the short set but with thirteen "##" values and LongGradeLetters 0 to 12. The
    ''' record needs at least thirteen values, or the later indexes fall outside marks.
    ''' </summary>
    Private Sub ShowFullGradeSet()

        'displays the marks for a subject's theoretical grades
        Dim str4(), str6() As String
        Dim strX As String = "theoryproposedmark"
        str4 = Split(strX, "||")
        str6 = Split(str4(0), "##")

        'first set
        CutoffLabel1.Text = "groupname0" & LongGradeLetters(0)
        CutoffSpin1.Value = CDec(str6(0))
        CutoffLabel2.Text = "groupname0" & LongGradeLetters(1)
        CutoffSpin2.Value = CDec(str6(1))
        CutoffLabel3.Text = "groupname0" & LongGradeLetters(2)
        CutoffSpin3.Value = CDec(str6(2))
        CutoffLabel4.Text = "groupname0" & LongGradeLetters(3)
        CutoffSpin4.Value = CDec(str6(3))
        CutoffLabel5.Text = "groupname0" & LongGradeLetters(4)
        CutoffSpin5.Value = CDec(str6(4))

        'second set
        CutoffLabel6.Text = "groupname0" & LongGradeLetters(5)
        CutoffSpin6.Value = CDec(str6(5))
        CutoffLabel7.Text = "groupname0" & LongGradeLetters(6)
        CutoffSpin7.Value = CDec(str6(6))
        CutoffLabel8.Text = "groupname0" & LongGradeLetters(7)
        CutoffSpin8.Value = CDec(str6(7))
        CutoffLabel9.Text = "groupname0" & LongGradeLetters(8)
        CutoffSpin9.Value = CDec(str6(8))
        CutoffLabel10.Text = "groupname0" & LongGradeLetters(9)
        CutoffSpin10.Value = CDec(str6(9))
        CutoffLabel11.Text = "groupname0" & LongGradeLetters(10)
        CutoffSpin11.Value = CDec(str6(10))
        CutoffLabel12.Text = "groupname0" & LongGradeLetters(11)
        CutoffSpin12.Value = CDec(str6(11))
        CutoffLabel13.Text = "groupname0" & LongGradeLetters(12)
        CutoffSpin13.Value = CDec(str6(12))
        ' Makes visible the second set that ShowShortGradeSet hides, so switching between the
        ' layouts always leaves the right editors showing.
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

    End Sub

    ''' <summary>
    ''' Rebuilds the record for the course at _conversionsClassIndex from the editors and stores it both in
    ''' GradeTexts and in the Notes column of that course's database row.
    ''' </summary>
    Private Sub OnSaveConversionsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveConversionsButton.Click

        'rebuild the cutoff part of the class's Notes from the editors and save it
        Dim gradeClass As [Class]
        Dim achievestring, filename As String
        Dim subelements(), strY As String
        achievestring = ""
        filename = ""
        ' Falls back to AppOptions.DefaultGradeText when the course has no stored text. Either way
        ' the text must contain "|", because element 1 after the split is kept as the grade-point part.
        If AppOptions.HasValue(GradeTexts(_conversionsClassIndex)) Then strY = GradeTexts(_conversionsClassIndex) Else strY = AppOptions.DefaultGradeText
        subelements = Split(strY, "|")
        filename = subelements(1)
        'Now save the achievements
        achievestring = achievestring & CutoffSpin1.Value & "," 'will contain each of the chievements for this one
        achievestring = achievestring & CutoffSpin2.Value & ","
        achievestring = achievestring & CutoffSpin3.Value & ","
        achievestring = achievestring & CutoffSpin4.Value & ","
        achievestring = achievestring & CutoffSpin5.Value & ","
        If IncludeWeightedCheck.Checked = True Then 'thirteen values (plus and minus grades)
            achievestring = achievestring & CutoffSpin6.Value & ","
            achievestring = achievestring & CutoffSpin7.Value & ","
            achievestring = achievestring & CutoffSpin8.Value & ","
            achievestring = achievestring & CutoffSpin9.Value & ","
            achievestring = achievestring & CutoffSpin10.Value & ","
            achievestring = achievestring & CutoffSpin11.Value & ","
            achievestring = achievestring & CutoffSpin12.Value & ","
            achievestring = achievestring & CutoffSpin13.Value & ","
        End If
        achievestring = Microsoft.VisualBasic.Left(achievestring, Len(achievestring) - 1) 'removes the last character
        achievestring = achievestring & "|" & filename
        'and save the collection of achievements first
        GradeTexts.Add(achievestring, , , _conversionsClassIndex) 'and replaces the updated achievement collection into the correct spot in the collection
        GradeTexts.Remove(_conversionsClassIndex) 'removes the un-updated item

        'Then save them in the Notes column of the Classes table
        Dim db As New DataClassStudyMinderDataContext(App.AppConfig.Settings.studyminder_dataConnectionString)
        ' The row is found through ClassIds at the same index, so ClassIds, ClassNames and
        ' GradeTexts must stay aligned position for position.
        gradeClass = (From cls In db.Classes Where cls.ID = CInt(ClassIds(_conversionsClassIndex)) Select cls).SingleOrDefault
        ' Notes is set from GradeTexts after the swap, so it receives the record just built.
        gradeClass.Notes = GradeTexts(_conversionsClassIndex)
        db.SubmitChanges()
        db.Dispose() 'disposes the database object as soon as it is finished with

        ' Clearing the flag and disabling the button means loading another course will not prompt
        ' until something changes again.
        ConversionsChanged = False
        SaveConversionsButton.Enabled = False

        ' Setting this flag makes the closing handler recalculate letter grades, and it only does
        ' so after at least one save.
        _conversionsSaved = True 'a change has been made

    End Sub

    Private Sub RegradeOnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' ApplyLetterGrades runs only when a save happened during this session; otherwise closing
        ' does no extra work.
        If _conversionsSaved = True Then
            'means a change has been made, need to update the class average
            ApplyLetterGrades()
        End If

    End Sub

    Private Sub OnWeightsClassChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeightsClassComboBox.SelectedIndexChanged

        ApplyClassSelection()

    End Sub

    ''' <summary>
    ''' Switches the form to the newly selected course code, first offering a prompt when edits
    ''' tracked by WeightsChanged would be lost.
    ''' </summary>
    Private Sub ApplyClassSelection()

        ' code to change achievement information for each subject - to set the correct achievements for each year in each subject
        'the gpa for that subject follows
        If _isUpdating = True Then 'in response to a programmatic change to the combo box index value
            _isUpdating = False
            Exit Sub
        End If

        If WeightsChanged = True Then '-means the previous entry has been changed - check to save or not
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
                ' _weightsClassIndex still names the course shown, so its edits are saved before going forward.
                If _weightsClassIndex > 0 Then OnSaveWeightsClick(SaveWeightsButton, EventArgs.Empty)
            Else
                'they've chosen to not save, so overwrite the current page back to where it was before clicking
                _isUpdating = True
                WeightsClassComboBox.SelectedIndex = _weightsComboIndex 'resets the referer back to its original value
                _isUpdating = False
                Exit Sub
            End If
        End If

        ' _weightsComboIndex keeps the last accepted index, and a declined switch restores it.
        _weightsComboIndex = WeightsClassComboBox.SelectedIndex 'updates the calling variable so next time this point is reached, it calls the current index

        ' now set up page for next page
        LoadWeightsClass()
        ' A freshly loaded course starts unchanged, so the Calculate button stays disabled until
        ' an edit is made.
        WeightsChanged = False
        SaveWeightsButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloads the current course when the grade mode is toggled by the user, and marks it changed.
    ''' A programmatic toggle made with _isUpdating set is skipped once.
    ''' </summary>
    Private Sub OnWeightsPlusMinusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailedCheck.CheckedChanged

        If _isUpdating = True Then 'in response to a programmatic change to the combo box index value
            _isUpdating = False
            Exit Sub
        End If
        ApplyWeightsPlusMinus()
        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Each of the eleven OnGradeFieldChanged handlers only marks the course as changed and enables
    ''' SaveWeightsButton. WeightsChanged is what makes ApplyClassSelection prompt before switching courses.
    ''' </summary>
    Private Sub OnGradeFieldChanged01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin1.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same as OnGradeFieldChanged01: marks the course changed so a course switch prompts first.
    ''' </summary>
    Private Sub OnGradeFieldChanged02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin2.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin3.
    ''' </summary>
    Private Sub OnGradeFieldChanged03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin3.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin4.
    ''' </summary>
    Private Sub OnGradeFieldChanged04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin4.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin5.
    ''' </summary>
    Private Sub OnGradeFieldChanged05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin5.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin6.
    ''' </summary>
    Private Sub OnGradeFieldChanged06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin6.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin7.
    ''' </summary>
    Private Sub OnGradeFieldChanged07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin7.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin8.
    ''' </summary>
    Private Sub OnGradeFieldChanged08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin8.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin9.
    ''' </summary>
    Private Sub OnGradeFieldChanged09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin9.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Same pattern for GradePointSpin10.
    ''' </summary>
    Private Sub OnGradeFieldChanged10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin10.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Last of the eleven change handlers, the same as the others; a new grade editor needs its own
    ''' handler like these to trigger the unsaved-changes prompt.
    ''' </summary>
    Private Sub OnGradeFieldChanged11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradePointSpin11.EditValueChanged

        WeightsChanged = True
        SaveWeightsButton.Enabled = True

    End Sub


End Class
