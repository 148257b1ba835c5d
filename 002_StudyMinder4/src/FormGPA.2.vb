Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents so that methods in the class can attach to this control's events through
    ''' Handles clauses; the same holds for every control field below.
    ''' </summary>
    Friend WithEvents GradeSpin1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreditsSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PreviousButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CalculateButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LoadRecordButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents HintLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents InfoLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TitleLabel3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CourseCountSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CourseCountLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HoursSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents HoursLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PointsSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PointsLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents WeightSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents WeightLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeTotalSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradeTotalLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ScoreSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ScoreLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TargetSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TargetLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AverageSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents AverageLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TotalSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TotalLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BonusSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents BonusLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ExtraSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ExtraLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MinimumSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MinimumLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MaximumSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MaximumLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ClassCountBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RemarksTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents StatusLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SummaryLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AverageBox As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Form.Shown fires only the first time a form instance is displayed, so this reset runs once
    ''' per instance, not on later activations or after the form is hidden and shown again.
    ''' </summary>
    Private Sub ResetForm(sender As Object, e As EventArgs) Handles Me.Shown
        UpdateClassNotes()
        ' The flags are cleared after UpdateClassNotes, so any change marking that refresh may
        ' cause is discarded and the newly shown form starts as unmodified.
        GradesChanged = False
        ClassesChanged = False
        ' Setting these here overrides whatever enabled state the designer gave them, so both
        ' buttons start inactive on first showing until other code enables them.
        PreviousButton.Enabled = False
        CalculateButton.Enabled = False
        ' _isClosing is cleared before LoadTermInfo runs, so that call sees the form as open.
        _isClosing = False
        LoadTermInfo()
        ' Selecting the tab last makes the form land on the information tab, whatever tab the
        ' designer or the earlier calls left selected.
        MainTabControl.SelectedTabPage = InfoTabPage
    End Sub
End Class
