Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MainTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.GpaTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.ConversionsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.WeightsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.HelpLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StudyTimeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StudyTimeBox = New DevExpress.XtraEditors.TextEdit()
        Me.ItemCountLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ItemCountBox = New DevExpress.XtraEditors.TextEdit()
        Me.TotalCreditsLabel = New DevExpress.XtraEditors.LabelControl()
        Me.TotalCreditsBox = New DevExpress.XtraEditors.TextEdit()
        Me.GpaLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AverageBox = New DevExpress.XtraEditors.TextEdit()
        Me.ConversionsClassComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.IncludeWeightedCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.ConversionsHelpLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffLabel1 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin1 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin2 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel3 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin3 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel4 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin4 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel5 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin5 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel6 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin6 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel7 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin7 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel8 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin8 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel9 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin9 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel10 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin10 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel11 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin11 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel12 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin12 = New DevExpress.XtraEditors.SpinEdit()
        Me.CutoffLabel13 = New DevExpress.XtraEditors.LabelControl()
        Me.CutoffSpin13 = New DevExpress.XtraEditors.SpinEdit()
        Me.SaveConversionsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ConversionsDefaultsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.WeightsClassComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DetailedCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.WeightsHelpLabel = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointLabel1 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin1 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin2 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel3 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin3 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel4 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin4 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel5 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin5 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel6 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin6 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel7 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin7 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel8 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin8 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel9 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin9 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel10 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin10 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel11 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin11 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel12 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin12 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradePointLabel13 = New DevExpress.XtraEditors.LabelControl()
        Me.GradePointSpin13 = New DevExpress.XtraEditors.SpinEdit()
        Me.SaveWeightsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.WeightsDefaultsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MainTabControl.SuspendLayout()
        Me.SuspendLayout()
        Me.MainTabControl.Location = New System.Drawing.Point(12, 12)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.Size = New System.Drawing.Size(480, 350)
        Me.MainTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.GpaTabPage, Me.ConversionsTabPage, Me.WeightsTabPage})
        '
        'GpaTabPage
        '
        Me.GpaTabPage.Controls.Add(Me.HelpLabel)
        Me.GpaTabPage.Controls.Add(Me.StudyTimeLabel)
        Me.GpaTabPage.Controls.Add(Me.StudyTimeBox)
        Me.GpaTabPage.Controls.Add(Me.ItemCountLabel)
        Me.GpaTabPage.Controls.Add(Me.ItemCountBox)
        Me.GpaTabPage.Controls.Add(Me.TotalCreditsLabel)
        Me.GpaTabPage.Controls.Add(Me.TotalCreditsBox)
        Me.GpaTabPage.Controls.Add(Me.GpaLabel)
        Me.GpaTabPage.Controls.Add(Me.AverageBox)
        Me.GpaTabPage.Name = "InfoTabPage"
        Me.GpaTabPage.Text = "GPA"
        Me.HelpLabel.Location = New System.Drawing.Point(440, 12)
        Me.HelpLabel.Name = "HelpLabel"
        Me.HelpLabel.Size = New System.Drawing.Size(20, 13)
        Me.HelpLabel.Text = "?"
        Me.StudyTimeLabel.Location = New System.Drawing.Point(12, 45)
        Me.StudyTimeLabel.Name = "MaximumLabel"
        Me.StudyTimeLabel.Size = New System.Drawing.Size(100, 13)
        Me.StudyTimeLabel.Text = "Study time"
        Me.StudyTimeBox.Location = New System.Drawing.Point(130, 42)
        Me.StudyTimeBox.Name = "NameTextEdit"
        Me.StudyTimeBox.Size = New System.Drawing.Size(100, 20)
        Me.StudyTimeBox.Properties.ReadOnly = True
        Me.ItemCountLabel.Location = New System.Drawing.Point(12, 75)
        Me.ItemCountLabel.Name = "NameLabel"
        Me.ItemCountLabel.Size = New System.Drawing.Size(100, 13)
        Me.ItemCountLabel.Text = "Items"
        Me.ItemCountBox.Location = New System.Drawing.Point(130, 72)
        Me.ItemCountBox.Name = "ClassCountBox"
        Me.ItemCountBox.Size = New System.Drawing.Size(100, 20)
        Me.ItemCountBox.Properties.ReadOnly = True
        Me.TotalCreditsLabel.Location = New System.Drawing.Point(12, 105)
        Me.TotalCreditsLabel.Name = "StatusLabel"
        Me.TotalCreditsLabel.Size = New System.Drawing.Size(100, 13)
        Me.TotalCreditsLabel.Text = "Credits"
        Me.TotalCreditsBox.Location = New System.Drawing.Point(130, 102)
        Me.TotalCreditsBox.Name = "RemarksTextEdit"
        Me.TotalCreditsBox.Size = New System.Drawing.Size(100, 20)
        Me.TotalCreditsBox.Properties.ReadOnly = True
        Me.GpaLabel.Location = New System.Drawing.Point(12, 135)
        Me.GpaLabel.Name = "SummaryLabel"
        Me.GpaLabel.Size = New System.Drawing.Size(100, 13)
        Me.GpaLabel.Text = "GPA"
        Me.AverageBox.Location = New System.Drawing.Point(130, 132)
        Me.AverageBox.Name = "AverageBox"
        Me.AverageBox.Size = New System.Drawing.Size(100, 20)
        Me.AverageBox.Properties.ReadOnly = True
        '
        'ConversionsTabPage
        '
        Me.ConversionsTabPage.Controls.Add(Me.ConversionsClassComboBox)
        Me.ConversionsTabPage.Controls.Add(Me.IncludeWeightedCheck)
        Me.ConversionsTabPage.Controls.Add(Me.ConversionsHelpLabel)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel1)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin1)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel2)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin2)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel3)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin3)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel4)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin4)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel5)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin5)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel6)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin6)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel7)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin7)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel8)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin8)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel9)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin9)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel10)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin10)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel11)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin11)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel12)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin12)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffLabel13)
        Me.ConversionsTabPage.Controls.Add(Me.CutoffSpin13)
        Me.ConversionsTabPage.Controls.Add(Me.SaveConversionsButton)
        Me.ConversionsTabPage.Controls.Add(Me.ConversionsDefaultsButton)
        Me.ConversionsTabPage.Name = "CoursesTabPage"
        Me.ConversionsTabPage.Text = "Conversions"
        Me.ConversionsClassComboBox.Location = New System.Drawing.Point(12, 12)
        Me.ConversionsClassComboBox.Name = "CourseComboBox"
        Me.ConversionsClassComboBox.Size = New System.Drawing.Size(200, 20)
        Me.ConversionsClassComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.IncludeWeightedCheck.Location = New System.Drawing.Point(225, 12)
        Me.IncludeWeightedCheck.Name = "IncludeWeightedCheck"
        Me.IncludeWeightedCheck.Size = New System.Drawing.Size(180, 20)
        Me.IncludeWeightedCheck.Text = "Plus and minus grades"
        Me.ConversionsHelpLabel.Location = New System.Drawing.Point(440, 12)
        Me.ConversionsHelpLabel.Name = "HintLabel"
        Me.ConversionsHelpLabel.Size = New System.Drawing.Size(20, 13)
        Me.ConversionsHelpLabel.Text = "?"
        Me.CutoffLabel1.Location = New System.Drawing.Point(12, 48)
        Me.CutoffLabel1.Name = "MinimumLabel"
        Me.CutoffLabel1.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin1.Location = New System.Drawing.Point(120, 45)
        Me.CutoffSpin1.Name = "MaximumSpinEdit"
        Me.CutoffSpin1.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel2.Location = New System.Drawing.Point(12, 78)
        Me.CutoffLabel2.Name = "ExtraLabel"
        Me.CutoffLabel2.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin2.Location = New System.Drawing.Point(120, 75)
        Me.CutoffSpin2.Name = "MinimumSpinEdit"
        Me.CutoffSpin2.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel3.Location = New System.Drawing.Point(12, 108)
        Me.CutoffLabel3.Name = "BonusLabel2"
        Me.CutoffLabel3.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin3.Location = New System.Drawing.Point(120, 105)
        Me.CutoffSpin3.Name = "ExtraSpinEdit"
        Me.CutoffSpin3.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel4.Location = New System.Drawing.Point(12, 138)
        Me.CutoffLabel4.Name = "TotalLabel"
        Me.CutoffLabel4.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin4.Location = New System.Drawing.Point(120, 135)
        Me.CutoffSpin4.Name = "BonusSpinEdit"
        Me.CutoffSpin4.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel5.Location = New System.Drawing.Point(12, 168)
        Me.CutoffLabel5.Name = "AverageLabel2"
        Me.CutoffLabel5.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin5.Location = New System.Drawing.Point(120, 165)
        Me.CutoffSpin5.Name = "TotalSpinEdit"
        Me.CutoffSpin5.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel6.Location = New System.Drawing.Point(12, 198)
        Me.CutoffLabel6.Name = "TargetLabel"
        Me.CutoffLabel6.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin6.Location = New System.Drawing.Point(120, 195)
        Me.CutoffSpin6.Name = "AverageSpinEdit"
        Me.CutoffSpin6.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel7.Location = New System.Drawing.Point(12, 228)
        Me.CutoffLabel7.Name = "ScoreLabel"
        Me.CutoffLabel7.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin7.Location = New System.Drawing.Point(120, 225)
        Me.CutoffSpin7.Name = "TargetSpinEdit"
        Me.CutoffSpin7.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel8.Location = New System.Drawing.Point(242, 48)
        Me.CutoffLabel8.Name = "GradeTotalLabel"
        Me.CutoffLabel8.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin8.Location = New System.Drawing.Point(350, 45)
        Me.CutoffSpin8.Name = "ScoreSpinEdit"
        Me.CutoffSpin8.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel9.Location = New System.Drawing.Point(242, 78)
        Me.CutoffLabel9.Name = "WeightLabel"
        Me.CutoffLabel9.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin9.Location = New System.Drawing.Point(350, 75)
        Me.CutoffSpin9.Name = "GradeTotalSpinEdit"
        Me.CutoffSpin9.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel10.Location = New System.Drawing.Point(242, 108)
        Me.CutoffLabel10.Name = "PointsLabel"
        Me.CutoffLabel10.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin10.Location = New System.Drawing.Point(350, 105)
        Me.CutoffSpin10.Name = "WeightSpinEdit"
        Me.CutoffSpin10.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel11.Location = New System.Drawing.Point(242, 138)
        Me.CutoffLabel11.Name = "HoursLabel"
        Me.CutoffLabel11.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin11.Location = New System.Drawing.Point(350, 135)
        Me.CutoffSpin11.Name = "PointsSpinEdit"
        Me.CutoffSpin11.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel12.Location = New System.Drawing.Point(242, 168)
        Me.CutoffLabel12.Name = "CourseCountLabel"
        Me.CutoffLabel12.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin12.Location = New System.Drawing.Point(350, 165)
        Me.CutoffSpin12.Name = "HoursSpinEdit"
        Me.CutoffSpin12.Size = New System.Drawing.Size(80, 20)
        Me.CutoffLabel13.Location = New System.Drawing.Point(242, 198)
        Me.CutoffLabel13.Name = "TitleLabel3"
        Me.CutoffLabel13.Size = New System.Drawing.Size(100, 13)
        Me.CutoffSpin13.Location = New System.Drawing.Point(350, 195)
        Me.CutoffSpin13.Name = "CourseCountSpinEdit"
        Me.CutoffSpin13.Size = New System.Drawing.Size(80, 20)
        Me.SaveConversionsButton.Location = New System.Drawing.Point(12, 270)
        Me.SaveConversionsButton.Name = "PreviousButton"
        Me.SaveConversionsButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveConversionsButton.Text = "Save"
        Me.ConversionsDefaultsButton.Location = New System.Drawing.Point(95, 270)
        Me.ConversionsDefaultsButton.Name = "LoadRecordButton"
        Me.ConversionsDefaultsButton.Size = New System.Drawing.Size(75, 23)
        Me.ConversionsDefaultsButton.Text = "Defaults"
        '
        'WeightsTabPage
        '
        Me.WeightsTabPage.Controls.Add(Me.WeightsClassComboBox)
        Me.WeightsTabPage.Controls.Add(Me.DetailedCheck)
        Me.WeightsTabPage.Controls.Add(Me.WeightsHelpLabel)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel1)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin1)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel2)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin2)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel3)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin3)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel4)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin4)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel5)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin5)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel6)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin6)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel7)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin7)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel8)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin8)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel9)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin9)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel10)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin10)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel11)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin11)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel12)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin12)
        Me.WeightsTabPage.Controls.Add(Me.GradePointLabel13)
        Me.WeightsTabPage.Controls.Add(Me.GradePointSpin13)
        Me.WeightsTabPage.Controls.Add(Me.SaveWeightsButton)
        Me.WeightsTabPage.Controls.Add(Me.WeightsDefaultsButton)
        Me.WeightsTabPage.Name = "CalculatorTabPage"
        Me.WeightsTabPage.Text = "Weights"
        Me.WeightsClassComboBox.Location = New System.Drawing.Point(12, 12)
        Me.WeightsClassComboBox.Name = "CourseCodeComboBox"
        Me.WeightsClassComboBox.Size = New System.Drawing.Size(200, 20)
        Me.WeightsClassComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DetailedCheck.Location = New System.Drawing.Point(225, 12)
        Me.DetailedCheck.Name = "DetailedCheck"
        Me.DetailedCheck.Size = New System.Drawing.Size(180, 20)
        Me.DetailedCheck.Text = "Plus and minus grades"
        Me.WeightsHelpLabel.Location = New System.Drawing.Point(440, 12)
        Me.WeightsHelpLabel.Name = "InfoLabel"
        Me.WeightsHelpLabel.Size = New System.Drawing.Size(20, 13)
        Me.WeightsHelpLabel.Text = "?"
        Me.GradePointLabel1.Location = New System.Drawing.Point(12, 48)
        Me.GradePointLabel1.Name = "GradeLabel"
        Me.GradePointLabel1.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin1.Location = New System.Drawing.Point(120, 45)
        Me.GradePointSpin1.Name = "CreditsSpinEdit"
        Me.GradePointSpin1.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel2.Location = New System.Drawing.Point(12, 78)
        Me.GradePointLabel2.Name = "BonusLabel"
        Me.GradePointLabel2.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin2.Location = New System.Drawing.Point(120, 75)
        Me.GradePointSpin2.Name = "GradeSpin1"
        Me.GradePointSpin2.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel3.Location = New System.Drawing.Point(12, 108)
        Me.GradePointLabel3.Name = "GradeLabel2"
        Me.GradePointLabel3.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin3.Location = New System.Drawing.Point(120, 105)
        Me.GradePointSpin3.Name = "BonusSpin"
        Me.GradePointSpin3.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel4.Location = New System.Drawing.Point(12, 138)
        Me.GradePointLabel4.Name = "GradeLabel32"
        Me.GradePointLabel4.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin4.Location = New System.Drawing.Point(120, 135)
        Me.GradePointSpin4.Name = "GradeSpin3"
        Me.GradePointSpin4.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel5.Location = New System.Drawing.Point(12, 168)
        Me.GradePointLabel5.Name = "GradeLabel4"
        Me.GradePointLabel5.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin5.Location = New System.Drawing.Point(120, 165)
        Me.GradePointSpin5.Name = "GradeSpin4"
        Me.GradePointSpin5.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel6.Location = New System.Drawing.Point(12, 198)
        Me.GradePointLabel6.Name = "GradeLabel5"
        Me.GradePointLabel6.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin6.Location = New System.Drawing.Point(120, 195)
        Me.GradePointSpin6.Name = "GradeSpin5"
        Me.GradePointSpin6.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel7.Location = New System.Drawing.Point(12, 228)
        Me.GradePointLabel7.Name = "ExamWeightLabel"
        Me.GradePointLabel7.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin7.Location = New System.Drawing.Point(120, 225)
        Me.GradePointSpin7.Name = "GradeSpin6"
        Me.GradePointSpin7.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel8.Location = New System.Drawing.Point(242, 48)
        Me.GradePointLabel8.Name = "GradeLabel7"
        Me.GradePointLabel8.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin8.Location = New System.Drawing.Point(350, 45)
        Me.GradePointSpin8.Name = "ExamWeightSpin"
        Me.GradePointSpin8.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel9.Location = New System.Drawing.Point(242, 78)
        Me.GradePointLabel9.Name = "GradeLabel8"
        Me.GradePointLabel9.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin9.Location = New System.Drawing.Point(350, 75)
        Me.GradePointSpin9.Name = "GradeSpin8"
        Me.GradePointSpin9.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel10.Location = New System.Drawing.Point(242, 108)
        Me.GradePointLabel10.Name = "GradeLabel9"
        Me.GradePointLabel10.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin10.Location = New System.Drawing.Point(350, 105)
        Me.GradePointSpin10.Name = "GradeSpin9"
        Me.GradePointSpin10.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel11.Location = New System.Drawing.Point(242, 138)
        Me.GradePointLabel11.Name = "GradeLabel10"
        Me.GradePointLabel11.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin11.Location = New System.Drawing.Point(350, 135)
        Me.GradePointSpin11.Name = "GradeSpin10"
        Me.GradePointSpin11.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel12.Location = New System.Drawing.Point(242, 168)
        Me.GradePointLabel12.Name = "CreditHoursLabel"
        Me.GradePointLabel12.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin12.Location = New System.Drawing.Point(350, 165)
        Me.GradePointSpin12.Name = "GradeSpin11"
        Me.GradePointSpin12.Size = New System.Drawing.Size(80, 20)
        Me.GradePointLabel13.Location = New System.Drawing.Point(242, 198)
        Me.GradePointLabel13.Name = "ClassLabel"
        Me.GradePointLabel13.Size = New System.Drawing.Size(100, 13)
        Me.GradePointSpin13.Location = New System.Drawing.Point(350, 195)
        Me.GradePointSpin13.Name = "CreditHoursSpin"
        Me.GradePointSpin13.Size = New System.Drawing.Size(80, 20)
        Me.SaveWeightsButton.Location = New System.Drawing.Point(12, 270)
        Me.SaveWeightsButton.Name = "CalculateButton"
        Me.SaveWeightsButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveWeightsButton.Text = "Save"
        Me.WeightsDefaultsButton.Location = New System.Drawing.Point(95, 270)
        Me.WeightsDefaultsButton.Name = "ResetButton"
        Me.WeightsDefaultsButton.Size = New System.Drawing.Size(75, 23)
        Me.WeightsDefaultsButton.Text = "Defaults"
        Me.CloseButton.Location = New System.Drawing.Point(417, 370)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.Text = "Close"
        '
        'FormGPA
        '
        Me.ClientSize = New System.Drawing.Size(504, 405)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormGPA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GPA"
        Me.MainTabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
