Imports System.ComponentModel
Imports System.Collections
Public NotInheritable Class GridIBindingListRecord
    Implements IEditableObject

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Used when the grid starts a new row: fills defaults and leaves bCommitted False, marking
    ''' the row as uncommitted so that CancelEdit removes it from mRecords until EndEdit has run
    ''' once.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListRecords)
        mRecords = fRecords
        Me.mClassName = ""
        Me.mCredits = 1
        Me.mClassColor = Color.White
        Me.mClassID = 0
        bCommitted = False
    End Sub
    ''' <summary>
    ''' Used for rows loaded with existing values: bCommitted starts True, so cancelling an edit
    ''' restores the old values but never removes the row.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListRecords, ByVal fClassName As String, ByVal fCredits As Double, ByVal fClassColor As Color, ByVal fOriginalName As String, ByVal fClassID As Integer)
        mRecords = fRecords
        mClassName = fClassName
        mCredits = fCredits
        mClassColor = fClassColor
        mOriginalName = fOriginalName
        mClassID = fClassID
        bCommitted = True
    End Sub
    ''' <summary>
    ''' Reports this record's position to listeners as an ItemChanged event, found by IndexOf on the
    ''' owning list; for example, a course in the third row raises ItemChanged with index 2. A
    ''' record with no owner returns early and raises nothing.
    ''' </summary>
    Private Sub Changed()
        If (mRecords Is Nothing) Then
            Return
        End If
        mRecords.OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, mRecords.IndexOf(Me)))
    End Sub

    Private mClassName As String
    Public Property ClassName As String
        Get
            Return mClassName
        End Get
        Set(value As String)
            ' The field is written before Changed runs, so a handler that reads the property when
            ' the event arrives sees the new value; every setter in these record classes keeps
            ' this order.
            mClassName = value
            Changed()
        End Set
    End Property
    Private mCredits As Double
    Public Property Credits As Double
        Get
            Return mCredits
        End Get
        Set(value As Double)
            mCredits = value
            Changed()
        End Set
    End Property
    Private mClassColor As Color
    Public Property ClassColor As Color
        Get
            Return mClassColor
        End Get
        Set(value As Color)
            mClassColor = value
            Changed()
        End Set
    End Property
    Private mOriginalName As String
    Public Property OriginalName As String
        Get
            Return mOriginalName
        End Get
        Set(value As String)
            mOriginalName = value
            Changed()
        End Set
    End Property
    Private mClassID As Integer
    Public Property ClassID As Integer
        Get
            Return mClassID
        End Get
        Set(value As Integer)
            mClassID = value
            Changed()
        End Set
    End Property
    ''' <summary>
    ''' Copies through the public setters rather than the fields, so on an owned record each of the
    ''' five assignments raises its own ItemChanged, five events per call; on the owner-less
    ''' snapshot none are raised.
    ''' </summary>
    Public Sub Assign(ByVal rec As GridIBindingListRecord)
        ClassName = rec.ClassName
        Credits = rec.Credits
        ClassColor = rec.ClassColor
        OriginalName = rec.OriginalName
        ClassID = rec.ClassID
    End Sub

    ''' <summary>
    ''' bCommitted becomes True once a row is committed (by the loading constructor or EndEdit);
    ''' bInEditMode is True from BeginEdit until EndEdit.
    ''' </summary>
    Private bCommitted As Boolean
    Private bInEditMode As Boolean
    Private mRecords As GridIBindingListRecords
    Private mSaved As GridIBindingListRecord
    ''' <summary>
    ''' The snapshot is created on first use and then reused for every later edit. It is built with
    ''' the parameterless constructor, so copying values into it never notifies the grid.
    ''' </summary>
    Private ReadOnly Property Saved As GridIBindingListRecord
        Get
            If (mSaved Is Nothing) Then
                mSaved = New GridIBindingListRecord()
            End If
            Return mSaved
        End Get
    End Property
    ''' <summary>
    ''' Each call overwrites the snapshot with the values at that moment, so a cancel rolls back to
    ''' the state of the most recent BeginEdit.
    ''' </summary>
    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        bInEditMode = True
        Saved.Assign(Me)
    End Sub
    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        ' A row that was never committed is taken out of the owning list through IList.Remove,
        ' which in turn reports an ItemDeleted to the grid, before any values are restored.
        If Not bCommitted Then CType(mRecords, IList).Remove(Me)
        ' Restoring goes through Assign, so an owned record raises one ItemChanged per field as
        ' the old values return.
        If bInEditMode Then
            Assign(Saved)
        End If
    End Sub
    ''' <summary>
    ''' Commits the row: from now on CancelEdit no longer removes it, and because bInEditMode is
    ''' cleared, a cancel without a new BeginEdit restores nothing.
    ''' </summary>
    Public Sub EndEdit() Implements IEditableObject.EndEdit
        bCommitted = True
        bInEditMode = False
    End Sub

End Class
Public NotInheritable Class GridIBindingListRecords
    Inherits CollectionBase
    Implements IBindingList

    Public Sub New()
    End Sub

    Public Sub Add(ByVal [record] As GridIBindingListRecord)
        List.Add([record])
    End Sub
    Default Public ReadOnly Property Item(ByVal idx As Integer) As GridIBindingListRecord
        Get
            Return DirectCast(List(idx), GridIBindingListRecord)
        End Get
    End Property
    Public Function IndexOf(ByVal [record] As GridIBindingListRecord) As Integer
        Return List.IndexOf([record])
    End Function
    Public Function AddNew() As Object Implements IBindingList.AddNew
        Dim record As GridIBindingListRecord = New GridIBindingListRecord(Me)
        List.Add(record)
        Return record
    End Function
    Public ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property
    Private Event listChangedHandler As ListChangedEventHandler
    Public Custom Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
        AddHandler(ByVal value As ListChangedEventHandler)
            AddHandler listChangedHandler, value
        End AddHandler
        RemoveHandler(ByVal value As ListChangedEventHandler)
            RemoveHandler listChangedHandler, value
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As ListChangedEventArgs)
        End RaiseEvent
    End Event
    Friend Sub OnListChanged(ByVal args As ListChangedEventArgs)
        RaiseEvent listChangedHandler(Me, args)
    End Sub
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    Public Sub AddIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.AddIndex
        Throw New NotSupportedException()
    End Sub
    Public Sub ApplySort(ByVal pd As PropertyDescriptor, ByVal dir As ListSortDirection) Implements IBindingList.ApplySort
        Throw New NotSupportedException()
    End Sub
    Public Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
        Throw New NotSupportedException()
    End Function
    Public ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property
    Public Sub RemoveIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.RemoveIndex
        Throw New NotSupportedException()
    End Sub
    Public Sub RemoveSort() Implements IBindingList.RemoveSort
        Throw New NotSupportedException()
    End Sub
    Public ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
        Get
            Throw New NotSupportedException()
        End Get
    End Property
    Public ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
        Get
            Throw New NotSupportedException()
        End Get
    End Property
    Public ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

End Class
''' <summary>
''' One colour-label row, built the same way as the course record: setters notify through the owning
''' list, and IEditableObject snapshots and rolls back edits.
''' </summary>
Public NotInheritable Class GridIBindingListColorRecord
    Implements IEditableObject

    ''' <summary>
    ''' Leaves mRecords Nothing, so this instance never raises change events; it serves as the Saved
    ''' snapshot.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' New-row defaults are empty strings and White; bCommitted False lets a cancelled new row
    ''' remove itself.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListColorRecords)
        mRecords = fRecords
        Me.mMode = ""
        Me.mType = ""
        Me.mName = ""
        Me.mLabelColor = Color.White
        Me.mLabelName = ""
        bCommitted = False
    End Sub
    ''' <summary>
    ''' Loaded rows start committed, so CancelEdit only restores values.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListColorRecords, ByVal fMode As String, ByVal fType As String, ByVal fName As String, ByVal fLabelColor As Color, ByVal fLabelName As String)
        mRecords = fRecords
        mMode = fMode
        mType = fType
        mName = fName
        mLabelColor = fLabelColor
        mLabelName = fLabelName
        bCommitted = True
    End Sub
    Private Sub Changed()
        If (mRecords Is Nothing) Then
            Return
        End If
        mRecords.OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, mRecords.IndexOf(Me)))
    End Sub

    Private mMode As String
    Public Property Mode As String
        Get
            Return mMode
        End Get
        Set(value As String)
            mMode = value
            Changed()
        End Set
    End Property
    Private mType As String
    ''' <summary>
    ''' Type is a reserved word in Visual Basic, so the declaration needs brackets, while member
    ''' access such as rec.Type does not.
    ''' </summary>
    Public Property [Type] As String
        Get
            Return mType
        End Get
        Set(value As String)
            mType = value
            Changed()
        End Set
    End Property
    Private mLabelColor As Color
    Public Property LabelColor As Color
        Get
            Return mLabelColor
        End Get
        Set(value As Color)
            mLabelColor = value
            Changed()
        End Set
    End Property
    Private mName As String
    Public Property Name As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
            Changed()
        End Set
    End Property
    Private mLabelName As String
    Public Property LabelName As String
        Get
            Return mLabelName
        End Get
        Set(value As String)
            mLabelName = value
            Changed()
        End Set
    End Property
    ''' <summary>
    ''' Five setter calls, so an owned record raises five ItemChanged events.
    ''' </summary>
    Public Sub Assign(ByVal rec As GridIBindingListColorRecord)
        Mode = rec.Mode
        [Type] = rec.Type
        Name = rec.Name
        LabelColor = rec.LabelColor
        LabelName = rec.LabelName
    End Sub

    Private bCommitted As Boolean
    Private bInEditMode As Boolean
    Private mRecords As GridIBindingListColorRecords
    Private mSaved As GridIBindingListColorRecord
    Private ReadOnly Property Saved As GridIBindingListColorRecord
        Get
            If (mSaved Is Nothing) Then
                mSaved = New GridIBindingListColorRecord()
            End If
            Return mSaved
        End Get
    End Property
    ''' <summary>
    ''' Overwrites the snapshot with the current values each time it is called.
    ''' </summary>
    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        bInEditMode = True
        Saved.Assign(Me)
    End Sub
    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        ' An uncommitted row removes itself first, then any open edit is rolled back from the
        ' snapshot.
        If Not bCommitted Then CType(mRecords, IList).Remove(Me)
        If bInEditMode Then
            Assign(Saved)
        End If
    End Sub
    ''' <summary>
    ''' After this, cancelling keeps the row in the list.
    ''' </summary>
    Public Sub EndEdit() Implements IEditableObject.EndEdit
        bCommitted = True
        bInEditMode = False
    End Sub

