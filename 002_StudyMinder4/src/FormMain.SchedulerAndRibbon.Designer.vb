Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents, so any method with a Handles clause on this field is attached to
    ''' whatever instance is assigned here. Assigning a new control moves those handlers to it and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents Scheduler As DevExpress.XtraScheduler.SchedulerControl
    ''' <summary>
    ''' The scheduler control reads its appointments and resources from a SchedulerStorage, so data
    ''' changes go through this object rather than through the control.
    ''' </summary>
    Friend WithEvents Storage As DevExpress.XtraScheduler.SchedulerStorage

    ''' <summary>
    ''' A DateNavigator is linked to a SchedulerControl, and choosing dates in it changes that
    ''' scheduler's visible range.
    ''' </summary>
    Friend WithEvents Navigator As DevExpress.XtraScheduler.DateNavigator
    ''' <summary>
    ''' Each ViewSelectorItem switches the active view of the SchedulerControl that its ViewSelector
    ''' is bound to.
    ''' </summary>
    Friend WithEvents DayViewItem As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents WeekViewItem As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents WorkWeekViewItem As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents MonthViewItem As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents TimelineViewItem As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelector As DevExpress.XtraScheduler.UI.ViewSelector
    ''' <summary>
    ''' A BarEditItem hosts an in-place editor described by a repository item, and ColorRepository
    ''' is a color-edit item of that kind.
    ''' </summary>
    Friend WithEvents ColorPickerItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ViewMenuItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ActionsMenuItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ToolsMenuItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ReportsMenuItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents FileMenuItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents HelpMenuItem As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' Static bar items only display text, so their Caption must be set from code to change what
    ''' the status bar shows.
    ''' </summary>
    Friend WithEvents DateStatusItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents UserStatusItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents InfoStatusItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents SettingsMenuItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents NewAssignmentButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NewEventButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NewTaskButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ColorRepository As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents MainRibbon As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents HomePage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents NavigateGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ViewGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AppointmentGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ResourcePage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ResourceGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents StatusStrip As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents DockingController As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents OptionsButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TermsButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LogoutButton As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Navigator items move the bound scheduler's visible dates backward, forward or to today, or
    ''' change its zoom, acting on the scheduler that NavigatorBar is bound to.
    ''' </summary>
    Friend WithEvents BackwardNavItem As DevExpress.XtraScheduler.UI.ViewNavigatorBackwardItem
    Friend WithEvents TodayNavItem As DevExpress.XtraScheduler.UI.ViewNavigatorTodayItem
    Friend WithEvents ZoomInNavItem As DevExpress.XtraScheduler.UI.ViewNavigatorZoomInItem
    Friend WithEvents ZoomOutNavItem As DevExpress.XtraScheduler.UI.ViewNavigatorZoomOutItem
    Friend WithEvents NavigatorBar As DevExpress.XtraScheduler.UI.RibbonViewNavigator
    Friend WithEvents SelectorBar As DevExpress.XtraScheduler.UI.RibbonViewSelector
    Friend WithEvents ViewsGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ZoomGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ToolsGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ForwardNavItem As DevExpress.XtraScheduler.UI.ViewNavigatorForwardItem
    ''' <summary>
    ''' A BindingSource only exposes rows already loaded into the DataSet, so controls bound through
    ''' these stay empty until the matching table is filled.
    ''' </summary>
    Friend WithEvents MainBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' The typed DataSet holds its tables in memory, and edits stay there until a table adapter's
    ''' Update writes them back to the database.
    ''' </summary>
    Friend WithEvents Database As StudyMinder4.studyminderdataDataSet
    Friend WithEvents AppointmentsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SubjectsBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Fill loads the resources table of Database from the database, and Update sends its added,
    ''' changed and deleted rows back.
    ''' </summary>
    Friend WithEvents ResourcesAdapter As StudyMinder4.studyminderdataDataSetTableAdapters.ResourcesTableAdapter
    ''' <summary>
    ''' Images in an ImageCollection are referenced by index, so reordering them changes which image
    ''' each index shows.
    ''' </summary>
    Friend WithEvents AppointmentImages As DevExpress.Utils.ImageCollection
End Class
