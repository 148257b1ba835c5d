Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports App

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Time left"

    ''' <summary>
    ''' Works out the time left in whole minutes from the estimated duration and the percent done,
    ''' then writes it to TimeLeftEdit.
    ''' </summary>
    Private Sub UpdateTimeLeft()
        ' Items of any kind other than an assignment leave the time-left field untouched.
        If _appointmentController.Kind <> TaskKindType.Class_Assignment Then Exit Sub
        Dim CalculatedAlarmTime As Long
        ' An all-day appointment, or an AssignmentPercentCombo that equals this resource value, gives an
        ' offset of 0 with no arithmetic.
        If AssignmentDoneCheck.Checked Or AssignmentPercentCombo.EditValue = ResourceStrings.GetString(25499) Then
            CalculatedAlarmTime = 0
        Else
            Dim AlarmTime As Long
            ' The duration is read as two leading hour digits and two trailing minute digits. For
            ' example, "01:30" gives 30 + 1 * 60 = 90 minutes.
            AlarmTime = CInt(Strings.Right(DurationComboBox.EditValue, 2)) + CInt(Strings.Left(DurationComboBox.EditValue, 2)) * 60
            ' The subtraction leaves the stated percentage of the duration. With 90 minutes and
            ' 50, the result is 90 - 0.9 * 50 = 45. "/" is floating division here, and the Double
            ' result is rounded when it is stored in the Long.
            CalculatedAlarmTime = AlarmTime - (AlarmTime / 100 * CInt(Replace(AssignmentPercentCombo.EditValue, ResourceStrings.GetString(35657), "")))
            ' A computed zero, for example at 100%, becomes one minute, so only the branch above
            ' ever yields 0.
            If CalculatedAlarmTime = 0 Then
                CalculatedAlarmTime = 1
            End If
        End If
        ' Whole hours come from "\ 60" and the remaining minutes from "Mod 60". Each part has a
        ' resource prefix added and keeps only its rightmost two characters before the parts are
        ' joined with a separator. For example, 45 gives hours 0 and minutes 45.
        TimeLeftEdit.EditValue = Strings.Right(ResourceStrings.GetString(35552) & CalculatedAlarmTime \ 60, 2) & ResourceStrings.GetString(35678) & Strings.Right(ResourceStrings.GetString(35552) & CalculatedAlarmTime Mod 60, 2)
    End Sub

#End Region

