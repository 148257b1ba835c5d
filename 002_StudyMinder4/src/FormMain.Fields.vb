Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region "Variables"

    Friend CurrentTermName As String = ""

    Friend CurrentTermId As Integer = 0

    ''' <summary>
    ''' SelectedTermStart and EndDate both start at today, so the term range covers a single day
    ''' until other code sets them.
    ''' </summary>
    Friend SelectedTermStart As Date = Date.Today
    Friend EndDate As Date = Date.Today

    Friend IsLoaded As Boolean = True

    Private _isBusy As Boolean = False

    Friend IsDirty As Boolean = False

    Friend IsReady As Boolean = False

    Private _isBellShown As Boolean = True

    ''' <summary>
    ''' A Visual Basic Collection is untyped and indexed from 1, so code reading it must cast each
    ''' item and start counting at 1.
    ''' </summary>
    Friend AlertedAppointments As New Collection

#Region "Alerts and quotes"

    Private _alertCount As Integer = 0
    Private _quoteList As New Collection
#End Region

#Region "List view appointments"

    ''' <summary>
    ''' The appointments of the chosen list period, and those of them shown as list rows.
    ''' </summary>
    Private _appointmentCache As New DevExpress.XtraScheduler.AppointmentBaseCollection
    Private _taskCache As New DevExpress.XtraScheduler.AppointmentBaseCollection
#End Region

#Region "Extra members for the Setup Menu"

    Friend DayOffset As Integer = 0
    Friend WeekOffset As Integer = 0

    Friend MonthOffset As Integer = 0
    Friend RowIndex As Integer = 0

    ''' <summary>
    ''' Field initializers run before the constructor body, so this resource lookup happens before
    ''' InitializeComponent builds any control.
    ''' </summary>
    Friend LastSelectedClass As String = App.ResourceStrings.GetString(50907)
#End Region

    Friend ClassList As New Collection

#Region "Flags set in enable/disable processing"

    Private _isRefreshing As Boolean = False

    Private _appointmentsChanged As Boolean = False

#End Region

#Region "Date navigator size"

    Private _monthRowCount As Integer = 1

#End Region

#Region "Activation flags"

    Friend ShowCompleted As Boolean = True

    Friend ShowTasks As Boolean = True

    Friend ShowEvents As Boolean = False

#End Region

    Friend ShowReminders As Boolean = False

#Region "Print controls"

    Friend ShowHomework As Boolean = False

    ''' <summary>
    ''' Unlike the other date fields, which start at today, this one starts at a fixed literal.
    ''' </summary>
    Friend SelectedDate As Date = #1/1/2011#

    Friend TimerMinutes As Integer = 0
    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so this holds 37 names, indices 0 through 36.
    ''' </summary>
    Friend ClassNames(36) As String

    ''' <summary>
    ''' Each of these text tables holds 11 entries, indices 0 through 10.
    ''' </summary>
    Friend ShuffleTableOne(10) As String

    Friend AssignmentTitles(10) As String
    Friend Quotes(10) As String
    Friend ShuffleTableFour(10) As String
    Friend ReminderTexts(10) As String
    Friend AlertMessages(10) As String
    Friend CodeSegments(10) As String
#End Region

#Region "Nav buttons from Subject or Session to Exam prep form"

    Friend IsDirty2 As Boolean = False

    Friend IsStudyTimeActive As Boolean = False
#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
