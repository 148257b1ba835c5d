' Options, labels and statuses, messages, statistics, stopwatch, clock, quotes, side panel, folders, skin and exit:
' the jobs of the main form's ribbon, navigation bar and status bar, through the controls the program wires them to;
' and the rules they rest on (options kept for the next start, the statistics' sums, the daily quote's rotation).
' The registration form, which no control of the program opens, is checked to refuse what is not a licence.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports StudyMinder4
Imports Xunit

Public Class OptionsTests

    Private Shared ReadOnly Settings As Global.StudyMinder4.My.MySettings = Global.StudyMinder4.My.Settings

    ''' <summary>
    ''' Runs action while a timer works the dialogs it opens, as the user does on the shown dialog: a dialog of type T
    ''' gets onDialog, the others (message boxes) get answers in order (OK past the end). Returns the others' texts. A
    ''' failure in onDialog closes its dialog and is thrown when action returns.
    ''' </summary>
    Private Shared Function Work(Of T As Form)(action As Action, onDialog As Action(Of T), ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each shown As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
                        If Not seen.Add(shown) Then Continue For
                        If TypeOf shown Is T Then
                            shown.BeginInvoke(
                                Sub()
                                    Try
                                        onDialog(DirectCast(shown, T))
                                    Catch ex As Exception
                                        failure = ex
                                        shown.Hide()
                                    End Try
                                End Sub)
                        Else
                            texts.Add(MessageText(shown))
                            shown.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        If failure IsNot Nothing Then Throw New InvalidOperationException("The dialog failed: " & failure.Message, failure)
        Return texts
    End Function

    ''' <summary>A click on a label or other plain control, as the mouse gives it.</summary>
    Private Shared Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>The program's first start with its term prompt cancelled.</summary>
    Private Shared Sub StartProgram(start As MainStart)
        start.Start()
        start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
    End Sub

    ' The ribbon's Options: each choice is written to the settings as it is made, OK closes the dialog, and the next
    ' start's dialog shows them again. The font dialog opens on the saved font, so OK there keeps it.
    <Fact>
    Public Sub OptionsAreKeptForTheNextStart()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Dim font As New Font(Settings.DefaultFont.FontFamily, 12, FontStyle.Bold Or FontStyle.Italic)
            Settings.DefaultFont = font
            Work(Of FormOptions)(Sub() start.Main.OptionsButton.PerformClick(),
                Sub(f)
                    f.StartDayCombo.EditValue = "Monday"
                    f.RemindersCheck.Checked = False
                    f.SpellCheckCheck.Checked = True
                    f.FontButton.PerformClick()
                    f.OkButton.PerformClick()
                End Sub)

            Assert.False(Global.StudyMinder4.My.MyProject.Forms.FormOptions.Visible)
            Assert.Equal({"Monday", "False", "True"}, {Settings.StartDayOfWeek, CStr(Settings.ReminderSound), CStr(Settings.AutoSpellCheck)})
            Assert.Equal(font, Settings.DefaultFont)

            start.Close()
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Dim shown As String() = Nothing
            Work(Of FormOptions)(Sub() start.Main.OptionsButton.PerformClick(),
                Sub(f)
                    shown = {CStr(f.StartDayCombo.EditValue), CStr(f.RemindersCheck.Checked), CStr(f.SpellCheckCheck.Checked), f.FontNameEdit.Text}
                    f.OkButton.PerformClick()
                End Sub)
            Assert.Equal({"Monday", "False", "True", Settings.DefaultFont.Name}, shown)
        End Using
    End Sub

    ' The holiday locations come from the holiday file shipped beside the program; a ticked location is saved, puts its
    ' holidays, and only them, among the calendar's work days, where the day header shows them, and is ticked again at
    ' the next start.
    <Fact>
    Public Sub TickedHolidayLocationsShowInTheCalendarAndAreKept()
        Using home As New TempHome(), start As New MainStart()
            Dim zealand As String() = {"Waitangi Day", "ANZAC Day", "Waitangi Day"}
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)

            Dim items As String() = Nothing
            Work(Of FormOptions)(Sub() start.Main.OptionsButton.PerformClick(),
                Sub(f)
                    items = f.HolidaysCheckedList.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)().Select(Function(i) CStr(i.Value) & "|" & i.CheckState.ToString()).ToArray()
                    f.HolidaysCheckedList.SetItemChecked(1, True)
                    f.OkButton.PerformClick()
                End Sub)

            Assert.Equal({"Canada|Unchecked", "New Zealand|Unchecked", "United Kingdom|Unchecked"}, items)
            Assert.Equal("New Zealand", Settings.HolidayLocations)
            Dim scheduler = start.Main.Scheduler
            Assert.Equal(zealand, scheduler.WorkDays.OfType(Of DevExpress.Schedule.Holiday)().Select(Function(h) h.DisplayName))
            start.Main.RibbonCheckSecond.PerformClick()
            scheduler.Start = New Date(2027, 2, 6)
            scheduler.RefreshData()
            Dim header As ListViewItem = scheduler.Controls.OfType(Of ListView)().Single().Items.Cast(Of ListViewItem)().Single(Function(i) Equals(i.Tag, New Date(2027, 2, 6)))
            Assert.Equal({App.ResourceStrings.GetString(70250), Color.DarkRed.ToArgb().ToString()}, {header.SubItems(1).Text, header.ForeColor.ToArgb().ToString()})

            start.Close()
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Assert.Equal({"Canada|Unchecked", "New Zealand|Checked", "United Kingdom|Unchecked"}, Global.StudyMinder4.My.MyProject.Forms.FormOptions.HolidaysCheckedList.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)().Select(Function(i) CStr(i.Value) & "|" & i.CheckState.ToString()))
            Assert.Equal(zealand, start.Main.Scheduler.WorkDays.OfType(Of DevExpress.Schedule.Holiday)().Select(Function(h) h.DisplayName))
        End Using
    End Sub

    ' The ribbon's Labels: a name and a colour changed in the grid and saved with OK reach the settings, and the
    ' calendar's labels and statuses are rebuilt from them as the dialog closes.
    <Fact>
    Public Sub LabelsAndStatusesAreSavedAndRebuilt()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Work(Of FormColors)(Sub() start.Main.PrimaryButton.PerformClick(),
                Sub(f)
                    f.ColorGridView.SetRowCellValue(0, f.NameColumn, "Reading")
                    f.ColorGridView.SetRowCellValue(1, f.ColorColumn, Color.Red)
                    f.ColorGridView.SetRowCellValue(21, f.NameColumn, "Waiting")
                    f.OkButton.PerformClick()
                End Sub)

            Assert.Equal({"Reading", "Red", "Waiting"}, {Settings.CustomLabel1, Settings.CustomLabelColor2.Name, Settings.CustomStatus1})
            Dim appointments = start.Main.Storage.Appointments
            Assert.Equal({"Reading", "Red", "Waiting"}, {appointments.Labels(1).DisplayName, appointments.Labels(2).Color.Name, appointments.Statuses(0).DisplayName})
        End Using
    End Sub

    ' Closing the dialog with changes asks first: Yes saves them, No drops them, Cancel keeps the dialog open; restored
    ' defaults count as changes.
    <Theory>
    <InlineData(DialogResult.Yes, "Label 1", True)>
    <InlineData(DialogResult.No, "Mine", True)>
    <InlineData(DialogResult.Cancel, "Mine", False)>
    Public Sub ClosingWithChangesAsksFirst(answer As DialogResult, saved As String, closed As Boolean)
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Settings.CustomLabel1 = "Mine"
            Dim stillOpen As Boolean
            Dim texts As List(Of String) = Work(Of FormColors)(Sub() start.Main.SettingsButton.PerformClick(),
                Sub(f)
                    f.RestoreDefaultsButton.PerformClick()
                    f.CancelButton.PerformClick()
                    stillOpen = f.Visible
                    If stillOpen Then f.OkButton.PerformClick()
                End Sub, DialogResult.Yes, answer)

            Assert.Equal(2, texts.Count)
            Assert.Equal(Not closed, stillOpen)
            If closed Then Assert.Equal(saved, Settings.CustomLabel1)
        End Using
    End Sub

    ' The navigation bar's About, Registration, Upgrade and Purchase show their message in the message window
    ' (FormAlert), each with its own title and text; the File menu's About shows the program's About window.
    <Theory>
    <InlineData("AboutLabel", 71745, "#71808#71938#72003#72038")>
    <InlineData("RegistrationLabel", 3154, "#72628")>
    <InlineData("UpgradeLabel", 61727, "#73062")>
    <InlineData("PurchaseLabel", 61528, "#73432")>
    Public Sub MessagesShowTheirText(label As String, title As Integer, text As String)
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Dim shown As String() = Nothing
            Dim target As Control = CType(GetType(FormMain).GetProperty(label, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(start.Main), Control)
            Work(Of FormAlert)(Sub() Click(target),
                Sub(f)
                    shown = {f.Text, f.LabelAlertDescription.Text, f.MemoEditAlert.Text}
                    f.ButtonOK.PerformClick()
                End Sub)

            Assert.Equal({App.ResourceStrings.GetString(3216), App.ResourceStrings.GetString(title), text}, shown)
            Assert.True(start.Main.Enabled)

            Dim about As String() = Nothing
            Work(Of FormAbout)(Sub() start.Main.AboutMenuButton.PerformClick(),
                Sub(f)
                    about = {f.Text, f.VersionLabel.Text}
                    f.OkButton.PerformClick()
                End Sub)
            Assert.Equal({"About StudyMinder4", "Version 1.0.0.0"}, about)
        End Using
    End Sub

    ' The study statistics of the current term count its open sessions (not done, of a live class) and sum their time
    ' left: in all, up to tomorrow, and the highest average per day from today on (hours then minutes).
    <Fact>
    Public Sub StatisticsSumTheOpenSessions()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            MainStart.Execute("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)", Today.AddDays(-30), Today.AddDays(60))
            MainStart.Execute("INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'Math', '#FF0000', 0)")
            MainStart.Execute("INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'Art', '#0000FF', 1)")
            For Each row As Object() In {New Object() {0, 1, "0100", 0, 0}, New Object() {0, 1, "0400", 3, 0}, New Object() {0, 1, "0200", 0, 1},
                                         New Object() {1, 1, "0200", 0, 0}, New Object() {0, 2, "0200", 0, 0}}
                MainStart.Execute("INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet, TimeLeft) " &
                        "VALUES (@p0, 0, 'Study', @p1, @p1, 0, 0, 22, @p2, 2, @p3, 1, @p4)", row(0), Today.AddDays(CInt(row(3))).AddHours(9), row(1), row(4) = 1, row(2))
            Next
            start.Close()

            start.Start()
            start.Show()

            Assert.Equal({"2", "500", "0100", "0140"}, {start.Main.OpenAssignmentsEdit.Text, start.Main.TotalTimeLeftEdit.Text, start.Main.MinimumTimeEdit.Text, start.Main.SuggestedTimeEdit.Text})
        End Using
    End Sub

    ' The stopwatch: Start runs it (Reset is off while it runs), Seconds switches between hours:minutes:seconds and
    ' hours:minutes, Reset shows zero again. (Its tick measures with DateDiff on a hidden interval string, so it is not
    ' let run here.)
    <Fact>
    Public Sub StopwatchStartsSwitchesAndResets()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Dim main As FormMain = start.Main
            main.NavGroupFourth.Expanded = True
            main.ActionButtonFourth.PerformClick()
            Dim minutes As String = main.InfoLabelFourth.Text
            main.ActionButtonFourth.PerformClick()
            Dim seconds As String = main.InfoLabelFourth.Text
            Assert.StartsWith(minutes & App.ResourceStrings.GetString(35660), seconds)

            main.ActionButtonSixth.PerformClick()
            Assert.Equal({True, False}, {main.StopwatchTimer.Enabled, main.ActionButtonFifth.Enabled})
            Assert.Equal(App.ResourceStrings.GetString(71440), main.ActionButtonSixth.Text)
            main.StopwatchTimer.Enabled = False

            main.ActionButtonFifth.Enabled = True
            main.ActionButtonFifth.PerformClick()
            Assert.Equal(seconds, main.InfoLabelFourth.Text)
        End Using
    End Sub

    ' The daily quote comes from the quotes file (entries closed by a marker line): the next one on a new day, the same
    ' one on the same day, the first after the last or for an index out of range; < and > step through them with
    ' wrap-around, and closing keeps the one shown and the day.
    <Theory>
    <InlineData(0, 2, 2)>
    <InlineData(1, 2, 3)>
    <InlineData(5, 3, 1)>
    <InlineData(0, 0, 1)>
    Public Sub DailyQuoteTurnsByDay(daysAgo As Integer, index As Integer, shown As Integer)
        Using home As New TempHome(), start As New MainStart()
            Dim marker As String = App.ResourceStrings.GetString(74314), separator As String = App.ResourceStrings.GetString(74317)
            File.WriteAllLines(home.AppData & App.ResourceStrings.GetString(167), {"Know thyself.", marker, "Carpe diem.", "Seize it.", marker, "Festina lente.", marker})
            Dim quotes As String() = {"Know thyself." & separator, "Carpe diem." & separator & "Seize it." & separator, "Festina lente." & separator}
            start.Start()
            Settings.QuoteDate = Today.AddDays(-daysAgo)
            Settings.QuoteNumber = index
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Dim main As FormMain = start.Main
            Assert.Equal(quotes(shown - 1), main.QuoteMemo.Text)

            Click(main.PreviousQuoteLabel)
            Assert.Equal(quotes((shown + 1) Mod 3), main.QuoteMemo.Text)
            Click(main.HoverLabelThird)
            Click(main.HoverLabelThird)
            Assert.Equal(quotes(shown Mod 3), main.QuoteMemo.Text)

            start.Close(DialogResult.OK)
            Assert.Equal({(shown Mod 3) + 1, Today.Ticks}, {CLng(Settings.QuoteNumber), Settings.QuoteDate.Ticks})
        End Using
    End Sub

    ' The side panel and status bar: the calendar grows and shrinks by rows of months between its four sizes, the
    ' ribbon's Alerts opens the third navigation group alone, and the clock shows the time in the status bar.
    <Fact>
    Public Sub SidePanelAndClockAct()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Dim main As FormMain = start.Main
            Dim heights As New List(Of Integer)
            For Each label As Control In {main.HoverLabelFirst, main.HoverLabelFirst, main.HoverLabelFirst, main.HoverLabelFirst, main.HoverLabelSecond}
                Click(label)
                heights.Add(main.Navigator.Height)
            Next
            Assert.Equal({314, 446, 578, 578, 446}, heights)
            Assert.Equal(main.Navigator.Bottom + 3, main.HoverLabelFirst.Top)

            main.AlertsButton.PerformClick()
            Assert.Equal({False, False, True, False, False}, {main.NavGroupFirst.Expanded, main.NavGroupSecond.Expanded, main.NavGroupThird.Expanded, main.NavGroupFourth.Expanded, main.QuoteNavGroup.Expanded})

            Assert.Equal({True, 10000}, {main.ClockTimer.Enabled, main.ClockTimer.Interval})
            Assert.Equal(Format(Now, App.ResourceStrings.GetString(25176)), main.CurrentTimeItem.Caption)
        End Using
    End Sub

    ' The Help menu's Help (the program folder's file) and Video Help (the website): where nothing can open them, the
    ' message of each says so.
    <Theory>
    <InlineData("HelpFileButton", 74414)>
    <InlineData("VideoHelpButton", 74624)>
    Public Sub HelpLinksSayWhenNothingOpensThem(button As String, message As Integer)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Dim item = CType(GetType(FormMain).GetProperty(button, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(start.Main), DevExpress.XtraBars.BarButtonItem)
            Environment.SetEnvironmentVariable("PATH", home.Folder)
            Try
                Assert.Equal({App.ResourceStrings.GetString(message)}, Dialogs.Answer(Sub() item.PerformClick()))
            Finally
                Environment.SetEnvironmentVariable("PATH", path)
            End Try
        End Using
    End Sub

    ' The File menu's Exit closes the program saving the window's place, the grids' layouts and the skin; the next
    ' start takes the skin again.
    <Fact>
    Public Sub ExitSavesLayoutAndSkin()
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Dim main As FormMain = start.Main
            main.SetBounds(30, 20, 1000, 700)
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = "Blue"

            Dialogs.Answer(Sub() main.ExitMenuButton.PerformClick())

            Assert.True(main.IsDisposed)
            Assert.Equal({30, 20, 1000, 700}, {Settings.FormMainLeft, Settings.FormMainTop, Settings.FormMainWidth, Settings.FormMainHeight})
            Assert.True(File.Exists(main.AssignmentsLayoutPath) AndAlso File.Exists(main.TasksLayoutPath))
            Assert.Equal("Blue", Settings.DefaultSkin)

            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = ""
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Assert.Equal("Blue", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)
        End Using
    End Sub

    ' The registration form refuses a code that is not a licence: a wrong form shows the failure, and a well-formed
    ' code that does not decode to the program's code registers nothing.
    <Theory>
    <InlineData("NOT-A-CODE", True)>
    <InlineData("ABCDEF-ABCDEF-ABCDEF-ABCDEF-ABCDEF-ABCDEF-ABCDEF-ABCDEF-ABCDEF-ABCDEF", False)>
    Public Sub RegistrationRefusesWhatIsNoLicence(code As String, failureShown As Boolean)
        Using home As New TempHome(), start As New MainStart()
            StartProgram(start)
            Using cards As New FormCards()
                cards.Show()
                cards.TextBoxKey.Text = code
                cards.ButtonRegister.PerformClick()

                Assert.False(start.Main.runindayonly)
                Assert.Equal(failureShown, cards.Label5.Text = cards.FailureMessage)
                Assert.Equal(Not failureShown, cards.TextBoxKey.Enabled)
                Assert.False(File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/ustudy4.setz"))
            End Using
        End Using
    End Sub

End Class
