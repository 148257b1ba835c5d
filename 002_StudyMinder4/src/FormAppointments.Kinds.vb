Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The item kinds stored in the Kind field, as SaveAppointment and the kind chooser number them.
    ''' </summary>
    Public Enum TaskKindType
        Class_Assignment = 0
        Appointment = 1
        In_Class_Event = 2
        Goal = 3
        Personal_Tasks = 4
    End Enum

    ''' <summary>
    ''' The same Kind values under the names the form's checks use: the recurrence group is hidden for
    ''' assignments and tasks, which never recur (FormMain maps a recurring item's label to kinds 1 to 3
    ''' only), and a task's reminder needs its due date.
    ''' </summary>
    Public Enum AppointmentKind
        SimpleEvent = 0
        Holiday = 4
        BlackoutTime = 4
    End Enum

    ''' <summary>
    ''' Number format of the reminder lead time; NormalizeReminderTime drops its last zero.
    ''' </summary>
    Private Const ScheduleFmtNo As String = "0.00"

    ''' <summary>
    ''' On closing, Mono validates every editor of the form, where the .NET Framework validates only the
    ''' active one: the form keeps the latter (Mono's Validate checks none), so closing does not run every
    ''' editor's Validating.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate()
    End Function

    Partial Public NotInheritable Class MyAppointmentFormController
        Inherits DevExpress.XtraScheduler.UI.AppointmentFormController

        ''' <summary>
        ''' Kind values as UpdateLayout names them, numbered as the kind chooser and the icons number them.
        ''' </summary>
        Public Enum AppointmentKind
            Appointment = 0
            Exam = 1
            Lesson = 2
            Exercise = 3
            Task = 4
        End Enum
    End Class

End Class
