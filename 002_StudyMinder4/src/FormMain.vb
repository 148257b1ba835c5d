Imports System.Data.SqlServerCe

Imports DevExpress.XtraScheduler

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every WithEvents field lets methods attach to its events with a Handles clause. Assigning a
    ''' new object to such a field moves those handlers from the old object to the new one. A
    ''' SchedulerControl draws appointments only once a SchedulerStorage is assigned to its Storage
    ''' property.
    ''' </summary>
    Friend WithEvents SchedulerControl1 As DevExpress.XtraScheduler.SchedulerControl
    ''' <summary>
    ''' A SchedulerStorage keeps appointments and resources in separate lists. Each list fills from
    ''' its own data source through field mappings, so a database column that is renamed must also
    ''' be renamed in the matching mapping, or that value is not loaded.
    ''' </summary>
    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage
    ''' <summary>
    ''' A DateNavigator follows a scheduler only while its SchedulerControl property points at one.
    ''' Picking dates in it then changes the range that scheduler shows.
    ''' </summary>
    Friend WithEvents DateNavigator1 As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents ViewSelectorTimeLine1 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorDay1 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorWeek1 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorFullWeek1 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    Friend WithEvents ViewSelectorMonth1 As DevExpress.XtraScheduler.UI.ViewSelectorItem
    ''' <summary>
    ''' A ViewSelector holds the link to a SchedulerControl. The ViewSelectorItem fields above each
    ''' stand for one view type, and they reach the scheduler through the selector that lists them.
    ''' </summary>
    Friend WithEvents ViewSelector1 As DevExpress.XtraScheduler.UI.ViewSelector
    ''' <summary>
    ''' A BarEditItem shows and edits its value through the repository item in its Edit property, so
    ''' the look and the accepted values come from that repository item. Its value is read from
    ''' EditValue, which is typed Object.
    ''' </summary>
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem6 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItemHelp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem8 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarSubItem9 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonNewAssignment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonNewEvent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonNewTask As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemColorEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    ''' <summary>
    ''' The ribbon owns every bar item it shows. An item appears only where a page group, menu or
    ''' status bar holds a link to it, so one item can appear in several places and still raise one
    ''' ItemClick event.
    ''' </summary>
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPageFile As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageTools As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupViewSelector As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    ''' <summary>
    ''' BarAndDockingController supplies shared paint and look-and-feel settings to the bars that
    ''' reference it, so one change there restyles all of them together.
    ''' </summary>
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents BarButtonReminders As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonClassSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupSchedule As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonShowTips As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Navigator items act on the scheduler's active view. Backward and forward move by that view's
    ''' own interval, and zoom changes the time scale only in views that have one.
    ''' </summary>
    Friend WithEvents ViewNavigatorBackwardItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorBackwardItem
    Friend WithEvents ViewNavigatorTodayItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorTodayItem
    Friend WithEvents ViewNavigatorZoomInItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorZoomInItem
    Friend WithEvents ViewNavigatorZoomOutItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorZoomOutItem
    Friend WithEvents RibbonViewNavigator1 As DevExpress.XtraScheduler.UI.RibbonViewNavigator
    Friend WithEvents RibbonViewSelector1 As DevExpress.XtraScheduler.UI.RibbonViewSelector
    Friend WithEvents RibbonPageGroupNew As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupAddNew As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupNavigate As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ViewNavigatorForwardItem1 As DevExpress.XtraScheduler.UI.ViewNavigatorForwardItem
    ''' <summary>
    ''' A BindingSource sits between a data source and its bound controls. Every control bound
    ''' through the same BindingSource shares one current position, filter and sort, so moving or
    ''' filtering it changes what all of them show.
    ''' </summary>
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' The field name differs from its type name only in letter case. Because Visual Basic names
    ''' are case-insensitive, the bare name inside this class resolves to the field, so the type is
    ''' written with a Global-qualified path.
    ''' </summary>
    Friend WithEvents StudyminderdataDataSet As Global.StudyMinder4.studyminderdataDataSet
    Friend WithEvents ScheduleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ResourcesBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' A typed TableAdapter moves rows between one database table and one DataTable. Update writes
    ''' back only rows whose RowState marks them added, modified or deleted, so calling
    ''' AcceptChanges before Update leaves nothing to save.
    ''' </summary>
    Friend WithEvents ResourcesTableAdapter1 As Global.StudyMinder4.studyminderdataDataSetTableAdapters.ResourcesTableAdapter
    Friend WithEvents ResourcesBindingSource1 As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' An ImageCollection holds images by zero-based index, and editors that use it choose images
    ''' by that number. Inserting or reordering images therefore shifts every picture chosen by an
    ''' index after the change point.
    ''' </summary>
    Friend WithEvents ImageCollectionIcons As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonColors As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultToolTipController1 As DevExpress.Utils.DefaultToolTipController
    ''' <summary>
    ''' A PopupMenu appears only when ShowPopup is called with a screen point. Its entries are links
    ''' to items owned by its manager, and those items keep raising their own ItemClick events.
    ''' </summary>
    Friend WithEvents PopupMenuNewItem As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonNewStudyTime As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonNewClass As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A GridControl draws data through its MainView. Other views in its ViewCollection are drawn
    ''' only after they become the main view or are attached to a level.
    ''' </summary>
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Each grid column shows the source field named in its FieldName, and a FieldName that matches
    ''' no field gives an empty column. A hidden column still holds its row values, so code can read
    ''' cells the user never sees.
    ''' </summary>
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKind As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAllDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSubject As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLabel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colResourceID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRecurrenceInfo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReminderInfo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClassID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTermID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPriority As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPercentComplete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colScore As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrade As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReminderTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReminderDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAssignmentType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTimeLeft As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGradePercent As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' An image combo box maps each stored value to an item with a caption and an image index. The
    ''' match uses equality, so an Integer 1 does not match an item whose value is the String "1",
    ''' and such a cell shows no caption or image.
    ''' </summary>
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ImageCollectionClasses As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' A combo box repository item keeps its choices in Items. Unless TextEditStyle stops typing,
    ''' text that is not in the list is also accepted and becomes the cell value as typed.
    ''' </summary>
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemImageComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ImageCollectionStatuses As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemImageComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents colReminderSet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateSet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionReminders As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollectionGridEditAssignment As DevExpress.Utils.ImageCollection
    Friend WithEvents colEdit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemImageComboBox4 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colStartDate1 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A TimeEdit shows only the time of day, but its value is a full DateTime. Two cells that both
    ''' show 14:30 can therefore still differ in their hidden date parts.
    ''' </summary>
    Friend WithEvents RepositoryItemTimeEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionGridEditTask As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemComboBox4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemImageComboBox5 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTimeEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    ''' <summary>
    ''' A CheckEdit decides its state by comparing the cell value with ValueChecked and
    ''' ValueUnchecked. These default to True and False, so a Boolean column needs no extra
    ''' settings.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' An ApplicationMenu is the drop-down opened by the ribbon's application button. Like other
    ''' menus, it holds links to ribbon items rather than items of its own.
    ''' </summary>
    Friend WithEvents ApplicationMenu1 As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cIcon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cLabel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cStartTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cDone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemDateEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemTimeEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    ''' <summary>
    ''' This second grid control has its own data source and views. Filtering, sorting or focusing
    ''' rows in one grid leaves the other unchanged.
    ''' </summary>
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents coIcon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemImageComboBox6 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents coLabel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemImageComboBox7 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents coDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemDateEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents coStartTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTimeEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents coDoneData As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents coDone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents btnLateAssignment As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHomeworkTomorrow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHomeworkToday As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnStudyTimeAlert As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A NavBarControl shows groups that expand and collapse. A group hosts ordinary controls only
    ''' through a group control container, and each container belongs to exactly one group.
    ''' </summary>
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroupCalendar As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupStudyTime As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupAlerts As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelCalDown As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelCalUp As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonTodayTomorrow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonThisWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonNextWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonThisMonth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonNextMonth As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarCheckItem flips Checked on each click and raises CheckedChanged. Setting Checked from
    ''' code raises the same event, so a handler that sets another item's Checked also runs that
    ''' item's handler.
    ''' </summary>
    Friend WithEvents BarCheckItemHomework As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItemCalendar As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents PopupMenu2 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarCheckItemTasks As DevExpress.XtraBars.BarCheckItem
    ''' <summary>
    ''' These are standard Windows Forms labels, unlike the DevExpress LabelControls declared
    ''' elsewhere. A DevExpress skin restyles only the LabelControls.
    ''' </summary>
    Friend WithEvents LabelRectext As System.Windows.Forms.Label
    Friend WithEvents LabelStudyTime As System.Windows.Forms.Label
    Friend WithEvents LabelUnAssignments As System.Windows.Forms.Label
    Friend WithEvents NavBarGroupControlContainer4 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupTimer As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents ButtonSeconds As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonStart As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can change controls
    ''' directly. Ticks are not delivered while that thread is busy, and Interval is in
    ''' milliseconds, so 1000 gives about one tick per second.
    ''' </summary>
    Friend WithEvents TimerStudyTime As System.Windows.Forms.Timer
    Friend WithEvents LabelSugtext As System.Windows.Forms.Label
    Friend WithEvents LabelLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BarButtonItemGPA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupGPA As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LabelDate As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Like the combo box repository items, this editor accepts typed text beyond its Items unless
    ''' TextEditStyle forbids typing.
    ''' </summary>
    Friend WithEvents ComboBoxSelectRange As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelDaysLeft As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelTermName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelSelect As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelDaysLeftTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelTermTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoEditQuote As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelQuoteRight As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelQuoteLeft As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BarCheckItemActivities As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents NavBarGroupQuote As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer5 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents BarButtonItemOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A TextEdit returns its value two ways: EditValue as Object and Text as String. Converting
    ''' empty Text with CInt throws InvalidCastException, so an empty box has to be handled before
    ''' any numeric conversion.
    ''' </summary>
    Friend WithEvents TextEditSuggested As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditMinimum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditTotalTime As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditTotalAssignments As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Pages inside a RibbonPageCategory appear only while the category's Visible is True, which
    ''' shows or hides the whole set in one step.
    ''' </summary>
    Friend WithEvents RibbonPageCategoryNavigation As DevExpress.XtraBars.Ribbon.RibbonPageCategory
    Friend WithEvents RibbonPageNavigation As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupReminders As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A progress bar repository item draws a cell value between Minimum and Maximum, which default
    ''' to 0 and 100. With those defaults, a value of 50 fills half the bar.
    ''' </summary>
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents RepositoryItemZoomTrackBar1 As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents BarButtonItemPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupPrint As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A PrintingSystem builds a document from printable links such as a grid or scheduler, and
    ''' preview, print and export all use that document. A document built earlier does not follow
    ''' later data changes until it is built again.
    ''' </summary>
    Friend WithEvents PrintingSystem1 As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents BarButtonOpenFolder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItemView As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemTime As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' A Windows Forms Timer ticks only while Enabled is True. Its Interval must be at least 1, and
    ''' setting 0 throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TimerStatusBar As System.Windows.Forms.Timer
    Friend WithEvents BarButtonItemAlerts As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A ToolTipController governs hints for the controls that reference it. Its BeforeShow event
    ''' lets a handler change the hint text just before it is drawn.
    ''' </summary>
    Friend WithEvents ToolTipControllerScheduler As DevExpress.Utils.ToolTipController
    Friend WithEvents TimerSetTerm As System.Windows.Forms.Timer
    Friend WithEvents BarButtonAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonOpenDataFolder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonExit As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' With ClearBeforeFill left at the typed-adapter default of True, each Fill empties the target
    ''' table first, discarding rows that were added but not saved. With it set to False, Fill
    ''' merges rows by primary key.
    ''' </summary>
    Friend WithEvents ScheduleTableAdapter1 As Global.StudyMinder4.studyminderdataDataSetTableAdapters.ScheduleTableAdapter
    Friend WithEvents BarButtonVideoHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonHelp As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Integer fields start at 0. Because Collection items begin at 1, passing 0 to a Collection's
    ''' Item throws.
    ''' </summary>
    Private _currentIndex As Integer
    Private _lastRefresh As Date
    ''' <summary>
    ''' This field shadows the form's WindowState property. Inside FormMain, or through a reference
    ''' typed as FormMain, WindowState means this field, so assigning it does not minimize, maximize
    ''' or restore the window. The real state is reached through MyBase.WindowState or a reference
    ''' typed as Form.
    ''' </summary>
    Friend Shadows WindowState As FormWindowState
    Private _pendingCommand As String
    ''' <summary>
    ''' Double fields keep fractions: 90 / 60 gives 1.5, because the / operator returns Double even
    ''' for Integer operands. Storing 1.5 in an Integer rounds it to 2, and 2.5 also rounds to 2,
    ''' since halves round to the nearest even number.
    ''' </summary>
    Private _elapsedSeconds As Double
    Private _elapsedMinutes As Double
    Private _elapsedHours As Double
    Private _stopwatchStart As Date
    Private _runSeconds As Double
    Private _accumulatedSeconds As Double
    Private _showSeconds As Boolean
    Friend AccessKey As String
    Friend EncryptedLicense As String
    Private _contactName As String
    Private _contactPhone As String
    Private _contactEmail As String
    Friend AssignmentsLayoutPath As String
    Friend TasksLayoutPath As String
    Friend QuotesFilePath As String
    Friend StatusMessage As String
    ''' <summary>
    ''' These are two independent Integers, so nothing carries 60 seconds into one minute
    ''' automatically. Any carry has to come from the code that changes them.
    ''' </summary>
    Friend TimerSeconds As Integer
    Friend CompositeCode As String

    ' database
    Friend _sqlConnection As SqlCeConnection ' database connection

End Class
