Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe
Imports App
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler.Storage

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Main form fields hold the ribbon, grid, scheduler, timer and data adapter controls that the
    ''' load handler sets up. On load, the handler reads settings and file paths, fills the
    ''' Resources and Schedule tables, and restores saved grid layouts and the chosen skin. It can
    ''' show a trial dialog and end the process, then configures terms, statuses, scheduler views,
    ''' navigation groups and reminders, and finally opens the list view, quotes and clock.
    ''' VerifyLicense ends the process when the decrypted stored licence differs from AccessKey.
    ''' </summary>
    Friend WithEvents PreviousQuoteLabel As LabelControl
    Friend WithEvents ListCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents QuoteNavGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents QuoteNavContainer As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents ExportButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SkinGalleryItem As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents ViewGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SuggestedTimeEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MinimumTimeEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TotalTimeLeftEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OpenAssignmentsEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents MainCategory As DevExpress.XtraBars.Ribbon.RibbonPageCategory
    Friend WithEvents HomePage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ReportGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ProgressRepository As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents ZoomRepository As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents PrintButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FileGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PrintSystem As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents DataFolderMenuButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StatusItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents CurrentDateItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents CurrentTimeItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ClockTimer As Timer
    Friend WithEvents AlertsButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTips As DevExpress.Utils.ToolTipController
    Friend WithEvents TermPromptTimer As Timer
    Friend WithEvents AboutMenuButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DataFolderButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExitMenuButton As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Its underlying adapter's RowUpdated event is hooked in HandleFormLoad after the initial
    ''' fill.
    ''' </summary>
    Friend WithEvents ScheduleAdapter As StudyMinder4.studyminderdataDataSetTableAdapters.ScheduleTableAdapter
    Friend WithEvents VideoHelpButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HelpFileButton As DevExpress.XtraBars.BarButtonItem
#End Region

#Region "Form Window State"

#End Region

#Region "Form Load events"
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ShowCompleted = My.Application.ShowCompleted
        ' Each path is the roaming AppData folder with a resource string appended; AssignmentsLayoutPath and
        ' TasksLayoutPath are used below as grid layout XML files.
        QuotesFilePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & ResourceStrings.GetString(167)
        StatusMessage = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & ResourceStrings.GetString(251)
        AssignmentsLayoutPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & ResourceStrings.GetString(327)
        TasksLayoutPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & ResourceStrings.GetString(475)
        ' The connection is only kept in _sqlConnection here; it is not opened.
        _sqlConnection = New SqlCeConnection(My.Settings.studyminder_dataConnectionString)
        Dim resourceRows As Integer = ResourcesAdapter.Fill(Database.Resources)
        Dim scheduleRows As Integer = ScheduleAdapter.Fill(Database.Schedule)

        ' RowUpdated is raised by Update, not Fill, so this handler runs for later saves of
        ' Schedule rows, never for the loads just above.
        AddHandler ScheduleAdapter.Adapter.RowUpdated, AddressOf OnRowUpdatedFetchIdentity

        InitializeTexts()

        BuildCompositeCode()
        ValidateLicense()

        ' Both controls start hidden and fill the client area, so whichever one the later view
        ' switch shows takes the whole space.
        MainGrid.Visible = False
        Scheduler.Visible = False
        Scheduler.Dock = DockStyle.Fill
        MainGrid.Dock = DockStyle.Fill

        ' RestoreLayoutFromXml applies to the current MainView, so each view is made main before
        ' its file is read; TasksGridView stays main afterwards.
        Try
            MainGrid.MainView = MainGridView2
            MainGrid.MainView.RestoreLayoutFromXml(AssignmentsLayoutPath)
            MainGrid.MainView = TasksGridView
            MainGrid.MainView.RestoreLayoutFromXml(TasksLayoutPath)
        Catch
        End Try

        ' Bonus skins are registered before the gallery is built so they appear in it and
        ' DefaultSkin can name one of them.
        DevExpress.UserSkins.BonusSkins.Register()


        DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(Me.SkinGalleryItem, True)
        DevExpress.XtraBars.Helpers.SkinHelper.InitSkinPopupMenu(Me.SkinPopupMenu)
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = My.Settings.DefaultSkin.ToString



        ' The trial dialog is modal; if the returned choice matches the resource string, End stops
        ' the process at once and nothing below runs.
        If IsDirty2 = False Then
            LoadTrialState()
            My.Forms.FormTrial.ShowDialog()
            If My.Forms.FormTrial.UserChoice = ResourceStrings.GetString(52040) Then End
        End If

        LoadCurrentTerm()
        ConfigureStatuses()
        RefreshAppointmentLabels()
        PopulateComboItems()
        ConfigureStatusImageColumn()
        My.Forms.FormOptions.RefreshHolidays()

        ' Indexes 0 to 6 require the timeline view to hold at least seven scales, or the indexer
        ' throws.
        For h As Integer = 0 To 6
            Scheduler.Views.TimelineView.Scales(h).Width = 75
        Next

        RestoreWindowLayout()
        ApplyFirstDayOfWeek()
        Scheduler.Start = Now
        Scheduler.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Day

        ' Cleared only after all loading and layout steps, so any change flagged during them is
        ' reset before the user acts.
        IsDirty = False

        NavGroupFirst.Expanded = True
        NavGroupThird.Expanded = False
        NavGroupSecond.Expanded = False
        NavGroupFourth.Expanded = False

        ShowStoppedState()

        ' The built-in reminders form is off, so alerts reach only HandleReminders; the storage
        ' checks every 15000 ms, which is 15 seconds.
        Scheduler.OptionsBehavior.ShowRemindersForm = False
        Scheduler.OptionsBehavior.RemindersFormDefaultAction = DevExpress.XtraScheduler.RemindersFormDefaultAction.Custom
        Storage.RemindersCheckInterval = 15000
        Storage.EnableReminders = True
        AddHandler Storage.ReminderAlert, AddressOf HandleReminders


        ' The ribbon page is selected before the list view is shown and its controls laid out.
        MainRibbon.SelectedPage = HomePage
        SwitchToListView()

        LayoutListViewControls()
        LoadQuotes()

        StartClock()

    End Sub

    ''' <summary>
    ''' Decrypts EncryptedLicense and ends the process when the result is not equal to AccessKey.
    ''' </summary>
    Private Sub VerifyLicense()
        Dim decryptor As New School()
        If AccessKey <> decryptor.FileDecrypt(EncryptedLicense) Then End
    End Sub

#End Region

#Region "Private classes"

#End Region

End Class
