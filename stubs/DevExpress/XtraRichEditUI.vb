' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the rich text
' editor's ribbon pages, groups and command items, which the code only declares.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraRichEdit.UI

    ''' <summary>
    ''' Each ribbon page, page group and command item is an empty subclass of its bar or ribbon
    ''' base, so it behaves just as that base does. In DevExpress, a RichEditBarController links
    ''' these items to a RichEditControl, and each item then runs its editor command and follows the
    ''' editor's state. Here no item is tied to any command.
    ''' </summary>
    Public Class AddSpacingAfterParagraphItem : Inherits BarButtonItem : End Class
    Public Class AddSpacingBeforeParagraphItem : Inherits BarButtonItem : End Class
    Public Class ChangeFontBackColorItem : Inherits BarButtonItem : End Class
    Public Class ChangeFontColorItem : Inherits BarButtonItem : End Class
    Public Class ChangeFontNameItem : Inherits BarEditItem : End Class
    Public Class ChangeFontSizeItem : Inherits BarEditItem : End Class
    Public Class ChangeParagraphLineSpacingItem : Inherits BarSubItem : End Class
    Public Class ChangeSectionPageMarginsItem : Inherits BarSubItem : End Class
    Public Class ChangeSectionPageOrientationItem : Inherits BarSubItem : End Class
    Public Class ChangeStyleItem : Inherits BarEditItem : End Class
    Public Class ClearFormattingItem : Inherits BarButtonItem : End Class
    Public Class ClipboardRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class CommonRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class CopyItem : Inherits BarButtonItem : End Class
    Public Class CutItem : Inherits BarButtonItem : End Class
    Public Class DecreaseIndentItem : Inherits BarButtonItem : End Class
    Public Class DocumentViewsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class EditingRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class FileNewItem : Inherits BarButtonItem : End Class
    Public Class FileOpenItem : Inherits BarButtonItem : End Class
    Public Class FileRibbonPage : Inherits RibbonPage : End Class
    Public Class FileSaveAsItem : Inherits BarButtonItem : End Class
    Public Class FileSaveItem : Inherits BarButtonItem : End Class
    Public Class FindItem : Inherits BarButtonItem : End Class
    Public Class FontRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class FontSizeDecreaseItem : Inherits BarButtonItem : End Class
    Public Class FontSizeIncreaseItem : Inherits BarButtonItem : End Class
    Public Class HomeRibbonPage : Inherits RibbonPage : End Class
    Public Class IllustrationsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class IncreaseIndentItem : Inherits BarButtonItem : End Class
    Public Class InsertBookmarkItem : Inherits BarButtonItem : End Class
    Public Class InsertHyperlinkItem : Inherits BarButtonItem : End Class
    Public Class InsertPageBreakItem : Inherits BarButtonItem : End Class
    Public Class InsertPictureItem : Inherits BarButtonItem : End Class
    Public Class InsertRibbonPage : Inherits RibbonPage : End Class
    Public Class InsertSymbolItem : Inherits BarButtonItem : End Class
    Public Class InsertTableItem : Inherits BarButtonItem : End Class
    Public Class InsertTableRowAboveItem : Inherits BarButtonItem : End Class
    Public Class InsertTableRowBelowItem : Inherits BarButtonItem : End Class
    Public Class LinksRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class PagesRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class ParagraphRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class PasteItem : Inherits BarButtonItem : End Class
    Public Class PrintItem : Inherits BarButtonItem : End Class
    Public Class PrintPreviewItem : Inherits BarButtonItem : End Class
    Public Class QuickPrintItem : Inherits BarButtonItem : End Class
    Public Class RedoItem : Inherits BarButtonItem : End Class
    Public Class RemoveSpacingAfterParagraphItem : Inherits BarButtonItem : End Class
    Public Class RemoveSpacingBeforeParagraphItem : Inherits BarButtonItem : End Class
    Public Class ReplaceItem : Inherits BarButtonItem : End Class
    ''' <summary>
    ''' In DevExpress this controller's Control property names the RichEditControl its items act on;
    ''' this one is a bare component with no members, so nothing links the items to an editor.
    ''' </summary>
    Public Class RichEditBarController : Inherits Component : End Class
    Public Class SetDoubleParagraphSpacingItem : Inherits BarCheckItem : End Class
    Public Class SetLandscapePageOrientationItem : Inherits BarCheckItem : End Class
    Public Class SetModerateSectionPageMarginsItem : Inherits BarCheckItem : End Class
    Public Class SetNarrowSectionPageMarginsItem : Inherits BarCheckItem : End Class
    Public Class SetNormalSectionPageMarginsItem : Inherits BarCheckItem : End Class
    Public Class SetPortraitPageOrientationItem : Inherits BarCheckItem : End Class
    Public Class SetSesquialteralParagraphSpacingItem : Inherits BarCheckItem : End Class
    Public Class SetSingleParagraphSpacingItem : Inherits BarCheckItem : End Class
    Public Class SetWideSectionPageMarginsItem : Inherits BarCheckItem : End Class
    Public Class ShowFontFormItem : Inherits BarButtonItem : End Class
    Public Class ShowLineSpacingFormItem : Inherits BarButtonItem : End Class
    Public Class ShowParagraphFormItem : Inherits BarButtonItem : End Class
    Public Class SwitchToDraftViewItem : Inherits BarCheckItem : End Class
    Public Class SwitchToPrintLayoutViewItem : Inherits BarCheckItem : End Class
    Public Class SwitchToSimpleViewItem : Inherits BarCheckItem : End Class
    Public Class SymbolsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableRowsAndColumnsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TablesRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class ToggleBulletedListItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontBoldItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontDoubleStrikeoutItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontDoubleUnderlineItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontItalicItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontStrikeoutItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontSubscriptItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontSuperscriptItem : Inherits BarCheckItem : End Class
    Public Class ToggleFontUnderlineItem : Inherits BarCheckItem : End Class
    Public Class ToggleMultiLevelListItem : Inherits BarCheckItem : End Class
    Public Class ToggleNumberingListItem : Inherits BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentCenterItem : Inherits BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentJustifyItem : Inherits BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentLeftItem : Inherits BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentRightItem : Inherits BarCheckItem : End Class
    Public Class ToggleShowWhitespaceItem : Inherits BarCheckItem : End Class
    Public Class UndoItem : Inherits BarButtonItem : End Class
    Public Class ViewRibbonPage : Inherits RibbonPage : End Class
    Public Class ZoomInItem : Inherits BarButtonItem : End Class
    Public Class ZoomOutItem : Inherits BarButtonItem : End Class
    Public Class ZoomRibbonPageGroup : Inherits RibbonPageGroup : End Class

End Namespace
