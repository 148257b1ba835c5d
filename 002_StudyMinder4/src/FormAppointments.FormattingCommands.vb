Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every field is declared WithEvents, so any method with a Handles clause on it stays attached
    ''' even when the field is given a new control. Friend fields can be reached from other code in
    ''' the same assembly, while Private ones can be reached only inside this class.
    ''' </summary>
    Friend WithEvents AppointmentLabelEditor As DevExpress.XtraScheduler.UI.AppointmentLabelEdit
    Friend WithEvents SubjectEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AllDayCheck As DevExpress.XtraEditors.CheckEdit
    Private WithEvents EndDateEdit As DevExpress.XtraEditors.DateEdit
    Private WithEvents StartDateEdit As DevExpress.XtraEditors.DateEdit
    Private WithEvents GradeEdit As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Total points possible (caption "Total"); ValidatePointsPossible checks it.
    ''' </summary>
    Private WithEvents PointsPossibleEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ActionsPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ConfirmButton As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The XtraRichEdit UI items from here on are ribbon command items that run rich-text editing
    ''' commands. DescriptionEdit is the only RichEditControl among these fields for them to act on.
    ''' </summary>
    Friend WithEvents CutCommand As DevExpress.XtraRichEdit.UI.CutItem
    Friend WithEvents CopyCommand As DevExpress.XtraRichEdit.UI.CopyItem
    Friend WithEvents PasteCommand As DevExpress.XtraRichEdit.UI.PasteItem
    Friend WithEvents FontNameCommand As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    ''' <summary>
    ''' Repository items hold editor settings and are not controls themselves. FontNameEdit and
    ''' FontSizeEdit are the kinds that the font name and font size ribbon items use to show an
    ''' editable box inside the ribbon.
    ''' </summary>
    Friend WithEvents FontNameEdit As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents FontSizeCommand As DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
    Friend WithEvents FontSizeEdit As DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
    Friend WithEvents FontColorCommand As DevExpress.XtraRichEdit.UI.ChangeFontColorItem
    Friend WithEvents FontBackColorCommand As DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem
    Friend WithEvents BoldCommand As DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
    Friend WithEvents ItalicCommand As DevExpress.XtraRichEdit.UI.ToggleFontItalicItem
    Friend WithEvents UnderlineCommand As DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem
    Friend WithEvents DoubleUnderlineCommand As DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem
    Friend WithEvents StrikeoutCommand As DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem
    Friend WithEvents DoubleStrikeoutCommand As DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem
    Friend WithEvents SuperscriptCommand As DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem
    Friend WithEvents SubscriptCommand As DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem
    Friend WithEvents FontSizeIncreaseCommand As DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
    Friend WithEvents FontSizeDecreaseCommand As DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
    Friend WithEvents ClearFormattingCommand As DevExpress.XtraRichEdit.UI.ClearFormattingItem
    Friend WithEvents ShowFontFormCommand As DevExpress.XtraRichEdit.UI.ShowFontFormItem
    Friend WithEvents AlignLeftCommand As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem
    Friend WithEvents AlignCenterCommand As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem
    Friend WithEvents AlignRightCommand As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem
    Friend WithEvents AlignJustifyCommand As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem
    Friend WithEvents LineSpacingCommand As DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem
    Friend WithEvents SingleSpacingCommand As DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem
    ''' <summary>
    ''' Sesquialteral spacing sets paragraph line spacing to one and a half lines, which sits
    ''' between the single and double spacing items.
    ''' </summary>
    Friend WithEvents SesquialteralSpacingCommand As DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem
    Friend WithEvents DoubleSpacingCommand As DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem
    Friend WithEvents ShowLineSpacingFormCommand As DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem
    Friend WithEvents AddSpacingBeforeCommand As DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem
    Friend WithEvents RemoveSpacingBeforeCommand As DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem
    Friend WithEvents AddSpacingAfterCommand As DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem
    Friend WithEvents RemoveSpacingAfterCommand As DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem
    Friend WithEvents ToggleNumberingListCommand As DevExpress.XtraRichEdit.UI.ToggleNumberingListItem
    Friend WithEvents ToggleBulletedListCommand As DevExpress.XtraRichEdit.UI.ToggleBulletedListItem
    Friend WithEvents ToggleMultiLevelListCommand As DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem
    Friend WithEvents DecreaseIndentCommand As DevExpress.XtraRichEdit.UI.DecreaseIndentItem
    Friend WithEvents IncreaseIndentCommand As DevExpress.XtraRichEdit.UI.IncreaseIndentItem
    ''' <summary>
    ''' This item shows or hides formatting marks such as spaces and paragraph marks in the editor
    ''' view only. The document text itself does not change.
    ''' </summary>
    Friend WithEvents ToggleShowWhitespaceCommand As DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem
    Friend WithEvents ShowParagraphFormCommand As DevExpress.XtraRichEdit.UI.ShowParagraphFormItem
    ''' <summary>
    ''' ChangeStyleItem applies a named style from the document's style collection to the current
    ''' selection.
    ''' </summary>
    Friend WithEvents ChangeStyleCommand As DevExpress.XtraRichEdit.UI.ChangeStyleItem

End Class