#Region "Points, grade and task progress"

    Private Sub OnPointsEarnedValidating(k_Sender As Object, k_E As System.ComponentModel.CancelEventArgs) Handles PointsEarnedEdit.Validating
        ValidatePointsEarned()
    End Sub

    ''' <summary>
    ''' Enter validates at once; Validating runs the same check again when focus leaves the editor.
    ''' </summary>
    Private Sub OnPointsEarnedKeyDown(k_Sender As Object, k_E As System.Windows.Forms.KeyEventArgs) Handles PointsEarnedEdit.KeyDown
        If Not k_E.KeyCode = Keys.Enter Then
        Else
            ValidatePointsEarned()
        End If
    End Sub

    ''' <summary>
    ''' Checks the trimmed points-earned text, clears it if rejected, and always finishes by
    ''' recomputing the grade.
    ''' </summary>
    Private Sub ValidatePointsEarned()

        If _isUpdating Then Exit Sub

        Dim _MsgBoxStyle As Integer
        Dim _MessageToUser As String
        Dim _ValueOutOfRange As Boolean = False
        Dim _Title As String

        _MessageToUser = ResourceStrings.GetString(35685) & AssignmentTypeCombo.EditValue & ResourceStrings.GetString(35549)
        _Title = ResourceStrings.GetString(35784)
        _MsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Information

        Dim itemval As Object = Trim(PointsEarnedEdit.EditValue)

        ' Blank input is allowed. It skips both the write-back and the message, but still reaches
        ' UpdateGrade.
        If itemval = "" Then
            GoTo bitklar
        ElseIf Not IsNumeric(itemval) Then
            itemval = ""
            _ValueOutOfRange = True
        ElseIf CDbl(itemval) < 0 Then
            itemval = ""
            _ValueOutOfRange = True
        ElseIf Len(itemval) > 5 Then
            itemval = ""
            _ValueOutOfRange = True
        End If
        ' The guard is raised before the write-back so that events triggered by setting EditValue
        ' do not re-enter this method.
        _isUpdating = True
        PointsEarnedEdit.EditValue = itemval
        If _ValueOutOfRange Then
            MsgBox(_MessageToUser, _MsgBoxStyle, _Title)
            ' On rejection the user is told, and focus returns to the cleared editor.
            PointsEarnedEdit.Focus()
            GoTo bitklar
        End If

bitklar:

        UpdateGrade()

        _isUpdating = False

        ' The form is marked dirty even when the input was blank or was rejected.
        _isDirty = True

    End Sub

    Private Sub OnPointsPossibleKeyDown(k_Sender As Object, k_E As System.Windows.Forms.KeyEventArgs) Handles PointsPossibleEdit.KeyDown
        If k_E.KeyCode = Keys.Enter Then
            ValidatePointsPossible()
        Else
        End If
    End Sub

    Private Sub OnPointsPossibleValidating(k_Sender As Object, k_E As System.ComponentModel.CancelEventArgs) Handles PointsPossibleEdit.Validating
        ValidatePointsPossible()
    End Sub

    ''' <summary>
    ''' Applies the same rules as ValidatePointsEarned (blank, non-numeric, negative, more than five
    ''' characters) to the points-possible editor.
    ''' </summary>
    Private Sub ValidatePointsPossible()

        Dim _MsgBoxStyle As Integer
        Dim _MessageToUser As String
        Dim _ValueOutOfRange As Boolean = False
        Dim _Title As String

        _MessageToUser = ResourceStrings.GetString(35807) & AssignmentTypeCombo.EditValue & ResourceStrings.GetString(35549)
        _Title = ResourceStrings.GetString(35784)
        _MsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Information

        Dim itemval As Object = Trim(PointsPossibleEdit.EditValue)

        If itemval = "" Then
            GoTo bitklar
        ElseIf Not IsNumeric(itemval) Then
            itemval = ""
            _ValueOutOfRange = True
        ElseIf CDbl(itemval) < 0 Then
            itemval = ""
            _ValueOutOfRange = True
        ElseIf Len(itemval) > 5 Then
            itemval = ""
            _ValueOutOfRange = True
        End If
        _isUpdating = True
        PointsPossibleEdit.EditValue = itemval
        If _ValueOutOfRange Then
            MsgBox(_MessageToUser, _MsgBoxStyle, _Title)
            PointsPossibleEdit.Focus()
            GoTo bitklar
        End If

bitklar:

        UpdateGrade()


        _isUpdating = False

        _isDirty = True

    End Sub

    ''' <summary>
    ''' Computes earned / possible as a percentage, maps it to a grade using thresholds stored in
    ''' the selected class's notes, and greys the related labels when no grade applies.
    ''' </summary>
    Private Sub UpdateGrade()

        ' Five-level labels. They reappear at positions 1, 4, 7, 10 and 12 of the thirteen-level
        ' list below.
        Dim _GradeSystem() As String = _
            {ResourceStrings.GetString(24167), ResourceStrings.GetString(35910), ResourceStrings.GetString(35913), ResourceStrings.GetString(26365), ResourceStrings.GetString(35916)}
        Dim _GradeArr() As String = _
            {ResourceStrings.GetString(35919), ResourceStrings.GetString(24167), ResourceStrings.GetString(35924), ResourceStrings.GetString(35929), ResourceStrings.GetString(35910), ResourceStrings.GetString(35934), ResourceStrings.GetString(35939), ResourceStrings.GetString(35913), ResourceStrings.GetString(35944), ResourceStrings.GetString(35949), ResourceStrings.GetString(26365), ResourceStrings.GetString(35954), ResourceStrings.GetString(35916)}

        If IsNumeric(PointsEarnedEdit.EditValue) And IsNumeric(PointsPossibleEdit.EditValue) Then
            ' The string value is converted to Boolean, so a possible-points value of 0 takes the
            ' Else branch and no division by zero occurs.
            If PointsPossibleEdit.EditValue Then
                Dim b As New ClassSelection
                ' For example, 45 earned out of 50 possible gives 90.
                Dim _Result = PointsEarnedEdit.EditValue / PointsPossibleEdit.EditValue * 100
                ' Uses the same resource suffix that UpdateTimeLeft strips from AssignmentPercentCombo.
                GradePercentEdit.EditValue = Format(_Result, ResourceStrings.GetString(35959)) & ResourceStrings.GetString(35657)
                b.ClassId = ClassComboBox.Value

                Dim db As New DataClassStudyMinderDataContext(AppConfig.Settings.studyminder_dataConnectionString)
                ' Reads the Notes of the class whose ID matches the chosen combo value. The data
                ' context is disposed as soon as the value is copied, or when the query fails.
                Dim _NotesStr As String = Nothing
                Try
                    Dim cls = (From c In db.Classes Where c.ID = b.ClassId Select c).FirstOrDefault
                    If cls IsNot Nothing Then
                        _NotesStr = cls.Notes
                    End If
                Finally
                    db.Dispose()
                End Try

                ' If the class is missing, or its notes fail the option check, the application's
                ' default notes are used instead.
                If Not MyShortcuts.AppSession.AppOptions.HasReasonableValue(_NotesStr) Then
                    _NotesStr = MyShortcuts.AppSession.AppOptions.DefaultNotes
                End If
                Dim _GradingStr = Split(_NotesStr, ResourceStrings.GetString(35969))
                ' Only the first segment of the notes is used. It is split into threshold strings,
                ' which are compared with the Double result through implicit conversion.
                Dim _GradePercentage() As String = Split(_GradingStr(0), ResourceStrings.GetString(35972))

                ' Seven or more thresholds select the thirteen-level scale, which reads thresholds
                ' 0 to 11. Fewer thresholds select the five-level scale, which reads 0 to 3.
                ' Thresholds must run from highest to lowest, because the first one met wins. For
                ' example, with 90, 80, 70 and 60, a result of 85 gives _GradeSystem(1).
                If UBound(_GradePercentage) > 5 Then
                    If _Result >= _GradePercentage(0) Then
                        GradeEdit.EditValue = _GradeArr(0)
                    ElseIf _Result >= _GradePercentage(1) Then
                        GradeEdit.EditValue = _GradeArr(1)
                    ElseIf _Result >= _GradePercentage(2) Then
                        GradeEdit.EditValue = _GradeArr(2)
                    ElseIf _Result >= _GradePercentage(3) Then
                        GradeEdit.EditValue = _GradeArr(3)
                    ElseIf _Result >= _GradePercentage(4) Then
                        GradeEdit.EditValue = _GradeArr(4)
                    ElseIf _Result >= _GradePercentage(5) Then
                        GradeEdit.EditValue = _GradeArr(5)
                    ElseIf _Result >= _GradePercentage(6) Then
                        GradeEdit.EditValue = _GradeArr(6)
                    ElseIf _Result >= _GradePercentage(7) Then
                        GradeEdit.EditValue = _GradeArr(7)
                    ElseIf _Result >= _GradePercentage(8) Then
                        GradeEdit.EditValue = _GradeArr(8)
                    ElseIf _Result >= _GradePercentage(9) Then
                        GradeEdit.EditValue = _GradeArr(9)
                    ElseIf _Result >= _GradePercentage(10) Then
                        GradeEdit.EditValue = _GradeArr(10)
                    ElseIf _Result >= _GradePercentage(11) Then
                        GradeEdit.EditValue = _GradeArr(11)
                    Else
                        GradeEdit.EditValue = _GradeArr(12)
                    End If
                Else
                    If _Result >= _GradePercentage(0) Then
                        GradeEdit.EditValue = _GradeSystem(0)
                    ElseIf _Result >= _GradePercentage(1) Then
                        GradeEdit.EditValue = _GradeSystem(1)
                    ElseIf _Result >= _GradePercentage(2) Then
                        GradeEdit.EditValue = _GradeSystem(2)
                    ElseIf _Result >= _GradePercentage(3) Then
                        GradeEdit.EditValue = _GradeSystem(3)
                    Else
                        GradeEdit.EditValue = _GradeSystem(4)
                    End If
                End If
                ' Once a grade is shown, both detail labels take DetailLabelFourteen's colour.
                DetailLabelNine.ForeColor = DetailLabelFourteen.ForeColor
                DetailLabelThirteen.ForeColor = DetailLabelFourteen.ForeColor
            Else
                GradePercentEdit.EditValue = ""
                GradeEdit.EditValue = ""
                DetailLabelThirteen.ForeColor = Color.DarkGray
                DetailLabelNine.ForeColor = Color.DarkGray
            End If
        Else
            GradePercentEdit.EditValue = ""
            GradeEdit.EditValue = ""
            DetailLabelThirteen.ForeColor = Color.DarkGray
            DetailLabelNine.ForeColor = Color.DarkGray
        End If

    End Sub

    ''' <summary>
    ''' Ticking the box sets TaskPercentCombo to one fixed value with green highlights; unticking sets
    ''' another value and a colour parsed from an HTML colour string.
    ''' </summary>
    Private Sub OnTaskDoneChanged(k_Sender As Object, k_E As System.EventArgs) Handles CheckEditTaskDone.CheckedChanged


        If _isUpdating Then Exit Sub

        ' Without the guard, setting TaskPercentCombo.EditValue would fire
        ' OnTaskPercentSelectedIndexChanged and call ApplyPercentComplete.
        _isUpdating = True

        If CheckEditTaskDone.Checked Then
            TaskPercentCombo.EditValue = ResourceStrings.GetString(25499)

            CheckEditTaskDone.BackColor = Color.Green
            TaskDoneLabel.BackColor = Color.Green
        Else
            TaskPercentCombo.EditValue = ResourceStrings.GetString(25417)
            CheckEditTaskDone.BackColor = ColorTranslator.FromHtml(ResourceStrings.GetString(35642))
            TaskDoneLabel.BackColor = ColorTranslator.FromHtml(ResourceStrings.GetString(35642))

        End If

        _isUpdating = False

        _isDirty = True

    End Sub

    Private Sub OnTaskPercentKeyDown(k_Sender As Object, k_E As System.Windows.Forms.KeyEventArgs) Handles TaskPercentCombo.KeyDown
        If _isUpdating Then Exit Sub

        If k_E.KeyCode = Keys.Enter Then
            ApplyPercentComplete()
        Else
        End If
    End Sub

    Private Sub OnTaskPercentSelectedIndexChanged(k_Sender As Object, k_E As System.EventArgs) Handles TaskPercentCombo.SelectedIndexChanged

        If _isUpdating Then Exit Sub

        ' An index of -1 means no list item is selected, so nothing is applied.
        If Not TaskPercentCombo.SelectedIndex < 0 Then
            ApplyPercentComplete()
        End If

    End Sub

    ''' <summary>
    ''' Runs on every focus loss, whether or not the guard is raised.
    ''' </summary>
    Private Sub OnTaskPercentValidating(k_Sender As Object, k_E As System.ComponentModel.CancelEventArgs) Handles TaskPercentCombo.Validating
        ApplyPercentComplete()
    End Sub

#End Region

End Class
