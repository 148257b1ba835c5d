Partial Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GpaScaleComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TitleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreditsTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents WeightsDefaultsButton As DevExpress.XtraEditors.SimpleButton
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
    Friend WithEvents GpaTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ConversionsTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents WeightsTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ScaleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ConversionsClassComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents IncludeWeightedCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents YearLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents WeightsClassComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DetailedCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AverageLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CumulativeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointLabel13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin10 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin9 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin8 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin7 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin6 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel2 As DevExpress.XtraEditors.LabelControl

End Class
