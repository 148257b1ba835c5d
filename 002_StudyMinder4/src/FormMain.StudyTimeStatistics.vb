' Sums the open scheduled sessions of the current term into four figures: session count, total
' time left, time due by tomorrow and a suggested daily time. One pass over the database fills two
' collections, dates in cad and minutes in cap, at matching positions, and the later loops read
' both by the same index. Times show as hours followed by two minute digits, with no separator.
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
        Dim ceDatedue As String
        Dim ceDateCheck As Date

        Dim cap As New Collection 'duration nbr
        Dim cad As New Collection 'date due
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
                    ' Keeps sessions dated strictly within 365 days of today on either side, so a
                    ' session exactly 365 days away is left out.
                    If DateDiff("d", Now.Date, CDate(otl.StartDate).Date) < 365 And DateDiff("d", Now.Date, CDate(otl.StartDate).Date) > -365 Then
                        If Not CBool(otl.Done) Then
                            ' The first two characters of TimeLeft are hours and the last two are
                            ' minutes, so "0245" gives 45 + 120 = 165 minutes; text that CInt
                            ' cannot read throws, and the Catch then empties every total.
                            ceMins = CInt(Strings.Right((otl.TimeLeft.ToString), 2))            'minutes of the time left
                            ceHrs = CInt(Strings.Left((otl.TimeLeft.ToString), 2))            'hours of the time left
                            ceDuration = ceMins + (60 * ceHrs)

                            totalMinutesLeft = totalMinutesLeft + ceMins + (60 * ceHrs)

                            'put the date in Collection 'cad' and the duration in Collection 'cap'
                            cad.Add(CDate(otl.StartDate).Date, Nothing, Nothing, Nothing)
                            cap.Add(ceDuration)
                        End If
                    End If
                Next
            Catch ex As Exception
                ' The query itself runs inside this loop, so a database failure also lands here
                ' and leaves every figure at zero instead of partly summed.
                ceMins = 0
                ceHrs = 0
                ceDuration = 0
                totalMinutesLeft = 0
                ceTotal = 0
                ceSessions = 0
                ceAverage = 0
                cap.Clear()
                cad.Clear()
            End Try

            db.Dispose()
        End If

        OpenAssignmentsEdit.Text = cap.Count

        'total time left as hours and minutes
        ceDatedue = Strings.Right("" & CStr(totalMinutesLeft \ 60), 3) & "" & Strings.Right("00" & CStr(totalMinutesLeft Mod 60), 2)
        ' Only one leading zero is stripped: 30 minutes gives "030" and shows "30", while 125
        ' minutes gives "205".
        If Strings.Left(ceDatedue, 1) = "0" Then
            ceDatedue = Strings.Right(ceDatedue, Len(ceDatedue) - 1)
        End If
        TotalTimeLeftEdit.Text = ceDatedue

        Dim ceLast As Date
        ceLast = Now.Date

        ceDateCheck = Now.Date

        Dim ceLastdate As Date
        ceLastdate = Now.Date

        For i = 1 To cad.Count
            If DateDiff("d", cad.Item(i).Date, ceLast) > 0 Then
                ceLast = cad.Item(i).Date
            Else
                If DateDiff("d", cad.Item(i).Date, ceDateCheck) < 0 Then
                    ceDateCheck = cad.Item(i).Date
                End If
            End If

        Next

        'total minutes of the items dated up to tomorrow
        Dim ceHoursAvail As Long
        ceHoursAvail = 0
        For i = 1 To cap.Count
            ' A DateDiff above -2 from the session date to today keeps every date up to tomorrow,
            ' past dates included; a session due in two days gives -2 and is left out.
            If DateDiff("d", cad.Item(i).Date, ceLastdate) > -2 Then
                ceHoursAvail = ceHoursAvail + cap.Item(i)
            End If
        Next

        'highest average time per day over growing intervals
        Dim ceDays As Long = 1
        Dim ceAvg As Long
        Dim ceGoal As Long
        Dim ceExists As Boolean

        Dim ceDateRolling As Date
        ceDateRolling = ceLastdate
        Dim ceMaxAvg As Long = 0
        ' Each pass widens the window by one day, sums the minutes due up to today plus ceDays and
        ' divides by ceDays, stopping once no session lies beyond the window. For example, 60
        ' minutes due tomorrow and 120 due in three days give averages of 60, 30 and 60, so the
        ' maximum is 60.
        Do
            ceExists = False            'set to false as default

            ceAvg = 0
            ceGoal = 0

            For i = 1 To cad.Count
                If DateDiff("d", cad.Item(i).Date, DateAdd("d", ceDays, ceLastdate)) >= 0 Then
                    ceGoal = ceGoal + cap.Item(i)
                End If
                If DateDiff("d", cad.Item(i).Date, DateAdd("d", ceDays, ceLastdate)) < 0 Then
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

        ' Right with "00" keeps only two hour digits, so 100 hours or more loses its leading
        ' digit; 90 minutes shows "0130".
        MinimumTimeEdit.Text = Strings.Right("00" & CStr(ceHoursAvail \ 60), 2) & "" & Strings.Right("00" & CStr(ceHoursAvail Mod 60), 2)

        ' The suggested time shows the larger of the total due by tomorrow and the highest daily
        ' average.
        If ceMaxAvg < ceHoursAvail Then
            SuggestedTimeEdit.Text = Strings.Right("00" & CStr(ceHoursAvail \ 60), 2) & "" & Strings.Right("00" & CStr(ceHoursAvail Mod 60), 2)
        Else
            SuggestedTimeEdit.Text = Strings.Right("00" & CStr(ceMaxAvg \ 60), 2) & "" & Strings.Right("00" & CStr(ceMaxAvg Mod 60), 2)
        End If

    End Sub

#End Region

End Class
