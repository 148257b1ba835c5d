Imports DevExpress.XtraScheduler
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.Localization
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars.Localization
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Data
Imports DevExpress.XtraBars
Imports System.Threading.Thread
Imports System.Threading
Imports System.Data.SqlServerCe
Imports DevExpress.Utils.Caching
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports StudyMinder4.DataClassStudyMinderDataContext

Partial Public NotInheritable Class FormMain
    Inherits XtraForm


#Region "PrivateProcedures"

    Private Sub LoadSelectedTerm()


        'find current term
        Dim dbStudyMinderData As String = My.Settings.studyminder_dataConnectionString
        Dim dbCtx As New DataClassStudyMinderDataContext(dbStudyMinderData)
        ' The query is deferred: Count runs it once and the For Each runs it again against the
        ' same open context.
        Dim curDateTerm = (From Term In dbCtx.Terms Where Term.ID > 0 And Term.Deleted = False Select Term)
        Dim intTermCount As Integer
        intTermCount = curDateTerm.Count


        ' With no live terms, CurrentTermName and CurrentTermId are both cleared, so new appointments are
        ' refused until a term exists.
        If intTermCount = 0 Then

            CurrentTermName = ""
            CurrentTermId = 0


        Else

            Dim telement As Term
            For Each telement In curDateTerm


                ' The single Case makes this an equality test against CurrentTermName. If several terms
                ' share that name, the last one in query order wins. If none matches, the earlier
                ' ID and dates stay unchanged.
                Select Case telement.TermName.ToString
                Case CurrentTermName
                    CurrentTermId = telement.ID
                    SelectedTermStart = CType(telement.StartDate, DateTime)
                    EndDate = CType(telement.EndDate, DateTime)

                End Select

            Next

        End If

        ' The context lives only inside this method, so no entity read here is used after it.
        dbCtx.Dispose()


    End Sub



    Private Sub RefreshAll()


        ' The message box is modal, so the rebuild below waits until the user dismisses it.
        MessageBox.Show(App.ResourceStrings.GetString(70438), App.ResourceStrings.GetString(70598), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)


        'rebuild them so the appointment colors are up to date
        RefreshTerms()
        LoadSelectedTerm()
        RefreshAppointmentLabels()
        PopulateComboItems()
        ResetGridData()
        MainGrid.RefreshDataSource()


        ' Runs only while _pendingCommand holds this exact literal.
        If _pendingCommand = "syncTT07" Then RefreshAppointmentRows(-1)


    End Sub

    Private Sub OnRefreshTimerTick2(ByVal sender As Object, ByVal c As System.EventArgs) Handles TermPromptTimer.Tick


        ' The timer is turned off first, so no second tick fires while the modal message pumps
        ' events. In this file it is turned back on only in InitNewAppointment's early-return
        ' path.
        TermPromptTimer.Enabled = False

        RefreshAll()

        Dim h As New School

        ' The check runs after the refresh. On a mismatch, End stops the process at once, and form
        ' closing events are not raised.
        If AccessKey <> h.FileDecrypt(EncryptedLicense) Then
            End
        End If


    End Sub

    Private Sub OnCustomizeAppointmentImages(ByVal sender As Object, ByVal e As AppointmentImagesEventArgs) Handles Scheduler.InitAppointmentImages


        Dim apt As Appointment = e.Appointment
        Dim imageList As AppointmentImageInfoCollection
        Dim infoState As AppointmentImageInfo
        Dim infoType As AppointmentImageInfo
        Dim intKind As Integer
        ' The kind is derived as follows. A non-recurring appointment reads it from the custom
        ' field, and a DBNull value leaves it at 0. A recurring one ignores that field and maps
        ' LabelId instead: for example, 5 gives 3, 21 gives 1 and 30 gives 2.
        Dim intLabel As Integer = apt.LabelId
        intKind = 0


        If Not apt.IsRecurring Then
            If Not IsDBNull(apt.GetValue(Storage, App.ResourceStrings.GetString(1502))) Then
                intKind = CInt(apt.GetValue(Storage, App.ResourceStrings.GetString(1502)))
            End If
        ElseIf intLabel < 21 Then
            intKind = 3
        ElseIf intLabel = 21 Then
            intKind = 1
        ElseIf intLabel > 21 Then
            intKind = 2
        End If


        imageList = e.ImageInfoList
        ' Clearing the list drops the default icons, so only the ones added below appear.
        ' Assigning Images makes every ImageIndex refer to AppointmentImages.
        imageList.Clear()
        imageList.Images = AppointmentImages

        infoType = New AppointmentImageInfo()
        infoState = New AppointmentImageInfo()


        ' Kind 0 gets two icons: index 2, plus index 0 or 1 from the boolean field when that field
        ' is not DBNull. Kinds 1 to 3 get one icon each. Kind 4, or any other value, gets no icon
        ' from this block.
        If intKind = 0 Then

            infoType.ImageIndex = 2
            imageList.Add(infoType)

            If Not IsDBNull(apt.GetValue(Storage, App.ResourceStrings.GetString(1872))) Then
                If apt.GetValue(Storage, App.ResourceStrings.GetString(1872)) = True Then
                    infoState.ImageIndex = 0
                Else
                    infoState.ImageIndex = 1
                End If
                imageList.Add(infoState)
            End If

        ElseIf intKind = 1 Then

            infoState.ImageIndex = 5
            imageList.Add(infoState)

        ElseIf intKind = 2 Then

            infoState.ImageIndex = 4
            imageList.Add(infoState)

        ElseIf intKind = 3 Then

            infoState.ImageIndex = 6
            imageList.Add(infoState)

        End If


        If apt.HasReminder And _isBellShown Then
            imageList.AddStandard(AppointmentImageType.Reminder)
        End If

        ' The exception check comes first, so a changed occurrence shows NoRecurrence instead of
        ' Recurrence.
        If apt.IsException Then
            imageList.AddStandard(AppointmentImageType.NoRecurrence)
        ElseIf apt.IsRecurring Then
            imageList.AddStandard(AppointmentImageType.Recurrence)
        End If


    End Sub

    Private Sub OnAppointmentInserting(ByVal sender As Object, ByVal e As AppointmentEventArgs) Handles Scheduler.InitNewAppointment


        ' Without a loaded term, the timer is turned back on and the FormKind choice is set to -1. A
        ' later call made while _isBusy is True then cannot reuse a stale choice.
        If CurrentTermName = "" Or CurrentTermId = 0 Then
            TermPromptTimer.Enabled = True
            My.Forms.FormKind._selectedIndex = -1
            Return
        End If


        If Not _isBusy Then
            My.Forms.FormKind.ShowDialog()
            ' The wait cursor is set after the dialog closes and is not reset in this method.
            Me.Cursor = Cursors.WaitCursor
        End If


        ' A value of -1 means no choice was made, and the appointment keeps the scheduler
        ' defaults.
        If My.Forms.FormKind._selectedIndex <> -1 Then

            ' Each branch writes its kind (0 to 4) into the field read by InitAppointmentImages,
            ' so the icon follows the dialog choice. Every branch also sets the same two fields to
            ' -1 and 0 and sets StatusId to 0.
            If My.Forms.FormKind._selectedIndex = 0 Then

                e.Appointment.CustomFields(App.ResourceStrings.GetString(1502)) = 0
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1675)) = -1
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1756)) = 0
                e.Appointment.AllDay = False
                ' Kinds 0 and 4 get a fixed ten-minute duration. AllDay is set False so that
                ' duration is kept.
                Dim tsDuration As New TimeSpan(0, 0, 10, 0, 0)
                e.Appointment.Duration = tsDuration
                e.Appointment.StatusId = 0
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1929)) = App.ResourceStrings.GetString(27646)
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1872)) = False
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1826)) = App.ResourceStrings.GetString(26939)
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1841)) = App.ResourceStrings.GetString(25417)
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1958)) = App.ResourceStrings.GetString(26939)
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1896)) = ""
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1907)) = ""
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1918)) = ""
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1975)) = ""

            ElseIf My.Forms.FormKind._selectedIndex = 1 Then

                e.Appointment.CustomFields(App.ResourceStrings.GetString(1502)) = 1
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1675)) = -1
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1756)) = 0
                e.Appointment.StatusId = 0

            ElseIf My.Forms.FormKind._selectedIndex = 2 Then

                e.Appointment.CustomFields(App.ResourceStrings.GetString(1502)) = 2
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1675)) = -1
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1756)) = 0
                e.Appointment.StatusId = 0

            ElseIf My.Forms.FormKind._selectedIndex = 3 Then

                e.Appointment.CustomFields(App.ResourceStrings.GetString(1502)) = 3
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1675)) = -1
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1756)) = 0
                e.Appointment.StatusId = 0

            ElseIf My.Forms.FormKind._selectedIndex = 4 Then

                e.Appointment.CustomFields(App.ResourceStrings.GetString(1502)) = 4
                e.Appointment.AllDay = False
                Dim tsDuration As New TimeSpan(0, 0, 10, 0, 0)
                e.Appointment.Duration = tsDuration
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1809)) = App.ResourceStrings.GetString(30958)
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1881)) = True
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1872)) = False
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1841)) = App.ResourceStrings.GetString(25417)
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1675)) = -1
                e.Appointment.CustomFields(App.ResourceStrings.GetString(1756)) = 0
                e.Appointment.StatusId = 0

            End If

        End If


    End Sub

#End Region

End Class
