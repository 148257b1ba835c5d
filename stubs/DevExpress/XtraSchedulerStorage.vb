' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the scheduler
' storage. Appointments come from the rows of their DataSource (a BindingSource, DataTable or DataView)
' through Mappings and CustomFieldMappings, and each change goes back to the same DataRow. A change of
' the rows made elsewhere reloads the appointments (the same row keeps the same Appointment object).
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraScheduler

    Public Class PersistentObjectsEventArgs
        Inherits EventArgs

        Public Sub New(objects As IList)
            Me.Objects = objects
        End Sub

        Public ReadOnly Property Objects As IList
    End Class

    Public Class PersistentObjectCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(obj As Object)
            [Object] = obj
        End Sub

        Public ReadOnly Property [Object] As Object
    End Class

    Public Class ReminderAlertNotification
        Friend Sub New(actualAppointment As Appointment)
            Me.ActualAppointment = actualAppointment
        End Sub

        Public ReadOnly Property ActualAppointment As Appointment
        Public Property Handled As Boolean
    End Class

    Public Class ReminderAlertNotificationCollection
        Inherits List(Of ReminderAlertNotification)
    End Class

    Public Class ReminderEventArgs
        Inherits EventArgs

        Friend Sub New(notifications As ReminderAlertNotificationCollection)
            AlertNotifications = notifications
        End Sub

        Public ReadOnly Property AlertNotifications As ReminderAlertNotificationCollection
    End Class

    Public Class AppointmentMappingInfo
        Public Property Start As String = ""
        Public Property [End] As String = ""
        Public Property Subject As String = ""
        Public Property Location As String = ""
        Public Property Description As String = ""
        Public Property AllDay As String = ""
        Public Property Label As String = ""
        Public Property Status As String = ""
        Public Property Type As String = ""
        Public Property RecurrenceInfo As String = ""
        Public Property ReminderInfo As String = ""
        Public Property ResourceId As String = ""
    End Class

    Public Class AppointmentCustomFieldMapping
        Public Sub New(name As String, member As String)
            Me.Name = name
            Me.Member = member
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Member As String
    End Class

    Public Class AppointmentCustomFieldMappingCollection
        Inherits Collection(Of AppointmentCustomFieldMapping)

        Friend Function Find(name As String) As AppointmentCustomFieldMapping
            Return Me.FirstOrDefault(Function(m) m.Name = name)
        End Function

        Friend Function FindByMember(member As String) As AppointmentCustomFieldMapping
            Return Me.FirstOrDefault(Function(m) m.Member = member)
        End Function
    End Class

    Public Class AppointmentLabel
        Public Sub New(color As Color, displayName As String)
            Me.Color = color
            Me.DisplayName = displayName
        End Sub

        Public Property Color As Color
        Public Property DisplayName As String

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Public Class AppointmentLabelCollection
        Inherits Collection(Of AppointmentLabel)

        Public Shadows Function Add(label As AppointmentLabel) As Integer
            MyBase.Add(label)
            Return Count - 1
        End Function

        ''' <summary>
        ''' Does nothing here, and neither does EndUpdate on this collection or on the statuses: the
        ''' stub's collections raise no change notifications, whereas DevExpress holds back its
        ''' collection change notifications until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
    End Class

    ''' <summary>
    ''' Only Custom exists in this stub, whereas DevExpress also names the standard status types,
    ''' such as Free and Busy.
    ''' </summary>
    Public Enum AppointmentStatusType
        Custom
    End Enum

    Public Class AppointmentStatusBase
        Public Property Type As AppointmentStatusType
        Public Property Color As Color
        Public Property DisplayName As String

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Public Class AppointmentStatus
        Inherits AppointmentStatusBase

        Public Sub New(type As AppointmentStatusType, color As Color, displayName As String)
            Me.Type = type
            Me.Color = color
            Me.DisplayName = displayName
        End Sub
    End Class

    Public Class AppointmentStatusCollection
        Inherits Collection(Of AppointmentStatusBase)

        Public Shadows Function Add(status As AppointmentStatusBase) As Integer
            MyBase.Add(status)
            Return Count - 1
        End Function

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
    End Class

    Public Class AppointmentDataManager
        Private ReadOnly _storage As AppointmentStorage

        Friend Sub New(storage As AppointmentStorage)
            _storage = storage
        End Sub

        ' The list object (DataRowView) of the appointment's row.
        Public Function GetObjectRow(apt As Appointment) As Object
            _storage.EnsureLoaded()
            Dim view = _storage.SourceView()
            If view Is Nothing OrElse apt.Row Is Nothing Then Return Nothing
            For Each rowView As DataRowView In view
                If rowView.Row Is apt.Row Then Return rowView
            Next
            Return Nothing
        End Function
    End Class

    Public Class AppointmentStorage
        Private ReadOnly _owner As SchedulerStorageBase
        Private _items As New List(Of Appointment)
        Private _dataSource As Object
        Private _bound As IBindingList
        Private _view As DataView
        Private _writing As Boolean
        Private _dirty As Boolean

        Friend Sub New(owner As SchedulerStorageBase)
            _owner = owner
            DataManager = New AppointmentDataManager(Me)
        End Sub

        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Public ReadOnly Property CustomFieldMappings As New AppointmentCustomFieldMappingCollection
        ''' <summary>
        ''' These start empty in this stub, whereas a DevExpress storage comes with default labels
        ''' and statuses already filled in.
        ''' </summary>
        Public ReadOnly Property Labels As New AppointmentLabelCollection
        Public ReadOnly Property Statuses As New AppointmentStatusCollection
        Public ReadOnly Property DataManager As AppointmentDataManager

        Default Public ReadOnly Property Item(index As Integer) As Appointment
            Get
                EnsureLoaded()
                Return _items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                EnsureLoaded()
                Return _items.Count
            End Get
        End Property

        Friend ReadOnly Property Items As Appointment()
            Get
                EnsureLoaded()
                Return _items.ToArray()
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _bound IsNot Nothing Then RemoveHandler _bound.ListChanged, AddressOf OnListChanged
                _dataSource = value
                _bound = TryCast(value, IBindingList)
                If _bound IsNot Nothing Then AddHandler _bound.ListChanged, AddressOf OnListChanged
                _dirty = True
            End Set
        End Property

        ' The view of the data table behind the data source; a BindingSource's DataMember is followed here.
        Friend Function SourceView() As DataView
            Dim data = Resolve(_dataSource, "")
            If TypeOf data Is DataTable Then Return DirectCast(data, DataTable).DefaultView
            Return TryCast(data, DataView)
        End Function

        ' From a DataSet without member (Mono's BindingSource drops a DataMember set before its DataSource,
        ' as designers write it) the table that holds the mapped columns is taken.
        Private Function Resolve(source As Object, member As String) As Object
            Dim bs = TryCast(source, BindingSource)
            If bs IsNot Nothing Then source = Resolve(bs.DataSource, bs.DataMember)
            Dim data = TryCast(source, DataSet)
            If data Is Nothing Then Return source
            If Not String.IsNullOrEmpty(member) Then Return data.Tables(member)
            Dim m = Mappings
            Dim columns = {m.Start, m.End, m.Subject, m.Location, m.Description, m.AllDay, m.Label, m.Status, m.Type, m.RecurrenceInfo, m.ReminderInfo, m.ResourceId}.
                Concat(CustomFieldMappings.Select(Function(c) c.Member)).Where(Function(c) Not String.IsNullOrEmpty(c)).ToList()
            Return data.Tables.Cast(Of DataTable)().FirstOrDefault(Function(t) columns.All(AddressOf t.Columns.Contains))
        End Function

        Public Function IsNewAppointment(apt As Appointment) As Boolean
            EnsureLoaded()
            Return Not _items.Contains(If(apt.RecurrencePattern, apt))
        End Function

        ' Adds a row for the appointment, then raises AppointmentsInserted.
        Public Function Add(apt As Appointment) As Integer
            EnsureLoaded()
            apt.Storage = Me
            Dim view = SourceView()
            If view IsNot Nothing Then
                Dim row = view.Table.NewRow()
                _writing = True
                Try
                    WriteRow(apt, row)
                    view.Table.Rows.Add(row)
                    ReadRow(apt, row)
                Finally
                    _writing = False
                End Try
                apt.Row = row
            End If
            apt.Stored = True
            _items.Add(apt)
            _owner.OnAppointmentsChanged(AppointmentChange.Inserted, apt)
            Return _items.Count - 1
        End Function

        ' Deletes the appointment's row (an occurrence stands for its series), then raises AppointmentsDeleted.
        Public Sub Remove(apt As Appointment)
            apt = If(apt.RecurrencePattern, apt)
            EnsureLoaded()
            If Not _items.Remove(apt) Then Return
            If apt.Row IsNot Nothing Then
                _writing = True
                Try
                    apt.Row.Delete()
                Finally
                    _writing = False
                End Try
            End If
            apt.Row = Nothing
            apt.Stored = False
            _owner.OnAppointmentsChanged(AppointmentChange.Deleted, apt)
        End Sub

        ' The change is written before rows changed elsewhere are read again, so that reading them keeps it.
        Friend Sub WriteBack(apt As Appointment)
            If apt.Stored AndAlso apt.Row IsNot Nothing AndAlso apt.Row.RowState <> DataRowState.Deleted Then
                _writing = True
                Try
                    WriteRow(apt, apt.Row)
                Finally
                    _writing = False
                End Try
            End If
            EnsureLoaded()
            If Not apt.Stored Then Return
            _owner.OnAppointmentsChanged(AppointmentChange.Changed, apt)
        End Sub

        ' Rows changed elsewhere are read again when the appointments are next used.
        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If _writing Then Return
            _dirty = True
            _owner.OnContentChanged()
        End Sub

        Friend Sub EnsureLoaded()
            If _dirty Then Reload()
        End Sub

        ' Rebuilds the appointments from the rows, keeping the object of each row already known.
        Friend Sub Reload()
            _dirty = False
            Dim view = SourceView()
            If view IsNot _view Then
                If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf OnListChanged
                _view = view
                If _view IsNot Nothing Then AddHandler _view.ListChanged, AddressOf OnListChanged
            End If
            If view Is Nothing Then Return
            Dim known = _items.Where(Function(a) a.Row IsNot Nothing).ToDictionary(Function(a) a.Row)
            Dim items As New List(Of Appointment)
            For Each rowView As DataRowView In view
                If rowView.IsNew Then Continue For
                Dim apt As Appointment = Nothing
                If Not known.TryGetValue(rowView.Row, apt) Then apt = New Appointment With {.Storage = Me, .Row = rowView.Row, .Stored = True}
                known.Remove(rowView.Row)
                ReadRow(apt, rowView.Row)
                items.Add(apt)
            Next
            For Each gone In known.Values
                gone.Row = Nothing
                gone.Stored = False
            Next
            _items = items
        End Sub

        Private Sub WriteRow(apt As Appointment, row As DataRow)
            Dim m = Mappings
            SetColumn(row, m.Start, apt._start)
            SetColumn(row, m.End, apt._end)
            SetColumn(row, m.Subject, apt._subject)
            SetColumn(row, m.Location, apt._location)
            SetColumn(row, m.Description, apt._description)
            SetColumn(row, m.AllDay, apt._allDay)
            SetColumn(row, m.Label, apt._labelId)
            SetColumn(row, m.Status, apt._statusId)
            SetColumn(row, m.Type, CInt(apt._type))
            SetColumn(row, m.ResourceId, apt._resourceId)
            apt._recurrenceXml = apt.RecurrenceXml()
            SetColumn(row, m.RecurrenceInfo, apt._recurrenceXml)
            apt._reminderXml = apt.ReminderXml()
            SetColumn(row, m.ReminderInfo, apt._reminderXml)
            For Each mapping In CustomFieldMappings
                SetColumn(row, mapping.Member, apt.CustomFields(mapping.Name))
            Next
        End Sub

        ' Key columns the table numbers itself are left to it.
        Private Shared Sub SetColumn(row As DataRow, column As String, value As Object)
            If String.IsNullOrEmpty(column) OrElse Not row.Table.Columns.Contains(column) Then Return
            Dim col = row.Table.Columns(column)
            If col.AutoIncrement OrElse col.ReadOnly Then Return
            If value Is Nothing Then value = DBNull.Value
            If Not Equals(row(col), value) Then row(col) = value
        End Sub

        Private Shared Function GetColumn(row As DataRow, column As String) As Object
            If String.IsNullOrEmpty(column) OrElse Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Return Nothing
            Return row(column)
        End Function

        Private Sub ReadRow(apt As Appointment, row As DataRow)
            Dim m = Mappings
            apt._start = CDate(If(GetColumn(row, m.Start), Date.MinValue))
            apt._end = CDate(If(GetColumn(row, m.End), apt._start))
            apt._subject = CStr(GetColumn(row, m.Subject))
            apt._location = CStr(GetColumn(row, m.Location))
            apt._description = CStr(GetColumn(row, m.Description))
            apt._allDay = CBool(If(GetColumn(row, m.AllDay), False))
            apt._labelId = CInt(If(GetColumn(row, m.Label), 0))
            apt._statusId = CInt(If(GetColumn(row, m.Status), 0))
            apt._resourceId = GetColumn(row, m.ResourceId)
            Dim recurrenceXml = CStr(GetColumn(row, m.RecurrenceInfo))
            If recurrenceXml <> apt._recurrenceXml Then
                apt._recurrence = If(String.IsNullOrEmpty(recurrenceXml), Nothing, RecurrenceInfo.FromXml(recurrenceXml))
                apt._recurrenceXml = recurrenceXml
            End If
            apt._type = If(apt._recurrence Is Nothing, AppointmentType.Normal, AppointmentType.Pattern)
            Dim reminderXml = CStr(GetColumn(row, m.ReminderInfo))
            If reminderXml <> apt._reminderXml Then
                apt._reminder = If(String.IsNullOrEmpty(reminderXml), Nothing, Reminder.FromXml(apt, reminderXml))
                apt._reminderXml = reminderXml
            End If
            For Each mapping In CustomFieldMappings
                apt.CustomFields.SetLoaded(mapping.Name, If(row.Table.Columns.Contains(mapping.Member), row(mapping.Member), DBNull.Value))
            Next
            apt.ClearOccurrences()
        End Sub
    End Class

    ''' <summary>
    ''' Only keeps the DataSource in this stub and loads no resources from it, whereas DevExpress
    ''' builds its resources from the data source through its resource mappings.
    ''' </summary>
    Public Class ResourceStorage
        Public Property DataSource As Object
    End Class

    Friend Enum AppointmentChange
        Inserted
        Changed
        Deleted
    End Enum

    Public Class SchedulerStorageBase
        Inherits Component
        Implements ISupportInitialize
        Private WithEvents _reminderTimer As New System.Windows.Forms.Timer With {.Interval = 15000, .Enabled = True}
        Private _enableReminders As Boolean = True
        Public Event AppointmentsInserted As EventHandler(Of PersistentObjectsEventArgs)
        Public Event AppointmentsChanged As EventHandler(Of PersistentObjectsEventArgs)
        Public Event AppointmentsDeleted As EventHandler(Of PersistentObjectsEventArgs)
        Public Event FilterAppointment As EventHandler(Of PersistentObjectCancelEventArgs)
        Public Event ReminderAlert As EventHandler(Of ReminderEventArgs)
        Friend Event ContentChanged As EventHandler

        Public Sub New()
            Appointments = New AppointmentStorage(Me)
        End Sub

        Public ReadOnly Property Appointments As AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage

        Public Function CreateAppointment(type As AppointmentType) As Appointment
            Return New Appointment With {.Storage = Appointments, ._type = type}
        End Function

        ' The appointments that meet the interval and that FilterAppointment lets through, a series as
        ' its occurrences.
        Public Function GetAppointments(start As Date, [end] As Date) As AppointmentBaseCollection
            Dim result As New AppointmentBaseCollection
            For Each apt In Appointments.Items
                If Not IsVisible(apt) Then Continue For
                If apt.Type = AppointmentType.Pattern Then
                    Dim index = 0
                    For Each occurrenceStart In apt.RecurrenceInfo.Starts(apt.Start)
                        If occurrenceStart >= [end] Then Exit For
                        If Meets(occurrenceStart, occurrenceStart + apt.Duration, start, [end]) Then result.Add(apt.GetOccurrence(index, occurrenceStart))
                        index += 1
                    Next
                ElseIf Meets(apt.Start, apt.End, start, [end]) Then
                    result.Add(apt)
                End If
            Next
            Return result
        End Function

        Private Shared Function Meets(aptStart As Date, aptEnd As Date, start As Date, [end] As Date) As Boolean
            Return aptStart < [end] AndAlso (aptEnd > start OrElse (aptStart = aptEnd AndAlso aptStart >= start))
        End Function

        Private Function IsVisible(apt As Appointment) As Boolean
            Dim e As New PersistentObjectCancelEventArgs(apt)
            RaiseEvent FilterAppointment(Me, e)
            Return Not e.Cancel
        End Function

        Public Property EnableReminders As Boolean
            Get
                Return _enableReminders
            End Get
            Set(value As Boolean)
                _enableReminders = value
                _reminderTimer.Enabled = value
            End Set
        End Property

        ' Milliseconds between two checks for reminders that fall due.
        Public Property RemindersCheckInterval As Integer
            Get
                Return _reminderTimer.Interval
            End Get
            Set(value As Integer)
                _reminderTimer.Interval = value
            End Set
        End Property

        ' Raises ReminderAlert for the reminders due now; they alert again at each check until snoozed or dismissed.
        Public Sub TriggerAlerts()
            If Not _enableReminders Then Return
            Dim notifications As New ReminderAlertNotificationCollection
            For Each apt In Appointments.Items
                Dim due = If(apt.Reminder Is Nothing, Nothing, apt.Reminder.DueAppointment())
                If due IsNot Nothing Then notifications.Add(New ReminderAlertNotification(due))
            Next
            If notifications.Count > 0 Then RaiseEvent ReminderAlert(Me, New ReminderEventArgs(notifications))
        End Sub

        Private Sub OnReminderTimerTick(sender As Object, e As EventArgs) Handles _reminderTimer.Tick
            TriggerAlerts()
        End Sub

        Friend Sub OnAppointmentsChanged(change As AppointmentChange, apt As Appointment)
            Dim e As New PersistentObjectsEventArgs(New Appointment() {apt})
            Select Case change
                Case AppointmentChange.Inserted : RaiseEvent AppointmentsInserted(Me, e)
                Case AppointmentChange.Changed : RaiseEvent AppointmentsChanged(Me, e)
                Case Else : RaiseEvent AppointmentsDeleted(Me, e)
            End Select
            OnContentChanged()
        End Sub

        Friend Sub OnContentChanged()
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Appointments.Reload()
            OnContentChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _reminderTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class SchedulerStorage
        Inherits SchedulerStorageBase

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace
