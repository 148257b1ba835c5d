Imports App

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The designer part in its plainest working form: the controls the code uses. The storage and
    ''' the grids are bound to the Schedule table of Database under the names the code reads. Ribbon: the Home page, and the calendar page in MainCategory. Left: the
    ''' navigation bar (calendar, study time, alerts, stopwatch, quote). Right: ContentPanel with the
    ''' scheduler, MainGrid (assignments in MainGridView2, tasks in TasksGridView) and the list
    ''' (ListGrid) with its labels and period box. Images are blank placeholders.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.Database = New StudyMinder4.studyminderdataDataSet()
        Me.MainBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.AppointmentsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.SubjectsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.ScheduleAdapter = New StudyMinder4.studyminderdataDataSetTableAdapters.ScheduleTableAdapter()
        Me.ResourcesAdapter = New StudyMinder4.studyminderdataDataSetTableAdapters.ResourcesTableAdapter()
        Me.Storage = New DevExpress.XtraScheduler.SchedulerStorage(Me._components)
        Me.Scheduler = New DevExpress.XtraScheduler.SchedulerControl()
        Me.Navigator = New DevExpress.XtraScheduler.DateNavigator()
        Me.AppointmentImages = New DevExpress.Utils.ImageCollection()
        Me.ImageCollection01 = New DevExpress.Utils.ImageCollection()
        Me.ImageCollection02 = New DevExpress.Utils.ImageCollection()
        Me.ImageCollection03 = New DevExpress.Utils.ImageCollection()
        Me.ImageCollection04 = New DevExpress.Utils.ImageCollection()
        Me.IconCollection = New DevExpress.Utils.ImageCollection()
        Me.MainRibbon = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.HomePage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ViewGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AppointmentGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ToolsGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.MainCategory = New DevExpress.XtraBars.Ribbon.RibbonPageCategory()
        Me.HomePage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.NavigateGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewsGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonCheckFirst = New DevExpress.XtraBars.BarCheckItem()
        Me.RibbonCheckSecond = New DevExpress.XtraBars.BarCheckItem()
        Me.RibbonCheckThird = New DevExpress.XtraBars.BarCheckItem()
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
        Me.RibbonButtonSixth = New DevExpress.XtraBars.BarButtonItem()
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
        Me.NavGroupFirst = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavGroupSecond = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavGroupThird = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavGroupFourth = New DevExpress.XtraNavBar.NavBarGroup()
        Me.QuoteNavGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavGroupFirstContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavGroupSecondContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavGroupFourthContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.QuoteNavContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.HoverLabelFirst = New DevExpress.XtraEditors.LabelControl()
        Me.HoverLabelSecond = New DevExpress.XtraEditors.LabelControl()
        Me.SuggestedTimeEdit = New DevExpress.XtraEditors.TextEdit()
        Me.MinimumTimeEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TotalTimeLeftEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OpenAssignmentsEdit = New DevExpress.XtraEditors.TextEdit()
        Me.InfoLabelFourth = New System.Windows.Forms.Label()
        Me.ActionButtonFourth = New DevExpress.XtraEditors.SimpleButton()
        Me.ActionButtonFifth = New DevExpress.XtraEditors.SimpleButton()
        Me.ActionButtonSixth = New DevExpress.XtraEditors.SimpleButton()
        Me.QuoteMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.PreviousQuoteLabel = New DevExpress.XtraEditors.LabelControl()
        Me.HoverLabelThird = New DevExpress.XtraEditors.LabelControl()
        Me.AboutLabel = New DevExpress.XtraEditors.LabelControl()
        Me.RegistrationLabel = New DevExpress.XtraEditors.LabelControl()
        Me.UpgradeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PurchaseLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ContentPanel = New DevExpress.XtraEditors.PanelControl()
        Me.MainGrid = New DevExpress.XtraGrid.GridControl()
        Me.MainGridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TasksGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ListGrid = New DevExpress.XtraGrid.GridControl()
        Me.CustomDataGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DataColumn07 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn04 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn09 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.ImageComboRepository01 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageComboRepository02 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageComboRepository03 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageComboRepository04 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.StatusImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.DateRepository = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.TimeRepository = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        Me.CompletedCheckEditor = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ReminderCheckEditor = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.TaskDoneCheckEditor = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.DetailLabelSecond = New DevExpress.XtraEditors.LabelControl()
        Me.DetailLabelThird = New DevExpress.XtraEditors.LabelControl()
        Me.DetailLabelFourth = New DevExpress.XtraEditors.LabelControl()
        Me.DetailLabelFifth = New DevExpress.XtraEditors.LabelControl()
        Me.DetailLabelSixth = New DevExpress.XtraEditors.LabelControl()
        Me.DetailLabelSeventh = New DevExpress.XtraEditors.LabelControl()
        Me.SelectionComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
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
        Me.SubjectsBindingSource.DataMember = "Resources"
        Me.SubjectsBindingSource.DataSource = Me.Database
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
        Me.Storage.Resources.DataSource = Me.SubjectsBindingSource
        Me.Scheduler.Name = "Scheduler"
        Me.Scheduler.Storage = Me.Storage
        Me.Navigator.Name = "Navigator"
        Me.Navigator.SchedulerControl = Me.Scheduler
        Me.Navigator.SetBounds(0, 0, 220, 176)
        '
        'Ribbon: Home page, and the calendar page that MainCategory shows with the scheduler
        '
        Me.RibbonCheckFirst.Caption = "Assignments"
        Me.RibbonCheckSecond.Caption = "Calendar"
        Me.RibbonCheckThird.Caption = "Tasks"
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
        Me.RibbonButtonSixth.Caption = "GPA"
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
        Me.ViewGroup.ItemLinks.Add(Me.RibbonCheckFirst)
        Me.ViewGroup.ItemLinks.Add(Me.RibbonCheckSecond)
        Me.ViewGroup.ItemLinks.Add(Me.RibbonCheckThird)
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
        Me.ToolsGroup.ItemLinks.Add(Me.RibbonButtonSixth)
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
        Me.HomePage2.Text = "Calendar"
        Me.HomePage2.Groups.Add(Me.NavigateGroup)
        Me.HomePage2.Groups.Add(Me.ViewsGroup)
        Me.MainCategory.Pages.Add(Me.HomePage2)
        Me.MainRibbon.Name = "MainRibbon"
        Me.MainRibbon.Pages.Add(Me.HomePage)
        Me.MainRibbon.PageCategories.Add(Me.MainCategory)
        Me.StatusStrip.ItemLinks.Add(Me.StatusItem)
        Me.StatusStrip.ItemLinks.Add(Me.CurrentDateItem)
        Me.StatusStrip.ItemLinks.Add(Me.CurrentTimeItem)
        '
        'Navigation bar: calendar, study time, alerts, stopwatch and quote groups
        '
        Me.HoverLabelFirst.Text = "More months"
        Me.HoverLabelFirst.SetBounds(8, 179, 90, 16)
        Me.HoverLabelSecond.Text = "Fewer months"
        Me.HoverLabelSecond.SetBounds(110, 179, 90, 16)
        Me.HoverLabelSecond.Visible = False
        Me.NavGroupFirstContainer.Height = 200
        Me.NavGroupFirstContainer.Controls.Add(Me.Navigator)
        Me.NavGroupFirstContainer.Controls.Add(Me.HoverLabelFirst)
        Me.NavGroupFirstContainer.Controls.Add(Me.HoverLabelSecond)
        Me.SuggestedTimeEdit.SetBounds(8, 4, 100, 20)
        Me.MinimumTimeEdit.SetBounds(8, 28, 100, 20)
        Me.TotalTimeLeftEdit.SetBounds(8, 52, 100, 20)
        Me.OpenAssignmentsEdit.SetBounds(8, 76, 100, 20)
        Me.NavGroupSecondContainer.Height = 100
        Me.NavGroupSecondContainer.Controls.Add(Me.SuggestedTimeEdit)
        Me.NavGroupSecondContainer.Controls.Add(Me.MinimumTimeEdit)
        Me.NavGroupSecondContainer.Controls.Add(Me.TotalTimeLeftEdit)
        Me.NavGroupSecondContainer.Controls.Add(Me.OpenAssignmentsEdit)
        Me.InfoLabelFourth.SetBounds(8, 4, 200, 24)
        Me.ActionButtonSixth.Text = ResourceStrings.GetString(67773)
        Me.ActionButtonSixth.SetBounds(8, 32, 64, 23)
        Me.ActionButtonFifth.Text = "Reset"
        Me.ActionButtonFifth.SetBounds(76, 32, 64, 23)
        Me.ActionButtonFourth.Text = "Seconds"
        Me.ActionButtonFourth.SetBounds(144, 32, 64, 23)
        Me.NavGroupFourthContainer.Height = 60
        Me.NavGroupFourthContainer.Controls.Add(Me.InfoLabelFourth)
        Me.NavGroupFourthContainer.Controls.Add(Me.ActionButtonSixth)
        Me.NavGroupFourthContainer.Controls.Add(Me.ActionButtonFifth)
        Me.NavGroupFourthContainer.Controls.Add(Me.ActionButtonFourth)
        Me.QuoteMemo.SetBounds(8, 4, 200, 80)
        Me.PreviousQuoteLabel.Text = "<"
        Me.PreviousQuoteLabel.SetBounds(8, 88, 16, 16)
        Me.HoverLabelThird.Text = ">"
        Me.HoverLabelThird.SetBounds(192, 88, 16, 16)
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
        Me.QuoteNavContainer.Controls.Add(Me.HoverLabelThird)
        Me.QuoteNavContainer.Controls.Add(Me.AboutLabel)
        Me.QuoteNavContainer.Controls.Add(Me.RegistrationLabel)
        Me.QuoteNavContainer.Controls.Add(Me.UpgradeLabel)
        Me.QuoteNavContainer.Controls.Add(Me.PurchaseLabel)
        Me.NavGroupFirst.Caption = "Calendar"
        Me.NavGroupFirst.ControlContainer = Me.NavGroupFirstContainer
        Me.NavGroupSecond.Caption = "Study Time"
        Me.NavGroupSecond.ControlContainer = Me.NavGroupSecondContainer
        Me.NavGroupThird.Caption = "Alerts"
        Me.NavGroupFourth.Caption = "Stopwatch"
        Me.NavGroupFourth.ControlContainer = Me.NavGroupFourthContainer
        Me.QuoteNavGroup.Caption = "Quote"
        Me.QuoteNavGroup.ControlContainer = Me.QuoteNavContainer
        Me.MainNavBar.Name = "MainNavBar"
        Me.MainNavBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.MainNavBar.Width = 230
        Me.MainNavBar.Groups.Add(Me.NavGroupFirst)
        Me.MainNavBar.Groups.Add(Me.NavGroupSecond)
        Me.MainNavBar.Groups.Add(Me.NavGroupThird)
        Me.MainNavBar.Groups.Add(Me.NavGroupFourth)
        Me.MainNavBar.Groups.Add(Me.QuoteNavGroup)
        '
        'MainGrid: assignments (MainGridView2) and tasks (TasksGridView) of the Schedule table
        '
        Me.DataColumn07.Name = "DataColumn07"
        Me.DataColumn07.Visible = True
        Me.DataColumn07.Caption = "Subject"
        Me.DataColumn07.FieldName = "Subject"
        Me.DataColumn13.Name = "DataColumn13"
        Me.DataColumn13.Visible = True
        Me.DataColumn13.Caption = ResourceStrings.GetString(51509)
        Me.DataColumn13.FieldName = ResourceStrings.GetString(1779)
        Me.DataColumn13.ColumnEdit = Me.ImageComboRepository01
        Me.DataColumn04.Name = "DataColumn04"
        Me.DataColumn04.Visible = True
        Me.DataColumn04.Caption = ResourceStrings.GetString(26572)
        Me.DataColumn04.FieldName = ResourceStrings.GetString(1520)
        Me.DataColumn04.ColumnEdit = Me.DateRepository
        Me.DataColumn31.Name = "DataColumn31"
        Me.DataColumn31.Visible = True
        Me.DataColumn31.Caption = ResourceStrings.GetString(35194)
        Me.DataColumn31.FieldName = ResourceStrings.GetString(1520)
        Me.DataColumn31.ColumnEdit = Me.TimeRepository
        Me.DataColumn17.Name = "DataColumn17"
        Me.DataColumn17.Visible = True
        Me.DataColumn17.Caption = ResourceStrings.GetString(63141)
        Me.DataColumn17.FieldName = ResourceStrings.GetString(1826)
        Me.DataColumn18.Name = "DataColumn18"
        Me.DataColumn18.Visible = True
        Me.DataColumn18.Caption = ResourceStrings.GetString(25508)
        Me.DataColumn18.FieldName = ResourceStrings.GetString(1841)
        Me.DataColumn19.Name = "DataColumn19"
        Me.DataColumn19.Visible = True
        Me.DataColumn19.Caption = ResourceStrings.GetString(1872)
        Me.DataColumn19.FieldName = ResourceStrings.GetString(1872)
        Me.DataColumn19.ColumnEdit = Me.CompletedCheckEditor
        Me.DataColumn26.Name = "DataColumn26"
        Me.DataColumn26.Visible = True
        Me.DataColumn26.Caption = "Time Left"
        Me.DataColumn26.FieldName = ResourceStrings.GetString(1958)
        Me.DataColumn20.Name = "DataColumn20"
        Me.DataColumn20.Visible = True
        Me.DataColumn20.Caption = ResourceStrings.GetString(1896)
        Me.DataColumn20.FieldName = ResourceStrings.GetString(1896)
        Me.DataColumn21.Name = "DataColumn21"
        Me.DataColumn21.Visible = True
        Me.DataColumn21.Caption = ResourceStrings.GetString(1907)
        Me.DataColumn21.FieldName = ResourceStrings.GetString(1907)
        Me.DataColumn27.Name = "DataColumn27"
        Me.DataColumn27.Visible = True
        Me.DataColumn27.Caption = "Percent"
        Me.DataColumn27.FieldName = ResourceStrings.GetString(1975)
        Me.DataColumn22.Name = "DataColumn22"
        Me.DataColumn22.Visible = True
        Me.DataColumn22.Caption = "Grade"
        Me.DataColumn22.FieldName = ResourceStrings.GetString(1918)
        Me.DataColumn09.Name = "DataColumn09"
        Me.DataColumn09.FieldName = ResourceStrings.GetString(1635)
        Me.DataColumn30.Name = "DataColumn30"
        Me.DataColumn30.Visible = True
        Me.DataColumn30.Caption = ResourceStrings.GetString(24242)
        Me.DataColumn30.FieldName = "Edit"
        Me.DataColumn30.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.DataColumn30.ColumnEdit = Me.ImageComboRepository04
        Me.MainGridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.DataColumn07, Me.DataColumn13, Me.DataColumn04, Me.DataColumn31, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn26, Me.DataColumn20, Me.DataColumn21, Me.DataColumn27, Me.DataColumn22, Me.DataColumn09, Me.DataColumn30})
        Me.MainGridView2.Name = "MainGridView2"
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
        Me.TaskEditColumn.ColumnEdit = Me.ImageComboRepository04
        Me.TasksGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.SubjectColumn, Me.PriorityColumn, Me.ReminderColumn, Me.DeadlineColumn, Me.StartTimeColumn, Me.ProgressColumn, Me.TaskDoneColumn, Me.TaskEditColumn})
        Me.TasksGridView.Name = "ClassGridView"
        Me.MainGrid.Name = "MainGrid"
        Me.MainGrid.DataSource = Me.AppointmentsBindingSource
        Me.MainGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ImageComboRepository01, Me.ImageComboRepository02, Me.ImageComboRepository03, Me.ImageComboRepository04, Me.StatusImageComboBox, Me.DateRepository, Me.TimeRepository, Me.CompletedCheckEditor, Me.ReminderCheckEditor, Me.TaskDoneCheckEditor})
        Me.MainGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MainGridView2, Me.TasksGridView})
        Me.MainGrid.MainView = Me.MainGridView2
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
        Me.CustomDataGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ListIconColumn, Me.ListLabelColumn, Me.ListDescriptionColumn, Me.ListDateColumn, Me.ListTimeColumn, Me.ListDoneColumn, Me.ListDoneDataColumn, Me.ListIdColumn})
        Me.CustomDataGridView.Name = "CustomDataGridView"
        Me.ListGrid.Name = "MainGridControl"
        Me.ListGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.CustomDataGridView})
        Me.ListGrid.MainView = Me.CustomDataGridView
        Me.SelectionComboBox.Properties.Items.AddRange(New Object() {"Today and tomorrow", "This week", "Next week", "This month", "Next month"})
        Me.SelectionComboBox.Width = 150
        Me.DetailLabelFifth.Text = "Show:"
        Me.DetailLabelSixth.Text = "Days left:"
        Me.DetailLabelSeventh.Text = "Term:"
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Controls.Add(Me.Scheduler)
        Me.ContentPanel.Controls.Add(Me.MainGrid)
        Me.ContentPanel.Controls.Add(Me.ListGrid)
        Me.ContentPanel.Controls.Add(Me.DetailLabelSecond)
        Me.ContentPanel.Controls.Add(Me.DetailLabelThird)
        Me.ContentPanel.Controls.Add(Me.DetailLabelFourth)
        Me.ContentPanel.Controls.Add(Me.DetailLabelFifth)
        Me.ContentPanel.Controls.Add(Me.DetailLabelSixth)
        Me.ContentPanel.Controls.Add(Me.DetailLabelSeventh)
        Me.ContentPanel.Controls.Add(Me.SelectionComboBox)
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
        Me.SelectionComboBox.SelectedIndex = 0
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
