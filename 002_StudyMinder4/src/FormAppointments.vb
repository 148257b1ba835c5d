Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraSpellChecker
Imports System.DateTime
Imports System.ComponentModel


Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Container released by Dispose only when disposing is true; a Nothing value is skipped there.
    ''' </summary>
    Private _components As IContainer
    Private _storedIndex As Integer
    Private _isDirty As Boolean = False
    Private _isUpdating As Boolean = False
    Dim _endTimeListHasOffsets As Boolean = True
    Private IsSaved As Boolean = True
    Private _schedulerControl As SchedulerControl
    Private _appointment As Appointment
    ''' <summary>
    ''' Set from the constructor's openRecurrenceForm argument.
    ''' </summary>
    Private _isRecurrenceFormPending As Boolean = False
    ''' <summary>
    ''' Built from the same scheduler control and appointment passed to the constructor; its
    ''' IsNewAppointment and Kind decide the Cancel button state and whether RecurrenceGroup is shown.
    ''' </summary>
    Private _appointmentController As MyAppointmentFormController

    Private WithEvents StartTimeEdit As DevExpress.XtraEditors.TimeEdit

    Private WithEvents EndTimeEdit2 As DevExpress.XtraEditors.TimeEdit

    Friend WithEvents MainRibbon As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents HomeRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents DeleteButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DescriptionEdit As DevExpress.XtraRichEdit.RichEditControl

#Region "Constructor and Dispose"

    ''' <summary>
    ''' form constructor.
    ''' </summary>
    Public Sub New(ByVal control As DevExpress.XtraScheduler.SchedulerControl, ByVal apt As Appointment, ByVal openRecurrenceForm As Boolean)
        _isRecurrenceFormPending = openRecurrenceForm
        _appointmentController = New MyAppointmentFormController(control, apt)
        _appointment = apt
        _schedulerControl = control

        SuspendUpdate()
        ' None of the controls used below are created in this constructor, so component setup has
        ' to come before any of them is touched.
        Me.InitializeComponent()
        ResumeUpdate()

        'SpellChecker initial
        SpellCheckProvider.Dictionaries.Clear()

        ' Dictionaries were cleared just above, so only the two French dictionaries added here are
        ' used. Each path is the application-data folder joined to a configured value by plain
        ' concatenation, so that value needs its own leading separator.
        Try
            Dim dic As SpellCheckerOpenOfficeDictionary
            dic = New SpellCheckerOpenOfficeDictionary()
            dic.DictionaryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & App.AppConfig.Settings.DictionaryPath
            dic.GrammarPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & App.AppConfig.Settings.GrammarPath
            dic.Culture = New System.Globalization.CultureInfo("fr-FR")
            SpellCheckProvider.Dictionaries.Add(dic)
        Finally
        End Try

        ' The custom dictionary shares the fr-FR culture and is added after the OpenOffice one.
        Try
            Dim dic As SpellCheckerCustomDictionary
            dic = New SpellCheckerCustomDictionary()
            dic.DictionaryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & App.AppConfig.Settings.CustomDictionaryPath
            dic.Culture = New System.Globalization.CultureInfo("fr-FR")
            SpellCheckProvider.Dictionaries.Add(dic)
        Finally
        End Try

        Dim privateSchool As New StudyMinder4.School

        ' The configured user name must equal the decrypted CurrentLastName value; otherwise End
        ' stops the whole application at once, before the form is shown.
        If App.MyShortcuts.AppSession.AppOptions.UserName <> privateSchool.FileDecrypt(App.MyShortcuts.AppSession.AppOptions.CurrentLastName) Then
            End
        End If

        ' Both time editors take the same configured pattern as their date-time mask and as their
        ' display format, so typed and shown text follow one layout.
        StartTimeEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        StartTimeEdit.Properties.Mask.EditMask = App.AppConfig.Settings.speedDatePattern
        StartTimeEdit.Properties.Mask.UseMaskAsDisplayFormat = True

        EndTimeEdit2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        EndTimeEdit2.Properties.Mask.EditMask = App.AppConfig.Settings.speedDatePattern
        EndTimeEdit2.Properties.Mask.UseMaskAsDisplayFormat = True

        MainRibbon.SelectedPage = HomeRibbonPage

        ' A new appointment gets an empty description document and a disabled Cancel button, while
        ' an existing one enables Cancel.
        If _appointmentController.IsNewAppointment Then
            Me.DeleteButton.Enabled = False
            DescriptionEdit.CreateNewDocument()
        Else
            Me.DeleteButton.Enabled = True
        End If

        ' Or evaluates both comparisons; the action group is hidden only for simple events and
        ' holidays.
        If _appointmentController.Kind = AppointmentKind.SimpleEvent Or _
            _appointmentController.Kind = AppointmentKind.Holiday Then
            RecurrenceGroup.Visible = False
        Else
            RecurrenceGroup.Visible = True
        End If

        UpdateOverdueLabel()
        RefreshReminderControls()

        ' Reset before the label choices are filled and the appointment values are loaded.
        _storedIndex = 0

        PopulateLabelChoices()
        LoadAppointmentValues()

        ' True checks as you type; False waits for an explicit request.
        If App.AppConfig.Settings.AutoSpellCheck Then
            SpellCheckProvider.SpellCheckMode = DevExpress.XtraSpellChecker.SpellCheckMode.AsYouType
        Else
            SpellCheckProvider.SpellCheckMode = DevExpress.XtraSpellChecker.SpellCheckMode.OnDemand
        End If

        ' Cleared last, so any change flagged while the values above were loaded does not count as
        ' unsaved.
        _isDirty = False


    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal sits in Finally so it still runs if releasing the container throws.
        Try
            If disposing Then
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
