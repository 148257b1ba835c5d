' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the scheduler's
' enums, event arguments, views, options, work days and time interval.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports DevExpress.Schedule
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraScheduler.Drawing

Namespace DevExpress.XtraScheduler

    ''' <summary>
    ''' Holds the scheduler's enums, event arguments, popup menu, views and options as plain values
    ''' that keep what they are given, with nothing drawn and no event raised from this code.
    ''' </summary>
    Public Enum SchedulerViewType
        Day
        Week
        Month
        WorkWeek
        Timeline
    End Enum

    Public Enum RemindersFormDefaultAction
        Custom
    End Enum

    Public Enum AppointmentImageType
        Reminder
        Recurrence
        NoRecurrence
    End Enum

    Public Enum SchedulerMenuItemId
        DefaultMenu
        AppointmentMenu
        RecurringAppointmentMenu
        NewAppointment
        NewAllDayEvent
        NewRecurringAppointment
        NewRecurringEvent
        OpenAppointment
        DeleteAppointment
        DeleteRecurringAppointment
    End Enum

    ' A structure rather than an enum, so that FirstDayOfWeek.Sunday also passes where Visual Basic's
    ' own FirstDayOfWeek is expected (a file importing this namespace calls DateDiff with it).
    Public Structure FirstDayOfWeek
        Friend ReadOnly Day As System.DayOfWeek

        Friend Sub New(day As System.DayOfWeek)
            Me.Day = day
        End Sub

        Public Shared ReadOnly Sunday As New FirstDayOfWeek(System.DayOfWeek.Sunday)
        Public Shared ReadOnly Monday As New FirstDayOfWeek(System.DayOfWeek.Monday)
        Public Shared ReadOnly Tuesday As New FirstDayOfWeek(System.DayOfWeek.Tuesday)
        Public Shared ReadOnly Wednesday As New FirstDayOfWeek(System.DayOfWeek.Wednesday)
        Public Shared ReadOnly Thursday As New FirstDayOfWeek(System.DayOfWeek.Thursday)
        Public Shared ReadOnly Friday As New FirstDayOfWeek(System.DayOfWeek.Friday)
        Public Shared ReadOnly Saturday As New FirstDayOfWeek(System.DayOfWeek.Saturday)

        Public Shared Widening Operator CType(value As FirstDayOfWeek) As Microsoft.VisualBasic.FirstDayOfWeek
            ' The DevExpress type is an enum with no such conversion. Here System.DayOfWeek counts
            ' Sunday as 0 and Visual Basic's FirstDayOfWeek counts it as 1, so adding one maps
            ' Monday (1) to Visual Basic's Monday (2).
            Return CType(value.Day + 1, Microsoft.VisualBasic.FirstDayOfWeek)
        End Operator
    End Structure

    Public Class TimeInterval
        Public Sub New(start As Date, [end] As Date)
            Me.Start = start
            Me.End = [end]
        End Sub

        Public ReadOnly Property Start As Date
        Public ReadOnly Property [End] As Date
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs

        Public Sub New(apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
    End Class

    Public Class AppointmentFormEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(apt As Appointment)
            MyBase.New(apt)
        End Sub

        Public Property Handled As Boolean
        Public Property DialogResult As DialogResult = DialogResult.None
    End Class

    Public Class AppointmentImageInfo
        Public Property ImageIndex As Integer = -1
        Friend Property StandardType As AppointmentImageType?
    End Class

    Public Class AppointmentImageInfoCollection
        Inherits Collection(Of AppointmentImageInfo)

        Public Property Images As ImageCollection

        Public Sub AddStandard(type As AppointmentImageType)
            Add(New AppointmentImageInfo With {.StandardType = type})
        End Sub
    End Class

    Public Class AppointmentImagesEventArgs
        Inherits AppointmentEventArgs

        Public Sub New(apt As Appointment)
            MyBase.New(apt)
        End Sub

        Public ReadOnly Property ImageInfoList As New AppointmentImageInfoCollection
    End Class

    Public Class AppointmentViewInfoCustomizingEventArgs
        Inherits EventArgs

        Public Sub New(viewInfo As AppointmentViewInfo)
            Me.ViewInfo = viewInfo
        End Sub

        Public ReadOnly Property ViewInfo As AppointmentViewInfo
    End Class

    Public Class CustomDrawObjectEventArgs
        Inherits EventArgs

        Public Sub New(objectInfo As Object)
            Me.ObjectInfo = objectInfo
        End Sub

        Public ReadOnly Property ObjectInfo As Object
    End Class

    ' The scheduler's context menu; its items carry the id of the command they run.
    Public Class SchedulerPopupMenu
        Inherits DXPopupMenu

        Friend Sub New(id As SchedulerMenuItemId)
            Me.Id = id
        End Sub

        Public ReadOnly Property Id As SchedulerMenuItemId

        Public Sub RemoveMenuItem(id As SchedulerMenuItemId)
            For Each item In Items.OfType(Of SchedulerMenuItem)().Where(Function(i) i.Id.HasValue AndAlso i.Id.Value = id).ToList()
                Items.Remove(item)
            Next
        End Sub
    End Class

    Public Class SchedulerMenuItem
        Inherits DXMenuItem

        Public Sub New(caption As String, click As EventHandler, image As Image)
            MyBase.New(caption, click, image)
        End Sub

        Friend Property Id As SchedulerMenuItemId?
    End Class

    Public Class PreparePopupMenuEventArgs
        Inherits EventArgs

        Public Sub New(menu As SchedulerPopupMenu)
            Me.Menu = menu
        End Sub

        Public ReadOnly Property Menu As SchedulerPopupMenu
    End Class

    Public Class TimeRuler
    End Class

    Public Class TimeRulerCollection
        Inherits Collection(Of TimeRuler)
    End Class

    Public Class TimeScale
        Public Property Width As Integer = 50
    End Class

    Public Class TimeScaleCollection
        Inherits Collection(Of TimeScale)
    End Class

    Public Class DayView
        Public ReadOnly Property TimeRulers As New TimeRulerCollection
    End Class

    Public Class WorkWeekView
        Inherits DayView
    End Class

    ' Scales from the finest to the coarsest.
    Public Class TimelineView
        Public Sub New()
            For i = 1 To 7
                Scales.Add(New TimeScale)
            Next
        End Sub

        Public ReadOnly Property Scales As New TimeScaleCollection
    End Class

    Public Class SchedulerViewRepository
        Public ReadOnly Property DayView As New DayView
        Public ReadOnly Property WorkWeekView As New WorkWeekView
        Public ReadOnly Property TimelineView As New TimelineView
    End Class

    Public Class SchedulerOptionsBehavior
        Public Property ShowRemindersForm As Boolean = True
        Public Property RemindersFormDefaultAction As RemindersFormDefaultAction
    End Class

    Public Class SchedulerOptionsView
        ''' <summary>
        ''' DevExpress defaults this option to SystemSettings, which follows the system culture;
        ''' that value does not exist here, so the current culture's first day is fixed once, when
        ''' the options object is made.
        ''' </summary>
        Public Property FirstDayOfWeek As New FirstDayOfWeek(CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek)
    End Class

    Public Class HolidayBaseCollection
        Inherits Collection(Of Holiday)

        Public Shadows Function Add(holiday As Holiday) As Integer
            MyBase.Add(holiday)
            Return Count - 1
        End Function
    End Class

    ' Work days: the week days given with Add(WeekDays) and the holidays given with AddRange.
    Public Class WorkDaysCollection
        Inherits Collection(Of WorkDay)

        Public Overloads Sub Add(days As WeekDays)
            Add(New WeekDaysWorkDay(days))
        End Sub

        Public Sub AddRange(holidays As HolidayBaseCollection)
            For Each holiday In holidays
                Add(holiday)
            Next
        End Sub

        ''' <summary>
        ''' Only the week-day entries are tested, so a holiday added through AddRange never makes
        ''' its date a day off, as it does in DevExpress's IsWorkDay.
        ''' </summary>
        Friend Function IsWorkDay(day As Date) As Boolean
            Return Me.OfType(Of WeekDaysWorkDay)().Any(Function(w) (w.Days And RecurrenceInfo.DayFlag(day.DayOfWeek)) <> 0)
        End Function
    End Class

    Friend Class WeekDaysWorkDay
        Inherits WorkDay

        Friend Sub New(days As WeekDays)
            Me.Days = days
        End Sub

        Friend ReadOnly Days As WeekDays
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.Drawing

    Public Class SchedulerHeader
        Friend Sub New(interval As TimeInterval)
            Me.Interval = interval
            Caption = interval.Start.ToLongDateString()
        End Sub

        Public ReadOnly Property Interval As TimeInterval
        Public Property Caption As String
        Public ReadOnly Property CaptionAppearance As New AppearanceObject
    End Class

    Public Class AppointmentViewInfo
        Friend Sub New(apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
        Public Property ShowBell As Boolean = True
        Public Property ShowStartTime As Boolean = True
        Public Property ShowEndTime As Boolean = True
        Public Property ShowTimeAsClock As Boolean
    End Class

End Namespace
