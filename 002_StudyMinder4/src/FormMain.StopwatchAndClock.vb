Imports DevExpress.XtraScheduler
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports System.Data.Linq.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler.UI
Imports System.Drawing.Printing
Imports System.Data.Linq
Imports System.IO

Partial Public Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    'number of month rows shown in the date navigator
    'study clock
    'clock mode: true shows hours, minutes and seconds, false shows hours and minutes with a blinking separator
    'record dates must be equal or after this date
    'number of term records in the database

    'home page

    ''' <summary>
    ''' Sets the four Show flags, TimerSeconds and SelectedDate from two encrypted copies of the
    ''' first-use date: the first line of a file under the common application data folder, and the
    ''' TermName of the Term with ID 1. On first use it writes both copies. If only the file copy
    ''' exists, it writes the database copy again. Otherwise SelectedDate is the stored date when
    ''' both copies agree, and 50 days before today in every other case.
    ''' </summary>
    Private Sub LoadTrialState()
        'get local file info (begin or register date)
        Dim path As String
        path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + App.ResourceStrings.GetString(71359)
        Dim studentbeginorregisterdate As String
        Dim storedtext As String

        ' ShowTasks records only that the file exists; ShowReminders records that its first line
        ' decrypts to a date.
        If My.Computer.FileSystem.FileExists(path) Then
            ShowTasks = True
            Try
                ' Only the first line is read; if reading fails, the text is treated as empty and
                ' the date check below decides the flags.
                Using sr As StreamReader = New StreamReader(path)
                    storedtext = sr.ReadLine()
                End Using
            Catch
                storedtext = ""
            End Try

            Dim s As New School
            studentbeginorregisterdate = s.FileDecrypt(storedtext)
            If IsDate(studentbeginorregisterdate) Then
                ShowReminders = True
            Else
                ShowReminders = False
                studentbeginorregisterdate = ""
            End If
        Else
            ShowTasks = False
            ShowReminders = False
            studentbeginorregisterdate = ""
        End If
        'get database info
        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        ' Each use of this query, both Count calls and the loop, sends it to the database again,
        ' all before db is disposed.
        Dim qvalue = From p In db.Terms
                     Where p.ID > 0
                     Select p
        TimerSeconds = qvalue.Count
        storedtext = ""

        If qvalue.Count > 0 Then
            ' Only the record with ID 1 carries the stored date; the other records only add to the
            ' count.
            For Each q As Term In qvalue
                If q.ID = 1 Then
                    storedtext = q.TermName
                End If
            Next
        End If

        db.Dispose()
        Dim bnewregisterdateDB As String = ""
        ' ShowCompleted ends up true whenever the database has any such record; ShowEvents is true
        ' only when record 1 decrypts to a date.
        If storedtext <> "" Then
            Dim s As New School
            bnewregisterdateDB = s.DBDecrypt(storedtext)
            If IsDate(bnewregisterdateDB) Then
                ShowCompleted = True
                ShowEvents = True
            Else
                ShowCompleted = True
                ShowEvents = False
            End If
        Else
            If TimerSeconds > 0 Then
                ShowCompleted = True
                ShowEvents = False
            Else
                ShowCompleted = False
                ShowEvents = False
            End If
        End If
        'determine encrypted dates and new register dates
        If Not ShowTasks And Not ShowCompleted And TimerSeconds = 0 Then
            'no file and no database record: store the register date for the first time
            Dim s As New School
            ' The short date string uses the current culture's format, and the later IsDate and
            ' CDate calls parse it with the same culture.
            studentbeginorregisterdate = s.FileEncrypt(Today.ToShortDateString)
            ' A failed file write is ignored and the database record is still created, so the next
            ' start finds no readable file and takes the 50-days-before-today case.
            Try
                Using sw As StreamWriter = New StreamWriter(path, False)
                    sw.WriteLine(studentbeginorregisterdate)
                End Using
            Catch
            End Try

            s = New School
            bnewregisterdateDB = s.DBEncrypt(Today.ToShortDateString)

            Dim db2 As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            ' The marker record covers today only and is flagged Deleted.
            Dim t As New Term
            t.TermName = bnewregisterdateDB
            t.StartDate = CDate(Today.ToShortDateString)
            t.EndDate = CDate(Today.ToShortDateString)
            t.Deleted = True
            db2.Terms.InsertOnSubmit(t)
            db2.SubmitChanges()
            db2.Dispose()
            ' On first use, SelectedDate is today.
            SelectedDate = Today.Date

        Else
            If ShowReminders And ShowEvents Then
                'both dates are readable: if they are the same day, the stored date remains
                Try
                    ' DateDiff by day compares calendar days only; a text that CDate cannot parse
                    ' throws and is caught below.
                    If DateDiff(DateInterval.Day, CDate(studentbeginorregisterdate), CDate(bnewregisterdateDB)) = 0 Then
                        SelectedDate = CDate(studentbeginorregisterdate)
                        Exit Sub
                    Else
                        'set date at 50 days before today
                        SelectedDate = Today.AddDays(-50)
                    End If
                Catch
                    ' If either stored date fails CDate, the result is the same as for a mismatch.
                    SelectedDate = Today.AddDays(-50)
                End Try
            Else
                ' ShowReminders is true only when the file exists, so this case is a readable file
                ' date with an empty database. The file's own date becomes the database copy.
                If ShowReminders And Not ShowCompleted And TimerSeconds = 0 Then
                    'the file date is readable but the database holds no records: store it as the register date
                    Dim s As New School
                    bnewregisterdateDB = s.DBEncrypt(CDate(studentbeginorregisterdate).ToShortDateString)

                    Dim db2 As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
                    Dim t As New Term
                    t.TermName = bnewregisterdateDB
                    ' StartDate and EndDate are today, while the encrypted name carries the older
                    ' date from the file.
                    t.StartDate = CDate(Today.ToShortDateString)
                    t.EndDate = CDate(Today.ToShortDateString)
                    t.Deleted = True
                    db2.Terms.InsertOnSubmit(t)
                    db2.SubmitChanges()
                    db2.Dispose()
                    SelectedDate = CDate(studentbeginorregisterdate)
                Else
                    ' Every other mix gives 50 days before today, for example a database date with
                    ' no readable file. For example, on day 60 of a year SelectedDate falls on day
                    ' 10.
                    SelectedDate = Today.AddDays(-50)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Steps the navigator down one row of months; steps 4 to 1 use heights of 578, 446, 314 and
    ''' 176 pixels. At step 1 nothing changes. Values outside 1 to 4 leave the height unchanged, but
    ''' the layout lines below still run.
    ''' </summary>
    Private Sub OnShrinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelSecond.Click
        If _monthRowCount = 2 Then
            _monthRowCount = 1
            Navigator.Height = 176
            HoverLabelSecond.Visible = False
            HoverLabelFirst.Visible = True
        Else
            If _monthRowCount = 3 Then
                _monthRowCount = 2
                Navigator.Height = 314
                HoverLabelSecond.Visible = True
                HoverLabelFirst.Visible = True
            Else
                If _monthRowCount = 4 Then
                    _monthRowCount = 3
                    Navigator.Height = 446
                    HoverLabelSecond.Visible = True
                    HoverLabelFirst.Visible = True
                End If
            End If
        End If
        'task timetable groupcontrol height size
        NavGroupFirstContainer.Height = Navigator.Height + 24
        ' Both labels share one position 3 pixels below the navigator, and only their visibility
        ' shows which one appears; for example, at step 2 with Navigator.Top at 10 they sit at
        ' 327.
        HoverLabelSecond.Top = Navigator.Top + Navigator.Height + 3
        HoverLabelFirst.Top = Navigator.Top + Navigator.Height + 3
    End Sub

    ''' <summary>
    ''' Mirrors OnShrinkClicked: steps up from 1 to 4 and hides the expand label at step 4, where
    ''' further clicks change nothing.
    ''' </summary>
    Private Sub OnExpandClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelFirst.Click
        If _monthRowCount = 1 Then
            _monthRowCount = 2
            Navigator.Height = 314
            HoverLabelSecond.Visible = True
            HoverLabelFirst.Visible = True
        Else
            If _monthRowCount = 2 Then
                _monthRowCount = 3
                Navigator.Height = 446
                HoverLabelSecond.Visible = True
                HoverLabelFirst.Visible = True
            Else
                If _monthRowCount = 3 Then
                    _monthRowCount = 4
                    Navigator.Height = 578
                    HoverLabelSecond.Visible = True
                    HoverLabelFirst.Visible = False
                End If
            End If
        End If
        'task timetable groupcontrol height size
        NavGroupFirstContainer.Height = Navigator.Height + 24
        HoverLabelSecond.Top = Navigator.Top + Navigator.Height + 3
        HoverLabelFirst.Top = Navigator.Top + Navigator.Height + 3

    End Sub

    ''' <summary>
    ''' The four hover handlers only give a label a hot-flat border while the mouse is over it.
    ''' </summary>
    Private Sub OnShrinkLabelMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelSecond.MouseEnter
        HoverLabelSecond.BorderStyle = BorderStyles.HotFlat
    End Sub

    Private Sub OnShrinkLabelMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelSecond.MouseLeave
        HoverLabelSecond.BorderStyle = BorderStyles.NoBorder
    End Sub

    Private Sub OnExpandLabelMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelFirst.MouseEnter
        HoverLabelFirst.BorderStyle = BorderStyles.HotFlat
    End Sub

    Private Sub OnExpandLabelMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelFirst.MouseLeave
        HoverLabelFirst.BorderStyle = BorderStyles.NoBorder

    End Sub

    ''' <summary>
    ''' The button's text decides the action. The caption that the stop branch sets marks the
    ''' stopped state, so clicking it starts a run; any other text stops the run.
    ''' </summary>
    Private Sub OnToggleButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionButtonSixth.Click
        If ActionButtonSixth.Text = App.ResourceStrings.GetString(67773) Then
            ActionButtonSixth.Text = App.ResourceStrings.GetString(71440)
            ' Reset is disabled while the stopwatch runs, so the total can only be cleared when it
            ' is stopped.
            ActionButtonFifth.Enabled = False
            StopwatchTimer.Enabled = True
            _stopwatchStart = Now
        Else
            ActionButtonSixth.Text = App.ResourceStrings.GetString(67773)
            ActionButtonFifth.Enabled = True
            StopwatchTimer.Enabled = False
            ' The finished run is measured with the same interval as the tick and added to the
            ' total, so the next run continues from it; for example, runs of 100 and 50 units
            ' leave 150.
            _accumulatedSeconds += DateDiff(App.ResourceStrings.GetString(35617), _stopwatchStart, Now)
        End If
        ' Redraws at once so the color changes without waiting for a tick; on stop the digits keep
        ' the values from the last tick.
        RefreshTimerText()

        Dim s As New School
        ' End stops the whole process at once, without closing forms or running further handlers.
        If AccessKey <> s.FileDecrypt(EncryptedLicense) Then
            End
        End If
    End Sub

    ''' <summary>
    ''' Clears the displayed parts and the stored total; _stopwatchStart needs no clearing because
    ''' every start sets it again.
    ''' </summary>
    Private Sub OnResetClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionButtonFifth.Click
        _elapsedSeconds = 0
        _elapsedMinutes = 0
        _elapsedHours = 0
        _accumulatedSeconds = 0
        RefreshTimerText()
    End Sub

    Private Sub OnElapsedTimerTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopwatchTimer.Tick
        ' Each tick works out the time from the start moment instead of counting ticks, so late or
        ' skipped ticks do not make the total drift.
        _runSeconds = DateDiff(App.ResourceStrings.GetString(35617), _stopwatchStart, Now)
        _elapsedSeconds = _runSeconds + _accumulatedSeconds
        ' Splits the total with integer division; for example, 3725 seconds gives 1 hour and
        ' leaves 125, then 2 minutes, leaving 5 seconds in _elapsedSeconds.
        _elapsedHours = _elapsedSeconds \ 3600
        _elapsedSeconds -= _elapsedHours * 3600
        _elapsedMinutes = _elapsedSeconds \ 60
        _elapsedSeconds -= _elapsedMinutes * 60
        RefreshTimerText()
    End Sub

    ''' <summary>
    ''' Joins each part to a prefix string and keeps the last two characters, so hours of 100 or
    ''' more show only their last two digits.
    ''' </summary>
    Private Sub RefreshTimerText()
        Dim zerodisplaystring As String
        If _showSeconds = True Then
            zerodisplaystring = Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedHours, 2) & App.ResourceStrings.GetString(35660) & Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedMinutes, 2) & App.ResourceStrings.GetString(35660) & Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedSeconds, 2)
        Else
            ' In hours-and-minutes mode the separator string switches with whether the leftover
            ' seconds are even or odd.
            If _elapsedSeconds Mod 2 = 0 Then
                zerodisplaystring = Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedHours, 2) & App.ResourceStrings.GetString(35660) & Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedMinutes, 2)
            Else
                zerodisplaystring = Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedHours, 2) & App.ResourceStrings.GetString(35639) & Microsoft.VisualBasic.Right(App.ResourceStrings.GetString(35552) & _elapsedMinutes, 2)
            End If
        End If
        ' The color follows the tick timer, so it always matches whether the stopwatch is running.
        If StopwatchTimer.Enabled = True Then
            InfoLabelFourth.ForeColor = System.Drawing.Color.Black
        Else
            InfoLabelFourth.ForeColor = System.Drawing.Color.Gray


        End If

        InfoLabelFourth.Text = zerodisplaystring
    End Sub

    ''' <summary>
    ''' Runs on a button click, not a timer; it flips the display mode and redraws at once, even
    ''' while the stopwatch is stopped.
    ''' </summary>
    Private Sub OnSecondsButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionButtonFourth.Click
        If _showSeconds = True Then
            _showSeconds = False
        Else
            _showSeconds = True
        End If
        RefreshTimerText()

    End Sub

    ''' <summary>
    ''' Turns on full mode and shows a fixed gray text; the digits come back on the next
    ''' RefreshTimerText call.
    ''' </summary>
    Private Sub ShowStoppedState()
        _showSeconds = True
        InfoLabelFourth.Text = App.ResourceStrings.GetString(68077)
        InfoLabelFourth.ForeColor = System.Drawing.Color.Gray
    End Sub

    Private Sub StartClock()
        ' With 10000 milliseconds between ticks the caption can trail the real time by up to 10
        ' seconds, so it is also set here to show before the first tick.
        ClockTimer.Interval = 10000
        ClockTimer.Enabled = True
        CurrentTimeItem.Caption = Format(Now, App.ResourceStrings.GetString(25176))
    End Sub

    Private Sub OnClockTimerTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClockTimer.Tick
        ' Uses the same format as StartClock, so the caption looks the same before and after the
        ' first tick.
        CurrentTimeItem.Caption = Format(Now, App.ResourceStrings.GetString(25176))

    End Sub


End Class
