Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents so that methods in the class can attach to this control's events through
    ''' Handles clauses; the same holds for every control field below.
    ''' </summary>
    Friend WithEvents GradePointSpin2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GradePointLabel1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradePointSpin1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SaveConversionsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SaveWeightsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ConversionsDefaultsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ConversionsHelpLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents WeightsHelpLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffLabel13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin10 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin9 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin8 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin7 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin6 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CutoffLabel1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CutoffSpin1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents StudyTimeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StudyTimeBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ItemCountLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ItemCountBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TotalCreditsBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TotalCreditsLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GpaLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AverageBox As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Form.Shown fires only the first time a form instance is displayed, so this reset runs once
    ''' per instance, not on later activations or after the form is hidden and shown again.
    ''' </summary>
    Private Sub ResetForm(sender As Object, e As EventArgs) Handles Me.Shown
        LoadTermClasses()
        ' The flags are cleared after LoadTermClasses, so any change marking that refresh may
        ' cause is discarded and the newly shown form starts as unmodified.
        ConversionsChanged = False
        WeightsChanged = False
        ' Setting these here overrides whatever enabled state the designer gave them, so both
        ' buttons start inactive on first showing until other code enables them.
        SaveConversionsButton.Enabled = False
        SaveWeightsButton.Enabled = False
        ' _conversionsSaved is cleared before LoadTermInfo runs, so that call sees the form as open.
        _conversionsSaved = False
        LoadTermInfo()
        ' Selecting the tab last makes the form land on the GPA tab, whatever tab the
        ' designer or the earlier calls left selected.
        MainTabControl.SelectedTabPage = GpaTabPage
    End Sub
End Class
