Imports System.IO
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing

Partial Public NotInheritable Class FormMain
    Inherits XtraForm

#Region "Startup and Shutdown Code"
    ''' <summary>
    ''' Checks a licence file at startup, restores and saves the window and grid layouts, draws
    ''' holiday day headers and saves scheduler appointments to the local SQL Server Compact
    ''' database. ValidateLicense sets AccessKey and EncryptedLicense only when the file decodes to
    ''' CompositeCode. The Shown handler then compares AccessKey with FileDecrypt(EncryptedLicense)
    ''' and ends the process when they differ. RestoreWindowLayout and SaveLayoutOnClosing read and
    ''' write the same My.Settings keys. Any insert, delete or change in Storage pushes Database
    ''' through ScheduleAdapter, and OnRowUpdatedFetchIdentity writes each newly inserted row's ID
    ''' back.
    ''' </summary>
    Private Sub ValidateLicense()
        Dim lngNameTotal As Integer     'holds total of all ASCII values in the Name
        Dim ii As Integer
        Dim i As Integer
        Dim k As Integer
        Dim stPF As Object              'date the Program Files folder was created, as a serial number
        Dim strName As String
        Dim strNameEncrypted As String
        Dim strNameDecoded As String
        Dim strAssembly As String
        Dim strFilePath As String       'path of licence file
        Dim strErrorResponse As String
        Dim intChar As Integer

        Dim objXDoc As XDocument                 'the actual Name file
        'Declare our XML Namespaces below
        Dim aNS As XNamespace = "" 'Application Namespace

        'Create appropriate XName objects with the above namespaces
        Dim StUDyMinderDatabase As XName = aNS.GetName("StudyMinderData")
        Dim UsernameName As XName = aNS.GetName("Name")
        Dim PasswordName As XName = aNS.GetName("EncryptedName")

        Dim strAlpha1 As String
        Dim strFolderDateCreation As String
        Dim strFolderPathProgramFiles As String
        Dim fProgramFiles As DirectoryInfo
        Dim dtFolderCreation As Date

        ' The result starts at the pass value, and any failed check below sets it to "-1", which
        ' makes the method exit before AccessKey is set.
        strErrorResponse = "2257"

        ' The creation time of the Program Files folder gives a per-machine date that selects the
        ' decoding shifts below.
        strFolderPathProgramFiles = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        ' Mono has no Program Files folder (the path is ""): the root of the program's drive stands in.
        If strFolderPathProgramFiles = "" Then strFolderPathProgramFiles = Path.GetPathRoot(My.Application.Info.DirectoryPath)
        fProgramFiles = My.Computer.FileSystem.GetDirectoryInfo(strFolderPathProgramFiles)
        dtFolderCreation = fProgramFiles.CreationTime

        'stPF is now the serial number representing the date created
        'for the Program Files folder.
        stPF = dtFolderCreation.ToOADate
        strFolderDateCreation = stPF
        strFolderDateCreation = Replace(strFolderDateCreation, ".", "")

        'we only want the last six digits
        strFolderDateCreation = Strings.Right(strFolderDateCreation, 6)

        'each digit indicates where to get the Alpha digit from
        strAlpha1 = ""
        ' Each digit 0 to 9 indexes one of six tables, and the decoding loop later reads character
        ' i+1 of strAlpha1 as the numeric shift for position i of every six-character group.
        strAlpha1 &= ShuffleTableOne(CInt(Mid(strFolderDateCreation, 1, 1)))
        strAlpha1 &= AssignmentTitles(CInt(Mid(strFolderDateCreation, 2, 1)))
        strAlpha1 &= Quotes(CInt(Mid(strFolderDateCreation, 3, 1)))
        strAlpha1 &= ShuffleTableFour(CInt(Mid(strFolderDateCreation, 4, 1)))
        strAlpha1 &= ReminderTexts(CInt(Mid(strFolderDateCreation, 5, 1)))
        strAlpha1 &= AlertMessages(CInt(Mid(strFolderDateCreation, 6, 1)))

        strName = ""
        strNameEncrypted = ""

        'now see if a user Name exists in the common application data folder
        strFilePath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Name.xml"

        ' A missing, unreadable or malformed file is swallowed here, so strName stays empty, fails
        ' both length tests and exits through the final Else.
        Try
            'get Name file
            objXDoc = XDocument.Load(strFilePath)

            'grab cipher and Name

            Dim UsernamesQuery = From UsernameItem In objXDoc.Descendants(StUDyMinderDatabase) Select UsernameItem

            ' Every pass reads the first Name and EncryptedName elements in the whole document, so
            ' several StudyMinderData elements give the same values, and none leaves both strings
            ' empty.
            For Each UsernameItem In UsernamesQuery
                strName = objXDoc.Descendants(UsernameName).Value.ToString()
                strNameEncrypted = objXDoc.Descendants(PasswordName).Value.ToString()
            Next
        Catch ex As Exception
        End Try

        'next, validate the Name file
        If Len(strName) = 69 Then ' check for validity
            'Is this a Username file with dashes?
            For ii = 7 To 63 Step 7
                ' The 69-character form is ten groups of six separated by dashes at 7, 14, … 63,
                ' so 60 characters plus 9 dashes.
                If Mid(strName, ii, 1) <> "-" Then
                    strErrorResponse = "-1" 'no good
                End If
            Next ii

            'now check each character to make sure it is either a "-" or a valid Alphanumeric
            For ii = 1 To 69
                ' Code 45 is the dash. The loop does not stop at the first bad character but marks
                ' "-1" and keeps scanning.
                If Asc(Mid(strName, ii, 1)) <> 45 Then
                    'we can accept "A" (65) through "Z" (90) and 0 (48) through 9 (57) or hyphen "-"
                    If Asc(Mid(strName, ii, 1)) < 48 Then
                        strErrorResponse = "-1" 'lower than "0" so it's no good
                    ElseIf Asc(Mid(strName, ii, 1)) > 90 Then
                        strErrorResponse = "-1" 'higher than "Z" so it's no good
                    ElseIf Asc(Mid(strName, ii, 1)) > 57 And Asc(Mid(strName, ii, 1)) < 65 Then
                        strErrorResponse = "-1" 'between "9" and "A" so it's no good
                    End If
                End If
            Next ii

            ' Any bad dash or character leaves before decoding.
            If strErrorResponse = "-1" Then
                strErrorResponse = "-1"
                Exit Sub
            End If

            'the Name itself is the string to decode
            strAssembly = strName
        ElseIf Len(strName) = 34 Then
            'check for cipher

            'Is this a Username file with dashes?
            For ii = 7 To 28 Step 7
                ' The 34-character form has dashes at 7, 14, 21 and 28, two more characters at 29
                ' and 30, and a four-character check number at 31 to 34.
                If Mid(strName, ii, 1) <> "-" Then
                    strErrorResponse = "-1" 'no good
                End If
            Next ii

            If strErrorResponse = "-1" Then
                'checksum failure
                Exit Sub
            End If

            'if it is we get the character count of the Username string

            lngNameTotal = 0

            'we only want the first 30 characters
            For ii = 1 To 30
                'we can accept "A" (65) through "Z" (90) and 0 (48) through 9 (57) or hyphen "-"
                If Asc(Mid(strName, ii, 1)) <> 45 Then
                    If Asc(Mid(strName, ii, 1)) < 48 Then
                        strErrorResponse = "-1" 'lower than "0" so it's no good.
                    ElseIf Asc(Mid(strName, ii, 1)) > 90 Then
                        strErrorResponse = "-1" 'higher than "Z" so it's no good
                    ElseIf Asc(Mid(strName, ii, 1)) > 57 And Asc(Mid(strName, ii, 1)) < 65 Then
                        strErrorResponse = "-1" 'between "9" and "A" so it's no good
                    End If
                    ' Only non-dash characters that passed the range test are summed, for example
                    ' "A" adds 65 and "0" adds 48.
                    If strErrorResponse <> "-1" Then lngNameTotal = lngNameTotal + Asc(Mid(strName, ii, 1))
                End If
                'total of all Name characters added together
            Next ii

            If strErrorResponse = "-1" Then
                'checksum failure
                Exit Sub
            End If

            'Ok, now we extract the encoded number we put at the end of the number string
            Dim reqdResult As Integer = 0 'this is the value of the encoded number
            Dim encodedString As String = ""  'encoded value

            For ii = 31 To 34
                ' Each character is moved down 20 code points to give a digit, so "D" (68) becomes
                ' "0" (48) and "M" (77) becomes "9" (57).
                encodedString &= Chr(Asc(Mid(strName, ii, 1)) - 20)
            Next ii

            'make sure the encoded number is actually numeric
            If Not IsNumeric(encodedString) Then strErrorResponse = "-1" 'checksum failure
            If strErrorResponse <> "-1" Then
                'extract the number
                reqdResult = CInt(encodedString)

                ' The decoded number must equal the character sum. For example, 26 letters "A"
                ' total 1690, which needs the tail "EJMD".
                If lngNameTotal = reqdResult Then
                    'Name file is valid
                    strErrorResponse = "2257"
                Else
                    strErrorResponse = "-1" 'checksum failure
                End If
            End If

            If strErrorResponse <> "2257" Then
                Exit Sub
            End If

            'Check length of the encrypted Name
            If Len(strNameEncrypted) <> 69 Then
                'must be 69 characters
                strErrorResponse = "-1"
                Exit Sub
            End If

            ' In this form the EncryptedName value, not the name itself, is deciphered. It has
            ' been checked only for its 69-character length, not for its characters.
            strAssembly = strNameEncrypted
        Else
            'No good
            strErrorResponse = "-1"
            Exit Sub
        End If

        'decipher using the method matching the enciphering algorithm
        strNameDecoded = ""

        ' Reads ten groups of six characters at position ii*7+i+1. A character found at index k in
        ' ClassNames is shifted back by the shift digit for its position, wrapped modulo 36, and
        ' mapped 0–9 to "0"–"9" and 10–35 to "A"–"Z". For example, k=3 with shift 5 gives -2, then
        ' 34, then code 89, "Y". A character absent from ClassNames adds nothing.
        For ii = 0 To 9
            For i = 0 To 5
                If Mid(strAssembly, ii * 7 + i + 1, 1) = "-" Then
                    strNameDecoded &= "-"
                Else
                    For k = 0 To 35
                        If ClassNames(k) = Mid(strAssembly, ii * 7 + i + 1, 1) Then
                            intChar = k - CInt(Mid(strAlpha1, i + 1, 1))
                            If intChar < 0 Then intChar = intChar + 36
                            If intChar < 10 Then
                                intChar = intChar + 48
                            Else
                                intChar = intChar + 55

                            End If
                            strNameDecoded = strNameDecoded & Chr(intChar)
                        End If
                    Next k

                End If
            Next i
            ' Puts dashes back between groups, so the result has the same 69-character shape as
            ' the input.
            If ii <> 9 Then strNameDecoded = strNameDecoded & "-"
        Next ii

        'compare decoded value with the expected code
        If strNameDecoded = CompositeCode Then
            IsDirty2 = True
            'we only want the first 8 characters from the user Name
            Dim sc As School = New School
            ' AccessKey is the first eight characters of the Windows account name. Its encrypted
            ' copy is checked again when the form is shown.
            AccessKey = Strings.Left(My.User.Name, 8)
            EncryptedLicense = sc.FileEncrypt(AccessKey)
        End If

    End Sub

    ''' <summary>
    ''' Bounds are applied only for the Normal state, matching SaveLayoutOnClosing, which stores
    ''' them only then. A maximized or minimized start keeps the form's existing bounds.
    ''' </summary>
    Private Sub RestoreWindowLayout()
        If My.Settings.FormMainWindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        ElseIf My.Settings.FormMainWindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.WindowState = FormWindowState.Normal
            Me.Left = My.Settings.FormMainLeft
            Me.Top = My.Settings.FormMainTop
            Me.Width = My.Settings.FormMainWidth
            Me.Height = My.Settings.FormMainHeight
        End If

        ' IsLoaded carries the ShowTips setting and is written back on closing.
        IsLoaded = My.Settings.ShowTips
    End Sub

    Private Sub ApplyFirstDayOfWeek()
        ' The setting is compared with localized day names from resources. Any other value,
        ' including an empty one, falls through to Sunday.
        If My.Settings.StartDayOfWeek = App.ResourceStrings.GetString(70156) Then
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Monday
        ElseIf My.Settings.StartDayOfWeek = App.ResourceStrings.GetString(70169) Then
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Tuesday
        ElseIf My.Settings.StartDayOfWeek = App.ResourceStrings.GetString(70184) Then
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Wednesday
        ElseIf My.Settings.StartDayOfWeek = App.ResourceStrings.GetString(70203) Then
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Thursday
        ElseIf My.Settings.StartDayOfWeek = App.ResourceStrings.GetString(70220) Then
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Friday
        ElseIf My.Settings.StartDayOfWeek = App.ResourceStrings.GetString(70233) Then
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Saturday
        Else
            Scheduler.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Sunday
        End If
    End Sub

    Private Sub SaveLayoutOnClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs before the layouts and settings are saved.
        CheckAppointmentStorage()
        ' SaveLayoutToXml saves whichever view is currently MainView, so each view is switched in
        ' before its layout is written to its own path. The form closes with TasksGridView left as
        ' MainView.
        MainGrid.MainView = MainGridView2
        MainGrid.MainView.SaveLayoutToXml(AssignmentsLayoutPath)

        MainGrid.MainView = TasksGridView
        MainGrid.MainView.SaveLayoutToXml(TasksLayoutPath)

        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.FormMainWindowState = FormWindowState.Maximized
        ElseIf Me.WindowState = FormWindowState.Minimized Then
            My.Settings.FormMainWindowState = FormWindowState.Minimized
        Else
            My.Settings.FormMainWindowState = FormWindowState.Normal
            My.Settings.FormMainLeft = Me.Left
            My.Settings.FormMainTop = Me.Top
            My.Settings.FormMainWidth = Me.Width
            My.Settings.FormMainHeight = Me.Height
        End If

        ' Skin, tip flag and the date and index of the current quote are kept for the next start.
        My.Settings.DefaultSkin = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName
        My.Settings.ShowTips = IsLoaded
        My.Settings.QuoteDate = Now.Date
        My.Settings.QuoteNumber = _currentIndex
    End Sub

    ''' <summary>
    ''' Runs once, when the form is first shown. It fires pending alerts and starts the reminders
    ''' window's UpdateTimer at a 3-second interval.
    ''' </summary>
    Private Sub OnRefreshTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        IsStudyTimeActive = True
        Storage.TriggerAlerts()
        CollectRecurringAlerts()
        '-------------------------
        My.Forms.FormReminders.UpdateTimer.Interval = 3000
        My.Forms.FormReminders.UpdateTimer.Enabled = True
        '-------------------------
        '2nd layer licence key validation
        Dim sc As School = New School
        ' A mismatch ends the whole process at once, so none of the refresh code below runs.
        If AccessKey <> sc.FileDecrypt(EncryptedLicense) Then
            End
        End If

        '-------------------------

        If CurrentTermName = "" Or CurrentTermId = 0 Then
            ' With no data path or user yet, everything is rebuilt. Otherwise only the grid,
            ' statistics and status bar are refreshed.
            RefreshAll()
        Else
            'refresh grid
            MainGrid.MainView = MainGridView2
            MainGrid.RefreshDataSource()

            LoadScheduleStatistics()
            UpdateStatusBarInfo()
        End If

    End Sub