End Class
''' <summary>
''' Holds colour records in the inner list that CollectionBase provides, and exposes them to a grid
''' through IBindingList. Adding, editing and removing are allowed and reported as ListChanged
''' events; sorting, searching and indexes are not supported.
''' </summary>
Public NotInheritable Class GridIBindingListColorRecords
    Inherits CollectionBase
    Implements IBindingList

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The index returned by List.Add is discarded. CollectionBase calls OnInsertComplete after the
    ''' add, so the grid receives ItemAdded. The record keeps whatever owner it was constructed
    ''' with.
    ''' </summary>
    Public Sub Add(ByVal [record] As GridIBindingListColorRecord)
        List.Add([record])
    End Sub
    ''' <summary>
    ''' An index outside 0 to Count minus 1 makes the inner list throw ArgumentOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal idx As Integer) As GridIBindingListColorRecord
        Get
            Return DirectCast(List(idx), GridIBindingListColorRecord)
        End Get
    End Property
    ''' <summary>
    ''' Matches by reference, because the record classes do not override Equals: two records with
    ''' identical values are still distinct, and -1 means the record is not in this list.
    ''' </summary>
    Public Function IndexOf(ByVal [record] As GridIBindingListColorRecord) As Integer
        Return List.IndexOf([record])
    End Function
    ''' <summary>
    ''' Called by the grid when the user starts a new row. The record is created with this list as
    ''' its owner and uncommitted, then appended; with four rows already present it lands at index
    ''' 4, and ItemAdded(4) is raised before it is returned.
    ''' </summary>
    Public Function AddNew() As Object Implements IBindingList.AddNew
        Dim record As GridIBindingListColorRecord = New GridIBindingListColorRecord(Me)
        List.Add(record)
        Return record
    End Function
    Public ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' The private event stores the subscribers. The public custom event only forwards adding and
    ''' removing handlers, and its RaiseEvent block is empty, so notifications go out only through
    ''' OnListChanged.
    ''' </summary>
    Private Event listChangedHandler As ListChangedEventHandler
    Public Custom Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
        AddHandler(ByVal value As ListChangedEventHandler)
            AddHandler listChangedHandler, value
        End AddHandler
        RemoveHandler(ByVal value As ListChangedEventHandler)
            RemoveHandler listChangedHandler, value
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As ListChangedEventArgs)
        End RaiseEvent
    End Event
    ''' <summary>
    ''' Friend so that records in the same assembly can report their own changes; with no
    ''' subscribers the RaiseEvent does nothing.
    ''' </summary>
    Friend Sub OnListChanged(ByVal args As ListChangedEventArgs)
        RaiseEvent listChangedHandler(Me, args)
    End Sub
    ''' <summary>
    ''' Called by CollectionBase after an item has left the inner list, with the index it had.
    ''' Removing index 1 of three rows reports ItemDeleted(1), and the row formerly at 2 is now at
    ''' 1. Clear uses OnClearComplete, which is not overridden here, so clearing raises no event.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub
    ''' <summary>
    ''' Runs after List.Add or an insert succeeds, so listeners see the item already in place at the
    ''' given index.
    ''' </summary>
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    ''' <summary>
    ''' The indexing, sorting and searching members throw NotSupportedException; SupportsSorting and
    ''' SupportsSearching return False, so a binder is told not to use them.
    ''' </summary>
    Public Sub AddIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.AddIndex
        Throw New NotSupportedException()
    End Sub
    Public Sub ApplySort(ByVal pd As PropertyDescriptor, ByVal dir As ListSortDirection) Implements IBindingList.ApplySort
        Throw New NotSupportedException()
    End Sub
    Public Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
        Throw New NotSupportedException()
    End Function
    Public ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property
    Public Sub RemoveIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.RemoveIndex
        Throw New NotSupportedException()
    End Sub
    Public Sub RemoveSort() Implements IBindingList.RemoveSort
        Throw New NotSupportedException()
    End Sub
    Public ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
        Get
            Throw New NotSupportedException()
        End Get
    End Property
    Public ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
        Get
            Throw New NotSupportedException()
        End Get
    End Property
    ''' <summary>
    ''' Tells bound controls to rely on the ListChanged events raised above rather than refreshing
    ''' on their own.
    ''' </summary>
    Public ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

