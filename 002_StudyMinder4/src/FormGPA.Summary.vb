Imports App
Imports DevExpress.XtraEditors

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs in two passes. The first pass queries each class's items and adds up the item counts,
    ''' the minutes and the score sums into the per-class collections. The second pass turns those
    ''' sums into percentages, letters and grade points, then accumulates the credit-weighted
    ''' points.
    ''' </summary>
    Private Sub CalculateSummary()

        Dim thiscourse As Integer
        Dim hoursmin As Double
        Dim thisgrade As String
        Dim itemCount As Double = 0
        Dim totalhours As Double = 0

        'count items, minutes and scores per class
        For thiscourse = 1 To ClassNames.Count
            ' A new data context is opened for each class and is disposed once that class's rows
            ' have been read.
            Dim dc As New DataClassStudyMinderDataContext(AppConfig.Settings.studyminder_dataConnectionString)
            ' Only Schedules rows with Kind 0 for this class's ID are read.
            Dim IQCouse = From di In dc.Schedules Where
                        di.Kind = 0 And
                        di.ClassID = CInt(ClassIds(thiscourse))
                        Select di

            ' Every matching row counts as one item and adds its time, whether or not it has a
            ' numeric score.
            For Each event4 In IQCouse
                ' Adding the new value after position thiscourse and then removing position
                ' thiscourse replaces that entry in place. For example, if position 3 holds 2,
                ' adding 3 after it and removing position 3 leaves 3 at position 3.
                Counts.Add(CDbl(Counts(thiscourse)) + 1, , , thiscourse)
                Counts.Remove(thiscourse)
                itemCount = itemCount + 1

                'hours worked
                hoursmin = CInt(Microsoft.VisualBasic.Right(event4.EstTime, 2))
                ' EstTime is read as two leading hour digits and two trailing minute digits. For
                ' example, "02:15" gives 15 + 2*60 = 135 minutes.
                hoursmin = hoursmin + (CInt(Microsoft.VisualBasic.Left(event4.EstTime, 2)) * 60)
                Durations.Add(CDbl(Durations(thiscourse)) + hoursmin, , , thiscourse)
                Durations.Remove(thiscourse)
                totalhours = totalhours + hoursmin

                'actual score
                If IsNumeric(Trim(event4.Score)) And IsNumeric(Trim(event4.Total)) Then
                    ' ScoreSums sums the Score values and MaxScoreSums sums the Total values, which
                    ' is the maximum possible. A row adds to these only when both fields are
                    ' numeric.
                    ScoreSums.Add(CDbl(ScoreSums(thiscourse)) + CDbl(event4.Score), , , thiscourse)
                    ScoreSums.Remove(thiscourse)

                    MaxScoreSums.Add(CDbl(MaxScoreSums(thiscourse)) + CDbl(event4.Total), , , thiscourse)
                    MaxScoreSums.Remove(thiscourse)

                End If


            Next

            dc.Dispose()

        Next

        ' totalcourse sums the credits of every class. totalcrediteval counts the classes that
        ' have a graded total, and totalhoursworkedeval sums the credits of those classes only,
        ' which makes it the divisor of the average.
        Dim totalcourse, totalcrediteval, totalhoursworkedeval As Double
        totalcourse = 0
        totalhoursworkedeval = 0
        totalcrediteval = 0

        Dim totalcagr As Double = 0
        Dim totalcahours As Double = 0
        Dim totaleval As Double = 0

        Dim cagreind, accumepa As Double
        Dim cagradestring As String = ""
        cagreind = 0
        accumepa = 0


        ' This loop runs up to Rows.Count, so Rows must have the same length as the per-class
        ' collections.
        For thiscourse = 1 To Rows.Count

            totalcourse = totalcourse + Credits(thiscourse)

            ' A class whose total is zero, for example one with no numeric scores, skips the
            ' grading step. This avoids dividing by zero and leaves that class out of the average
            ' while its credits still count in totalcourse.
            If MaxScoreSums(thiscourse) > 0 Then
                totalcrediteval = totalcrediteval + 1
                totalhoursworkedeval = totalhoursworkedeval + Credits(thiscourse)
                totalcagr = totalcagr + ScoreSums(thiscourse)

                totalcahours = totalcahours + MaxScoreSums(thiscourse)

                'percentage (string)
                ClassPercentages.Add(Format(CDbl(ScoreSums(thiscourse)) / CDbl(MaxScoreSums(thiscourse)) * 100, "0.00"), , , thiscourse)
                ' Replaces the entry with the percentage as a string. For example, a score of 45
                ' out of 50 becomes "90.00", which is turned back into a number with CDbl for the
                ' comparisons below.
                ClassPercentages.Remove(thiscourse)

                'use the class grade scale if it is valid
                If MyShortcuts.AppSession.AppOptions.IsValidGradeScale(CStr(GradeTexts(thiscourse))) Then
                    thisgrade = CStr(GradeTexts(thiscourse))
                Else
                    thisgrade = MyShortcuts.AppSession.AppOptions.DefaultGradeScale

                End If

                'split low boundaries
                Dim subcourse1 As String() = Split(thisgrade, "|")
                ' A scale string is made of lower bounds joined by ",", then "|", then grade
                ' points joined by ",". For example, "90,80,70,60,0|4,3,2,1,0" gives bounds 90, 80,
                ' 70, 60 and points 4, 3, 2, 1, 0.
                Dim subcourse As String() = Split(subcourse1(0), ",")

                Dim subgpa As String() = Split(thisgrade, "|")
                ' Taking index 1 requires the scale to contain "|".
                Dim subparts As String() = Split(subgpa(1), ",")

                ' A scale with more than six bounds uses the thirteen long letters, where bounds 0
                ' to 11 are tested from the top and anything below gets letter 12. A shorter scale
                ' uses four bounds and the five short letters.
                If UBound(subcourse) > 5 Then
                    If CDbl(ClassPercentages(thiscourse)) >= subcourse(0) Then
                        ClassLetters.Add(LongGradeLetters(0), , , thiscourse)
                        ' If there are more than six point values, the letter index picks the
                        ' point value directly. Otherwise each group of three long letters shares
                        ' one of five point values: letters 0 to 2 take point 0, 3 to 5 take point
                        ' 1, 6 to 8 take point 2, 9 to 11 take point 3, and letter 12 takes point
                        ' 4.
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(0)
                        Else
                            cagreind = subparts(0)
                        End If

                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(1) Then
                        ClassLetters.Add(LongGradeLetters(1), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(1)
                        Else
                            cagreind = subparts(0)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(2) Then
                        ClassLetters.Add(LongGradeLetters(2), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(2)
                        Else
                            cagreind = subparts(0)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(3) Then
                        ClassLetters.Add(LongGradeLetters(3), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(3)
                        Else
                            cagreind = subparts(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(4) Then
                        ClassLetters.Add(LongGradeLetters(4), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(4)
                        Else
                            cagreind = subparts(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(5) Then
                        ClassLetters.Add(LongGradeLetters(5), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(5)
                        Else
                            cagreind = subparts(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(6) Then
                        ClassLetters.Add(LongGradeLetters(6), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(6)
                        Else
                            cagreind = subparts(2)
                        End If

                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(7) Then
                        ClassLetters.Add(LongGradeLetters(7), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(7)
                        Else
                            cagreind = subparts(2)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(8) Then
                        ClassLetters.Add(LongGradeLetters(8), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(8)
                        Else
                            cagreind = subparts(2)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(9) Then
                        ClassLetters.Add(LongGradeLetters(9), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(9)
                        Else
                            cagreind = subparts(3)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(10) Then
                        ClassLetters.Add(LongGradeLetters(10), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(10)
                        Else
                            cagreind = subparts(3)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(11) Then
                        ClassLetters.Add(LongGradeLetters(11), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(11)
                        Else
                            cagreind = subparts(3)
                        End If


                    Else
                        ClassLetters.Add(LongGradeLetters(12), , , thiscourse)
                        If UBound(subparts) > 5 Then
                            cagreind = subparts(12)
                        Else
                            cagreind = subparts(4)
                        End If

                    End If


                Else
                    ' Using the example scale, 86 percent fails the test against 90 but passes the
                    ' test against 80. That gives short letter 1 and point value subparts(1) = 3.
                    If CDbl(ClassPercentages(thiscourse)) >= subcourse(0) Then
                        ClassLetters.Add(ShortGradeLetters(0), , , thiscourse)
                        ' Six or fewer point values are picked by the letter index. With more
                        ' point values, short letters 0 to 4 take points 1, 4, 7, 10 and 12.
                        If UBound(subparts) < 6 Then
                            cagreind = subparts(0)
                        Else
                            cagreind = subparts(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(1) Then
                        ClassLetters.Add(ShortGradeLetters(1), , , thiscourse)
                        If UBound(subparts) < 6 Then
                            cagreind = subparts(1)
                        Else
                            cagreind = subparts(4)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(2) Then
                        ClassLetters.Add(ShortGradeLetters(2), , , thiscourse)
                        If UBound(subparts) < 6 Then
                            cagreind = subparts(2)
                        Else
                            cagreind = subparts(7)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= subcourse(3) Then
                        ClassLetters.Add(ShortGradeLetters(3), , , thiscourse)
                        If UBound(subparts) < 6 Then
                            cagreind = subparts(3)
                        Else
                            cagreind = subparts(10)
                        End If


                    Else
                        ClassLetters.Add(ShortGradeLetters(4), , , thiscourse)
                        If UBound(subparts) < 6 Then
                            cagreind = subparts(4)
                        Else
                            cagreind = subparts(12)
                        End If


                    End If


                End If

                ' This completes the in-place replacement, so ClassLetters ends up holding the
                ' class's letter. The point value in cagreind is then multiplied by the class's
                ' credits and added to accumepa.
                ClassLetters.Remove(thiscourse)


                'total grade product
                accumepa = accumepa + cagreind * Credits(thiscourse)


            End If
        Next

        ' totalcourse holds the credit sum.
        TotalCreditsBox.Text = CStr(totalcourse)
        ' itemCount holds the number of items, not credits.
        ItemCountBox.Text = itemCount

        ' The minutes are split into hours padded to three digits and minutes padded to two. For
        ' example, 135 minutes gives "002:15".
        Dim timespent As String = Microsoft.VisualBasic.Right("000" & CStr(totalhours \ 60), 3) & ":" & Microsoft.VisualBasic.Right("0" & totalhours Mod 60, 2)
        ' Only one leading zero is stripped, so "002:15" becomes "02:15" and "025:00" becomes
        ' "25:00".
        If Microsoft.VisualBasic.Left(timespent, 1) = "0" Then
            timespent = Microsoft.VisualBasic.Right(timespent, Len(timespent) - 1)
        End If
        StudyTimeBox.Text = timespent

        ' The average divides the summed points-times-credits by the credits of graded classes.
        ' For example, 3 points on 3 credits plus 4 points on 4 credits gives 25 / 7, shown as
        ' "3.5714". With no graded classes the box shows "0".
        If Not totalcrediteval = 0 And Not (totalhoursworkedeval = 0) Then
            AverageBox.Text = Format((accumepa / totalhoursworkedeval), "0.####")
        Else
            AverageBox.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub HandleCloseClick(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub


End Class
