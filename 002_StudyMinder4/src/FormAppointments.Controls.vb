' Declares the form's control fields: labels, combo and text editors, check boxes, group panels,
' image collections, repository items, bar items, a tooltip controller and spell-check components.
' Because each is declared WithEvents, any handler bound to a field with a Handles clause is
' detached from the old instance and attached to the new one whenever the field is assigned, so it
' only ever hears the control currently stored. The fields stay Nothing until assigned, and code
' that touches one before then throws.
Partial NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' The spell checker and the SharedDictionaryStorage two lines down are separate fields, so the
    ''' dictionaries must be attached to the checker for its checks to use them.
    ''' </summary>
    Friend WithEvents SpellCheckProvider As DevExpress.XtraSpellChecker.SpellChecker
    Friend WithEvents SpellCheckButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SpellCheckDictionary As DevExpress.XtraSpellChecker.SharedDictionaryStorage
    ''' <summary>
    ''' Repository items hold editor settings rather than visible controls; a bar edit item such as
    ''' StatusItem shows an editor built from whichever repository item it is given.
    ''' </summary>
    Friend WithEvents AppointmentLabelRepository As DevExpress.XtraScheduler.UI.RepositoryItemAppointmentLabel
    Friend WithEvents DateEditRepository As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents TimeEditRepository As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents DetailLabelOne As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelTwo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartTimeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelFour As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DurationComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DetailLabelSix As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentTypeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DetailLabelSeven As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentDoneCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DetailLabelEight As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelNine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelTen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentPercentCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DetailLabelEleven As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelTwelve As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TimeLeftEdit As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' These two editors are Private, unlike the Friend fields around them, so only code inside
    ''' FormAppointments can reach them.
    ''' </summary>
    Private WithEvents GradePercentEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents PointsEarnedEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DetailLabelThirteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelFourteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ProgressGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DetailLabelFifteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ClassComboBox As DevExpress.XtraEditors.ImageComboBoxEdit
    ''' <summary>
    ''' An ImageCollection hands out images by index, so reordering its images changes which one a
    ''' given index picks, in the same way for StatusImages below.
    ''' </summary>
    Friend WithEvents ColorImages As DevExpress.Utils.ImageCollection
    Friend WithEvents DetailLabelSixteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LocationEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DetailLabelSeventeen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageChoiceRepository As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' A bar edit item only displays a value; its editing behaviour comes from the repository item
    ''' assigned to it.
    ''' </summary>
    Friend WithEvents StatusItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents AppointmentStatusRepository As DevExpress.XtraScheduler.UI.RepositoryItemAppointmentStatus
    Friend WithEvents StatusImages As DevExpress.Utils.ImageCollection
    Friend WithEvents DetailLabelEighteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailLabelNineteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartTimeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents EndTimeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SecondaryButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipsButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController As DevExpress.Utils.DefaultToolTipController
    Friend WithEvents HasDueDateCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PriorityLabel As DevExpress.XtraEditors.LabelControl
End Class
