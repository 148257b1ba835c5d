' Defines LINQ to SQL entity classes for two tables: Schedule rows mapped onto the class of the
' same name, and Terms rows onto Term. Every column is a private field with a public property, and
' the Column attribute names that field as its Storage, so rows loaded from the database are
' written straight into the fields without running the setters. Each setter does nothing when the
' new value equals the current one. Otherwise it raises PropertyChanging, stores the value, then
' raises PropertyChanged with the property name. A DataContext relies on that order to learn an
' entity is about to change before the field is overwritten.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' A Table attribute with no Name maps the class to a table of the same name, Schedule, unlike Term
''' below, which names its table explicitly.
''' </summary>
<Table()> _
Public Class Schedule
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance, with an empty property name, is reused for every PropertyChanging
    ''' notification from every Schedule. The change tracker only needs to know that some change is
    ''' coming, so a new argument object per call would add nothing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Holds the database identity value. It stays 0 on a new object until an insert is submitted
    ''' and the generated key is synced back.
    ''' </summary>
    Private _ID As Int32

    ''' <summary>
    ''' Nullable integers map columns that allow NULL, so Nothing here means the row's column is
    ''' NULL, not 0.
    ''' </summary>
    Private _Kind As Nullable(Of Int32)

    Private _Type As Nullable(Of Int32)

    ''' <summary>
    ''' Nothing means no date is stored. A value is kept as a plain DateTime with no time zone
    ''' conversion in this class.
    ''' </summary>
    Private _StartDate As Nullable(Of DateTime)

    Private _EndDate As Nullable(Of DateTime)

    Private _AllDay As Nullable(Of Boolean)

    ''' <summary>
    ''' String fields use Nothing for NULL, which is distinct from an empty string in both the
    ''' setters and the database.
    ''' </summary>
    Private _Subject As String

    Private _Location As String

    Private _Description As String

    Private _Status As Nullable(Of Int32)

    Private _Label As Nullable(Of Int32)

    Private _ResourceID As Nullable(Of Int32)

    Private _RecurrenceInfo As String

    Private _OccurrenceCount As Nullable(Of Int32)

    Private _ReminderInfo As String

    Private _ReminderTime As String

    Private _ReminderSet As Nullable(Of Int32)

    Private _ClassID As Nullable(Of Int32)

    Private _TermID As Nullable(Of Int32)

    Private _DueDate As Nullable(Of DateTime)

    ''' <summary>
    ''' Although these columns hold things like priority, time and percentages, they are mapped as
    ''' short text (NVarChar(10) or (20)). Code that does arithmetic on them has to parse the text
    ''' first.
    ''' </summary>
    Private _Priority As String

    Private _EstTime As String

    Private _PercentComplete As String

    Private _Done As Nullable(Of Boolean)

    Private _DateSet As Nullable(Of Boolean)

    Private _Score As String

    Private _Total As String

    Private _Grade As String

    Private _AssignmentType As String

    Private _TimeLeft As String

    Private _GradePercent As String

    Private _RTFDescription As String

    ''' <summary>
    ''' Mapped like any other text column, with lengths from the DbType of each property below.
    ''' </summary>
    Private _ScheduleTBD1 As String

    Private _ScheduleTBD2 As String

    Private _ScheduleTBD3 As String

    ''' <summary>
    ''' LINQ to SQL needs a parameterless constructor to create an entity for each row it reads. The
    ''' fields are then filled through Storage.
    ''' </summary>
    Public Sub New()
    End Sub


    ''' <summary>
    ''' IsDbGenerated leaves the value out of INSERT statements. AutoSync.OnInsert reads the new
    ''' identity back into _ID after SubmitChanges inserts the row. A key set here by hand on a new
    ''' object is therefore replaced by the database value.
    ''' </summary>
    <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Int32
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Int32)
            ' Plain integer comparison. Assigning the current value again raises no events and
            ' does not mark the entity as changed.
            If ((Me._ID = value) _
                        = False) Then
                ' Changing must come before the write so a tracking DataContext can capture the
                ' entity's state while it still holds the old value. Raising it after the
                ' assignment would let the original value be lost.
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property


    <Column(Storage:="_Kind", DbType:="Int")> _
    Public Property Kind() As Nullable(Of Int32)
        Get
            Return Me._Kind
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Nullable Equals treats two Nothing values as equal and Nothing versus a value as
            ' unequal. Setting 3 when Kind is Nothing raises both events, setting 3 again raises
            ' neither, and setting Nothing afterwards raises both.
            If (Me._Kind.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Kind = value
                Me.SendPropertyChanged("Kind")
            End If
        End Set
    End Property


    <Column(Storage:="_Type", DbType:="Int")> _
    Public Property Type() As Nullable(Of Int32)
        Get
            Return Me._Type
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If (Me._Type.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Type = value
                Me.SendPropertyChanged("Type")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Maps to the SQL DateTime type, so precision finer than that type's resolution is not kept
    ''' after a round trip through the database.
    ''' </summary>
    <Column(Storage:="_StartDate", DbType:="DateTime")> _
    Public Property StartDate() As Nullable(Of DateTime)
        Get
            Return Me._StartDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' DateTime equality compares ticks only and ignores DateTimeKind. A Local and a Utc
            ' value with the same ticks count as equal here, so switching between them raises no
            ' event and nothing is saved.
            If (Me._StartDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property


    <Column(Storage:="_EndDate", DbType:="DateTime")> _
    Public Property EndDate() As Nullable(Of DateTime)
        Get
            Return Me._EndDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            If (Me._EndDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Bit mapped to a nullable Boolean gives three states. Changing Nothing to False counts as a
    ''' change, because Nothing and False are unequal under Nullable Equals.
    ''' </summary>
    <Column(Storage:="_AllDay", DbType:="Bit")> _
    Public Property AllDay() As Nullable(Of Boolean)
        Get
            Return Me._AllDay
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (Me._AllDay.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._AllDay = value
                Me.SendPropertyChanged("AllDay")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The length in DbType is only a schema description. The setter accepts a string of any
    ''' length, and the limit is met only when the database receives the value.
    ''' </summary>
    <Column(Storage:="_Subject", DbType:="NVarChar(100)")> _
    Public Property Subject() As String
        Get
            Return Me._Subject
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals is ordinal, case sensitive and accepts Nothing on either side.
            ' Changing "math" to "Math" raises events, and so does changing Nothing to an empty
            ' string.
            If (String.Equals(Me._Subject, value) = False) Then
                Me.SendPropertyChanging()
                Me._Subject = value
                Me.SendPropertyChanged("Subject")
            End If
        End Set
    End Property


    <Column(Storage:="_Location", DbType:="NVarChar(100)")> _
    Public Property Location() As String
        Get
            Return Me._Location
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Location, value) = False) Then
                Me.SendPropertyChanging()
                Me._Location = value
                Me.SendPropertyChanged("Location")
            End If
        End Set
    End Property


    ''' <summary>
    ''' NText columns cannot be compared in a SQL WHERE clause. UpdateCheck.Never keeps this column
    ''' out of the optimistic concurrency check that LINQ to SQL adds to UPDATE statements, so two
    ''' edits to it do not conflict with each other.
    ''' </summary>
    <Column(Storage:="_Description", DbType:="NText", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property


    <Column(Storage:="_Status", DbType:="Int")> _
    Public Property Status() As Nullable(Of Int32)
        Get
            Return Me._Status
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If (Me._Status.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Status = value
                Me.SendPropertyChanged("Status")
            End If
        End Set
    End Property


    <Column(Storage:="_Label", DbType:="Int")> _
    Public Property Label() As Nullable(Of Int32)
        Get
            Return Me._Label
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If (Me._Label.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Label = value
                Me.SendPropertyChanged("Label")
            End If
        End Set
    End Property


    <Column(Storage:="_ResourceID", DbType:="Int")> _
    Public Property ResourceID() As Nullable(Of Int32)
        Get
            Return Me._ResourceID
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If (Me._ResourceID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ResourceID = value
                Me.SendPropertyChanged("ResourceID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stored as opaque NText. Nothing in these classes reads or interprets its contents, and like
    ''' Description it takes no part in update conflict checks.
    ''' </summary>
    <Column(Storage:="_RecurrenceInfo", DbType:="NText", UpdateCheck:=UpdateCheck.Never)> _
    Public Property RecurrenceInfo() As String
        Get
            Return Me._RecurrenceInfo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._RecurrenceInfo, value) = False) Then
                Me.SendPropertyChanging()
                Me._RecurrenceInfo = value
                Me.SendPropertyChanged("RecurrenceInfo")
            End If
        End Set
    End Property


    ''' <summary>
    ''' A nullable integer column with no relationship enforced in this class to RecurrenceInfo.
    ''' Keeping the two consistent is left to the code that sets them.
    ''' </summary>
    <Column(Storage:="_OccurrenceCount", DbType:="Int")> _
    Public Property OccurrenceCount() As Nullable(Of Int32)
        Get
            Return Me._OccurrenceCount
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If (Me._OccurrenceCount.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._OccurrenceCount = value
                Me.SendPropertyChanged("OccurrenceCount")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Another NText column excluded from concurrency checks through UpdateCheck.Never.
    ''' </summary>
    <Column(Storage:="_ReminderInfo", DbType:="NText", UpdateCheck:=UpdateCheck.Never)> _
    Public Property ReminderInfo() As String
        Get
            Return Me._ReminderInfo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ReminderInfo, value) = False) Then
                Me.SendPropertyChanging()
                Me._ReminderInfo = value
                Me.SendPropertyChanged("ReminderInfo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as text up to twenty characters rather than as a DateTime, so no date parsing happens
    ''' on load or save.
    ''' </summary>
    <Column(Storage:="_ReminderTime", DbType:="NVarChar(20)")> _
    Public Property ReminderTime() As String
        Get
            Return Me._ReminderTime
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ReminderTime, value) = False) Then
                Me.SendPropertyChanging()
                Me._ReminderTime = value
                Me.SendPropertyChanged("ReminderTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mapped as Int, not Bit, so any integer can be stored here, not just two states.
    ''' </summary>
    <Column(Storage:="_ReminderSet", DbType:="Int")> _
    Public Property ReminderSet() As Nullable(Of Int32)
        Get
            Return Me._ReminderSet
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If Me._ReminderSet.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._ReminderSet = value
                Me.SendPropertyChanged("ReminderSet")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only an integer column. No Association attribute links Schedule to Term or to any other
    ''' entity, so matching rows by ClassID or TermID has to be done explicitly in queries.
    ''' </summary>
    <Column(Storage:="_ClassID", DbType:="Int")> _
    Public Property ClassID() As Nullable(Of Int32)
        Get
            Return Me._ClassID
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If Me._ClassID.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._ClassID = value
                Me.SendPropertyChanged("ClassID")
            End If
        End Set
    End Property

    <Column(Storage:="_TermID", DbType:="Int")> _
    Public Property TermID() As Nullable(Of Int32)
        Get
            Return Me._TermID
        End Get
        Set(ByVal value As Nullable(Of Int32))
            If Me._TermID.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._TermID = value
                Me.SendPropertyChanged("TermID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Independent of StartDate and EndDate. Nothing here keeps the three dates in any order.
    ''' </summary>
    <Column(Storage:="_DueDate", DbType:="DateTime")> _
    Public Property DueDate() As Nullable(Of DateTime)
        Get
            Return Me._DueDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            If Me._DueDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._DueDate = value
                Me.SendPropertyChanged("DueDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as text up to ten characters, so sorting on it in a query sorts alphabetically, not
    ''' numerically.
    ''' </summary>
    <Column(Storage:="_Priority", DbType:="NVarChar(10)")> _
    Public Property Priority() As String
        Get
            Return Me._Priority
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Priority, value) = False Then
                Me.SendPropertyChanging()
                Me._Priority = value
                Me.SendPropertyChanged("Priority")
            End If
        End Set
    End Property

    <Column(Storage:="_EstTime", DbType:="NVarChar(20)")> _
    Public Property EstTime() As String
        Get
            Return Me._EstTime
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._EstTime, value) = False Then
                Me.SendPropertyChanging()
                Me._EstTime = value
                Me.SendPropertyChanged("EstTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text, not a number. A value such as "50" or "50%" is stored exactly as given, with no range
    ''' check.
    ''' </summary>
    <Column(Storage:="_PercentComplete", DbType:="NVarChar(10)")> _
    Public Property PercentComplete() As String
        Get
            Return Me._PercentComplete
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._PercentComplete, value) = False Then
                Me.SendPropertyChanging()
                Me._PercentComplete = value
                Me.SendPropertyChanged("PercentComplete")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A three-state flag like AllDay. Nothing is distinct from False.
    ''' </summary>
    <Column(Storage:="_Done", DbType:="Bit")> _
    Public Property Done() As Nullable(Of Boolean)
        Get
            Return Me._Done
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If Me._Done.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._Done = value
                Me.SendPropertyChanged("Done")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Another nullable Bit column with no link in this class to DueDate or the other date fields.
    ''' </summary>
    <Column(Storage:="_DateSet", DbType:="Bit")> _
    Public Property DateSet() As Nullable(Of Boolean)
        Get
            Return Me._DateSet
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If Me._DateSet.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._DateSet = value
                Me.SendPropertyChanged("DateSet")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Score, Total, Grade and GradePercent are all ten-character text columns, so no grade is
    ''' computed from the score and total here. Any such derived value must be computed and set by
    ''' the caller.
    ''' </summary>
    <Column(Storage:="_Score", DbType:="NVarChar(10)")> _
    Public Property Score() As String
        Get
            Return Me._Score
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Score, value) = False Then
                Me.SendPropertyChanging()
                Me._Score = value
                Me.SendPropertyChanged("Score")
            End If
        End Set
    End Property

    <Column(Storage:="_Total", DbType:="NVarChar(10)")> _
    Public Property Total() As String
        Get
            Return Me._Total
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Total, value) = False Then
                Me.SendPropertyChanging()
                Me._Total = value
                Me.SendPropertyChanged("Total")
            End If
        End Set
    End Property

    <Column(Storage:="_Grade", DbType:="NVarChar(10)")> _
    Public Property Grade() As String
        Get
            Return Me._Grade
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Grade, value) = False Then
                Me.SendPropertyChanging()
                Me._Grade = value
                Me.SendPropertyChanged("Grade")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The widest of the short text columns, at fifty characters.
    ''' </summary>
    <Column(Storage:="_AssignmentType", DbType:="NVarChar(50)")> _
    Public Property AssignmentType() As String
        Get
            Return Me._AssignmentType
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._AssignmentType, value) = False Then
                Me.SendPropertyChanging()
                Me._AssignmentType = value
                Me.SendPropertyChanged("AssignmentType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as entered. No value is derived from the dates when they change.
    ''' </summary>
    <Column(Storage:="_TimeLeft", DbType:="NVarChar(10)")> _
    Public Property TimeLeft() As String
        Get
            Return Me._TimeLeft
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._TimeLeft, value) = False Then
                Me.SendPropertyChanging()
                Me._TimeLeft = value
                Me.SendPropertyChanged("TimeLeft")
            End If
        End Set
    End Property

    <Column(Storage:="_GradePercent", DbType:="NVarChar(10)")> _
    Public Property GradePercent() As String
        Get
            Return Me._GradePercent
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._GradePercent, value) = False Then
                Me.SendPropertyChanging()
                Me._GradePercent = value
                Me.SendPropertyChanged("GradePercent")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A second NText description column, set independently of Description. UpdateCheck.Never again
    ''' skips it in the concurrency check.
    ''' </summary>
    <Column(Storage:="_RTFDescription", DbType:="NText", UpdateCheck:=UpdateCheck.Never)> _
    Public Property RTFDescription() As String
        Get
            Return Me._RTFDescription
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._RTFDescription, value) = False Then
                Me.SendPropertyChanging()
                Me._RTFDescription = value
                Me.SendPropertyChanged("RTFDescription")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The three ScheduleTBD columns differ only in declared length: ten characters for the first,
    ''' one hundred for the other two.
    ''' </summary>
    <Column(Storage:="_ScheduleTBD1", DbType:="NVarChar(10)")> _
    Public Property ScheduleTBD1() As String
        Get
            Return Me._ScheduleTBD1
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._ScheduleTBD1, value) = False Then
                Me.SendPropertyChanging()
                Me._ScheduleTBD1 = value
                Me.SendPropertyChanged("ScheduleTBD1")
            End If
        End Set
    End Property

    <Column(Storage:="_ScheduleTBD2", DbType:="NVarChar(100)")> _
    Public Property ScheduleTBD2() As String
        Get
            Return Me._ScheduleTBD2
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._ScheduleTBD2, value) = False Then
                Me.SendPropertyChanging()
                Me._ScheduleTBD2 = value
                Me.SendPropertyChanged("ScheduleTBD2")
            End If
        End Set
    End Property

    <Column(Storage:="_ScheduleTBD3", DbType:="NVarChar(100)")> _
    Public Property ScheduleTBD3() As String
        Get
            Return Me._ScheduleTBD3
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._ScheduleTBD3, value) = False Then
                Me.SendPropertyChanging()
                Me._ScheduleTBD3 = value
                Me.SendPropertyChanged("ScheduleTBD3")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Raised only by SendPropertyChanging, before a field actually changes. A DataContext that
    ''' tracks this entity subscribes to it.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised after the new value is stored, with the property name, so bindings know which value
    ''' to refresh.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChangingEvent is the delegate field Visual Basic declares implicitly for the event.
    ''' It is Nothing while no handler is attached, for example on an object created with New and
    ''' not yet attached to a DataContext. Overridable lets a subclass add behaviour around the
    ''' notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new argument object is made for each call because, unlike the changing event, it carries
    ''' the specific property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub


