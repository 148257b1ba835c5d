Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MainTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.InfoTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.CoursesTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.CalculatorTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.HelpLabel = New DevExpress.XtraEditors.LabelControl()
        Me.MaximumLabel = New DevExpress.XtraEditors.LabelControl()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NameLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ClassCountBox = New DevExpress.XtraEditors.TextEdit()
        Me.StatusLabel = New DevExpress.XtraEditors.LabelControl()
        Me.RemarksTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SummaryLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AverageBox = New DevExpress.XtraEditors.TextEdit()
        Me.CourseComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.IncludeWeightedCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.HintLabel = New DevExpress.XtraEditors.LabelControl()
        Me.MinimumLabel = New DevExpress.XtraEditors.LabelControl()
        Me.MaximumSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ExtraLabel = New DevExpress.XtraEditors.LabelControl()
        Me.MinimumSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.BonusLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.ExtraSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TotalLabel = New DevExpress.XtraEditors.LabelControl()
        Me.BonusSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.AverageLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.TotalSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TargetLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AverageSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ScoreLabel = New DevExpress.XtraEditors.LabelControl()
        Me.TargetSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeTotalLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ScoreSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.WeightLabel = New DevExpress.XtraEditors.LabelControl()
        Me.GradeTotalSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.PointsLabel = New DevExpress.XtraEditors.LabelControl()
        Me.WeightSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.HoursLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PointsSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.CourseCountLabel = New DevExpress.XtraEditors.LabelControl()
        Me.HoursSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TitleLabel3 = New DevExpress.XtraEditors.LabelControl()
        Me.CourseCountSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.PreviousButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LoadRecordButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CourseCodeComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DetailedCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.InfoLabel = New DevExpress.XtraEditors.LabelControl()
        Me.GradeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CreditsSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.BonusLabel = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin1 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.BonusSpin = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel32 = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin3 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel4 = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin4 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel5 = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin5 = New DevExpress.XtraEditors.SpinEdit()
        Me.ExamWeightLabel = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin6 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel7 = New DevExpress.XtraEditors.LabelControl()
        Me.ExamWeightSpin = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel8 = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin8 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel9 = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin9 = New DevExpress.XtraEditors.SpinEdit()
        Me.GradeLabel10 = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin10 = New DevExpress.XtraEditors.SpinEdit()
        Me.CreditHoursLabel = New DevExpress.XtraEditors.LabelControl()
        Me.GradeSpin11 = New DevExpress.XtraEditors.SpinEdit()
        Me.ClassLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CreditHoursSpin = New DevExpress.XtraEditors.SpinEdit()
        Me.CalculateButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ResetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MainTabControl.SuspendLayout()
        Me.SuspendLayout()
        Me.MainTabControl.Location = New System.Drawing.Point(12, 12)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.Size = New System.Drawing.Size(480, 350)
        Me.MainTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.InfoTabPage, Me.CoursesTabPage, Me.CalculatorTabPage})
        '
        'InfoTabPage
        '
        Me.InfoTabPage.Controls.Add(Me.HelpLabel)
        Me.InfoTabPage.Controls.Add(Me.MaximumLabel)
        Me.InfoTabPage.Controls.Add(Me.NameTextEdit)
        Me.InfoTabPage.Controls.Add(Me.NameLabel)
        Me.InfoTabPage.Controls.Add(Me.ClassCountBox)
        Me.InfoTabPage.Controls.Add(Me.StatusLabel)
        Me.InfoTabPage.Controls.Add(Me.RemarksTextEdit)
        Me.InfoTabPage.Controls.Add(Me.SummaryLabel)
        Me.InfoTabPage.Controls.Add(Me.AverageBox)
        Me.InfoTabPage.Name = "InfoTabPage"
        Me.InfoTabPage.Text = "GPA"
        Me.HelpLabel.Location = New System.Drawing.Point(440, 12)
        Me.HelpLabel.Name = "HelpLabel"
        Me.HelpLabel.Size = New System.Drawing.Size(20, 13)
        Me.HelpLabel.Text = "?"
        Me.MaximumLabel.Location = New System.Drawing.Point(12, 45)
        Me.MaximumLabel.Name = "MaximumLabel"
        Me.MaximumLabel.Size = New System.Drawing.Size(100, 13)
        Me.MaximumLabel.Text = "Study time"
        Me.NameTextEdit.Location = New System.Drawing.Point(130, 42)
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Size = New System.Drawing.Size(100, 20)
        Me.NameTextEdit.Properties.ReadOnly = True
        Me.NameLabel.Location = New System.Drawing.Point(12, 75)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(100, 13)
        Me.NameLabel.Text = "Items"
        Me.ClassCountBox.Location = New System.Drawing.Point(130, 72)
        Me.ClassCountBox.Name = "ClassCountBox"
        Me.ClassCountBox.Size = New System.Drawing.Size(100, 20)
        Me.ClassCountBox.Properties.ReadOnly = True
        Me.StatusLabel.Location = New System.Drawing.Point(12, 105)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(100, 13)
        Me.StatusLabel.Text = "Credits"
        Me.RemarksTextEdit.Location = New System.Drawing.Point(130, 102)
        Me.RemarksTextEdit.Name = "RemarksTextEdit"
        Me.RemarksTextEdit.Size = New System.Drawing.Size(100, 20)
        Me.RemarksTextEdit.Properties.ReadOnly = True
        Me.SummaryLabel.Location = New System.Drawing.Point(12, 135)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.Size = New System.Drawing.Size(100, 13)
        Me.SummaryLabel.Text = "GPA"
        Me.AverageBox.Location = New System.Drawing.Point(130, 132)
        Me.AverageBox.Name = "AverageBox"
        Me.AverageBox.Size = New System.Drawing.Size(100, 20)
        Me.AverageBox.Properties.ReadOnly = True
        '
        'CoursesTabPage
        '
        Me.CoursesTabPage.Controls.Add(Me.CourseComboBox)
        Me.CoursesTabPage.Controls.Add(Me.IncludeWeightedCheck)
        Me.CoursesTabPage.Controls.Add(Me.HintLabel)
        Me.CoursesTabPage.Controls.Add(Me.MinimumLabel)
        Me.CoursesTabPage.Controls.Add(Me.MaximumSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.ExtraLabel)
        Me.CoursesTabPage.Controls.Add(Me.MinimumSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.BonusLabel2)
        Me.CoursesTabPage.Controls.Add(Me.ExtraSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.TotalLabel)
        Me.CoursesTabPage.Controls.Add(Me.BonusSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.AverageLabel2)
        Me.CoursesTabPage.Controls.Add(Me.TotalSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.TargetLabel)
        Me.CoursesTabPage.Controls.Add(Me.AverageSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.ScoreLabel)
        Me.CoursesTabPage.Controls.Add(Me.TargetSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.GradeTotalLabel)
        Me.CoursesTabPage.Controls.Add(Me.ScoreSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.WeightLabel)
        Me.CoursesTabPage.Controls.Add(Me.GradeTotalSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.PointsLabel)
        Me.CoursesTabPage.Controls.Add(Me.WeightSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.HoursLabel)
        Me.CoursesTabPage.Controls.Add(Me.PointsSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.CourseCountLabel)
        Me.CoursesTabPage.Controls.Add(Me.HoursSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.TitleLabel3)
        Me.CoursesTabPage.Controls.Add(Me.CourseCountSpinEdit)
        Me.CoursesTabPage.Controls.Add(Me.PreviousButton)
        Me.CoursesTabPage.Controls.Add(Me.LoadRecordButton)
        Me.CoursesTabPage.Name = "CoursesTabPage"
        Me.CoursesTabPage.Text = "Conversions"
        Me.CourseComboBox.Location = New System.Drawing.Point(12, 12)
        Me.CourseComboBox.Name = "CourseComboBox"
        Me.CourseComboBox.Size = New System.Drawing.Size(200, 20)
        Me.CourseComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.IncludeWeightedCheck.Location = New System.Drawing.Point(225, 12)
        Me.IncludeWeightedCheck.Name = "IncludeWeightedCheck"
        Me.IncludeWeightedCheck.Size = New System.Drawing.Size(180, 20)
        Me.IncludeWeightedCheck.Text = "Plus and minus grades"
        Me.HintLabel.Location = New System.Drawing.Point(440, 12)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(20, 13)
        Me.HintLabel.Text = "?"
        Me.MinimumLabel.Location = New System.Drawing.Point(12, 48)
        Me.MinimumLabel.Name = "MinimumLabel"
        Me.MinimumLabel.Size = New System.Drawing.Size(100, 13)
        Me.MaximumSpinEdit.Location = New System.Drawing.Point(120, 45)
        Me.MaximumSpinEdit.Name = "MaximumSpinEdit"
        Me.MaximumSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.ExtraLabel.Location = New System.Drawing.Point(12, 78)
        Me.ExtraLabel.Name = "ExtraLabel"
        Me.ExtraLabel.Size = New System.Drawing.Size(100, 13)
        Me.MinimumSpinEdit.Location = New System.Drawing.Point(120, 75)
        Me.MinimumSpinEdit.Name = "MinimumSpinEdit"
        Me.MinimumSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.BonusLabel2.Location = New System.Drawing.Point(12, 108)
        Me.BonusLabel2.Name = "BonusLabel2"
        Me.BonusLabel2.Size = New System.Drawing.Size(100, 13)
        Me.ExtraSpinEdit.Location = New System.Drawing.Point(120, 105)
        Me.ExtraSpinEdit.Name = "ExtraSpinEdit"
        Me.ExtraSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.TotalLabel.Location = New System.Drawing.Point(12, 138)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(100, 13)
        Me.BonusSpinEdit.Location = New System.Drawing.Point(120, 135)
        Me.BonusSpinEdit.Name = "BonusSpinEdit"
        Me.BonusSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.AverageLabel2.Location = New System.Drawing.Point(12, 168)
        Me.AverageLabel2.Name = "AverageLabel2"
        Me.AverageLabel2.Size = New System.Drawing.Size(100, 13)
        Me.TotalSpinEdit.Location = New System.Drawing.Point(120, 165)
        Me.TotalSpinEdit.Name = "TotalSpinEdit"
        Me.TotalSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.TargetLabel.Location = New System.Drawing.Point(12, 198)
        Me.TargetLabel.Name = "TargetLabel"
        Me.TargetLabel.Size = New System.Drawing.Size(100, 13)
        Me.AverageSpinEdit.Location = New System.Drawing.Point(120, 195)
        Me.AverageSpinEdit.Name = "AverageSpinEdit"
        Me.AverageSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.ScoreLabel.Location = New System.Drawing.Point(12, 228)
        Me.ScoreLabel.Name = "ScoreLabel"
        Me.ScoreLabel.Size = New System.Drawing.Size(100, 13)
        Me.TargetSpinEdit.Location = New System.Drawing.Point(120, 225)
        Me.TargetSpinEdit.Name = "TargetSpinEdit"
        Me.TargetSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.GradeTotalLabel.Location = New System.Drawing.Point(242, 48)
        Me.GradeTotalLabel.Name = "GradeTotalLabel"
        Me.GradeTotalLabel.Size = New System.Drawing.Size(100, 13)
        Me.ScoreSpinEdit.Location = New System.Drawing.Point(350, 45)
        Me.ScoreSpinEdit.Name = "ScoreSpinEdit"
        Me.ScoreSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.WeightLabel.Location = New System.Drawing.Point(242, 78)
        Me.WeightLabel.Name = "WeightLabel"
        Me.WeightLabel.Size = New System.Drawing.Size(100, 13)
        Me.GradeTotalSpinEdit.Location = New System.Drawing.Point(350, 75)
        Me.GradeTotalSpinEdit.Name = "GradeTotalSpinEdit"
        Me.GradeTotalSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.PointsLabel.Location = New System.Drawing.Point(242, 108)
        Me.PointsLabel.Name = "PointsLabel"
        Me.PointsLabel.Size = New System.Drawing.Size(100, 13)
        Me.WeightSpinEdit.Location = New System.Drawing.Point(350, 105)
        Me.WeightSpinEdit.Name = "WeightSpinEdit"
        Me.WeightSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.HoursLabel.Location = New System.Drawing.Point(242, 138)
        Me.HoursLabel.Name = "HoursLabel"
        Me.HoursLabel.Size = New System.Drawing.Size(100, 13)
        Me.PointsSpinEdit.Location = New System.Drawing.Point(350, 135)
        Me.PointsSpinEdit.Name = "PointsSpinEdit"
        Me.PointsSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.CourseCountLabel.Location = New System.Drawing.Point(242, 168)
        Me.CourseCountLabel.Name = "CourseCountLabel"
        Me.CourseCountLabel.Size = New System.Drawing.Size(100, 13)
        Me.HoursSpinEdit.Location = New System.Drawing.Point(350, 165)
        Me.HoursSpinEdit.Name = "HoursSpinEdit"
        Me.HoursSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.TitleLabel3.Location = New System.Drawing.Point(242, 198)
        Me.TitleLabel3.Name = "TitleLabel3"
        Me.TitleLabel3.Size = New System.Drawing.Size(100, 13)
        Me.CourseCountSpinEdit.Location = New System.Drawing.Point(350, 195)
        Me.CourseCountSpinEdit.Name = "CourseCountSpinEdit"
        Me.CourseCountSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.PreviousButton.Location = New System.Drawing.Point(12, 270)
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Size = New System.Drawing.Size(75, 23)
        Me.PreviousButton.Text = "Save"
        Me.LoadRecordButton.Location = New System.Drawing.Point(95, 270)
        Me.LoadRecordButton.Name = "LoadRecordButton"
        Me.LoadRecordButton.Size = New System.Drawing.Size(75, 23)
        Me.LoadRecordButton.Text = "Defaults"
        '
        'CalculatorTabPage
        '
        Me.CalculatorTabPage.Controls.Add(Me.CourseCodeComboBox)
        Me.CalculatorTabPage.Controls.Add(Me.DetailedCheck)
        Me.CalculatorTabPage.Controls.Add(Me.InfoLabel)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel)
        Me.CalculatorTabPage.Controls.Add(Me.CreditsSpinEdit)
        Me.CalculatorTabPage.Controls.Add(Me.BonusLabel)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin1)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel2)
        Me.CalculatorTabPage.Controls.Add(Me.BonusSpin)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel32)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin3)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel4)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin4)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel5)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin5)
        Me.CalculatorTabPage.Controls.Add(Me.ExamWeightLabel)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin6)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel7)
        Me.CalculatorTabPage.Controls.Add(Me.ExamWeightSpin)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel8)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin8)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel9)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin9)
        Me.CalculatorTabPage.Controls.Add(Me.GradeLabel10)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin10)
        Me.CalculatorTabPage.Controls.Add(Me.CreditHoursLabel)
        Me.CalculatorTabPage.Controls.Add(Me.GradeSpin11)
        Me.CalculatorTabPage.Controls.Add(Me.ClassLabel)
        Me.CalculatorTabPage.Controls.Add(Me.CreditHoursSpin)
        Me.CalculatorTabPage.Controls.Add(Me.CalculateButton)
        Me.CalculatorTabPage.Controls.Add(Me.ResetButton)
        Me.CalculatorTabPage.Name = "CalculatorTabPage"
        Me.CalculatorTabPage.Text = "Weights"
        Me.CourseCodeComboBox.Location = New System.Drawing.Point(12, 12)
        Me.CourseCodeComboBox.Name = "CourseCodeComboBox"
        Me.CourseCodeComboBox.Size = New System.Drawing.Size(200, 20)
        Me.CourseCodeComboBox.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DetailedCheck.Location = New System.Drawing.Point(225, 12)
        Me.DetailedCheck.Name = "DetailedCheck"
        Me.DetailedCheck.Size = New System.Drawing.Size(180, 20)
        Me.DetailedCheck.Text = "Plus and minus grades"
        Me.InfoLabel.Location = New System.Drawing.Point(440, 12)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(20, 13)
        Me.InfoLabel.Text = "?"
        Me.GradeLabel.Location = New System.Drawing.Point(12, 48)
        Me.GradeLabel.Name = "GradeLabel"
        Me.GradeLabel.Size = New System.Drawing.Size(100, 13)
        Me.CreditsSpinEdit.Location = New System.Drawing.Point(120, 45)
        Me.CreditsSpinEdit.Name = "CreditsSpinEdit"
        Me.CreditsSpinEdit.Size = New System.Drawing.Size(80, 20)
        Me.BonusLabel.Location = New System.Drawing.Point(12, 78)
        Me.BonusLabel.Name = "BonusLabel"
        Me.BonusLabel.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin1.Location = New System.Drawing.Point(120, 75)
        Me.GradeSpin1.Name = "GradeSpin1"
        Me.GradeSpin1.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel2.Location = New System.Drawing.Point(12, 108)
        Me.GradeLabel2.Name = "GradeLabel2"
        Me.GradeLabel2.Size = New System.Drawing.Size(100, 13)
        Me.BonusSpin.Location = New System.Drawing.Point(120, 105)
        Me.BonusSpin.Name = "BonusSpin"
        Me.BonusSpin.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel32.Location = New System.Drawing.Point(12, 138)
        Me.GradeLabel32.Name = "GradeLabel32"
        Me.GradeLabel32.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin3.Location = New System.Drawing.Point(120, 135)
        Me.GradeSpin3.Name = "GradeSpin3"
        Me.GradeSpin3.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel4.Location = New System.Drawing.Point(12, 168)
        Me.GradeLabel4.Name = "GradeLabel4"
        Me.GradeLabel4.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin4.Location = New System.Drawing.Point(120, 165)
        Me.GradeSpin4.Name = "GradeSpin4"
        Me.GradeSpin4.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel5.Location = New System.Drawing.Point(12, 198)
        Me.GradeLabel5.Name = "GradeLabel5"
        Me.GradeLabel5.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin5.Location = New System.Drawing.Point(120, 195)
        Me.GradeSpin5.Name = "GradeSpin5"
        Me.GradeSpin5.Size = New System.Drawing.Size(80, 20)
        Me.ExamWeightLabel.Location = New System.Drawing.Point(12, 228)
        Me.ExamWeightLabel.Name = "ExamWeightLabel"
        Me.ExamWeightLabel.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin6.Location = New System.Drawing.Point(120, 225)
        Me.GradeSpin6.Name = "GradeSpin6"
        Me.GradeSpin6.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel7.Location = New System.Drawing.Point(242, 48)
        Me.GradeLabel7.Name = "GradeLabel7"
        Me.GradeLabel7.Size = New System.Drawing.Size(100, 13)
        Me.ExamWeightSpin.Location = New System.Drawing.Point(350, 45)
        Me.ExamWeightSpin.Name = "ExamWeightSpin"
        Me.ExamWeightSpin.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel8.Location = New System.Drawing.Point(242, 78)
        Me.GradeLabel8.Name = "GradeLabel8"
        Me.GradeLabel8.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin8.Location = New System.Drawing.Point(350, 75)
        Me.GradeSpin8.Name = "GradeSpin8"
        Me.GradeSpin8.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel9.Location = New System.Drawing.Point(242, 108)
        Me.GradeLabel9.Name = "GradeLabel9"
        Me.GradeLabel9.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin9.Location = New System.Drawing.Point(350, 105)
        Me.GradeSpin9.Name = "GradeSpin9"
        Me.GradeSpin9.Size = New System.Drawing.Size(80, 20)
        Me.GradeLabel10.Location = New System.Drawing.Point(242, 138)
        Me.GradeLabel10.Name = "GradeLabel10"
        Me.GradeLabel10.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin10.Location = New System.Drawing.Point(350, 135)
        Me.GradeSpin10.Name = "GradeSpin10"
        Me.GradeSpin10.Size = New System.Drawing.Size(80, 20)
        Me.CreditHoursLabel.Location = New System.Drawing.Point(242, 168)
        Me.CreditHoursLabel.Name = "CreditHoursLabel"
        Me.CreditHoursLabel.Size = New System.Drawing.Size(100, 13)
        Me.GradeSpin11.Location = New System.Drawing.Point(350, 165)
        Me.GradeSpin11.Name = "GradeSpin11"
        Me.GradeSpin11.Size = New System.Drawing.Size(80, 20)
        Me.ClassLabel.Location = New System.Drawing.Point(242, 198)
        Me.ClassLabel.Name = "ClassLabel"
        Me.ClassLabel.Size = New System.Drawing.Size(100, 13)
        Me.CreditHoursSpin.Location = New System.Drawing.Point(350, 195)
        Me.CreditHoursSpin.Name = "CreditHoursSpin"
        Me.CreditHoursSpin.Size = New System.Drawing.Size(80, 20)
        Me.CalculateButton.Location = New System.Drawing.Point(12, 270)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.Size = New System.Drawing.Size(75, 23)
        Me.CalculateButton.Text = "Save"
        Me.ResetButton.Location = New System.Drawing.Point(95, 270)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(75, 23)
        Me.ResetButton.Text = "Defaults"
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
