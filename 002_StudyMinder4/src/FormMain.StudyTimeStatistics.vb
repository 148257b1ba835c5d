Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Study time statistics"

    Private Sub LoadScheduleStatistics()
        'totals of open scheduled sessions for the current term
        Dim ceMins As Long = 0
        Dim ceHrs As Long = 0
        Dim ceDuration As Long = 0
        Dim totalMinutesLeft As Long = 0
        Dim ceTotal As Long = 0
        Dim ceSessions As Integer = 0
        Dim ceAverage As String = 0
        Dim totalTimeLeftText As String
        Dim ceDateCheck As Date

        Dim sessionMinutes As New Collection 'duration nbr
        Dim sessionDates As New Collection 'date due
        Dim i As Integer

        If Not IsNothing(CurrentTermId) And Not CurrentTermId = 0 Then
            Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            Dim lists = From assign In db.Schedules                                            'list of scheduled sessions
                        Join cls In db.Classes On assign.ClassID Equals cls.ID
                        Where cls.Deleted = False And assign.Kind = 0 And assign.TermID = CurrentTermId
                        Select New With {assign.StartDate, assign.TimeLeft, assign.Done}

            Try
                'filter the results
                For Each otl In lists
                    If DateDiff("d", Now.Date, CDate(otl.StartDate).Date) < 365 And DateDiff("d", Now.Date, CDate(otl.StartDate).Date) > -365 Then
                        If Not CBool(otl.Done) Then
                            ceMins = CInt(Strings.Right((otl.TimeLeft.ToString), 2))            'minutes of the time left
                            ceHrs = CInt(Strings.Left((otl.TimeLeft.ToString), 2))            'hours of the time left
                            ceDuration = ceMins + (60 * ceHrs)

                            totalMinutesLeft = totalMinutesLeft + ceMins + (60 * ceHrs)

                            'put the date in Collection 'sessionDates' and the duration in Collection 'sessionMinutes'
                            sessionDates.Add(CDate(otl.StartDate).Date, Nothing, Nothing, Nothing)
                            sessionMinutes.Add(ceDuration)
                        End If
                    End If
                Next
            Catch ex As Exception
                ceMins = 0
                ceHrs = 0
                ceDuration = 0
                totalMinutesLeft = 0
                ceTotal = 0
                ceSessions = 0
                ceAverage = 0
                sessionMinutes.Clear()
                sessionDates.Clear()
            End Try

            db.Dispose()
        End If

        OpenAssignmentsEdit.Text = sessionMinutes.Count

        'total time left as hours and minutes
        totalTimeLeftText = Strings.Right("" & CStr(totalMinutesLeft \ 60), 3) & "" & Strings.Right("00" & CStr(totalMinutesLeft Mod 60), 2)
        If Strings.Left(totalTimeLeftText, 1) = "0" Then
            totalTimeLeftText = Strings.Right(totalTimeLeftText, Len(totalTimeLeftText) - 1)
        End If
        TotalTimeLeftEdit.Text = totalTimeLeftText

        Dim ceLast As Date
        ceLast = Now.Date

        ceDateCheck = Now.Date

        Dim todayDate As Date
        todayDate = Now.Date

        For i = 1 To sessionDates.Count
            If DateDiff("d", sessionDates.Item(i).Date, ceLast) > 0 Then
                ceLast = sessionDates.Item(i).Date
            Else
                If DateDiff("d", sessionDates.Item(i).Date, ceDateCheck) < 0 Then
                    ceDateCheck = sessionDates.Item(i).Date
                End If
            End If

        Next

        'total minutes of the items dated up to tomorrow
        Dim minutesDueByTomorrow As Long
        minutesDueByTomorrow = 0
        For i = 1 To sessionMinutes.Count
            If DateDiff("d", sessionDates.Item(i).Date, todayDate) > -2 Then
                minutesDueByTomorrow = minutesDueByTomorrow + sessionMinutes.Item(i)
            End If
        Next

        'highest average time per day over growing intervals
        Dim ceDays As Long = 1
        Dim ceAvg As Long
        Dim ceGoal As Long
        Dim ceExists As Boolean

        Dim ceDateRolling As Date
        ceDateRolling = todayDate
        Dim ceMaxAvg As Long = 0
        Do
            ceExists = False            'set to false as default

            ceAvg = 0
            ceGoal = 0

            For i = 1 To sessionDates.Count
                If DateDiff("d", sessionDates.Item(i).Date, DateAdd("d", ceDays, todayDate)) >= 0 Then
                    ceGoal = ceGoal + sessionMinutes.Item(i)
                End If
                If DateDiff("d", sessionDates.Item(i).Date, DateAdd("d", ceDays, todayDate)) < 0 Then
                    ceExists = True
                End If
            Next

            'return the average time per day
            ceAvg = ceGoal \ ceDays

            If ceAvg > ceMaxAvg Then
                ceMaxAvg = ceAvg
            End If

            ceDays = ceDays + 1

        Loop While ceExists

        MinimumTimeEdit.Text = Strings.Right("00" & CStr(minutesDueByTomorrow \ 60), 2) & "" & Strings.Right("00" & CStr(minutesDueByTomorrow Mod 60), 2)

        If ceMaxAvg < minutesDueByTomorrow Then
            SuggestedTimeEdit.Text = Strings.Right("00" & CStr(minutesDueByTomorrow \ 60), 2) & "" & Strings.Right("00" & CStr(minutesDueByTomorrow Mod 60), 2)
        Else
            SuggestedTimeEdit.Text = Strings.Right("00" & CStr(ceMaxAvg \ 60), 2) & "" & Strings.Right("00" & CStr(ceMaxAvg Mod 60), 2)
        End If

    End Sub

#End Region

End Class
