Imports App

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The designer part in its plainest working form: the controls the code uses. The storage and
    ''' the grids are bound to the Schedule table of Database under the names the code reads. Ribbon: the Home page, and the calendar page in CalendarCategory. Left: the
    ''' navigation bar (calendar, study time, alerts, stopwatch, quote). Right: ContentPanel with the
    ''' scheduler, MainGrid (assignments in AssignmentsGridView, tasks in TasksGridView) and the list
    ''' (ListGrid) with its labels and period box. Images are blank placeholders.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.Database = New StudyMinder4.studyminderdataDataSet()
        Me.MainBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.AppointmentsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.SchedulerResourcesBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.ScheduleAdapter = New StudyMinder4.studyminderdataDataSetTableAdapters.ScheduleTableAdapter()
        Me.ResourcesAdapter = New StudyMinder4.studyminderdataDataSetTableAdapters.ResourcesTableAdapter()
        Me.Storage = New DevExpress.XtraScheduler.SchedulerStorage(Me._components)
        Me.Scheduler = New DevExpress.XtraScheduler.SchedulerControl()
        Me.Navigator = New DevExpress.XtraScheduler.DateNavigator()
        Me.AppointmentImages = New DevExpress.Utils.ImageCollection()
        Me.ColorSwatchImages = New DevExpress.Utils.ImageCollection()
        Me.StatusSwatchImages = New DevExpress.Utils.ImageCollection()
        Me.ImageCollection03 = New DevExpress.Utils.ImageCollection()
        Me.AssignmentEditImages = New DevExpress.Utils.ImageCollection()
        Me.TaskEditImages = New DevExpress.Utils.ImageCollection()
        Me.MainRibbon = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.HomePage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ViewGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AppointmentGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ToolsGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.CalendarCategory = New DevExpress.XtraBars.Ribbon.RibbonPageCategory()
        Me.CalendarPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.NavigateGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewsGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AssignmentsCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.CalendarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.TasksCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.ListCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.NewAssignmentButton = New DevExpress.XtraBars.BarButtonItem()
        Me.NewStudyTimeButton = New DevExpress.XtraBars.BarButtonItem()
        Me.NewClassButton = New DevExpress.XtraBars.BarButtonItem()
        Me.NewEventButton = New DevExpress.XtraBars.BarButtonItem()
        Me.NewTaskButton = New DevExpress.XtraBars.BarButtonItem()
        Me.TermsButton = New DevExpress.XtraBars.BarButtonItem()
        Me.PrimaryButton = New DevExpress.XtraBars.BarButtonItem()
        Me.OptionsButton = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonReminders = New DevExpress.XtraBars.BarButtonItem()
        Me.GpaButton = New DevExpress.XtraBars.BarButtonItem()
        Me.DataFolderButton = New DevExpress.XtraBars.BarButtonItem()
        Me.SkinGalleryItem = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.PrintButton = New DevExpress.XtraBars.BarButtonItem()
        Me.AlertsButton = New DevExpress.XtraBars.BarButtonItem()
        Me.FileMenuItem = New DevExpress.XtraBars.BarSubItem()
        Me.DataFolderMenuButton = New DevExpress.XtraBars.BarButtonItem()
        Me.SettingsButton = New DevExpress.XtraBars.BarButtonItem()
        Me.AboutMenuButton = New DevExpress.XtraBars.BarButtonItem()
        Me.ExitMenuButton = New DevExpress.XtraBars.BarButtonItem()
        Me.HelpMenuItem = New DevExpress.XtraBars.BarSubItem()
        Me.HelpFileButton = New DevExpress.XtraBars.BarButtonItem()
        Me.VideoHelpButton = New DevExpress.XtraBars.BarButtonItem()
        Me.BackwardNavItem = New DevExpress.XtraScheduler.UI.ViewNavigatorBackwardItem()
        Me.TodayNavItem = New DevExpress.XtraScheduler.UI.ViewNavigatorTodayItem()
        Me.ForwardNavItem = New DevExpress.XtraScheduler.UI.ViewNavigatorForwardItem()
        Me.ZoomInNavItem = New DevExpress.XtraScheduler.UI.ViewNavigatorZoomInItem()
        Me.ZoomOutNavItem = New DevExpress.XtraScheduler.UI.ViewNavigatorZoomOutItem()
        Me.DayViewItem = New DevExpress.XtraScheduler.UI.ViewSelectorItem()
        Me.WorkWeekViewItem = New DevExpress.XtraScheduler.UI.ViewSelectorItem()
        Me.WeekViewItem = New DevExpress.XtraScheduler.UI.ViewSelectorItem()
        Me.MonthViewItem = New DevExpress.XtraScheduler.UI.ViewSelectorItem()
        Me.TimelineViewItem = New DevExpress.XtraScheduler.UI.ViewSelectorItem()
        Me.StatusStrip = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.StatusItem = New DevExpress.XtraBars.BarStaticItem()
        Me.CurrentDateItem = New DevExpress.XtraBars.BarStaticItem()
        Me.CurrentTimeItem = New DevExpress.XtraBars.BarStaticItem()
        Me.SkinPopupMenu = New DevExpress.XtraBars.PopupMenu()
        Me.MainNavBar = New DevExpress.XtraNavBar.NavBarControl()
        Me.CalendarNavGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.StudyTimeNavGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.AlertsNavGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.StopwatchNavGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.QuoteNavGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.CalendarNavContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.StudyTimeNavContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.StopwatchNavContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.QuoteNavContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.MoreMonthsLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FewerMonthsLabel = New DevExpress.XtraEditors.LabelControl()
        Me.SuggestedTimeEdit = New DevExpress.XtraEditors.TextEdit()
        Me.MinimumTimeEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TotalTimeLeftEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OpenAssignmentsEdit = New DevExpress.XtraEditors.TextEdit()
        Me.StopwatchTimeLabel = New System.Windows.Forms.Label()
        Me.StopwatchSecondsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.StopwatchResetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.StopwatchStartButton = New DevExpress.XtraEditors.SimpleButton()
        Me.QuoteMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.PreviousQuoteLabel = New DevExpress.XtraEditors.LabelControl()
        Me.NextQuoteLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AboutLabel = New DevExpress.XtraEditors.LabelControl()
        Me.RegistrationLabel = New DevExpress.XtraEditors.LabelControl()
        Me.UpgradeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PurchaseLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ContentPanel = New DevExpress.XtraEditors.PanelControl()
        Me.MainGrid = New DevExpress.XtraGrid.GridControl()
        Me.AssignmentsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TasksGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ListGrid = New DevExpress.XtraGrid.GridControl()
        Me.ListGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.AssignmentSubjectColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentClassColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentDateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentTimeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentEstTimeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentPercentCompleteColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentDoneColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentTimeLeftColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentScoreColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentTotalColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentGradePercentColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentGradeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentLabelColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssignmentEditColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SubjectColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PriorityColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReminderColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DeadlineColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StartTimeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ProgressColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TaskDoneColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TaskEditColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListIconColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListLabelColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListDescriptionColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListDateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListTimeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListDoneColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListDoneDataColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ListIdColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ClassComboRepository = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.StatusComboRepository = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageComboRepository03 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.EditColumnComboRepository = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.LabelComboRepository = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.DateRepository = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.TimeRepository = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        Me.CompletedCheckEditor = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ReminderCheckEditor = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.TaskDoneCheckEditor = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.TodayDateLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DaysLeftLabel = New DevExpress.XtraEditors.LabelControl()
        Me.TermNameLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PeriodCaptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DaysLeftCaptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.TermCaptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PeriodComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ClockTimer = New System.Windows.Forms.Timer(Me._components)
        Me.StopwatchTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TermPromptTimer = New System.Windows.Forms.Timer(Me._components)
        Me.SuspendLayout()
        '
        'Database, its binding sources and adapters
        '
        Me.Database.DataSetName = "studyminderdataDataSet"
        Me.MainBindingSource.DataSource = Me.Database
        Me.AppointmentsBindingSource.DataMember = ResourceStrings.GetString(23961)
        Me.AppointmentsBindingSource.DataSource = Me.MainBindingSource
        Me.SchedulerResourcesBindingSource.DataMember = "Resources"
        Me.SchedulerResourcesBindingSource.DataSource = Me.Database
        Me.ScheduleAdapter.ClearBeforeFill = True
        Me.ResourcesAdapter.ClearBeforeFill = True
        '
        'Storage: the Schedule columns as the import program maps them, under the names the code reads
        'them by (the typed dataset's). The filter reads Kind and TermID also as AppointmentType and
        'ClassNumber, the reminders the last alerted occurrence as iAlertOccurrenceIndex (mapped first,
        'so that a value set under the names below is the one written).
        '
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentType", ResourceStrings.GetString(1502)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ClassNumber", ResourceStrings.GetString(1277)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("iAlertOccurrenceIndex", ResourceStrings.GetString(1675)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1502), ResourceStrings.GetString(1502)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1779), ResourceStrings.GetString(1779)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1277), ResourceStrings.GetString(1277)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1794), ResourceStrings.GetString(1794)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1675), ResourceStrings.GetString(1675)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1756), ResourceStrings.GetString(1756)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1881), ResourceStrings.GetString(1881)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1809), ResourceStrings.GetString(1809)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1826), ResourceStrings.GetString(1826)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1841), ResourceStrings.GetString(1841)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1872), ResourceStrings.GetString(1872)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1896), ResourceStrings.GetString(1896)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1907), ResourceStrings.GetString(1907)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1918), ResourceStrings.GetString(1918)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(2000), ResourceStrings.GetString(2000)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1731), ResourceStrings.GetString(1731)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1929), ResourceStrings.GetString(1929)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1958), ResourceStrings.GetString(1958)))
        Me.Storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping(ResourceStrings.GetString(1975), ResourceStrings.GetString(1975)))
        Me.Storage.Appointments.DataSource = Me.AppointmentsBindingSource
        Me.Storage.Appointments.Mappings.AllDay = "AllDay"
        Me.Storage.Appointments.Mappings.Description = "Description"
        Me.Storage.Appointments.Mappings.End = ResourceStrings.GetString(1539)
        Me.Storage.Appointments.Mappings.Label = ResourceStrings.GetString(1635)
        Me.Storage.Appointments.Mappings.Location = "Location"
        Me.Storage.Appointments.Mappings.RecurrenceInfo = "RecurrenceInfo"
        Me.Storage.Appointments.Mappings.ReminderInfo = ResourceStrings.GetString(1706)
        Me.Storage.Appointments.Mappings.ResourceId = "ResourceID"
        Me.Storage.Appointments.Mappings.Start = ResourceStrings.GetString(1520)
        Me.Storage.Appointments.Mappings.Status = "Status"
        Me.Storage.Appointments.Mappings.Subject = "Subject"
        Me.Storage.Appointments.Mappings.Type = "Type"
        Me.Storage.Resources.DataSource = Me.SchedulerResourcesBindingSource
        Me.Scheduler.Name = "Scheduler"
        Me.Scheduler.Storage = Me.Storage
        Me.Navigator.Name = "Navigator"
        Me.Navigator.SchedulerControl = Me.Scheduler
        Me.Navigator.SetBounds(0, 0, 220, 176)
        '
        'Ribbon: Home page, and the calendar page that CalendarCategory shows with the scheduler
        '
        Me.AssignmentsCheckItem.Caption = "Assignments"
        Me.CalendarCheckItem.Caption = "Calendar"
        Me.TasksCheckItem.Caption = "Tasks"
        Me.ListCheckItem.Caption = "List"
        Me.NewAssignmentButton.Caption = "New Assignment"
        Me.NewStudyTimeButton.Caption = "New Study Time"
        Me.NewClassButton.Caption = "New Class"
        Me.NewEventButton.Caption = "New Event"
        Me.NewTaskButton.Caption = "New Task"
        Me.TermsButton.Caption = "Terms"
        Me.PrimaryButton.Caption = "Labels"
        Me.OptionsButton.Caption = "Options"
        Me.BarButtonReminders.Caption = "Reminders"
        Me.GpaButton.Caption = "GPA"
        Me.DataFolderButton.Caption = "Data Folder"
        Me.SkinGalleryItem.Caption = "Skins"
        Me.PrintButton.Caption = "Print"
        Me.AlertsButton.Caption = "Alerts"
        Me.FileMenuItem.Caption = "File"
        Me.DataFolderMenuButton.Caption = "Open Data Folder"
        Me.SettingsButton.Caption = "Labels and Statuses"
        Me.AboutMenuButton.Caption = "About"
        Me.ExitMenuButton.Caption = "Exit"
        Me.FileMenuItem.ItemLinks.Add(Me.DataFolderMenuButton)
        Me.FileMenuItem.ItemLinks.Add(Me.SettingsButton)
        Me.FileMenuItem.ItemLinks.Add(Me.AboutMenuButton)
        Me.FileMenuItem.ItemLinks.Add(Me.ExitMenuButton)
        Me.HelpMenuItem.Caption = "Help"
        Me.HelpFileButton.Caption = "Help"
        Me.VideoHelpButton.Caption = "Video Help"
        Me.HelpMenuItem.ItemLinks.Add(Me.HelpFileButton)
        Me.HelpMenuItem.ItemLinks.Add(Me.VideoHelpButton)
        Me.ViewGroup.ItemLinks.Add(Me.FileMenuItem)
        Me.ViewGroup.ItemLinks.Add(Me.AssignmentsCheckItem)
        Me.ViewGroup.ItemLinks.Add(Me.CalendarCheckItem)
        Me.ViewGroup.ItemLinks.Add(Me.TasksCheckItem)
        Me.ViewGroup.ItemLinks.Add(Me.ListCheckItem)
        Me.ViewGroup.ItemLinks.Add(Me.BarButtonReminders)
        Me.AppointmentGroup.ItemLinks.Add(Me.NewAssignmentButton)
        Me.AppointmentGroup.ItemLinks.Add(Me.NewStudyTimeButton)
        Me.AppointmentGroup.ItemLinks.Add(Me.NewClassButton)
        Me.AppointmentGroup.ItemLinks.Add(Me.NewEventButton)
        Me.AppointmentGroup.ItemLinks.Add(Me.NewTaskButton)
        Me.ToolsGroup.ItemLinks.Add(Me.TermsButton)
        Me.ToolsGroup.ItemLinks.Add(Me.PrimaryButton)
        Me.ToolsGroup.ItemLinks.Add(Me.OptionsButton)
        Me.ToolsGroup.ItemLinks.Add(Me.GpaButton)
        Me.ToolsGroup.ItemLinks.Add(Me.DataFolderButton)
        Me.ToolsGroup.ItemLinks.Add(Me.SkinGalleryItem)
        Me.PrintGroup.ItemLinks.Add(Me.PrintButton)
        Me.PrintGroup.ItemLinks.Add(Me.AlertsButton)
        Me.PrintGroup.ItemLinks.Add(Me.HelpMenuItem)
        Me.HomePage.Text = "Home"
        Me.HomePage.Groups.Add(Me.ViewGroup)
        Me.HomePage.Groups.Add(Me.AppointmentGroup)
        Me.HomePage.Groups.Add(Me.ToolsGroup)
        Me.HomePage.Groups.Add(Me.PrintGroup)
        Me.BackwardNavItem.Caption = "Back"
        Me.TodayNavItem.Caption = "Today"
        Me.ForwardNavItem.Caption = "Forward"
        Me.ZoomInNavItem.Caption = "Zoom In"
        Me.ZoomOutNavItem.Caption = "Zoom Out"
        Me.BackwardNavItem.SchedulerControl = Me.Scheduler
        Me.TodayNavItem.SchedulerControl = Me.Scheduler
        Me.ForwardNavItem.SchedulerControl = Me.Scheduler
        Me.ZoomInNavItem.SchedulerControl = Me.Scheduler
        Me.ZoomOutNavItem.SchedulerControl = Me.Scheduler
        Me.NavigateGroup.ItemLinks.Add(Me.BackwardNavItem)
        Me.NavigateGroup.ItemLinks.Add(Me.TodayNavItem)
        Me.NavigateGroup.ItemLinks.Add(Me.ForwardNavItem)
        Me.NavigateGroup.ItemLinks.Add(Me.ZoomInNavItem)
        Me.NavigateGroup.ItemLinks.Add(Me.ZoomOutNavItem)
        Me.DayViewItem.Caption = "Day"
        Me.DayViewItem.View = DevExpress.XtraScheduler.SchedulerViewType.Day
        Me.WorkWeekViewItem.Caption = "Work Week"
        Me.WorkWeekViewItem.View = DevExpress.XtraScheduler.SchedulerViewType.WorkWeek
        Me.WeekViewItem.Caption = "Week"
        Me.WeekViewItem.View = DevExpress.XtraScheduler.SchedulerViewType.Week
        Me.MonthViewItem.Caption = "Month"
        Me.MonthViewItem.View = DevExpress.XtraScheduler.SchedulerViewType.Month
        Me.TimelineViewItem.Caption = "Timeline"
        Me.TimelineViewItem.View = DevExpress.XtraScheduler.SchedulerViewType.Timeline
        Me.DayViewItem.SchedulerControl = Me.Scheduler
        Me.WorkWeekViewItem.SchedulerControl = Me.Scheduler
        Me.WeekViewItem.SchedulerControl = Me.Scheduler
        Me.MonthViewItem.SchedulerControl = Me.Scheduler
        Me.TimelineViewItem.SchedulerControl = Me.Scheduler
        Me.ViewsGroup.ItemLinks.Add(Me.DayViewItem)
        Me.ViewsGroup.ItemLinks.Add(Me.WorkWeekViewItem)
        Me.ViewsGroup.ItemLinks.Add(Me.WeekViewItem)
        Me.ViewsGroup.ItemLinks.Add(Me.MonthViewItem)
        Me.ViewsGroup.ItemLinks.Add(Me.TimelineViewItem)
        Me.CalendarPage.Text = "Calendar"
        Me.CalendarPage.Groups.Add(Me.NavigateGroup)
        Me.CalendarPage.Groups.Add(Me.ViewsGroup)
        Me.CalendarCategory.Pages.Add(Me.CalendarPage)
        Me.MainRibbon.Name = "MainRibbon"
        Me.MainRibbon.Pages.Add(Me.HomePage)
        Me.MainRibbon.PageCategories.Add(Me.CalendarCategory)
        Me.StatusStrip.ItemLinks.Add(Me.StatusItem)
        Me.StatusStrip.ItemLinks.Add(Me.CurrentDateItem)
        Me.StatusStrip.ItemLinks.Add(Me.CurrentTimeItem)
        '
        'Navigation bar: calendar, study time, alerts, stopwatch and quote groups
        '
        Me.MoreMonthsLabel.Text = "More months"
        Me.MoreMonthsLabel.SetBounds(8, 179, 90, 16)
        Me.FewerMonthsLabel.Text = "Fewer months"
        Me.FewerMonthsLabel.SetBounds(110, 179, 90, 16)
        Me.FewerMonthsLabel.Visible = False
        Me.CalendarNavContainer.Height = 200
        Me.CalendarNavContainer.Controls.Add(Me.Navigator)
        Me.CalendarNavContainer.Controls.Add(Me.MoreMonthsLabel)
        Me.CalendarNavContainer.Controls.Add(Me.FewerMonthsLabel)
        Me.SuggestedTimeEdit.SetBounds(8, 4, 100, 20)
        Me.MinimumTimeEdit.SetBounds(8, 28, 100, 20)
        Me.TotalTimeLeftEdit.SetBounds(8, 52, 100, 20)
        Me.OpenAssignmentsEdit.SetBounds(8, 76, 100, 20)
        Me.StudyTimeNavContainer.Height = 100
        Me.StudyTimeNavContainer.Controls.Add(Me.SuggestedTimeEdit)
        Me.StudyTimeNavContainer.Controls.Add(Me.MinimumTimeEdit)
        Me.StudyTimeNavContainer.Controls.Add(Me.TotalTimeLeftEdit)
        Me.StudyTimeNavContainer.Controls.Add(Me.OpenAssignmentsEdit)
        Me.StopwatchTimeLabel.SetBounds(8, 4, 200, 24)
        Me.StopwatchStartButton.Text = ResourceStrings.GetString(67773)
        Me.StopwatchStartButton.SetBounds(8, 32, 64, 23)
        Me.StopwatchResetButton.Text = "Reset"
        Me.StopwatchResetButton.SetBounds(76, 32, 64, 23)
        Me.StopwatchSecondsButton.Text = "Seconds"
        Me.StopwatchSecondsButton.SetBounds(144, 32, 64, 23)
        Me.StopwatchNavContainer.Height = 60
        Me.StopwatchNavContainer.Controls.Add(Me.StopwatchTimeLabel)
        Me.StopwatchNavContainer.Controls.Add(Me.StopwatchStartButton)
        Me.StopwatchNavContainer.Controls.Add(Me.StopwatchResetButton)
        Me.StopwatchNavContainer.Controls.Add(Me.StopwatchSecondsButton)
        Me.QuoteMemo.SetBounds(8, 4, 200, 80)
        Me.PreviousQuoteLabel.Text = "<"
        Me.PreviousQuoteLabel.SetBounds(8, 88, 16, 16)
        Me.NextQuoteLabel.Text = ">"
        Me.NextQuoteLabel.SetBounds(192, 88, 16, 16)
        Me.AboutLabel.Text = "About"
        Me.AboutLabel.SetBounds(8, 110, 90, 16)
        Me.RegistrationLabel.Text = "Registration"
        Me.RegistrationLabel.SetBounds(110, 110, 90, 16)
        Me.UpgradeLabel.Text = "Upgrade"
        Me.UpgradeLabel.SetBounds(8, 130, 90, 16)
        Me.PurchaseLabel.Text = "Purchase"
        Me.PurchaseLabel.SetBounds(110, 130, 90, 16)
        Me.QuoteNavContainer.Height = 150
        Me.QuoteNavContainer.Controls.Add(Me.QuoteMemo)
        Me.QuoteNavContainer.Controls.Add(Me.PreviousQuoteLabel)
        Me.QuoteNavContainer.Controls.Add(Me.NextQuoteLabel)
        Me.QuoteNavContainer.Controls.Add(Me.AboutLabel)
        Me.QuoteNavContainer.Controls.Add(Me.RegistrationLabel)
        Me.QuoteNavContainer.Controls.Add(Me.UpgradeLabel)
        Me.QuoteNavContainer.Controls.Add(Me.PurchaseLabel)
        Me.CalendarNavGroup.Caption = "Calendar"
        Me.CalendarNavGroup.ControlContainer = Me.CalendarNavContainer
        Me.StudyTimeNavGroup.Caption = "Study Time"
        Me.StudyTimeNavGroup.ControlContainer = Me.StudyTimeNavContainer
        Me.AlertsNavGroup.Caption = "Alerts"
        Me.StopwatchNavGroup.Caption = "Stopwatch"
        Me.StopwatchNavGroup.ControlContainer = Me.StopwatchNavContainer
        Me.QuoteNavGroup.Caption = "Quote"
        Me.QuoteNavGroup.ControlContainer = Me.QuoteNavContainer
        Me.MainNavBar.Name = "MainNavBar"
        Me.MainNavBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.MainNavBar.Width = 230
        Me.MainNavBar.Groups.Add(Me.CalendarNavGroup)
        Me.MainNavBar.Groups.Add(Me.StudyTimeNavGroup)
        Me.MainNavBar.Groups.Add(Me.AlertsNavGroup)
        Me.MainNavBar.Groups.Add(Me.StopwatchNavGroup)
        Me.MainNavBar.Groups.Add(Me.QuoteNavGroup)
        '
        'MainGrid: assignments (AssignmentsGridView) and tasks (TasksGridView) of the Schedule table
        '
        Me.AssignmentSubjectColumn.Name = "DataColumn07"
        Me.AssignmentSubjectColumn.Visible = True
        Me.AssignmentSubjectColumn.Caption = "Subject"
        Me.AssignmentSubjectColumn.FieldName = "Subject"
        Me.AssignmentClassColumn.Name = "DataColumn13"
        Me.AssignmentClassColumn.Visible = True
        Me.AssignmentClassColumn.Caption = ResourceStrings.GetString(51509)
        Me.AssignmentClassColumn.FieldName = ResourceStrings.GetString(1779)
        Me.AssignmentClassColumn.ColumnEdit = Me.ClassComboRepository
        Me.AssignmentDateColumn.Name = "DataColumn04"
        Me.AssignmentDateColumn.Visible = True
        Me.AssignmentDateColumn.Caption = ResourceStrings.GetString(26572)
        Me.AssignmentDateColumn.FieldName = ResourceStrings.GetString(1520)
        Me.AssignmentDateColumn.ColumnEdit = Me.DateRepository
        Me.AssignmentTimeColumn.Name = "DataColumn31"
        Me.AssignmentTimeColumn.Visible = True
        Me.AssignmentTimeColumn.Caption = ResourceStrings.GetString(35194)
        Me.AssignmentTimeColumn.FieldName = ResourceStrings.GetString(1520)
        Me.AssignmentTimeColumn.ColumnEdit = Me.TimeRepository
        Me.AssignmentEstTimeColumn.Name = "DataColumn17"
        Me.AssignmentEstTimeColumn.Visible = True
        Me.AssignmentEstTimeColumn.Caption = ResourceStrings.GetString(63141)
        Me.AssignmentEstTimeColumn.FieldName = ResourceStrings.GetString(1826)
        Me.AssignmentPercentCompleteColumn.Name = "DataColumn18"
        Me.AssignmentPercentCompleteColumn.Visible = True
        Me.AssignmentPercentCompleteColumn.Caption = ResourceStrings.GetString(25508)
        Me.AssignmentPercentCompleteColumn.FieldName = ResourceStrings.GetString(1841)
        Me.AssignmentDoneColumn.Name = "DataColumn19"
        Me.AssignmentDoneColumn.Visible = True
        Me.AssignmentDoneColumn.Caption = ResourceStrings.GetString(1872)
        Me.AssignmentDoneColumn.FieldName = ResourceStrings.GetString(1872)
        Me.AssignmentDoneColumn.ColumnEdit = Me.CompletedCheckEditor
        Me.AssignmentTimeLeftColumn.Name = "DataColumn26"
        Me.AssignmentTimeLeftColumn.Visible = True
        Me.AssignmentTimeLeftColumn.Caption = "Time Left"
        Me.AssignmentTimeLeftColumn.FieldName = ResourceStrings.GetString(1958)
        Me.AssignmentScoreColumn.Name = "DataColumn20"
        Me.AssignmentScoreColumn.Visible = True
        Me.AssignmentScoreColumn.Caption = ResourceStrings.GetString(1896)
        Me.AssignmentScoreColumn.FieldName = ResourceStrings.GetString(1896)
        Me.AssignmentTotalColumn.Name = "DataColumn21"
        Me.AssignmentTotalColumn.Visible = True
        Me.AssignmentTotalColumn.Caption = ResourceStrings.GetString(1907)
        Me.AssignmentTotalColumn.FieldName = ResourceStrings.GetString(1907)
        Me.AssignmentGradePercentColumn.Name = "DataColumn27"
        Me.AssignmentGradePercentColumn.Visible = True
        Me.AssignmentGradePercentColumn.Caption = "Percent"
        Me.AssignmentGradePercentColumn.FieldName = ResourceStrings.GetString(1975)
        Me.AssignmentGradeColumn.Name = "DataColumn22"
        Me.AssignmentGradeColumn.Visible = True
        Me.AssignmentGradeColumn.Caption = "Grade"
        Me.AssignmentGradeColumn.FieldName = ResourceStrings.GetString(1918)
        Me.AssignmentLabelColumn.Name = "DataColumn09"
        Me.AssignmentLabelColumn.FieldName = ResourceStrings.GetString(1635)
        Me.AssignmentEditColumn.Name = "DataColumn30"
        Me.AssignmentEditColumn.Visible = True
        Me.AssignmentEditColumn.Caption = ResourceStrings.GetString(24242)
        Me.AssignmentEditColumn.FieldName = "Edit"
        Me.AssignmentEditColumn.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.AssignmentEditColumn.ColumnEdit = Me.EditColumnComboRepository
        Me.AssignmentsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.AssignmentSubjectColumn, Me.AssignmentClassColumn, Me.AssignmentDateColumn, Me.AssignmentTimeColumn, Me.AssignmentEstTimeColumn, Me.AssignmentPercentCompleteColumn, Me.AssignmentDoneColumn, Me.AssignmentTimeLeftColumn, Me.AssignmentScoreColumn, Me.AssignmentTotalColumn, Me.AssignmentGradePercentColumn, Me.AssignmentGradeColumn, Me.AssignmentLabelColumn, Me.AssignmentEditColumn})
        Me.AssignmentsGridView.Name = "MainGridView2"
        Me.SubjectColumn.Name = "SubjectColumn"
        Me.SubjectColumn.Visible = True
        Me.SubjectColumn.Caption = "Subject"
        Me.SubjectColumn.FieldName = "Subject"
        Me.PriorityColumn.Name = "PriorityColumn"
        Me.PriorityColumn.Visible = True
        Me.PriorityColumn.Caption = "Priority"
        Me.PriorityColumn.FieldName = ResourceStrings.GetString(1809)
        Me.ReminderColumn.Name = "ReminderColumn"
        Me.ReminderColumn.Visible = True
        Me.ReminderColumn.Caption = ResourceStrings.GetString(65154)
        Me.ReminderColumn.FieldName = ResourceStrings.GetString(1881)
        Me.ReminderColumn.ColumnEdit = Me.ReminderCheckEditor
        Me.DeadlineColumn.Name = "DeadlineColumn"
        Me.DeadlineColumn.Visible = True
        Me.DeadlineColumn.Caption = ResourceStrings.GetString(26572)
        Me.DeadlineColumn.FieldName = ResourceStrings.GetString(1520)
        Me.DeadlineColumn.ColumnEdit = Me.DateRepository
        Me.DeadlineColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.StartTimeColumn.Name = "StartTimeColumn"
        Me.StartTimeColumn.Visible = True
        Me.StartTimeColumn.Caption = ResourceStrings.GetString(35194)
        Me.StartTimeColumn.FieldName = ResourceStrings.GetString(1520)
        Me.StartTimeColumn.ColumnEdit = Me.TimeRepository
        Me.StartTimeColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.ProgressColumn.Name = "ProgressColumn"
        Me.ProgressColumn.Visible = True
        Me.ProgressColumn.Caption = ResourceStrings.GetString(25508)
        Me.ProgressColumn.FieldName = ResourceStrings.GetString(1841)
        Me.TaskDoneColumn.Name = "StatusColumn"
        Me.TaskDoneColumn.Visible = True
        Me.TaskDoneColumn.Caption = ResourceStrings.GetString(1872)
        Me.TaskDoneColumn.FieldName = ResourceStrings.GetString(1872)
        Me.TaskDoneColumn.ColumnEdit = Me.TaskDoneCheckEditor
        Me.TaskEditColumn.Name = "NotesColumn"
        Me.TaskEditColumn.Visible = True
        Me.TaskEditColumn.Caption = ResourceStrings.GetString(24242)
        Me.TaskEditColumn.FieldName = "Edit"
        Me.TaskEditColumn.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.TaskEditColumn.ColumnEdit = Me.EditColumnComboRepository
        Me.TasksGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.SubjectColumn, Me.PriorityColumn, Me.ReminderColumn, Me.DeadlineColumn, Me.StartTimeColumn, Me.ProgressColumn, Me.TaskDoneColumn, Me.TaskEditColumn})
        Me.TasksGridView.Name = "ClassGridView"
        Me.MainGrid.Name = "MainGrid"
        Me.MainGrid.DataSource = Me.AppointmentsBindingSource
        Me.MainGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ClassComboRepository, Me.StatusComboRepository, Me.ImageComboRepository03, Me.EditColumnComboRepository, Me.LabelComboRepository, Me.DateRepository, Me.TimeRepository, Me.CompletedCheckEditor, Me.ReminderCheckEditor, Me.TaskDoneCheckEditor})
        Me.MainGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.AssignmentsGridView, Me.TasksGridView})
        Me.MainGrid.MainView = Me.AssignmentsGridView
        '
        'ListGrid: the list of the chosen period (GridIBindingListTodayRecord rows)
        '
        Me.ListIconColumn.Name = "SourceColumn"
        Me.ListIconColumn.Visible = True
        Me.ListIconColumn.FieldName = ResourceStrings.GetString(61923)
        Me.ListIconColumn.OptionsColumn.AllowEdit = False
        Me.ListLabelColumn.Name = "UrlColumn"
        Me.ListLabelColumn.Visible = True
        Me.ListLabelColumn.Caption = "Label"
        Me.ListLabelColumn.FieldName = "Label"
        Me.ListLabelColumn.OptionsColumn.AllowEdit = False
        Me.ListDescriptionColumn.Name = "ExamTypeColumn"
        Me.ListDescriptionColumn.Visible = True
        Me.ListDescriptionColumn.Caption = "Description"
        Me.ListDescriptionColumn.FieldName = "Description"
        Me.ListDescriptionColumn.OptionsColumn.AllowEdit = False
        Me.ListDateColumn.Name = "WeightColumn"
        Me.ListDateColumn.Visible = True
        Me.ListDateColumn.Caption = "Date"
        Me.ListDateColumn.FieldName = "StartDate"
        Me.ListDateColumn.ColumnEdit = Me.DateRepository
        Me.ListDateColumn.OptionsColumn.AllowEdit = False
        Me.ListTimeColumn.Name = "ResultColumn"
        Me.ListTimeColumn.Visible = True
        Me.ListTimeColumn.Caption = "Time"
        Me.ListTimeColumn.FieldName = "StartTime"
        Me.ListTimeColumn.ColumnEdit = Me.TimeRepository
        Me.ListTimeColumn.OptionsColumn.AllowEdit = False
        Me.ListDoneColumn.Name = "KeyColumn"
        Me.ListDoneColumn.Visible = True
        Me.ListDoneColumn.FieldName = ResourceStrings.GetString(1872)
        Me.ListDoneColumn.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.ListDoneColumn.ColumnEdit = Me.ImageComboRepository03
        Me.ListDoneColumn.OptionsColumn.AllowEdit = False
        Me.ListDoneDataColumn.Name = "ColorColumn"
        Me.ListDoneDataColumn.FieldName = ResourceStrings.GetString(62146)
        Me.ListIdColumn.Name = "SortOrderColumn"
        Me.ListIdColumn.FieldName = ResourceStrings.GetString(1272)
        Me.ListGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ListIconColumn, Me.ListLabelColumn, Me.ListDescriptionColumn, Me.ListDateColumn, Me.ListTimeColumn, Me.ListDoneColumn, Me.ListDoneDataColumn, Me.ListIdColumn})
        Me.ListGridView.Name = "CustomDataGridView"
        Me.ListGrid.Name = "MainGridControl"
        Me.ListGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ListGridView})
        Me.ListGrid.MainView = Me.ListGridView
        Me.PeriodComboBox.Properties.Items.AddRange(New Object() {"Today and tomorrow", "This week", "Next week", "This month", "Next month"})
        Me.PeriodComboBox.Width = 150
        Me.PeriodCaptionLabel.Text = "Show:"
        Me.DaysLeftCaptionLabel.Text = "Days left:"
        Me.TermCaptionLabel.Text = "Term:"
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Controls.Add(Me.Scheduler)
        Me.ContentPanel.Controls.Add(Me.MainGrid)
        Me.ContentPanel.Controls.Add(Me.ListGrid)
        Me.ContentPanel.Controls.Add(Me.TodayDateLabel)
        Me.ContentPanel.Controls.Add(Me.DaysLeftLabel)
        Me.ContentPanel.Controls.Add(Me.TermNameLabel)
        Me.ContentPanel.Controls.Add(Me.PeriodCaptionLabel)
        Me.ContentPanel.Controls.Add(Me.DaysLeftCaptionLabel)
        Me.ContentPanel.Controls.Add(Me.TermCaptionLabel)
        Me.ContentPanel.Controls.Add(Me.PeriodComboBox)
        '
        'Timers: clock, stopwatch and term prompt
        '
        Me.StopwatchTimer.Interval = 1000
        Me.TermPromptTimer.Interval = 1000
        '
        'FormMain
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.MainNavBar)
        Me.Controls.Add(Me.MainRibbon)
        Me.Controls.Add(Me.StatusStrip)
        Me.Name = "FormMain"
        Me.PeriodComboBox.SelectedIndex = 0
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
