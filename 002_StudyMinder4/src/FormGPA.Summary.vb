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
        Dim itemMinutes As Double
        Dim gradeScale As String
        Dim itemCount As Double = 0
        Dim totalMinutes As Double = 0

        'count items, minutes and scores per class
        For thiscourse = 1 To ClassNames.Count
            ' A new data context is opened for each class and is disposed once that class's rows
            ' have been read.
            Dim dc As New DataClassStudyMinderDataContext(AppConfig.Settings.studyminder_dataConnectionString)
            ' Only Schedules rows with Kind 0 for this class's ID are read.
            Dim classItems = From di In dc.Schedules Where
                        di.Kind = 0 And
                        di.ClassID = CInt(ClassIds(thiscourse))
                        Select di

            ' Every matching row counts as one item and adds its time, whether or not it has a
            ' numeric score.
            For Each item In classItems
                ' Adding the new value after position thiscourse and then removing position
                ' thiscourse replaces that entry in place. For example, if position 3 holds 2,
                ' adding 3 after it and removing position 3 leaves 3 at position 3.
                Counts.Add(CDbl(Counts(thiscourse)) + 1, , , thiscourse)
                Counts.Remove(thiscourse)
                itemCount = itemCount + 1

                'hours worked
                itemMinutes = CInt(Microsoft.VisualBasic.Right(item.EstTime, 2))
                ' EstTime is read as two leading hour digits and two trailing minute digits. For
                ' example, "02:15" gives 15 + 2*60 = 135 minutes.
                itemMinutes = itemMinutes + (CInt(Microsoft.VisualBasic.Left(item.EstTime, 2)) * 60)
                Durations.Add(CDbl(Durations(thiscourse)) + itemMinutes, , , thiscourse)
                Durations.Remove(thiscourse)
                totalMinutes = totalMinutes + itemMinutes

                'actual score
                If IsNumeric(Trim(item.Score)) And IsNumeric(Trim(item.Total)) Then
                    ' ScoreSums sums the Score values and MaxScoreSums sums the Total values, which
                    ' is the maximum possible. A row adds to these only when both fields are
                    ' numeric.
                    ScoreSums.Add(CDbl(ScoreSums(thiscourse)) + CDbl(item.Score), , , thiscourse)
                    ScoreSums.Remove(thiscourse)

                    MaxScoreSums.Add(CDbl(MaxScoreSums(thiscourse)) + CDbl(item.Total), , , thiscourse)
                    MaxScoreSums.Remove(thiscourse)

                End If


            Next

            dc.Dispose()

        Next

        ' totalCredits sums the credits of every class. gradedClassCount counts the classes that
        ' have a graded total, and gradedCredits sums the credits of those classes only,
        ' which makes it the divisor of the average.
        Dim totalCredits, gradedClassCount, gradedCredits As Double
        totalCredits = 0
        gradedCredits = 0
        gradedClassCount = 0

        Dim totalScore As Double = 0
        Dim totalMaxScore As Double = 0
        Dim totaleval As Double = 0

        Dim classPoints, weightedPoints As Double
        Dim cagradestring As String = ""
        classPoints = 0
        weightedPoints = 0


        ' This loop runs up to Rows.Count, so Rows must have the same length as the per-class
        ' collections.
        For thiscourse = 1 To Rows.Count

            totalCredits = totalCredits + Credits(thiscourse)

            ' A class whose total is zero, for example one with no numeric scores, skips the
            ' grading step. This avoids dividing by zero and leaves that class out of the average
            ' while its credits still count in totalCredits.
            If MaxScoreSums(thiscourse) > 0 Then
                gradedClassCount = gradedClassCount + 1
                gradedCredits = gradedCredits + Credits(thiscourse)
                totalScore = totalScore + ScoreSums(thiscourse)

                totalMaxScore = totalMaxScore + MaxScoreSums(thiscourse)

                'percentage (string)
                ClassPercentages.Add(Format(CDbl(ScoreSums(thiscourse)) / CDbl(MaxScoreSums(thiscourse)) * 100, "0.00"), , , thiscourse)
                ' Replaces the entry with the percentage as a string. For example, a score of 45
                ' out of 50 becomes "90.00", which is turned back into a number with CDbl for the
                ' comparisons below.
                ClassPercentages.Remove(thiscourse)

                'use the class grade scale if it is valid
                If MyShortcuts.AppSession.AppOptions.IsValidGradeScale(CStr(GradeTexts(thiscourse))) Then
                    gradeScale = CStr(GradeTexts(thiscourse))
                Else
                    gradeScale = MyShortcuts.AppSession.AppOptions.DefaultGradeScale

                End If

                'split low boundaries
                Dim scaleParts As String() = Split(gradeScale, "|")
                ' A scale string is made of lower bounds joined by ",", then "|", then grade
                ' points joined by ",". For example, "90,80,70,60,0|4,3,2,1,0" gives bounds 90, 80,
                ' 70, 60 and points 4, 3, 2, 1, 0.
                Dim cutoffs As String() = Split(scaleParts(0), ",")

                Dim pointScaleParts As String() = Split(gradeScale, "|")
                ' Taking index 1 requires the scale to contain "|".
                Dim points As String() = Split(pointScaleParts(1), ",")

                ' A scale with more than six bounds uses the thirteen long letters, where bounds 0
                ' to 11 are tested from the top and anything below gets letter 12. A shorter scale
                ' uses four bounds and the five short letters.
                If UBound(cutoffs) > 5 Then
                    If CDbl(ClassPercentages(thiscourse)) >= cutoffs(0) Then
                        ClassLetters.Add(LongGradeLetters(0), , , thiscourse)
                        ' If there are more than six point values, the letter index picks the
                        ' point value directly. Otherwise each group of three long letters shares
                        ' one of five point values: letters 0 to 2 take point 0, 3 to 5 take point
                        ' 1, 6 to 8 take point 2, 9 to 11 take point 3, and letter 12 takes point
                        ' 4.
                        If UBound(points) > 5 Then
                            classPoints = points(0)
                        Else
                            classPoints = points(0)
                        End If

                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(1) Then
                        ClassLetters.Add(LongGradeLetters(1), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(1)
                        Else
                            classPoints = points(0)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(2) Then
                        ClassLetters.Add(LongGradeLetters(2), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(2)
                        Else
                            classPoints = points(0)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(3) Then
                        ClassLetters.Add(LongGradeLetters(3), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(3)
                        Else
                            classPoints = points(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(4) Then
                        ClassLetters.Add(LongGradeLetters(4), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(4)
                        Else
                            classPoints = points(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(5) Then
                        ClassLetters.Add(LongGradeLetters(5), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(5)
                        Else
                            classPoints = points(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(6) Then
                        ClassLetters.Add(LongGradeLetters(6), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(6)
                        Else
                            classPoints = points(2)
                        End If

                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(7) Then
                        ClassLetters.Add(LongGradeLetters(7), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(7)
                        Else
                            classPoints = points(2)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(8) Then
                        ClassLetters.Add(LongGradeLetters(8), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(8)
                        Else
                            classPoints = points(2)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(9) Then
                        ClassLetters.Add(LongGradeLetters(9), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(9)
                        Else
                            classPoints = points(3)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(10) Then
                        ClassLetters.Add(LongGradeLetters(10), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(10)
                        Else
                            classPoints = points(3)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(11) Then
                        ClassLetters.Add(LongGradeLetters(11), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(11)
                        Else
                            classPoints = points(3)
                        End If


                    Else
                        ClassLetters.Add(LongGradeLetters(12), , , thiscourse)
                        If UBound(points) > 5 Then
                            classPoints = points(12)
                        Else
                            classPoints = points(4)
                        End If

                    End If


                Else
                    ' Using the example scale, 86 percent fails the test against 90 but passes the
                    ' test against 80. That gives short letter 1 and point value points(1) = 3.
                    If CDbl(ClassPercentages(thiscourse)) >= cutoffs(0) Then
                        ClassLetters.Add(ShortGradeLetters(0), , , thiscourse)
                        ' Six or fewer point values are picked by the letter index. With more
                        ' point values, short letters 0 to 4 take points 1, 4, 7, 10 and 12.
                        If UBound(points) < 6 Then
                            classPoints = points(0)
                        Else
                            classPoints = points(1)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(1) Then
                        ClassLetters.Add(ShortGradeLetters(1), , , thiscourse)
                        If UBound(points) < 6 Then
                            classPoints = points(1)
                        Else
                            classPoints = points(4)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(2) Then
                        ClassLetters.Add(ShortGradeLetters(2), , , thiscourse)
                        If UBound(points) < 6 Then
                            classPoints = points(2)
                        Else
                            classPoints = points(7)
                        End If


                    ElseIf CDbl(ClassPercentages(thiscourse)) >= cutoffs(3) Then
                        ClassLetters.Add(ShortGradeLetters(3), , , thiscourse)
                        If UBound(points) < 6 Then
                            classPoints = points(3)
                        Else
                            classPoints = points(10)
                        End If


                    Else
                        ClassLetters.Add(ShortGradeLetters(4), , , thiscourse)
                        If UBound(points) < 6 Then
                            classPoints = points(4)
                        Else
                            classPoints = points(12)
                        End If


                    End If


                End If

                ' This completes the in-place replacement, so ClassLetters ends up holding the
                ' class's letter. The point value in classPoints is then multiplied by the class's
                ' credits and added to weightedPoints.
                ClassLetters.Remove(thiscourse)


                'total grade product
                weightedPoints = weightedPoints + classPoints * Credits(thiscourse)


            End If
        Next

        ' totalCredits holds the credit sum.
        TotalCreditsBox.Text = CStr(totalCredits)
        ' itemCount holds the number of items, not credits.
        ItemCountBox.Text = itemCount

        ' The minutes are split into hours padded to three digits and minutes padded to two. For
        ' example, 135 minutes gives "002:15".
        Dim timespent As String = Microsoft.VisualBasic.Right("000" & CStr(totalMinutes \ 60), 3) & ":" & Microsoft.VisualBasic.Right("0" & totalMinutes Mod 60, 2)
        ' Only one leading zero is stripped, so "002:15" becomes "02:15" and "025:00" becomes
        ' "25:00".
        If Microsoft.VisualBasic.Left(timespent, 1) = "0" Then
            timespent = Microsoft.VisualBasic.Right(timespent, Len(timespent) - 1)
        End If
        StudyTimeBox.Text = timespent

        ' The average divides the summed points-times-credits by the credits of graded classes.
        ' For example, 3 points on 3 credits plus 4 points on 4 credits gives 25 / 7, shown as
        ' "3.5714". With no graded classes the box shows "0".
        If Not gradedClassCount = 0 And Not (gradedCredits = 0) Then
            AverageBox.Text = Format((weightedPoints / gradedCredits), "0.####")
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