End Class

''' <summary>
''' The Name is given explicitly because the table, Terms, is named differently from the class.
''' </summary>
<Table(Name:="Terms")> _
Public Class Term
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Serves the same role as the shared argument in Schedule. Each class keeps its own instance.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Identity key, filled by the database on insert just as in Schedule.
    ''' </summary>
    Private _ID As Int32

    ''' <summary>
    ''' The only field in either class whose column is declared NOT NULL.
    ''' </summary>
    Private _TermName As String

    Private _StartDate As Nullable(Of DateTime)

    Private _EndDate As Nullable(Of DateTime)

    ''' <summary>
    ''' Stored as a nullable flag. The class does nothing with it, so whether rows with Deleted True
    ''' are hidden depends on the queries that read Terms.
    ''' </summary>
    Private _Deleted As Nullable(Of Boolean)

    Private _TermsTBD1 As String

    Private _TermsTBD2 As String

    ''' <summary>
    ''' Needed for LINQ to SQL to create a Term for each row it reads from Terms.
    ''' </summary>
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Same identity mapping as Schedule.ID. The value assigned on insert overwrites whatever was
    ''' set here.
    ''' </summary>
    <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Int32
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Int32)
            ' Integer equality, so setting the same ID again raises no events.
            If ((Me._ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull:=False and NOT NULL describe the column as required. The setter still accepts
    ''' Nothing, so a Term needs a name before it is inserted, or the database will refuse the NULL.
    ''' </summary>
    <Column(Storage:="_TermName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property TermName() As String
        Get
            Return Me._TermName
        End Get
        Set(ByVal value As String)
            ' Ordinal and case sensitive, so renaming "fall" to "Fall" counts as a change and is
            ' saved.
            If (String.Equals(Me._TermName, value) = False) Then
                Me.SendPropertyChanging()
                Me._TermName = value
                Me.SendPropertyChanged("TermName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing here checks that StartDate comes before EndDate. A term with the dates reversed is
    ''' stored as given.
    ''' </summary>
    <Column(Storage:="_StartDate", DbType:="DateTime")> _
    Public Property StartDate() As Nullable(Of DateTime)
        Get
            Return Me._StartDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' As in Schedule, DateTime equality ignores DateTimeKind, so only a change in ticks is
            ' detected.
            If (Me._StartDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property

    <Column(Storage:="_EndDate", DbType:="DateTime")> _
    Public Property EndDate() As Nullable(Of DateTime)
        Get
            Return Me._EndDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            If (Me._EndDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property

    <Column(Storage:="_Deleted", DbType:="Bit")> _
    Public Property Deleted() As Nullable(Of Boolean)
        Get
            Return Me._Deleted
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Three states: changing Nothing to False raises both events, while False to False
            ' raises none.
            If (Me._Deleted.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Deleted = value
                Me.SendPropertyChanged("Deleted")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A ten-character text column with no behaviour in this class.
    ''' </summary>
    <Column(Storage:="_TermsTBD1", DbType:="NVarChar(10)")> _
    Public Property TermsTBD1() As String
        Get
            Return Me._TermsTBD1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._TermsTBD1, value) = False) Then
                Me.SendPropertyChanging()
                Me._TermsTBD1 = value
                Me.SendPropertyChanged("TermsTBD1")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A one-hundred-character text column, also without behaviour here.
    ''' </summary>
    <Column(Storage:="_TermsTBD2", DbType:="NVarChar(100)")> _
    Public Property TermsTBD2() As String
        Get
            Return Me._TermsTBD2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._TermsTBD2, value) = False) Then
                Me.SendPropertyChanging()
                Me._TermsTBD2 = value
                Me.SendPropertyChanged("TermsTBD2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The hook a DataContext uses to learn a Term is about to change.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Skips raising when no handler is attached. Otherwise it passes the shared empty-name
    ''' argument, just as Schedule does.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh argument holding the property name for each notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
