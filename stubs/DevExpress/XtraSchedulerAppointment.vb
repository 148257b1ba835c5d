' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: appointments,
' their custom fields, recurrence and reminders. A stored appointment writes each change to its DataRow
' through the storage. Recurrence and reminder go to their mapped columns as small XML elements of this
' stand-in's own:
'   <RecurrenceInfo Id="guid" Type="Daily|Weekly|Monthly|Yearly" Periodicity="1" WeekDays="2"
'                   Range="NoEndDate|OccurrenceCount|EndByDate" OccurrenceCount="10" End="2024-05-01T00:00:00" />
'   <Reminder TimeBeforeStart="PT15M" AlertTime="2024-04-01T08:45:00" AlertOccurrenceIndex="3" />
' (dates and spans in XML Schema form; AlertOccurrenceIndex only for a recurring appointment's reminder).

Namespace DevExpress.XtraScheduler

    ''' <summary>
    ''' An appointment keeps its values in fields, and each property edit goes through Changed.
    ''' Changed drops the cached occurrences when the series itself changes, and once no BeginUpdate
    ''' is open it passes a stored appointment to its storage's WriteBack. A series builds each
    ''' occurrence on request from the starts RecurrenceInfo.Starts yields and caches it by index;
    ''' occurrences read the pattern's recurrence, reminder and custom fields. A reminder alerts
    ''' TimeBeforeStart ahead of the start, and a series reminder moves from one occurrence to the
    ''' next as each is dismissed.
    ''' </summary>
    Public Enum AppointmentType
        Normal
        Pattern
        Occurrence
    End Enum

    ''' <summary>
    ''' DevExpress's Appointment also exposes Location and ResourceId; here those values exist only
    ''' as fields, which CopyValues carries over but no property reads or sets.
    ''' </summary>
    Public Class Appointment
        Friend _type As AppointmentType
        Friend _start, _end As Date
        Friend _allDay As Boolean
        Friend _subject, _description, _location As String
        Friend _labelId, _statusId As Integer
        Friend _resourceId As Object
        Friend _recurrence As RecurrenceInfo
        Friend _reminder As Reminder
        Friend _recurrenceXml, _reminderXml As String
        Friend _pattern As Appointment
        Friend _index As Integer = -1
        Private ReadOnly _occurrences As New Dictionary(Of Integer, Appointment)
        Private _updates As Integer
        Private _pending As Boolean
        ' The storage whose mappings apply, the bound row, and whether the storage holds this appointment.
        Friend Storage As AppointmentStorage
        Friend Row As DataRow
        Friend Stored As Boolean

        Public Sub New()
            CustomFields = New CustomFieldCollection(Me)
        End Sub

        Public ReadOnly Property CustomFields As CustomFieldCollection

        Public ReadOnly Property Type As AppointmentType
            Get
                Return _type
            End Get
        End Property

        ' Setting Start keeps the duration.
        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                _end = value + (_end - _start)
                _start = value
                If _reminder IsNot Nothing Then _reminder.Recalculate()
                Changed()
            End Set
        End Property

        Public Property [End] As Date
            Get
                Return _end
            End Get
            Set(value As Date)
                _end = value
                Changed()
            End Set
        End Property

        Public Property Duration As TimeSpan
            Get
                Return _end - _start
            End Get
            Set(value As TimeSpan)
                [End] = _start + value
            End Set
        End Property

        ' An all-day appointment covers whole days.
        Public Property AllDay As Boolean
            Get
                Return _allDay
            End Get
            Set(value As Boolean)
                _allDay = value
                If value Then
                    _start = _start.Date
                    If _end.TimeOfDay <> TimeSpan.Zero Then _end = _end.Date.AddDays(1)
                    If _end <= _start Then _end = _start.AddDays(1)
                End If
                Changed()
            End Set
        End Property

        Public Property Subject As String
            Get
                Return _subject
            End Get
            Set(value As String)
                _subject = value
                Changed()
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = value
                Changed()
            End Set
        End Property

        Public Property LabelId As Integer
            Get
                Return _labelId
            End Get
            Set(value As Integer)
                _labelId = value
                Changed()
            End Set
        End Property

        Public Property StatusId As Integer
            Get
                Return _statusId
            End Get
            Set(value As Integer)
                _statusId = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property IsRecurring As Boolean
            Get
                Return _type <> AppointmentType.Normal
            End Get
        End Property

        ' Changed and deleted single occurrences are not kept by this stand-in, so none is an exception.
        Public ReadOnly Property IsException As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property RecurrencePattern As Appointment
            Get
                Return _pattern
            End Get
        End Property

        Public ReadOnly Property RecurrenceIndex As Integer
            Get
                Return _index
            End Get
        End Property

        Public ReadOnly Property RecurrenceInfo As RecurrenceInfo
            Get
                Return If(_pattern Is Nothing, _recurrence, _pattern._recurrence)
            End Get
        End Property

        ' An occurrence shares its pattern's reminder.
        Public Property HasReminder As Boolean
            Get
                Return Reminder IsNot Nothing
            End Get
            Set(value As Boolean)
                If _pattern IsNot Nothing Then
                    _pattern.HasReminder = value
                ElseIf value <> HasReminder Then
                    _reminder = If(value, NewReminder(TimeSpan.FromMinutes(15)), Nothing)
                    Changed(False)
                End If
            End Set
        End Property

        Public ReadOnly Property Reminder As Reminder
            Get
                Return If(_pattern Is Nothing, _reminder, _pattern._reminder)
            End Get
        End Property

        ' The value of a data column of the bound row, else of the custom field mapped to it.
        Public Function GetValue(storage As SchedulerStorageBase, columnName As String) As Object
            Dim source = If(_pattern, Me)
            If source.Row IsNot Nothing AndAlso source.Row.RowState <> DataRowState.Deleted AndAlso source.Row.Table.Columns.Contains(columnName) Then Return source.Row(columnName)
            Dim mapping = storage.Appointments.CustomFieldMappings.FindByMember(columnName)
            Return If(mapping Is Nothing, Nothing, CustomFields(mapping.Name))
        End Function

        ' An unsaved copy (an occurrence copies as a normal appointment); a copied series gets its own id.
        Public Function Copy() As Appointment
            Dim result As New Appointment With {.Storage = Storage}
            result.CopyFrom(Me, True)
            If result._recurrence IsNot Nothing Then result._recurrence.Id = Guid.NewGuid()
            Return result
        End Function

        Friend Sub CopyFrom(source As Appointment, withCustomFields As Boolean)
            BeginUpdate()
            _type = If(source._type = AppointmentType.Occurrence, AppointmentType.Normal, source._type)
            CopyValues(source)
            _recurrence = If(_type = AppointmentType.Pattern, source.RecurrenceInfo.Clone(), Nothing)
            _reminder = If(source.Reminder Is Nothing, Nothing, source.Reminder.CloneFor(Me))
            If withCustomFields Then CustomFields.CopyFrom(source.CustomFields)
            Changed()
            EndUpdate()
        End Sub

        Private Sub CopyValues(source As Appointment)
            _start = source._start
            _end = source._end
            _allDay = source._allDay
            _subject = source._subject
            _description = source._description
            _location = source._location
            _labelId = source._labelId
            _statusId = source._statusId
            _resourceId = source._resourceId
        End Sub

        Friend Function SameValues(other As Appointment) As Boolean
            Return _start = other._start AndAlso _end = other._end AndAlso _allDay = other._allDay AndAlso
                _subject = other._subject AndAlso _description = other._description AndAlso _location = other._location AndAlso
                _labelId = other._labelId AndAlso _statusId = other._statusId AndAlso _type = other._type AndAlso
                RecurrenceXml() = other.RecurrenceXml() AndAlso HasReminder = other.HasReminder AndAlso
                (Not HasReminder OrElse Reminder.TimeBeforeStart = other.Reminder.TimeBeforeStart)
        End Function

        Friend Function RecurrenceXml() As String
            Return If(_recurrence Is Nothing, Nothing, _recurrence.ToXml())
        End Function

        Friend Function ReminderXml() As String
            Return If(_reminder Is Nothing, Nothing, _reminder.ToXml().ToString(SaveOptions.DisableFormatting))
        End Function

        ' Makes this a series (or a normal appointment again); a reminder follows the kind.
        Friend Sub SetRecurrence(info As RecurrenceInfo)
            _recurrence = info
            _type = If(info Is Nothing, AppointmentType.Normal, AppointmentType.Pattern)
            If _reminder IsNot Nothing Then _reminder = NewReminder(_reminder.TimeBeforeStart)
            Changed()
        End Sub

        Friend Function NewReminder(timeBeforeStart As TimeSpan) As Reminder
            If _type = AppointmentType.Pattern Then Return New RecurringReminder(Me, timeBeforeStart)
            Return New Reminder(Me, timeBeforeStart)
        End Function

        ' Start of the series' occurrence with the given index, or Nothing past its end.
        Friend Function OccurrenceStart(index As Integer) As Date?
            If index < 0 OrElse _recurrence Is Nothing Then Return Nothing
            For Each occurrenceStart In _recurrence.Starts(_start)
                If index = 0 Then Return occurrenceStart
                index -= 1
            Next
            Return Nothing
        End Function

        ' Occurrences are kept while the series is unchanged, so the same one is the same object.
        Friend Function GetOccurrence(index As Integer, start As Date) As Appointment
            Dim result As Appointment = Nothing
            If _occurrences.TryGetValue(index, result) Then Return result
            result = New Appointment With {.Storage = Storage, ._type = AppointmentType.Occurrence, ._pattern = Me, ._index = index}
            result.CopyValues(Me)
            result._start = start
            result._end = start + Duration
            result.CustomFields.Fallback = CustomFields
            _occurrences(index) = result
            Return result
        End Function

        Friend Sub ClearOccurrences()
            _occurrences.Clear()
        End Sub

        Friend Sub BeginUpdate()
            _updates += 1
        End Sub

        Friend Sub EndUpdate()
            _updates -= 1
            If _updates = 0 AndAlso _pending Then
                _pending = False
                Changed()
            End If
        End Sub

        ' A change of a stored appointment goes to its row and raises AppointmentsChanged.
        Friend Sub Changed(Optional seriesChanged As Boolean = True)
            If seriesChanged Then ClearOccurrences()
            If _updates > 0 Then
                _pending = True
            ElseIf Stored Then
                Storage.WriteBack(Me)
            End If
        End Sub
    End Class

    ' Custom fields by name: a mapped field that holds no value reads DBNull, an unknown name reads Nothing.
    ' Only mapped fields are written to the row, and names mapped to one column share its value. An occurrence
    ' reads its pattern's fields unless set on itself.
    Public Class CustomFieldCollection
        Private ReadOnly _owner As Appointment
        Private ReadOnly _values As New Dictionary(Of String, Object)
        Friend Fallback As CustomFieldCollection

        Friend Sub New(owner As Appointment)
            _owner = owner
        End Sub

        Default Public Property Item(name As String) As Object
            Get
                Dim value As Object = Nothing
                If _values.TryGetValue(If(name, ""), value) Then Return value
                If Fallback IsNot Nothing Then Return Fallback(name)
                If IsMapped(name) Then Return DBNull.Value
                Return Nothing
            End Get
            Set(value As Object)
                _values(If(name, "")) = value
                If Not IsMapped(name) Then Return
                Dim member = _owner.Storage.CustomFieldMappings.Find(name).Member
                For Each mapping In _owner.Storage.CustomFieldMappings.Where(Function(m) m.Member = member)
                    _values(mapping.Name) = value
                Next
                _owner.Changed(False)
            End Set
        End Property

        Private Function IsMapped(name As String) As Boolean
            Return _owner.Storage IsNot Nothing AndAlso _owner.Storage.CustomFieldMappings.Find(name) IsNot Nothing
        End Function

        Friend Sub SetLoaded(name As String, value As Object)
            _values(name) = value
        End Sub

        Friend Sub CopyFrom(source As CustomFieldCollection)
            If source.Fallback IsNot Nothing Then CopyFrom(source.Fallback)
            For Each pair In source._values
                _values(pair.Key) = pair.Value
            Next
        End Sub
    End Class

    Public Class AppointmentBaseCollection
        Inherits List(Of Appointment)

        Public Shadows Function Add(apt As Appointment) As Integer
            MyBase.Add(apt)
            Return Count - 1
        End Function

        Public Shadows Function FindAll(match As Predicate(Of Appointment)) As AppointmentBaseCollection
            Dim result As New AppointmentBaseCollection
            result.AddRange(MyBase.FindAll(match))
            Return result
        End Function
    End Class

    <Flags>
    Public Enum WeekDays
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
        WorkDays = 62
    End Enum

    Public Enum RecurrenceType
        Daily
        Weekly
        Monthly
        Yearly
    End Enum

    Public Enum RecurrenceRange
        NoEndDate
        OccurrenceCount
        EndByDate
    End Enum

    ' How a series repeats from its pattern's start: every Periodicity days, weeks (on WeekDays),
    ' months or years, without end, for OccurrenceCount occurrences, or up to the End date.
    Public Class RecurrenceInfo
        Public Property Id As Guid = Guid.NewGuid()
        Public Property Type As RecurrenceType = RecurrenceType.Weekly
        Public Property Periodicity As Integer = 1
        Public Property WeekDays As WeekDays
        Public Property Range As RecurrenceRange = RecurrenceRange.NoEndDate
        Public Property OccurrenceCount As Integer = 10
        Public Property [End] As Date

        Friend Shared Function DayFlag(day As DayOfWeek) As WeekDays
            Return CType(1 << day, WeekDays)
        End Function

        Friend Function Clone() As RecurrenceInfo
            Return DirectCast(MemberwiseClone(), RecurrenceInfo)
        End Function

        ' Starts of the occurrences in order, as far as the range allows (endless without an end).
        Friend Iterator Function Starts(start As Date) As IEnumerable(Of Date)
            Dim count = 0
            Dim every = Math.Max(1, Periodicity)
            Dim days = If(WeekDays = 0, DayFlag(start.DayOfWeek), WeekDays)
            For k = 0 To Integer.MaxValue
                Dim candidates As New List(Of Date)
                Select Case Type
                    Case RecurrenceType.Daily : candidates.Add(start.AddDays(k * every))
                    ' DevExpress's monthly and yearly patterns can pick a day number or a week of
                    ' the month. Here each occurrence is the start moved by whole months or years
                    ' from the first one. So a series starting on the 31st falls on the last day
                    ' of each shorter month and returns to the 31st after it.
                    Case RecurrenceType.Monthly : candidates.Add(start.AddMonths(k * every))
                    Case RecurrenceType.Yearly : candidates.Add(start.AddYears(k * every))
                    Case Else
                        Dim weekStart = start.AddDays(-start.DayOfWeek + 7 * k * every)
                        For d = 0 To 6
                            If (days And DayFlag(CType(d, DayOfWeek))) <> 0 AndAlso weekStart.AddDays(d) >= start Then candidates.Add(weekStart.AddDays(d))
                        Next
                End Select
                For Each candidate In candidates
                    If Range = RecurrenceRange.OccurrenceCount AndAlso count >= OccurrenceCount Then Return
                    If Range = RecurrenceRange.EndByDate AndAlso candidate.Date > [End].Date Then Return
                    Yield candidate
                    count += 1
                Next
            Next
        End Function

        Friend Function ToXml() As String
            Return (<RecurrenceInfo Id=<%= Id %> Type=<%= Type %> Periodicity=<%= Periodicity %> WeekDays=<%= CInt(WeekDays) %>
                        Range=<%= Range %> OccurrenceCount=<%= OccurrenceCount %> End=<%= [End] %>/>).ToString(SaveOptions.DisableFormatting)
        End Function

        Friend Shared Function FromXml(xml As String) As RecurrenceInfo
            Dim x = XElement.Parse(xml)
            Return New RecurrenceInfo With {.Id = CType(x.Attribute("Id"), Guid),
                .Type = CType([Enum].Parse(GetType(RecurrenceType), x.@Type), RecurrenceType), .Periodicity = CInt(x.@Periodicity),
                .WeekDays = CType(CInt(x.@WeekDays), WeekDays), .Range = CType([Enum].Parse(GetType(RecurrenceRange), x.@Range), RecurrenceRange),
                .OccurrenceCount = CInt(x.@OccurrenceCount), .End = CType(x.Attribute("End"), Date)}
        End Function
    End Class

    ' Alerts TimeBeforeStart before the appointment starts; Snooze moves the alert, Dismiss removes the reminder.
    Public Class Reminder
        Protected ReadOnly Owner As Appointment
        Private _timeBeforeStart As TimeSpan
        Friend AlertTime As Date

        Friend Sub New(owner As Appointment, timeBeforeStart As TimeSpan)
            Me.Owner = owner
            _timeBeforeStart = timeBeforeStart
            Recalculate()
        End Sub

        Public Property TimeBeforeStart As TimeSpan
            Get
                Return _timeBeforeStart
            End Get
            Set(value As TimeSpan)
                _timeBeforeStart = value
                Recalculate()
                Owner.Changed(False)
            End Set
        End Property

        Public Sub Snooze(span As TimeSpan)
            AlertTime = Now + span
            Owner.Changed(False)
        End Sub

        Public Overridable Sub Dismiss()
            Owner.HasReminder = False
        End Sub

        Friend Overridable Sub Recalculate()
            AlertTime = Owner.Start - _timeBeforeStart
        End Sub

        ' The appointment to alert now, if the alert is due.
        Friend Overridable Function DueAppointment() As Appointment
            Return If(AlertTime <= Now, Owner, Nothing)
        End Function

        Friend Function CloneFor(owner As Appointment) As Reminder
            Dim result = owner.NewReminder(_timeBeforeStart)
            If result.GetType() Is [GetType]() Then result.LoadXml(ToXml())
            Return result
        End Function

        Friend Overridable Function ToXml() As XElement
            Return <Reminder TimeBeforeStart=<%= _timeBeforeStart %> AlertTime=<%= AlertTime %>/>
        End Function

        Friend Overridable Sub LoadXml(x As XElement)
            _timeBeforeStart = CType(x.Attribute("TimeBeforeStart"), TimeSpan)
            AlertTime = CType(x.Attribute("AlertTime"), Date)
        End Sub

        Friend Shared Function FromXml(owner As Appointment, xml As String) As Reminder
            Dim result = owner.NewReminder(TimeSpan.Zero)
            result.LoadXml(XElement.Parse(xml))
            Return result
        End Function
    End Class

    ' The reminder of a series alerts one occurrence at a time: AlertOccurrenceIndex is the next one to alert,
    ' -1 once the last has been dismissed. It starts at the first occurrence still to come.
    Public Class RecurringReminder
        Inherits Reminder
        Private _alertOccurrenceIndex As Integer

        Friend Sub New(owner As Appointment, timeBeforeStart As TimeSpan)
            MyBase.New(owner, timeBeforeStart)
        End Sub

        Public ReadOnly Property AlertOccurrenceIndex As Integer
            Get
                Return _alertOccurrenceIndex
            End Get
        End Property

        Public Overrides Sub Dismiss()
            _alertOccurrenceIndex = If(Owner.OccurrenceStart(_alertOccurrenceIndex + 1).HasValue, _alertOccurrenceIndex + 1, -1)
            Recalculate()
            Owner.Changed(False)
        End Sub

        Friend Overrides Sub Recalculate()
            If Owner.RecurrenceInfo Is Nothing Then Return
            If AlertTime = Date.MinValue Then
                _alertOccurrenceIndex = -1
                Dim index = 0
                For Each start In Owner.RecurrenceInfo.Starts(Owner.Start)
                    If start >= Now Then
                        _alertOccurrenceIndex = index
                        Exit For
                    End If
                    index += 1
                    If start.Year > Now.Year + 100 Then Exit For
                Next
            End If
            Dim alertStart = Owner.OccurrenceStart(_alertOccurrenceIndex)
            AlertTime = If(alertStart.HasValue, alertStart.Value - TimeBeforeStart, Date.MaxValue)
        End Sub

        Friend Overrides Function DueAppointment() As Appointment
            Dim alertStart = Owner.OccurrenceStart(_alertOccurrenceIndex)
            If Not alertStart.HasValue OrElse AlertTime > Now Then Return Nothing
            Return Owner.GetOccurrence(_alertOccurrenceIndex, alertStart.Value)
        End Function

        Friend Overrides Function ToXml() As XElement
            Dim x = MyBase.ToXml()
            x.SetAttributeValue("AlertOccurrenceIndex", _alertOccurrenceIndex)
            Return x
        End Function

        Friend Overrides Sub LoadXml(x As XElement)
            MyBase.LoadXml(x)
            _alertOccurrenceIndex = If(x.Attribute("AlertOccurrenceIndex") Is Nothing, 0, CInt(x.@AlertOccurrenceIndex))
        End Sub
    End Class

End Namespace
