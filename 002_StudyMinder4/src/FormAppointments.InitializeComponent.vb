Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The form's default tooltip controller (ToolTipController.DefaultController), whose BeforeShow
    ''' ShowSuperToolTip handles and HandleFormClosing detaches.
    ''' </summary>
    Friend WithEvents ToolTipControllerForm As DevExpress.Utils.ToolTipController

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me.MainRibbon = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.HomeRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.ActionsPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.AppointmentGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RecurrenceGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.ConfirmButton = New DevExpress.XtraBars.BarButtonItem
        Me.DeleteButton = New DevExpress.XtraBars.BarButtonItem
        Me.SpellCheckButton = New DevExpress.XtraBars.BarButtonItem
        Me.ToolTipsButton = New DevExpress.XtraBars.BarButtonItem
        Me.StatusItem = New DevExpress.XtraBars.BarEditItem
        Me.AppointmentStatusRepository2 = New DevExpress.XtraScheduler.UI.RepositoryItemAppointmentStatus
        Me.ReminderCheckItem = New DevExpress.XtraBars.BarCheckItem
        Me.ReminderTimeItem = New DevExpress.XtraBars.BarEditItem
        Me.ReminderTimeRepository = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RecurrenceItem = New DevExpress.XtraBars.BarCheckItem
        Me.SpellCheckProvider = New DevExpress.XtraSpellChecker.SpellChecker
        Me.ToolTipController = New DevExpress.Utils.DefaultToolTipController
        Me.ColorImages = New DevExpress.Utils.ImageCollection
        Me.DetailLabelTen = New DevExpress.XtraEditors.LabelControl
        Me.IconLabel = New DevExpress.XtraEditors.LabelControl
        Me.DetailLabelFour = New DevExpress.XtraEditors.LabelControl
        Me.SubjectEdit = New DevExpress.XtraEditors.TextEdit
        Me.DetailLabelOne = New DevExpress.XtraEditors.LabelControl
        Me.ClassComboBox = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.DetailLabelSeven = New DevExpress.XtraEditors.LabelControl
        Me.AssignmentTypeCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.DetailLabelSix = New DevExpress.XtraEditors.LabelControl
        Me.DurationComboBox = New DevExpress.XtraEditors.ComboBoxEdit
        Me.DetailLabelTwo = New DevExpress.XtraEditors.LabelControl
        Me.StartDateEdit = New DevExpress.XtraEditors.DateEdit
        Me.StartTimeLabel = New DevExpress.XtraEditors.LabelControl
        Me.StartTimeCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.AllDayCheck = New DevExpress.XtraEditors.CheckEdit
        Me.HasDueDateCheck = New DevExpress.XtraEditors.CheckEdit
        Me.DetailLabelEighteen = New DevExpress.XtraEditors.LabelControl
        Me.EndDateEdit = New DevExpress.XtraEditors.DateEdit
        Me.DetailLabelNineteen = New DevExpress.XtraEditors.LabelControl
        Me.EndTimeCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PriorityLabel = New DevExpress.XtraEditors.LabelControl
        Me.PriorityCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.TaskPercentLabel = New DevExpress.XtraEditors.LabelControl
        Me.TaskPercentCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.TaskDoneLabel = New DevExpress.XtraEditors.LabelControl
        Me.CheckEditTaskDone = New DevExpress.XtraEditors.CheckEdit
        Me.DetailLabelFifteen = New DevExpress.XtraEditors.LabelControl
        Me.AppointmentLabelEditor = New DevExpress.XtraScheduler.UI.AppointmentLabelEdit
        Me.DetailLabelSixteen = New DevExpress.XtraEditors.LabelControl
        Me.LocationEdit = New DevExpress.XtraEditors.TextEdit
        Me.StartTimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.EndTimeEdit2 = New DevExpress.XtraEditors.TimeEdit
        Me.ProgressGroup = New DevExpress.XtraEditors.GroupControl
        Me.DetailLabelTwelve = New DevExpress.XtraEditors.LabelControl
        Me.AssignmentPercentCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.DetailLabelEleven = New DevExpress.XtraEditors.LabelControl
        Me.TimeLeftEdit = New DevExpress.XtraEditors.TextEdit
        Me.DetailLabelSeventeen = New DevExpress.XtraEditors.LabelControl
        Me.AssignmentDoneCheck = New DevExpress.XtraEditors.CheckEdit
        Me.GradeGroup = New DevExpress.XtraEditors.GroupControl
        Me.DetailLabelFourteen = New DevExpress.XtraEditors.LabelControl
        Me.PointsEarnedEdit = New DevExpress.XtraEditors.TextEdit
        Me.DetailLabelEight = New DevExpress.XtraEditors.LabelControl
        Me.PointsPossibleEdit = New DevExpress.XtraEditors.TextEdit
        Me.DetailLabelThirteen = New DevExpress.XtraEditors.LabelControl
        Me.GradePercentEdit = New DevExpress.XtraEditors.TextEdit
        Me.DetailLabelNine = New DevExpress.XtraEditors.LabelControl
        Me.GradeEdit = New DevExpress.XtraEditors.TextEdit
        Me.DescriptionLabel = New DevExpress.XtraEditors.LabelControl
        Me.DescriptionEdit = New DevExpress.XtraRichEdit.RichEditControl
        Me.ToolTipControllerForm = Me.ToolTipController.DefaultController
        Me.SuspendLayout()
        '
        'MainRibbon
        '
        Me.ConfirmButton.Caption = "Save && Close"
        Me.DeleteButton.Caption = "Delete"
        Me.SpellCheckButton.Caption = "Spelling"
        Me.ToolTipsButton.Caption = "Tooltips"
        Me.AppointmentStatusRepository2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.StatusItem.Caption = "Status"
        Me.StatusItem.Edit = Me.AppointmentStatusRepository2
        Me.ReminderCheckItem.Caption = "Reminder"
        Me.ReminderTimeItem.Caption = "Before start"
        Me.ReminderTimeRepository.Items.AddRange(New Object() {"5 minutes", "15 minutes", "30 minutes", "1 hour", "1 day", "1 week"})
        Me.ReminderTimeItem.Edit = Me.ReminderTimeRepository
        Me.RecurrenceItem.Caption = "Recurrence"
        Me.ActionsPageGroup.ItemLinks.Add(Me.ConfirmButton)
        Me.ActionsPageGroup.ItemLinks.Add(Me.DeleteButton)
        Me.ActionsPageGroup.ItemLinks.Add(Me.SpellCheckButton)
        Me.ActionsPageGroup.ItemLinks.Add(Me.ToolTipsButton)
        Me.AppointmentGroup.ItemLinks.Add(Me.StatusItem)
        Me.AppointmentGroup.ItemLinks.Add(Me.ReminderCheckItem)
        Me.AppointmentGroup.ItemLinks.Add(Me.ReminderTimeItem)
        Me.RecurrenceGroup.ItemLinks.Add(Me.RecurrenceItem)
        Me.HomeRibbonPage.Text = "Item"
        Me.HomeRibbonPage.Groups.Add(Me.ActionsPageGroup)
        Me.HomeRibbonPage.Groups.Add(Me.AppointmentGroup)
        Me.HomeRibbonPage.Groups.Add(Me.RecurrenceGroup)
        Me.MainRibbon.Pages.Add(Me.HomeRibbonPage)
        Me.MainRibbon.Height = 60
        '
        'Header, subject and class
        '
        Me.DetailLabelTen.AutoSize = False
        Me.DetailLabelTen.Location = New System.Drawing.Point(0, 60)
        Me.DetailLabelTen.Size = New System.Drawing.Size(760, 16)
        Me.DetailLabelTen.Visible = False
        Me.IconLabel.Location = New System.Drawing.Point(12, 73)
        Me.IconLabel.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelFour.Location = New System.Drawing.Point(32, 78)
        Me.DetailLabelFour.Text = "Subject"
        Me.SubjectEdit.Location = New System.Drawing.Point(12, 92)
        Me.SubjectEdit.Name = "SubjectEdit"
        Me.SubjectEdit.Size = New System.Drawing.Size(482, 20)
        Me.SubjectEdit.TabIndex = 0
        Me.DetailLabelOne.Location = New System.Drawing.Point(12, 117)
        Me.ClassComboBox.Location = New System.Drawing.Point(12, 131)
        Me.ClassComboBox.Name = "ClassComboBox"
        Me.ClassComboBox.Size = New System.Drawing.Size(207, 20)
        Me.DetailLabelSeven.Location = New System.Drawing.Point(231, 117)
        Me.DetailLabelSeven.Text = "Type"
        Me.AssignmentTypeCombo.Location = New System.Drawing.Point(231, 131)
        Me.AssignmentTypeCombo.Size = New System.Drawing.Size(129, 20)
        Me.DetailLabelSix.Location = New System.Drawing.Point(372, 117)
        Me.DetailLabelSix.Text = "Est. time (hh:mm)"
        Me.DurationComboBox.Location = New System.Drawing.Point(372, 131)
        Me.DurationComboBox.Size = New System.Drawing.Size(103, 20)
        '
        'Dates and times: StartDateEdit and StartTimeCombo hold the start, EndDateEdit and EndTimeCombo the end
        '
        Me.DetailLabelTwo.Location = New System.Drawing.Point(12, 156)
        Me.DetailLabelTwo.Text = "Date"
        Me.StartDateEdit.Location = New System.Drawing.Point(12, 170)
        Me.StartDateEdit.Name = "EndDateEdit"
        Me.StartDateEdit.Size = New System.Drawing.Size(207, 20)
        Me.StartTimeLabel.Location = New System.Drawing.Point(231, 156)
        Me.StartTimeLabel.Text = "Time"
        Me.StartTimeCombo.Location = New System.Drawing.Point(231, 170)
        Me.StartTimeCombo.Name = "DateCombo"
        Me.StartTimeCombo.Size = New System.Drawing.Size(83, 20)
        Me.AllDayCheck.Location = New System.Drawing.Point(326, 171)
        Me.AllDayCheck.Name = "AllDayCheck"
        Me.AllDayCheck.Properties.Caption = "All day"
        Me.AllDayCheck.Size = New System.Drawing.Size(75, 19)
        Me.HasDueDateCheck.Location = New System.Drawing.Point(326, 171)
        Me.HasDueDateCheck.Properties.Caption = "Due date"
        Me.HasDueDateCheck.Size = New System.Drawing.Size(90, 19)
        Me.HasDueDateCheck.Visible = False
        Me.DetailLabelEighteen.Location = New System.Drawing.Point(12, 195)
        Me.DetailLabelEighteen.Text = "End date"
        Me.EndDateEdit.Location = New System.Drawing.Point(12, 209)
        Me.EndDateEdit.Size = New System.Drawing.Size(207, 20)
        Me.DetailLabelNineteen.Location = New System.Drawing.Point(231, 195)
        Me.DetailLabelNineteen.Text = "End time"
        Me.EndTimeCombo.Location = New System.Drawing.Point(231, 209)
        Me.EndTimeCombo.Size = New System.Drawing.Size(150, 20)
        '
        'Task: priority, percent done, done (UpdateLayout shows them for tasks)
        '
        Me.PriorityLabel.Visible = False
        Me.PriorityCombo.Visible = False
        Me.TaskPercentLabel.Visible = False
        Me.TaskPercentCombo.Visible = False
        Me.TaskDoneLabel.Visible = False
        Me.CheckEditTaskDone.Visible = False
        Me.PriorityLabel.Location = New System.Drawing.Point(12, 195)
        Me.PriorityLabel.Text = "Priority"
        Me.PriorityCombo.Location = New System.Drawing.Point(12, 209)
        Me.PriorityCombo.Size = New System.Drawing.Size(207, 20)
        Me.TaskPercentLabel.Location = New System.Drawing.Point(231, 195)
        Me.TaskPercentLabel.Text = "% done"
        Me.TaskPercentCombo.Location = New System.Drawing.Point(231, 209)
        Me.TaskPercentCombo.Size = New System.Drawing.Size(83, 20)
        Me.TaskDoneLabel.Location = New System.Drawing.Point(326, 203)
        Me.CheckEditTaskDone.Location = New System.Drawing.Point(326, 209)
        Me.CheckEditTaskDone.Properties.Caption = "Done"
        Me.CheckEditTaskDone.Size = New System.Drawing.Size(75, 19)
        '
        'Label and location (hidden by UpdateLayout), time editors
        '
        Me.DetailLabelFifteen.Visible = False
        Me.AppointmentLabelEditor.Visible = False
        Me.DetailLabelSixteen.Visible = False
        Me.LocationEdit.Visible = False
        Me.StartTimeEdit.Visible = False
        Me.EndTimeEdit2.Visible = False
        '
        'ProgressGroup: an assignment's percent done, done and time left
        '
        Me.DetailLabelTwelve.Location = New System.Drawing.Point(8, 22)
        Me.DetailLabelTwelve.Text = "% done"
        Me.AssignmentPercentCombo.Location = New System.Drawing.Point(8, 38)
        Me.AssignmentPercentCombo.Size = New System.Drawing.Size(60, 20)
        Me.DetailLabelSeventeen.Location = New System.Drawing.Point(80, 22)
        Me.DetailLabelSeventeen.Text = "Done"
        Me.AssignmentDoneCheck.Location = New System.Drawing.Point(80, 38)
        Me.AssignmentDoneCheck.Size = New System.Drawing.Size(20, 19)
        Me.DetailLabelEleven.Location = New System.Drawing.Point(140, 22)
        Me.DetailLabelEleven.Text = "Time left"
        Me.TimeLeftEdit.Location = New System.Drawing.Point(140, 38)
        Me.TimeLeftEdit.Properties.ReadOnly = True
        Me.TimeLeftEdit.Size = New System.Drawing.Size(90, 20)
        Me.ProgressGroup.Controls.Add(Me.DetailLabelTwelve)
        Me.ProgressGroup.Controls.Add(Me.AssignmentPercentCombo)
        Me.ProgressGroup.Controls.Add(Me.DetailLabelSeventeen)
        Me.ProgressGroup.Controls.Add(Me.AssignmentDoneCheck)
        Me.ProgressGroup.Controls.Add(Me.DetailLabelEleven)
        Me.ProgressGroup.Controls.Add(Me.TimeLeftEdit)
        Me.ProgressGroup.Location = New System.Drawing.Point(508, 75)
        Me.ProgressGroup.Size = New System.Drawing.Size(240, 66)
        Me.ProgressGroup.Text = "Progress"
        '
        'GradeGroup: score, total, grade percent and grade
        '
        Me.DetailLabelFourteen.Location = New System.Drawing.Point(8, 22)
        Me.DetailLabelFourteen.Text = "Score"
        Me.PointsEarnedEdit.Location = New System.Drawing.Point(8, 38)
        Me.PointsEarnedEdit.Size = New System.Drawing.Size(50, 20)
        Me.DetailLabelEight.Location = New System.Drawing.Point(64, 22)
        Me.DetailLabelEight.Text = "Total"
        Me.PointsPossibleEdit.Location = New System.Drawing.Point(64, 38)
        Me.PointsPossibleEdit.Size = New System.Drawing.Size(50, 20)
        Me.DetailLabelThirteen.Location = New System.Drawing.Point(120, 22)
        Me.DetailLabelThirteen.Text = "%"
        Me.GradePercentEdit.Location = New System.Drawing.Point(120, 38)
        Me.GradePercentEdit.Properties.ReadOnly = True
        Me.GradePercentEdit.Size = New System.Drawing.Size(55, 20)
        Me.DetailLabelNine.Location = New System.Drawing.Point(181, 22)
        Me.DetailLabelNine.Text = "Grade"
        Me.GradeEdit.Location = New System.Drawing.Point(181, 38)
        Me.GradeEdit.Properties.ReadOnly = True
        Me.GradeEdit.Size = New System.Drawing.Size(50, 20)
        Me.GradeGroup.Controls.Add(Me.DetailLabelFourteen)
        Me.GradeGroup.Controls.Add(Me.PointsEarnedEdit)
        Me.GradeGroup.Controls.Add(Me.DetailLabelEight)
        Me.GradeGroup.Controls.Add(Me.PointsPossibleEdit)
        Me.GradeGroup.Controls.Add(Me.DetailLabelThirteen)
        Me.GradeGroup.Controls.Add(Me.GradePercentEdit)
        Me.GradeGroup.Controls.Add(Me.DetailLabelNine)
        Me.GradeGroup.Controls.Add(Me.GradeEdit)
        Me.GradeGroup.Location = New System.Drawing.Point(508, 146)
        Me.GradeGroup.Size = New System.Drawing.Size(240, 66)
        Me.GradeGroup.Text = "Grade"
        '
        'Notes
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 200)
        Me.DescriptionLabel.Text = "Notes"
        Me.DescriptionEdit.Location = New System.Drawing.Point(12, 214)
        Me.DescriptionEdit.Size = New System.Drawing.Size(736, 240)
        '
        'Tooltips come from the form's default controller
        '
        Me.SubjectEdit.ToolTipController = Me.ToolTipControllerForm
        Me.AllDayCheck.ToolTipController = Me.ToolTipControllerForm
        Me.ClassComboBox.ToolTipController = Me.ToolTipControllerForm
        Me.StartDateEdit.ToolTipController = Me.ToolTipControllerForm
        Me.StartTimeCombo.ToolTipController = Me.ToolTipControllerForm
        Me._components.Add(Me.SpellCheckProvider)
        Me._components.Add(Me.ToolTipController)
        Me._components.Add(Me.ColorImages)
        '
        'FormAppointments
        '
        Me.Controls.Add(Me.DescriptionEdit)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.GradeGroup)
        Me.Controls.Add(Me.ProgressGroup)
        Me.Controls.Add(Me.EndTimeEdit2)
        Me.Controls.Add(Me.StartTimeEdit)
        Me.Controls.Add(Me.LocationEdit)
        Me.Controls.Add(Me.DetailLabelSixteen)
        Me.Controls.Add(Me.AppointmentLabelEditor)
        Me.Controls.Add(Me.DetailLabelFifteen)
        Me.Controls.Add(Me.CheckEditTaskDone)
        Me.Controls.Add(Me.TaskDoneLabel)
        Me.Controls.Add(Me.TaskPercentCombo)
        Me.Controls.Add(Me.TaskPercentLabel)
        Me.Controls.Add(Me.PriorityCombo)
        Me.Controls.Add(Me.PriorityLabel)
        Me.Controls.Add(Me.EndTimeCombo)
        Me.Controls.Add(Me.DetailLabelNineteen)
        Me.Controls.Add(Me.EndDateEdit)
        Me.Controls.Add(Me.DetailLabelEighteen)
        Me.Controls.Add(Me.HasDueDateCheck)
        Me.Controls.Add(Me.AllDayCheck)
        Me.Controls.Add(Me.StartTimeCombo)
        Me.Controls.Add(Me.StartTimeLabel)
        Me.Controls.Add(Me.StartDateEdit)
        Me.Controls.Add(Me.DetailLabelTwo)
        Me.Controls.Add(Me.DurationComboBox)
        Me.Controls.Add(Me.DetailLabelSix)
        Me.Controls.Add(Me.AssignmentTypeCombo)
        Me.Controls.Add(Me.DetailLabelSeven)
        Me.Controls.Add(Me.ClassComboBox)
        Me.Controls.Add(Me.DetailLabelOne)
        Me.Controls.Add(Me.SubjectEdit)
        Me.Controls.Add(Me.DetailLabelFour)
        Me.Controls.Add(Me.IconLabel)
        Me.Controls.Add(Me.DetailLabelTen)
        Me.Controls.Add(Me.MainRibbon)
        Me.ClientSize = New System.Drawing.Size(760, 470)
        Me.MinimumSize = New System.Drawing.Size(600, 420)
        Me.Name = "FormAppointments"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
