Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports System.Drawing
Imports System.Windows.Forms
Imports App

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    Partial Public NotInheritable Class MyAppointmentFormController
        Inherits AppointmentFormController

#Region "AppointmentFormController Custom Fields"
        ''' <summary>
        ''' Rich-text notes of the appointment being edited. Reads and writes go to
        ''' EditedAppointmentCopy, so edits stay off the saved appointment until
        ''' ApplyCustomFieldsValues copies them across.
        ''' </summary>
        Public Property RTFDescription() As String
            Get
                ' A field that has never been filled holds DBNull rather than a string, so it
                ' is mapped to an empty string. A stored "" and an unset field therefore read
                ' the same here.
                If IsDBNull(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(2000))) Then
                    Return ""
                Else
                    Return CStr(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(2000)))
                End If
            End Get
            Set(ByVal value As String)
                ' SourceRTFDescription uses the same resource-string key. That shared key is
                ' what lets IsAppointmentChanged and ApplyCustomFieldsValues pair the edited
                ' value with the saved one.
                EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(2000)) = value
            End Set
        End Property

        ''' <summary>
        ''' Reminder time as text, with the same DBNull-to-empty mapping. Its key is shared with
        ''' SourceReminderTime.
        ''' </summary>
        Public Property ReminderTime() As String
            Get
                If IsDBNull(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1731))) Then
                    Return ""
                Else
                    Return CStr(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1731)))
                End If
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1731)) = value
            End Set
        End Property

        ''' <summary>
        ''' Assignment type as text, read from and written to the edited copy. Its key is shared
        ''' with SourceAssignmentType.
        ''' </summary>
        Public Property AssignmentType() As String
            Get
                If IsDBNull(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1929))) Then
                    Return ""
                Else
                    Return CStr(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1929)))
                End If
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1929)) = value
            End Set
        End Property


        ''' <summary>
        ''' Time-left text on the edited copy, paired with SourceTimeLeft by the same key.
        ''' </summary>
        Public Property TimeLeft() As String
            Get
                If IsDBNull(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1958))) Then
                    Return ""
                Else
                    Return CStr(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1958)))
                End If
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1958)) = value
            End Set
        End Property

        ''' <summary>
        ''' Grade percentage text on the edited copy, paired with SourceGradePercent by the same
        ''' key.
        ''' </summary>
        Public Property GradePercent() As String
            Get
                If IsDBNull(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1975))) Then
                    Return ""
                Else
                    Return CStr(EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1975)))
                End If
            End Get
            Set(ByVal value As String)
                EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1975)) = value
            End Set
        End Property

        ''' <summary>
        ''' The Source properties below read and write the saved appointment (SourceAppointment)
        ''' rather than the edited copy. They are private because only the change check and the
        ''' apply step use them. A field that has never been filled holds DBNull and reads as the
        ''' same value its edited counterpart gives, so an unfilled field matches on both sides.
        ''' </summary>
        Private Property SourceKind() As Integer
            Get
                ' Any other raw field value is converted with CType, so it must be convertible
                ' to Integer for the comparison in IsAppointmentChanged to run.
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1502))), 0, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1502)), Integer))
            End Get
            Set(ByVal value As Integer)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1502)) = value
            End Set
        End Property

        Private Property SourceClassID() As Integer
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1779))), -1, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1779)), Integer))
            End Get
            Set(ByVal value As Integer)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1779)) = value
            End Set
        End Property

        Private Property SourceTermID() As Integer
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1277))), -1, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1277)), Integer))
            End Get
            Set(ByVal value As Integer)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1277)) = value
            End Set
        End Property

        ''' <summary>
        ''' Due date is compared as a whole Date value, so a change to the time of day alone
        ''' also counts as a change.
        ''' </summary>
        Private Property SourceDueDate() As Date
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1794))), Today, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1794)), Date))
            End Get
            Set(ByVal value As Date)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1794)) = value
            End Set
        End Property

        Private Property SourceOccurrenceCount() As Integer
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1675))), -1, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1675)), Integer))
            End Get
            Set(ByVal value As Integer)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1675)) = value
            End Set
        End Property

        Private Property SourceReminderSet() As Integer
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1756))), 0, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1756)), Integer))
            End Get
            Set(ByVal value As Integer)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1756)) = value
            End Set
        End Property

        ''' <summary>
        ''' The getter reads the field as an Integer, and any nonzero value means True: a stored
        ''' 1 or -1 both read as True, and 0 reads as False. The setter stores the Boolean
        ''' itself.
        ''' </summary>
        Private Property SourceDateSet() As Boolean
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1881))), False, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1881)), Integer) <> 0)
            End Get
            Set(ByVal value As Boolean)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1881)) = value
            End Set
        End Property

        ''' <summary>
        ''' Priority, estimated time, percent complete, score, total and grade are kept as text,
        ''' so IsAppointmentChanged compares them as strings. For example, "5" and "5.0" count
        ''' as different values.
        ''' </summary>
        Private Property SourcePriority() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1809))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1809))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1809)) = value
            End Set
        End Property

        Private Property SourceEstTime() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1826))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1826))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1826)) = value
            End Set
        End Property

        Private Property SourcePercentComplete() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1841))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1841))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1841)) = value
            End Set
        End Property

        ''' <summary>
        ''' Done is converted straight to Boolean, unlike DateSet, which goes through an Integer
        ''' test.
        ''' </summary>
        Private Property SourceDone() As Boolean
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1872))), False, CType(SourceAppointment.CustomFields(ResourceStrings.GetString(1872)), Boolean))
            End Get
            Set(ByVal value As Boolean)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1872)) = value
            End Set
        End Property

        Private Property SourceScore() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1896))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1896))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1896)) = value
            End Set
        End Property

        Private Property SourceTotal() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1907))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1907))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1907)) = value
            End Set
        End Property

        Private Property SourceGrade() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1918))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1918))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1918)) = value
            End Set
        End Property

        ''' <summary>
        ''' Saved counterpart of RTFDescription. The whole rich-text string is compared, so an
        ''' edit that changes only formatting markup also counts as a change.
        ''' </summary>
        Private Property SourceRTFDescription() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(2000))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(2000))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(2000)) = value
            End Set
        End Property

        Private Property SourceReminderTime() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1731))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1731))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1731)) = value
            End Set
        End Property

        Private Property SourceAssignmentType() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1929))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1929))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1929)) = value
            End Set
        End Property

        Private Property SourceTimeLeft() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1958))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1958))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1958)) = value
            End Set
        End Property

        Private Property SourceGradePercent() As String
            Get
                Return If(IsDBNull(SourceAppointment.CustomFields(ResourceStrings.GetString(1975))), "", CStr(SourceAppointment.CustomFields(ResourceStrings.GetString(1975))))
            End Get
            Set(ByVal value As String)
                SourceAppointment.CustomFields(ResourceStrings.GetString(1975)) = value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Reports whether the dialog's values differ from the saved appointment. True is the
        ''' default outcome: False comes only from the innermost branch, reached when kind,
        ''' class and term match and every later comparison matches too.
        ''' </summary>
        Public Overrides Function IsAppointmentChanged() As Boolean
            ' Properties the base controller tracks are checked first. A difference there ends
            ' the check before any custom field is read.
            If MyBase.IsAppointmentChanged() Then Return True
            ' A mismatch in kind, class or term skips the whole block and lands on the final
            ' Return True.
            If SourceKind = Kind Then
                If SourceClassID = ClassID Then
                    If SourceTermID = TermID Then
                        ' Each of these tests returns as soon as one field differs, so later
                        ' fields are not read once a change is found.
                        If SourceDueDate <> DueDate Then Return True
                        If SourcePriority <> Priority Then Return True
                        If SourceEstTime <> EstTime Then Return True
                        If SourcePercentComplete <> PercentComplete Then Return True
                        If SourceDone <> Done Then Return True
                        If SourceScore <> Score Then Return True
                        If SourceTotal <> Total Then Return True
                        If SourceGrade <> Grade Then Return True
                        ' VB string comparison treats Nothing and "" as equal, so an empty
                        ' string on one side and a missing string on the other do not count as
                        ' a change.
                        If SourceRTFDescription <> RTFDescription Then Return True
                        If SourceReminderTime <> ReminderTime Then Return True
                        If SourceAssignmentType <> AssignmentType Then Return True
                        If SourceTimeLeft <> TimeLeft Then Return True
                        If SourceGradePercent <> GradePercent Then Return True
                        ' Occurrence count and the date-set flag must both match before the
                        ' reminder flag is looked at. For example, a count of 3 on both sides
                        ' with DateSet True versus False skips to Return True.
                        If SourceOccurrenceCount = OccurrenceCount AndAlso SourceDateSet = DateSet Then
                            ' Only when the reminder flag also matches have all compared
                            ' fields been found equal.
                            If SourceReminderSet = ReminderSet Then
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
            ' Every path that did not return earlier reaches this line, which covers any
            ' mismatch in the nested conditions.
            Return True
        End Function

        ''' <summary>
        ''' Copies each edited custom value onto the saved appointment. It writes exactly the
        ''' fields that IsAppointmentChanged compares, so afterwards those comparisons all find
        ''' equal values. A field added to one method needs adding to the other to keep that
        ''' true.
        ''' </summary>
        Protected Overrides Sub ApplyCustomFieldsValues()
            ' Each assignment goes through a private Source setter, which writes into
            ' SourceAppointment.CustomFields under the same key its getter reads.
            SourceKind = Kind
            SourceClassID = ClassID
            SourceTermID = TermID
            SourceDueDate = DueDate

            SourcePriority = Priority
            SourceEstTime = EstTime
            SourcePercentComplete = PercentComplete
            SourceDone = Done
            SourceScore = Score
            SourceTotal = Total
            SourceGrade = Grade
            ' RTFDescription, ReminderTime, AssignmentType, TimeLeft and GradePercent map
            ' DBNull to "" in their getters. An unset edited field is therefore saved as an
            ' empty string rather than DBNull.
            SourceRTFDescription = RTFDescription
            SourceReminderTime = ReminderTime
            SourceAssignmentType = AssignmentType
            SourceTimeLeft = TimeLeft
            SourceGradePercent = GradePercent

            ' Occurrence count and the date-set flag are written together, just as they are
            ' compared together in IsAppointmentChanged.
            SourceOccurrenceCount = OccurrenceCount
            SourceDateSet = DateSet

            ' The reminder flag is copied last, matching its place as the final test in
            ' IsAppointmentChanged.
            SourceReminderSet = ReminderSet
        End Sub

    End Class

    ''' <summary>
    ''' Wraps a single integer in a reference type, so every holder of the same instance sees
    ''' updates to ClassId.
    ''' </summary>
    Friend NotInheritable Class ClassSelection
        ''' <summary>
        ''' Public mutable field with no bounds check. It starts at zero when an instance is
        ''' created.
        ''' </summary>
        Public ClassId As Integer
    End Class
End Class
