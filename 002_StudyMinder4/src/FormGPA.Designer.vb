Partial Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GpaScaleComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TitleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreditsTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ResetButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ResultLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SubjectLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreditsTextBox2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CreditsLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GradeLabel3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PercentTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents WeightLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TimeTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TitleLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HelpLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MainTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents InfoTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CoursesTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CalculatorTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ScaleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CourseComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents IncludeWeightedCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents YearLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CourseCodeComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DetailedCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AverageLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CumulativeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ClassLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreditHoursSpin As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CreditHoursLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin10 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin9 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin8 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ExamWeightSpin As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ExamWeightLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin6 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeSpin3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BonusSpin As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents BonusLabel As DevExpress.XtraEditors.LabelControl

End Class
