Imports System.Resources

Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraPrinting
Imports System.ComponentModel


Public NotInheritable Class GridIBindingListReminderRecord
    Implements IEditableObject

    Private mfIcon As Integer
    Private mfLabel, mfDescription, mfTime, mfIndex, mfID As String
    Private mfSort As Integer
    ''' <summary>
    ''' Owning list, used to raise ItemChanged and to remove an uncommitted row on cancel; it is
    ''' Nothing for records made with the parameterless constructor, and such records never
    ''' notify anyone.
    ''' </summary>
    Private mfRecords As GridIBindingListReminderRecords
    ''' <summary>
    ''' False only for rows created through AddNew (the one-argument constructor), until EndEdit
    ''' runs; while it is False, CancelEdit removes the row from the list.
    ''' </summary>
    Private mbCommitted As Boolean
    ''' <summary>
    ''' Set by the first BeginEdit of an edit and cleared by EndEdit or CancelEdit; CancelEdit
    ''' restores the snapshot only while it is True.
    ''' </summary>
    Private mbChanged As Boolean
    ''' <summary>
    ''' Snapshot of the values taken at BeginEdit; TempRecord creates it on first use and reuses
    ''' it for every later edit.
    ''' </summary>
    Private mrOldRecord As GridIBindingListReminderRecord

    ''' <summary>
    ''' Leaves every field at its default, with strings Nothing and no owning list, so setters
    ''' on such a record raise no notification; TempRecord relies on this to fill a silent
    ''' snapshot.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Used by AddNew: the row starts empty and uncommitted, so if the grid cancels the new
    ''' row, CancelEdit takes it back out of the list.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListReminderRecords)
        mfRecords = fRecords
        mfIcon = 0
        mfLabel = ""
        mfDescription = ""
        mfTime = ""
        mfIndex = ""
        mfID = ""
        mfSort = 0
        mbCommitted = False
    End Sub

    ''' <summary>
    ''' Used for rows loaded with existing data; they start committed, so cancelling an edit
    ''' only restores values and never removes the row.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListReminderRecords, ByVal fIcon As Integer, ByVal fLabel As String, ByVal fDescription As String, ByVal fTime As String, ByVal fIndex As String, ByVal fID As String, ByVal fSort As Integer)
        mfRecords = fRecords
        mfIcon = fIcon
        mfLabel = fLabel
        mfDescription = fDescription
        mfTime = fTime
        mfIndex = fIndex
        mfID = fID
        mfSort = fSort
        mbCommitted = True
    End Sub

    ''' <summary>
    ''' Reports this row as changed at its current position; IndexOf searches the list on every
    ''' call, so the cost grows with the list length.
    ''' </summary>
    Private Sub Changed()
        ' Detached records, such as the edit snapshot, have no list to notify.
        If mfRecords Is Nothing Then Return

        ' The position is found by reference, since the record does not override Equals; for
        ' example, the third row yields 2, and the grid redraws row 2.
        mfRecords.OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, mfRecords.IndexOf(Me)))
    End Sub

    ''' <summary>
    ''' Like every setter below, this assigns first and then calls Changed, so handlers that
    ''' read the row already see the new value; it raises ItemChanged even when the value did
    ''' not change.
    ''' </summary>
    Public Property Icon() As Integer
        Get
            Return mfIcon

        End Get

        Set(ByVal Value As Integer)
            mfIcon = Value

            Changed()

        End Set

    End Property

    Public Property Label() As String
        Get
            Return mfLabel

        End Get

        Set(ByVal Value As String)
            mfLabel = Value

            Changed()

        End Set

    End Property

    Public Property Description() As String
        Get
            Return mfDescription

        End Get

        Set(ByVal Value As String)
            mfDescription = Value

            Changed()

        End Set

    End Property

    Public Property Time() As String
        Get
            Return mfTime

        End Get

        Set(ByVal Value As String)
            mfTime = Value

            Changed()

        End Set

    End Property

    Public Property ID() As String
        Get
            Return mfID

        End Get

        Set(ByVal Value As String)
            mfID = Value

            Changed()

        End Set

    End Property

    Public Property [Index]() As String
        Get
            Return mfIndex

        End Get

        Set(ByVal Value As String)
            mfIndex = Value

            Changed()

        End Set

    End Property

    Public Property [Sort]() As Integer
        Get
            Return mfSort

        End Get

        Set(ByVal Value As Integer)
            mfSort = Value

            Changed()

        End Set

    End Property

    ''' <summary>
    ''' Copies all seven values through the public setters, so on a record that belongs to a
    ''' list this raises seven ItemChanged events, one per property.
    ''' </summary>
    Public Sub Assign(ByVal rec As GridIBindingListReminderRecord)
        Icon = rec.Icon
        Label = rec.Label
        Description = rec.Description
        Time = rec.Time
        [Index] = rec.[Index]
        ID = rec.ID
        [Sort] = rec.[Sort]
    End Sub

    ''' <summary>
    ''' Creates the snapshot lazily with the parameterless constructor; the snapshot has no
    ''' owning list, so Assign into it raises nothing.
    ''' </summary>
    Private ReadOnly Property TempRecord() As GridIBindingListReminderRecord
        Get
            If mrOldRecord Is Nothing Then
                mrOldRecord = New GridIBindingListReminderRecord
            End If

            Return mrOldRecord
        End Get
    End Property

    ''' <summary>
    ''' Takes a snapshot of the current values when an edit starts; a further BeginEdit during
    ''' the same edit keeps it. For example, Label is "Math" at BeginEdit, the user types
    ''' "Physics", and CancelEdit copies "Math" back.
    ''' </summary>
    Public Sub BeginEdit() Implements System.ComponentModel.IEditableObject.BeginEdit
        If mbChanged = False Then
            mbChanged = True
            TempRecord.Assign(Me)
        End If

    End Sub

    ''' <summary>
    ''' Undoes the edit: a row that was never committed is removed from the list, which raises
    ''' ItemDeleted; a committed row gets the snapshot values back if BeginEdit ran since the
    ''' last EndEdit or CancelEdit.
    ''' </summary>
    Public Sub CancelEdit() Implements System.ComponentModel.IEditableObject.CancelEdit
        If mbCommitted = False Then
            CType(mfRecords, IList).Remove(Me)
        ElseIf mbChanged = True Then
            Me.Assign(TempRecord)
        End If
        mbChanged = False

    End Sub

    ''' <summary>
    ''' Accepts the edit: the row becomes committed, so a later CancelEdit no longer removes it,
    ''' and no snapshot is restored until the next BeginEdit.
    ''' </summary>
    Public Sub EndEdit() Implements System.ComponentModel.IEditableObject.EndEdit
        mbCommitted = True
        mbChanged = False

    End Sub

