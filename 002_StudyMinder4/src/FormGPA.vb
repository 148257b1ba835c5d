<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any handler bound to it with a Handles clause
    ''' follows the control whenever the field is reassigned. Friend makes the controls reachable
    ''' from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ComboBoxClassList As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelClassName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditCredits As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelCredits As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelScore As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditPercentage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelGrade As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditLetterGrade As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelAssignments As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditAssignments As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelStudyTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditStudyTime As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelHelp As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The tab control has three pages: GPA, Conversions and Weights.
    ''' </summary>
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageGPA As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageConversions As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageWeights As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The Conversions and Weights pages each have their own class picker and plus/minus check box,
    ''' separate from ComboBoxClassList on the GPA page, so each page can point at a different
    ''' class.
    ''' </summary>
    Friend WithEvents ComboBoxConClassList As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CheckEditConPlusMinus As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxWeightsClassList As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CheckEditWeightPlusMinus As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelConHelp As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' These are thirteen LabelGrade/SpinEdit pairs, declared from 13 down to 1. Thirteen is also
    ''' the length of LongGradeLetters.
    ''' </summary>
    Friend WithEvents LabelGrade13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit10 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit9 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit8 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit7 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit6 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelGrade1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEdit1 As DevExpress.XtraEditors.SpinEdit
    ''' <summary>
    ''' Each editing page has its own save button and its own defaults button, so conversion scales
    ''' and weights are kept and reset separately.
    ''' </summary>
    Friend WithEvents ButtonSaveCon As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonSaveWeights As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonConDefaults As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonWeightsDefaults As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelHelp2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelHelp3 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' This is a second run of thirteen pairs, LabelAndUp with SpinEditCon, again numbered 13 down
    ''' to 1, matching the thirteen-entry long letter list.
    ''' </summary>
    Friend WithEvents LabelAndUp13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon10 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon9 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon8 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon7 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon6 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon5 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelAndUp1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpinEditCon1 As DevExpress.XtraEditors.SpinEdit
    ''' <summary>
    ''' Total study time, total assignments, total credits and the GPA use plain TextEdit controls,
    ''' the same control type as the per-class credits, score, grade, assignments and study time
    ''' fields.
    ''' </summary>
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditTotalStudyTime As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditTotalAssignments As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditTotalCredits As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEditGPA As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' These are Microsoft.VisualBasic.Collection objects, which index from 1 rather than 0 and
    ''' store Object values, so anything read back must be cast. None of them has an initializer, so
    ''' each one stays Nothing until it is assigned.
    ''' </summary>
    Private ClassNames As Collection
    Private ClassIds As Collection
    Private Credits As Collection
    Private GradeTexts As Collection
    Private ScoreSums As Collection
    Private MaxScoreSums As Collection
    Private ClassLetters As Collection
    Private ClassPercentages As Collection
    Private Counts As Collection
    Private Durations As Collection
    Private Rows As Collection

    ''' <summary>
    ''' All five flags start at False. Their values persist across calls on this form instance, so
    ''' any path that sets one must also clear it where that is required.
    ''' </summary>
    Private ConversionsChanged As Boolean = False
    Private _isDirty As Boolean = False
    Private WeightsChanged As Boolean = False
    Private _isUpdating As Boolean = False
    Private _conversionsSaved As Boolean = False

    ''' <summary>
    ''' These counters and indexes have no initializer, so they start at 0 until assigned.
    ''' </summary>
    Private _creditCount As Integer
    Private _conversionsClassIndex As Integer
    Private _weightsClassIndex As Integer
    Private _conversionsComboIndex As Integer
    Private _weightsComboIndex As Integer

    ''' <summary>
    ''' The five short letters are read from resource strings when the instance is created. The
    ''' numbers passed in are resource keys, not grade values.
    ''' </summary>
    Private ShortGradeLetters As String() = New String() {App.ResourceStrings.GetString(24167), App.ResourceStrings.GetString(35910), App.ResourceStrings.GetString(35913), App.ResourceStrings.GetString(26365), App.ResourceStrings.GetString(35916)}
    ''' <summary>
    ''' The thirteen long letters are also built from resource keys. The five short keys reappear
    ''' here in the same order at 0-based positions 1, 4, 7, 10 and 12. For example, key 24167 is at
    ''' index 0 in ShortGradeLetters and at index 1 in this array, and key 35916 is last in both.
    ''' </summary>
    Private LongGradeLetters As String() = New String() {App.ResourceStrings.GetString(35919), App.ResourceStrings.GetString(24167), App.ResourceStrings.GetString(35924), App.ResourceStrings.GetString(35929), App.ResourceStrings.GetString(35910), App.ResourceStrings.GetString(35934), App.ResourceStrings.GetString(35939), App.ResourceStrings.GetString(35913), App.ResourceStrings.GetString(35944), App.ResourceStrings.GetString(35949), App.ResourceStrings.GetString(26365), App.ResourceStrings.GetString(35954), App.ResourceStrings.GetString(35916)}

    ''' <summary>
    ''' SelectedTermName is Friend, so other code in the assembly can set it on the instance before
    ''' the dialog runs. SelectedTermId stays private to this class.
    ''' </summary>
    Friend SelectedTermName As String
    Private SelectedTermId As Integer

    ''' <summary>
    ''' The constructor only builds the designer controls. Collections, counters and term fields
    ''' keep their defaults until other members set them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True). On the
            ' finalizer path the managed container is left alone, and a Nothing container is
            ' skipped.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Calling the base Dispose last lets the XtraForm release its own handles and child
            ' controls after this class's components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
