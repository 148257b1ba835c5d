Imports DevExpress.XtraScheduler
Imports DevExpress.Schedule
Imports App

''' <summary>
''' Copies the current AppConfig.Settings values into the editors on Load, then writes each change
''' straight back to the settings as the user makes it, so there is no apply or cancel step. A user
''' close only hides the form, so the same instance and its state are reused the next time it is
''' shown. RefreshHolidays must be called before the Holidays tab does anything: it loads the
''' Outlook holiday file into _holidays, fills the checked list with the distinct locations, ticks
''' the saved ones, and pushes the chosen holidays into WorkDays on
''' My.Forms.AppOptions.AppointmentForms. Ticking or unticking a location repeats that push and
''' saves the selection.
''' </summary>
Public NotInheritable Class FormOptions
    Inherits DevExpress.XtraEditors.XtraForm

    Protected ReadOnly Property AllHolidays() As HolidayBaseCollection
        Get
            Return _holidays
        End Get
    End Property
    ''' <summary>
    ''' True while some SuspendUpdate call has no matching ResumeUpdate yet; for example, two
    ''' suspends followed by one resume leave it True.
    ''' </summary>
    Protected ReadOnly Property IsUpdateSuspended() As Boolean
        Get
            Return suspendUpdateCounter > 0
        End Get
    End Property

    Protected Sub SuspendUpdate()
        suspendUpdateCounter += 1
    End Sub
    ''' <summary>
    ''' Extra resumes are ignored, so the counter never drops below zero.
    ''' </summary>
    Protected Sub ResumeUpdate()
        If suspendUpdateCounter > 0 Then
            suspendUpdateCounter -= 1
        End If
    End Sub

    ''' <summary>
    ''' Starts as an empty collection, so lookups made before LoadAllHolidays find nothing rather
    ''' than failing. LoadAllHolidays replaces the whole collection.
    ''' </summary>
    Friend _holidays As New HolidayBaseCollection
    Dim suspendUpdateCounter As Integer
    ''' <summary>
    ''' Holds the font that was last loaded or picked; it is written to the settings only when the
    ''' font dialog returns OK.
    ''' </summary>
    Friend _defaultFont As System.Drawing.Font

    Private Sub FormOptions_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        StartDayCombo.EditValue = AppConfig.Settings.StartDayOfWeek
        RemindersCheck.Checked = AppConfig.Settings.ReminderSound
        SpellCheckCheck.Checked = AppConfig.Settings.AutoSpellCheck

        _defaultFont = AppConfig.Settings.DefaultFont
        FontNameEdit.Text = _defaultFont.Name
        SizeTextEdit.Text = _defaultFont.Size
        ' Only these exact style values get their own name. Any other combination, such as one
        ' that includes Underline, is shown as Regular.
        If _defaultFont.Style = System.Drawing.FontStyle.Bold Then
            FontStyleEdit.Text = "Bold"
        ElseIf _defaultFont.Style = System.Drawing.FontStyle.Italic Then
            FontStyleEdit.Text = "Italic"
        ElseIf _defaultFont.Style = (System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold) Then
            FontStyleEdit.Text = "Bold Italic"
        Else
            FontStyleEdit.Text = "Regular"
        End If
    End Sub
    ''' <summary>
    ''' Stores the chosen item text. Disabled deletes StudyMinder.lnk from the user's Startup
    ''' folder; Enabled copies the .lnk that sits beside the executable into that folder if it is
    ''' not already there. File errors are swallowed, so the setting can change while the shortcut
    ''' does not.
    ''' </summary>
    Private Sub ComboBoxStartup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles StartupCombo.SelectedIndexChanged
        AppConfig.Settings.LaunchOnStartup = StartupCombo.EditValue
        If StartupCombo.EditValue = "Disabled" Then
            Dim linkFile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) & "\StudyMinder.lnk"
            Try
                If My.Computer.FileSystem.FileExists(linkFile) Then
                    My.Computer.FileSystem.DeleteFile(linkFile)
                End If
            Catch ex As Exception
            End Try
        Else
            Dim targetFile As String = My.Application.Info.DirectoryPath & "\StudyMinder.lnk"
            Dim linkFile As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) & "\StudyMinder.lnk"
            Try
                If Not My.Computer.FileSystem.FileExists(linkFile) Then
                    My.Computer.FileSystem.CopyFile(targetFile, linkFile, False)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub ComboBoxDays_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles StartDayCombo.SelectedIndexChanged
        AppConfig.Settings.StartDayOfWeek = StartDayCombo.EditValue
    End Sub

    ''' <summary>
    ''' CheckState converts on assignment: Unchecked is 0 and Checked is 1.
    ''' </summary>
    Private Sub CheckEditReminders_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RemindersCheck.CheckedChanged
        AppConfig.Settings.ReminderSound = RemindersCheck.CheckState
    End Sub
    Private Sub CheckEditSpellCheck_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles SpellCheckCheck.CheckedChanged
        AppConfig.Settings.AutoSpellCheck = SpellCheckCheck.CheckState
    End Sub

    Private Sub FormOptions_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes that do not come from the user, such as application exit, are left to proceed.
        If e.CloseReason <> System.Windows.Forms.CloseReason.UserClosing Then
            Me.Close()
        Else
            ' Cancelling the close keeps the form and its controls alive, so the owner can show it
            ' again.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles OkButton.Click
        ' Every setting has already been saved by its own handler, so OK only hides the form.
        Me.Hide()
    End Sub

    Friend Sub RefreshHolidays()
        ' Order matters: the list and the lookup both read AllHolidays, and SelectedLocations reads
        ' the ticks that CheckedListBoxHolidaysInit has just set from the saved setting.
        LoadAllHolidays()
        CheckedListBoxHolidaysInit(GetLocations(AllHolidays))
        SetWorkdaysHolidays(GetHolidaysByLocations(SelectedLocations()))
    End Sub
    ''' <summary>
    ''' Returns each location once, in the order it first appears; for example, holidays located A,
    ''' B, A give {A, B}.
    ''' </summary>
    Private Function GetLocations(ByVal source As HolidayBaseCollection) As [String]()
        Dim result As New List(Of String)()

        For Each holiday As Holiday In source
            If Not result.Contains(holiday.Location) Then
                result.Add(holiday.Location)
            End If
        Next holiday

        Return result.ToArray()
    End Function

    Private Sub CheckedListBoxHolidaysInit(ByVal locations As [String]())
        Dim selection As New List(Of String)()
        ' Each saved entry must equal a location name exactly, since Contains compares whole
        ' strings with no trimming.
        Dim holidayStartup() As String = Split(AppConfig.Settings.HolidayLocations, ",")
        Dim i As Integer = 0

        For i = 0 To UBound(holidayStartup)
            selection.Add(holidayStartup(i))
        Next i
        ' The list repaints once after all items are added, and EndUpdate sits in Finally so
        ' repainting resumes even if adding an item throws.
        HolidaysCheckedList.Items.BeginUpdate()
        Try
            HolidaysCheckedList.Items.Clear()
            Dim j As Integer = 0
            Do While j < locations.Length
                If selection.Contains(locations(j)) Then
                    HolidaysCheckedList.Items.Add(locations(j), True)
                Else
                    HolidaysCheckedList.Items.Add(locations(j), False)
                End If
                j += 1
            Loop
            HolidaysCheckedList.SelectedIndex = 0
        Finally
            HolidaysCheckedList.Items.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' DevExpress raises ItemCheck after the item's state has changed, so SelectedLocations already
    ''' includes the new tick.
    ''' </summary>
    Private Sub CheckedListBoxHolidays_ItemCheck(sender As System.Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles HolidaysCheckedList.ItemCheck
        Dim list As List(Of String) = SelectedLocations()
        SetWorkdaysHolidays(GetHolidaysByLocations(list))

        Dim str As String = ""
        For Each item As String In list
            str = String.Format("{0},{1}", str, item)
        Next item
        If Len(str) > 1 Then
            str = Strings.Right(str, Len(str) - 1)
        Else
            str = ""
        End If
        AppConfig.Settings.HolidayLocations = str
    End Sub

    Private Function GetHolidaysByLocations(ByVal locations As List(Of String)) As HolidayBaseCollection
        Dim result As New HolidayBaseCollection()

        ' With no location selected, an empty collection is returned, which leaves only the
        ' standard working days.
        If locations.Count = 0 Then
            Return result
        End If

        ' Holidays are kept in the same order as in AllHolidays.
        For Each holiday As Holiday In AllHolidays
            If locations.Contains(holiday.Location) Then
                result.Add(holiday)
            End If
        Next holiday
        Return result
    End Function

    Private Function SelectedLocations() As List(Of String)
        Dim result As New List(Of String)()

        Dim i As Integer = 0
        Do While i < HolidaysCheckedList.Items.Count
            Dim item As DevExpress.XtraEditors.Controls.CheckedListBoxItem = HolidaysCheckedList.Items(i)
            ' Only fully Checked items count; Indeterminate items are left out.
            If item.CheckState = System.Windows.Forms.CheckState.Checked Then
                result.Add(item.Value.ToString())
            End If
            i += 1
        Loop
        Return result
    End Function

    Private Sub SetWorkdaysHolidays(ByVal holidays As HolidayBaseCollection)
        My.Forms.AppOptions.AppointmentForms.BeginUpdate()
        Try
            ' Clearing first stops holidays from an earlier selection from lingering. The standard
            ' working days are then added back before the selected holidays, and BeginUpdate and
            ' EndUpdate apply all of it as one change.
            My.Forms.AppOptions.AppointmentForms.WorkDays.Clear()
            My.Forms.AppOptions.AppointmentForms.WorkDays.Add(WeekDays.WorkDays)
            My.Forms.AppOptions.AppointmentForms.WorkDays.AddRange(holidays)
        Finally
            My.Forms.AppOptions.AppointmentForms.EndUpdate()
        End Try
    End Sub
    Private Sub LoadAllHolidays()
        Dim outlookHolidaysFileName As [String] = My.Forms.AppOptions.filepathHolidays
        ' If the file is missing, _holidays keeps its previous contents, which are empty on first
        ' use.
        If Not IO.File.Exists(outlookHolidaysFileName) Then
            Return
        End If
        Dim loader As New OutlookHolidaysLoader()
        _holidays = loader.FromFile(outlookHolidaysFileName)
    End Sub

    Private Sub ButtonFont_Click(sender As System.Object, e As System.EventArgs) Handles FontButton.Click
        Dim cnv As New System.Drawing.FontConverter

        FontDialog.ShowApply = False
        ' An empty name makes the dialog start from its own default font.
        If FontNameEdit.Text = "" Then
            FontDialog.Font = Nothing
        Else
            Try
                ' Builds a string such as "Tahoma, 8.25pt, style=Bold, Italic" for FontConverter, with
                ' the culture's list separator. If the conversion fails, the dialog keeps whatever
                ' font it had before.
                Dim sep As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator & " "
                FontDialog.Font = cnv.ConvertFromString(FontNameEdit.Text & sep & SizeTextEdit.Text & "pt" & sep & "style=" & Replace(FontStyleEdit.Text, " ", sep))
            Catch ex As Exception
            End Try
        End If


        ' Cancel leaves the editors, _defaultFont and the settings untouched. OK saves the new
        ' font to the settings immediately.
        If FontDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _defaultFont = FontDialog.Font
            FontNameEdit.Text = FontDialog.Font.Name
            SizeTextEdit.Text = FontDialog.Font.Size
            If FontDialog.Font.Style = System.Drawing.FontStyle.Bold Then
                FontStyleEdit.Text = "Bold"
            ElseIf FontDialog.Font.Style = System.Drawing.FontStyle.Italic Then
                FontStyleEdit.Text = "Italic"
            ElseIf FontDialog.Font.Style = (System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold) Then
                FontStyleEdit.Text = "Bold Italic"
            Else
                FontStyleEdit.Text = "Regular"
            End If
            AppConfig.Settings.DefaultFont = _defaultFont
        End If
    End Sub
End Class