End Class

''' <summary>
''' List of reminder records for grid binding. Inserts and removals made through
''' CollectionBase's List raise ItemAdded and ItemDeleted, and each record's setters raise
''' ItemChanged through OnListChanged. Sorting, searching and indexes are not offered.
''' </summary>
Public NotInheritable Class GridIBindingListReminderRecords
    Inherits CollectionBase
    Implements IBindingList

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Goes through CollectionBase.List, so OnInsertComplete fires and bound grids get
    ''' ItemAdded at the new index; the record keeps whatever owning list it was built with.
    ''' </summary>
    Public Sub Add(ByVal [record] As GridIBindingListReminderRecord)
        Me.List.Add(Record)

    End Sub

    ''' <summary>
    ''' Returns the row at a zero-based position; an index out of range throws
    ''' ArgumentOutOfRangeException from the underlying list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal [idx] As Integer) As GridIBindingListReminderRecord
        Get
            Return CType(Me.List.Item([idx]), GridIBindingListReminderRecord)

        End Get
    End Property

    ''' <summary>
    ''' Returns -1 when the record is not in the list; records call this to locate themselves
    ''' before raising ItemChanged.
    ''' </summary>
    Public Function IndexOf(ByVal [record] As GridIBindingListReminderRecord) As Integer
        Return Me.List.IndexOf([record])

    End Function

    ''' <summary>
    ''' Called by the grid for its new-row line: the record is owned by this list and
    ''' uncommitted, and adding it raises ItemAdded. For example, with three rows it lands at
    ''' index 3; if the user cancels, CancelEdit removes it and ItemDeleted is raised for index
    ''' 3.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim fRecord As GridIBindingListReminderRecord

        fRecord = New GridIBindingListReminderRecord(Me)

        Me.List.Add(fRecord)

        Return fRecord
    End Function

    ''' <summary>
    ''' The grid may edit, add and delete rows without restriction.
    ''' </summary>
    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True

        End Get
    End Property


    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return True

        End Get
    End Property

    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return True

        End Get
    End Property

    ''' <summary>
    ''' Private event that holds the subscribers; ListChanged below only adds handlers to it and
    ''' removes them.
    ''' </summary>
    Private Event listChangedHandler As System.ComponentModel.ListChangedEventHandler

    ''' <summary>
    ''' The public notification that IBindingList requires; its RaiseEvent block is empty, so
    ''' notifications are raised only through OnListChanged.
    ''' </summary>
    Public Custom Event ListChanged As System.ComponentModel.ListChangedEventHandler Implements System.ComponentModel.IBindingList.ListChanged
        AddHandler(ByVal value As System.ComponentModel.ListChangedEventHandler)
            AddHandler listChangedHandler, value
        End AddHandler

        RemoveHandler(ByVal value As System.ComponentModel.ListChangedEventHandler)
            RemoveHandler listChangedHandler, value
        End RemoveHandler

        RaiseEvent(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Shared entry point for list-level notifications and for records' ItemChanged; checking
    ''' the backing delegate of listChangedHandler skips the raise when no grid is bound.
    ''' </summary>
    Friend Sub OnListChanged(ByVal args As ListChangedEventArgs)
        If Not listChangedHandlerEvent Is Nothing Then RaiseEvent listChangedHandler(Me, args)

    End Sub

    ''' <summary>
    ''' Runs after CollectionBase has removed the item, so index is the position the row had
    ''' before removal.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))

    End Sub

    ''' <summary>
    ''' Runs after the insert; index is the new row's position.
    ''' </summary>
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))

    End Sub

    ''' <summary>
    ''' Sorting, searching and index operations throw NotSupportedException; SupportsSorting and
    ''' SupportsSearching both return False, so binders that check them do not call these.
    ''' </summary>
    Public Sub AddIndex(ByVal pd As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex
        Throw New NotSupportedException()

    End Sub

    Public Sub ApplySort(ByVal pd As System.ComponentModel.PropertyDescriptor, ByVal dir As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort
        Throw New NotSupportedException()

    End Sub

    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find
        Throw New NotSupportedException()

    End Function

    ''' <summary>
    ''' False, so binders treat the row order as insertion order.
    ''' </summary>
    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            Return False

        End Get
    End Property

    Public Sub RemoveIndex(ByVal pd As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
        Throw New NotSupportedException()

    End Sub

    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort
        Throw New NotSupportedException()

    End Sub

    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get
            Throw New NotSupportedException()

        End Get
    End Property

    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Throw New NotSupportedException()

        End Get
    End Property

    ''' <summary>
    ''' True tells bound controls to rely on ListChanged for updates.
    ''' </summary>
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            Return True

        End Get
    End Property

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False

        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            Return False

        End Get
    End Property

End Class

''' <summary>
''' Row object for one task in today's list; it follows the same notify-on-set and snapshot-undo
''' pattern as the reminder record, with date and done fields in place of time, index and sort.
''' </summary>
Public NotInheritable Class GridIBindingListTodayRecord
    Implements IEditableObject

    Private mfIcon As Integer
    Private mfLabel, mfDescription, mfID As String
    Private mfStartDate, mfStartTime As Date
    Private mfDoneData As Boolean
    Private mfRecords As GridIBindingListTodayRecords
    Private mbCommitted As Boolean
    Private mbChanged As Boolean
    Private mrOldRecord As GridIBindingListTodayRecord

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Row created by AddNew: both date fields start at today's date with a midnight time,
    ''' DoneData starts True, and the row stays uncommitted until EndEdit.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListTodayRecords)
        mfRecords = fRecords
        mfIcon = 0
        mfLabel = ""
        mfDescription = ""
        mfStartDate = Today
        mfStartTime = Today
        mfDoneData = True
        mfID = ""
        mbCommitted = False
    End Sub

    ''' <summary>
    ''' Used for rows loaded with existing data; the row starts committed, so CancelEdit only
    ''' restores its values.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListTodayRecords, ByVal fIcon As Integer, ByVal fLabel As String, _
                   ByVal fDescription As String, ByVal fStartDate As Date, ByVal fStartTime As Date, _
                   ByVal fDoneData As Boolean, ByVal fID As String)
        mfRecords = fRecords
        mfIcon = fIcon
        mfLabel = fLabel
        mfDescription = fDescription
        mfStartDate = fStartDate
        mfStartTime = fStartTime
        mfDoneData = fDoneData
        mfID = fID
        mbCommitted = True
    End Sub

    ''' <summary>
    ''' Raises ItemChanged at this row's current position, found by a reference search; it does
    ''' nothing for the snapshot record, which has no list.
    ''' </summary>
    Private Sub Changed()
        If mfRecords Is Nothing Then Return

        mfRecords.OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, mfRecords.IndexOf(Me)))
    End Sub

    ''' <summary>
    ''' Each setter stores the value and then raises ItemChanged, even if the value did not
    ''' change.
    ''' </summary>
    Public Property Icon() As Integer
        Get
            Return mfIcon

        End Get

        Set(ByVal Value As Integer)
            mfIcon = Value

            Changed()

        End Set

    End Property

    Public Property Label() As String
        Get
            Return mfLabel

        End Get

        Set(ByVal Value As String)
            mfLabel = Value

            Changed()

        End Set

    End Property

    Public Property Description() As String
        Get
            Return mfDescription

        End Get

        Set(ByVal Value As String)
            mfDescription = Value

            Changed()

        End Set

    End Property

    Public Property StartDate() As Date
        Get
            Return mfStartDate

        End Get

        Set(ByVal Value As Date)
            mfStartDate = Value

            Changed()

        End Set

    End Property

    Public Property StartTime() As Date
        Get
            Return mfStartTime

        End Get

        Set(ByVal Value As Date)
            mfStartTime = Value

            Changed()

        End Set

    End Property

    Public Property DoneData() As Boolean
        Get
            Return mfDoneData

        End Get

        Set(ByVal Value As Boolean)
            mfDoneData = Value

            Changed()

        End Set

    End Property

    Public Property ID() As String
        Get
            Return mfID

        End Get

        Set(ByVal Value As String)
            mfID = Value

            Changed()

        End Set

    End Property

    ''' <summary>
    ''' Copies all seven values through the setters, raising one ItemChanged per property when
    ''' this record belongs to a list.
    ''' </summary>
    Public Sub Assign(ByVal rec As GridIBindingListTodayRecord)
        Icon = rec.Icon
        Label = rec.Label
        Description = rec.Description
        StartDate = rec.StartDate
        StartTime = rec.StartTime
        DoneData = rec.DoneData
        ID = rec.ID
    End Sub

    ''' <summary>
    ''' The snapshot is built once with the parameterless constructor, so filling it notifies no
    ''' list.
    ''' </summary>
    Private ReadOnly Property TempRecord() As GridIBindingListTodayRecord
        Get
            If mrOldRecord Is Nothing Then
                mrOldRecord = New GridIBindingListTodayRecord
            End If

            Return mrOldRecord
        End Get
    End Property

    ''' <summary>
    ''' The snapshot taken when an edit starts is what CancelEdit restores; a further BeginEdit
    ''' during the same edit keeps it. For example, if DoneData is False at BeginEdit and gets
    ''' ticked to True, cancelling sets it back to False.
    ''' </summary>
    Public Sub BeginEdit() Implements System.ComponentModel.IEditableObject.BeginEdit
        If mbChanged = False Then
            mbChanged = True
            TempRecord.Assign(Me)
        End If

    End Sub

    ''' <summary>
    ''' An uncommitted row from AddNew is removed, which raises ItemDeleted; a committed row's
    ''' values are restored only if BeginEdit ran since the last EndEdit or CancelEdit.
    ''' </summary>
    Public Sub CancelEdit() Implements System.ComponentModel.IEditableObject.CancelEdit
        If mbCommitted = False Then
            CType(mfRecords, IList).Remove(Me)
        ElseIf mbChanged = True Then
            Me.Assign(TempRecord)
        End If
        mbChanged = False

    End Sub

    ''' <summary>
    ''' Commits the row and clears the pending-restore flag.
    ''' </summary>
    Public Sub EndEdit() Implements System.ComponentModel.IEditableObject.EndEdit
        mbCommitted = True
        mbChanged = False

    End Sub