End Class
''' <summary>
''' One grade-range row with the same change-notification and edit/rollback pattern as the other
''' record classes.
''' </summary>
Public NotInheritable Class GridIBindingListGPARecord
    Implements IEditableObject

    ''' <summary>
    ''' Owner-less instance used as the Saved snapshot; it never raises events.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' New rows default to the range 1 to 1 with an empty grade and start uncommitted. Values are
    ''' stored as given; nothing here orders NumFrom against NumTo.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListGPARecords)
        mRecords = fRecords
        Me.mNumFrom = 1
        Me.mNumTo = 1
        Me.mGrade = ""
        bCommitted = False
    End Sub
    ''' <summary>
    ''' Rows built from existing values start committed, so cancelling never removes them.
    ''' </summary>
    Public Sub New(ByVal fRecords As GridIBindingListGPARecords, ByVal fNumFrom As Integer, ByVal fNumTo As Integer, ByVal fGrade As String)
        mRecords = fRecords
        mNumFrom = fNumFrom
        mNumTo = fNumTo
        mGrade = fGrade
        bCommitted = True
    End Sub
    Private Sub Changed()
        If (mRecords Is Nothing) Then
            Return
        End If
        mRecords.OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, mRecords.IndexOf(Me)))
    End Sub

    Private mNumFrom As Integer
    Public Property NumFrom As Integer
        Get
            Return mNumFrom
        End Get
        Set(value As Integer)
            mNumFrom = value
            Changed()
        End Set
    End Property
    Private mNumTo As Integer
    Public Property NumTo As Integer
        Get
            Return mNumTo
        End Get
        Set(value As Integer)
            mNumTo = value
            Changed()
        End Set
    End Property
    Private mGrade As String
    Public Property Grade As String
        Get
            Return mGrade
        End Get
        Set(value As String)
            mGrade = value
            Changed()
        End Set
    End Property
    ''' <summary>
    ''' Three setter calls, so an owned record raises three ItemChanged events.
    ''' </summary>
    Public Sub Assign(ByVal rec As GridIBindingListGPARecord)
        NumFrom = rec.NumFrom
        NumTo = rec.NumTo
        Grade = rec.Grade
    End Sub

    Private bCommitted As Boolean
    Private bInEditMode As Boolean
    Private mRecords As GridIBindingListGPARecords
    Private mSaved As GridIBindingListGPARecord
    Private ReadOnly Property Saved As GridIBindingListGPARecord
        Get
            If (mSaved Is Nothing) Then
                mSaved = New GridIBindingListGPARecord()
            End If
            Return mSaved
        End Get
    End Property
    ''' <summary>
    ''' Overwrites the snapshot with the values current at this call.
    ''' </summary>
    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        bInEditMode = True
        Saved.Assign(Me)
    End Sub
    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        ' An uncommitted row leaves the list (ItemDeleted) before the snapshot is restored.
        If Not bCommitted Then CType(mRecords, IList).Remove(Me)
        If bInEditMode Then
            Me.Assign(Saved)
        End If
    End Sub
    ''' <summary>
    ''' Commits the row, so later cancels keep it in the list.
    ''' </summary>
    Public Sub EndEdit() Implements IEditableObject.EndEdit
        bCommitted = True
        bInEditMode = False
    End Sub

End Class
''' <summary>
''' The list for grade-range records, matching the colour list: CollectionBase storage plus
''' IBindingList change notification, with no sorting or searching.
''' </summary>
Public NotInheritable Class GridIBindingListGPARecords
    Inherits System.Collections.CollectionBase
    Implements IBindingList

    Public Sub New()
    End Sub

    Public Sub Add(ByVal [record] As GridIBindingListGPARecord)
        List.Add([record])
    End Sub
    Default Public ReadOnly Property Item(ByVal idx As Integer) As GridIBindingListGPARecord
        Get
            Return DirectCast(List(idx), GridIBindingListGPARecord)
        End Get
    End Property
    Public Function IndexOf(ByVal [record] As GridIBindingListGPARecord) As Integer
        Return List.IndexOf([record])
    End Function
    ''' <summary>
    ''' Appends a new uncommitted record owned by this list; the ItemAdded event carries its index,
    ''' equal to the old Count.
    ''' </summary>
    Public Function AddNew() As Object Implements IBindingList.AddNew
        Dim record As GridIBindingListGPARecord = New GridIBindingListGPARecord(Me)
        List.Add(record)
        Return record
    End Function
    Public ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Subscribers live in the private event, and the public event's empty RaiseEvent means that
    ''' only OnListChanged delivers notifications.
    ''' </summary>
    Private Event listChangedHandler As ListChangedEventHandler
    Public Custom Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
        AddHandler(ByVal value As ListChangedEventHandler)
            AddHandler listChangedHandler, value
        End AddHandler
        RemoveHandler(ByVal value As ListChangedEventHandler)
            RemoveHandler listChangedHandler, value
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As ListChangedEventArgs)
        End RaiseEvent
    End Event
    Friend Sub OnListChanged(ByVal args As ListChangedEventArgs)
        RaiseEvent listChangedHandler(Me, args)
    End Sub
    ''' <summary>
    ''' Reports the index the removed item held before CollectionBase shifted later rows down.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    ''' <summary>
    ''' The unsupported operations throw, in line with the Supports properties below that return
    ''' False.
    ''' </summary>
    Public Sub AddIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.AddIndex
        Throw New NotSupportedException()
    End Sub
    Public Sub ApplySort(ByVal pd As PropertyDescriptor, ByVal dir As ListSortDirection) Implements IBindingList.ApplySort
        Throw New NotSupportedException()
    End Sub
    Public Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
        Throw New NotSupportedException()
    End Function
    Public ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property
    Public Sub RemoveIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.RemoveIndex
        Throw New NotSupportedException()
    End Sub
    Public Sub RemoveSort() Implements IBindingList.RemoveSort
        Throw New NotSupportedException()
    End Sub
    Public ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
        Get
            Throw New NotSupportedException()
        End Get
    End Property
    Public ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
        Get
            Throw New NotSupportedException()
        End Get
    End Property
    Public ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

End Class