#End Region

    Private Sub DrawHolidayHeader(ByVal sender As Object, ByVal e As CustomDrawObjectEventArgs) Handles Scheduler.CustomDrawDayHeader
        ' Only SchedulerHeader objects are changed. e.Handled stays false, so the scheduler still
        ' draws the header, now with the new caption and colour.
        Dim header As SchedulerHeader = TryCast(e.ObjectInfo, SchedulerHeader)
        If header IsNot Nothing Then
            Dim holiday As DevExpress.Schedule.Holiday
            Dim headerStart As Date = header.Interval.Start
            holiday = Me.FindHolidayForDate(headerStart.Date)
            If holiday IsNot Nothing Then
                ' The caption becomes a resource format filled with the holiday name and its date
                ' formatted by a second resource pattern.
                header.Caption = String.Format(App.ResourceStrings.GetString(70250), holiday.DisplayName, Format(holiday.Date, App.ResourceStrings.GetString(70269)))
                header.CaptionAppearance.ForeColor = Color.DarkRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans the scheduler's work days in order and returns the first Holiday whose Date equals
    ''' targetDate exactly, or Nothing. The caller passes a date with no time part.
    ''' </summary>
    Private Function FindHolidayForDate(ByVal targetDate As Date) As DevExpress.Schedule.Holiday
        For Each workDay As DevExpress.Schedule.WorkDay In Scheduler.WorkDays
            If TypeOf workDay Is DevExpress.Schedule.Holiday Then
                Dim holiday As DevExpress.Schedule.Holiday = CType(workDay, DevExpress.Schedule.Holiday)
                If holiday.Date = targetDate Then
                    Return holiday
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' One handler serves inserts, deletes and changes. Update writes all pending rows of Database,
    ''' and AcceptChanges marks them unchanged. If Update throws, the error is shown in a message box
    ''' and the rows stay pending for the next event.
    ''' </summary>
    Private Sub SaveAppointments(ByVal sender As Object, ByVal e As PersistentObjectsEventArgs) Handles Storage.AppointmentsInserted, Storage.AppointmentsDeleted, Storage.AppointmentsChanged
        Try
            Dim updatedRows As Integer = ScheduleAdapter.Update(Database)
            Database.AcceptChanges()
        Catch ex As Exception
            MessageBox.Show(ex.Message, App.ResourceStrings.GetString(70353), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CheckAppointmentStorage()
        ' A temporary appointment spanning the current selection, with two custom fields set, is
        ' added and removed straight away, so the storage holds no extra appointment afterwards.
        Dim apt As Appointment = New Appointment()
        apt.Start = Scheduler.SelectedInterval.Start
        apt.End = Scheduler.SelectedInterval.End
        apt.CustomFields(App.ResourceStrings.GetString(1881)) = True
        apt.CustomFields(App.ResourceStrings.GetString(1502)) = 3
        Dim index As Integer = Scheduler.Storage.Appointments.Add(apt)
        Scheduler.Storage.Appointments.Remove(apt)
    End Sub

    Private Sub OnRowUpdatedFetchIdentity(ByVal sender As Object, ByVal e As SqlCeRowUpdatedEventArgs)
        ' Acts only on inserts that succeeded, so that the row can receive the identity the
        ' database assigned.
        If e.Status = UpdateStatus.Continue Then
            If e.StatementType = StatementType.Insert Then
                Dim conn As SqlCeConnection = Nothing
                Try
                    ' A separate connection runs the scalar query from resource 70296, and its
                    ' result is converted to Int32 as the new ID.
                    conn = New SqlCeConnection(My.Settings.studyminder_dataConnectionString)
                    conn.Open()
                    Dim newId As Integer = 0
                    Using cmd As New SqlCeCommand(App.ResourceStrings.GetString(70296), conn)
                        newId = Convert.ToInt32(cmd.ExecuteScalar())
                    End Using
                    ' The ID column is read-only apart from this moment. It is unlocked just long
                    ' enough to store the database value in the inserted row.
                    Database.Schedule.IDColumn.ReadOnly = False
                    e.Row(App.ResourceStrings.GetString(1272)) = newId
                    Database.Schedule.IDColumn.ReadOnly = True
                Catch ex As Exception
                    ' Any failure is shown to the user in a message box, and the row keeps its
                    ' previous ID.
                    MessageBox.Show(ex.Message, App.ResourceStrings.GetString(70353), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    conn.Close()
                End Try
            End If
        End If
    End Sub
End Class