End Class

''' <summary>
''' List of today's records for grid binding, working like the reminder list: inserts raise
''' ItemAdded, removals raise ItemDeleted, record setters raise ItemChanged, and sorting and
''' searching are not offered.
''' </summary>
Public NotInheritable Class GridIBindingListTodayRecords
    Inherits CollectionBase
    Implements IBindingList
    Implements ITypedList

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Goes through CollectionBase.List, so bound grids receive ItemAdded.
    ''' </summary>
    Public Sub Add(ByVal [record] As GridIBindingListTodayRecord)
        Me.List.Add(Record)

    End Sub

    Default Public ReadOnly Property Item(ByVal [idx] As Integer) As GridIBindingListTodayRecord
        Get
            Return CType(Me.List.Item([idx]), GridIBindingListTodayRecord)

        End Get
    End Property

    Public Function IndexOf(ByVal [record] As GridIBindingListTodayRecord) As Integer
        Return Me.List.IndexOf([record])

    End Function

    ''' <summary>
    ''' Works like the reminder list's AddNew: the new row is owned by this list and stays
    ''' uncommitted until the grid calls EndEdit.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim fRecord As GridIBindingListTodayRecord

        fRecord = New GridIBindingListTodayRecord(Me)

        Me.List.Add(fRecord)

        Return fRecord
    End Function

    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True

        End Get
    End Property


    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return True

        End Get
    End Property

    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return True

        End Get
    End Property

    ''' <summary>
    ''' Subscriber store; ListChanged only adds handlers to it and removes them.
    ''' </summary>
    Private Event listChangedHandler As System.ComponentModel.ListChangedEventHandler

    Public Custom Event ListChanged As System.ComponentModel.ListChangedEventHandler Implements System.ComponentModel.IBindingList.ListChanged
        AddHandler(ByVal value As System.ComponentModel.ListChangedEventHandler)
            AddHandler listChangedHandler, value
        End AddHandler

        RemoveHandler(ByVal value As System.ComponentModel.ListChangedEventHandler)
            RemoveHandler listChangedHandler, value
        End RemoveHandler

        RaiseEvent(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Raises only when a handler is attached; records call this for ItemChanged.
    ''' </summary>
    Friend Sub OnListChanged(ByVal args As ListChangedEventArgs)
        If Not listChangedHandlerEvent Is Nothing Then RaiseEvent listChangedHandler(Me, args)

    End Sub

    ''' <summary>
    ''' index is the position the row had before it was removed.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))

    End Sub

    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))

    End Sub

    ''' <summary>
    ''' Unsupported operations throw; SupportsSorting and SupportsSearching return False, so
    ''' binders that check them do not call these.
    ''' </summary>
    Public Sub AddIndex(ByVal pd As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex
        Throw New NotSupportedException()

    End Sub

    Public Sub ApplySort(ByVal pd As System.ComponentModel.PropertyDescriptor, ByVal dir As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort
        Throw New NotSupportedException()

    End Sub

    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find
        Throw New NotSupportedException()

    End Function

    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            Return False

        End Get
    End Property

    Public Sub RemoveIndex(ByVal pd As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
        Throw New NotSupportedException()

    End Sub

    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort
        Throw New NotSupportedException()

    End Sub

    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get
            Throw New NotSupportedException()

        End Get
    End Property

    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Throw New NotSupportedException()

        End Get
    End Property

    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            Return True

        End Get
    End Property

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False

        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            Return False

        End Get
    End Property

    ''' <summary>
    ''' The columns a bound grid finds: the record's properties, with Icon, DoneData and ID also under
    ''' the names the list view reads them by (FormMain.ViewSwitching: the type, the done flag and the position in
    ''' its cache).
    ''' </summary>
    Public Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
        Dim fProperties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(GridIBindingListTodayRecord))
        Dim fFields As New List(Of PropertyDescriptor)(fProperties.Cast(Of PropertyDescriptor)())
        fFields.Add(New GridIBindingListTodayField(App.ResourceStrings.GetString(61923), fProperties("Icon")))
        fFields.Add(New GridIBindingListTodayField(App.ResourceStrings.GetString(62146), fProperties("DoneData")))
        fFields.Add(New GridIBindingListTodayField(App.ResourceStrings.GetString(1272), fProperties("ID")))
        Return New PropertyDescriptorCollection(fFields.ToArray())
    End Function

    Public Function GetListName(ByVal listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
        Return ""
    End Function

End Class

''' <summary>
''' A property of today's record under another name.
''' </summary>
Friend NotInheritable Class GridIBindingListTodayField
    Inherits PropertyDescriptor

    Private ReadOnly mfProperty As PropertyDescriptor

    Public Sub New(ByVal fName As String, ByVal fProperty As PropertyDescriptor)
        MyBase.New(fName, Nothing)
        mfProperty = fProperty
    End Sub

    Public Overrides ReadOnly Property ComponentType() As Type
        Get
            Return mfProperty.ComponentType
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return mfProperty.IsReadOnly
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As Type
        Get
            Return mfProperty.PropertyType
        End Get
    End Property

    Public Overrides Function GetValue(ByVal component As Object) As Object
        Return mfProperty.GetValue(component)
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
        mfProperty.SetValue(component, value)
    End Sub

    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        Return False
    End Function

    Public Overrides Sub ResetValue(ByVal component As Object)
    End Sub

    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        Return False
    End Function

End Class
