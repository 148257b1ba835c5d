Partial NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm


    Friend WithEvents SpellCheckProvider As DevExpress.XtraSpellChecker.SpellChecker
    Friend WithEvents SpellCheckButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SpellCheckDictionary As DevExpress.XtraSpellChecker.SharedDictionaryStorage
    Friend WithEvents AppointmentLabelRepository As DevExpress.XtraScheduler.UI.RepositoryItemAppointmentLabel
    Friend WithEvents DateEditRepository As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents TimeEditRepository As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents ClassLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartTimeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SubjectLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DurationComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DurationLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentTypeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents AssignmentTypeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentDoneCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PointsPossibleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OverdueLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentPercentCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TimeLeftLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignmentPercentLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TimeLeftEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents GradePercentEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents PointsEarnedEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GradePercentLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PointsEarnedLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GradeGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ProgressGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DetailLabelFifteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ClassComboBox As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents ColorImages As DevExpress.Utils.ImageCollection
    Friend WithEvents DetailLabelSixteen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LocationEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AssignmentDoneLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageChoiceRepository As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents StatusItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents AppointmentStatusRepository As DevExpress.XtraScheduler.UI.RepositoryItemAppointmentStatus
    Friend WithEvents StatusImages As DevExpress.Utils.ImageCollection
    Friend WithEvents EndDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EndTimeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartTimeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents EndTimeCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SecondaryButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipsButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController As DevExpress.Utils.DefaultToolTipController
    Friend WithEvents HasDueDateCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PriorityLabel As DevExpress.XtraEditors.LabelControl
End Class
