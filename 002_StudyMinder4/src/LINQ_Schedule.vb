Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

''' <summary>
''' Maps each row of the table named after the class, Schedule, to one object. LINQ to SQL reads and
''' writes the private fields named in each Storage setting directly, so loading a row fills the
''' fields without running the setters and raises no events; only assignments made through the
''' properties notify listeners.
''' </summary>
<Table()>  _
Public NotInheritable Class Schedule
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A single instance is shared by every Schedule and reused for every change, because it
	''' carries no per-change data. The empty property name tells a listener only that this object
	''' is about to change, not which member.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Holds 0 on a new object until the database assigns the identity value on insert.
	''' </summary>
	Private _ID As Integer
	
	Private _Kind As System.Nullable(Of Integer)
	
	Private _Type As System.Nullable(Of Integer)
	
	Private _StartDate As System.Nullable(Of Date)
	
	Private _EndDate As System.Nullable(Of Date)
	
	Private _AllDay As System.Nullable(Of Boolean)
	
	Private _Subject As String
	
	Private _Location As String
	
	Private _Description As String
	
	Private _Status As System.Nullable(Of Integer)
	
	Private _Label As System.Nullable(Of Integer)
	
	Private _ResourceID As System.Nullable(Of Integer)
	
	Private _RecurrenceInfo As String
	
	Private _OccurrenceCount As System.Nullable(Of Integer)
	
	Private _ReminderInfo As String
	
	Private _ReminderTime As String
	
	Private _ReminderSet As System.Nullable(Of Integer)
	
	Private _ClassID As System.Nullable(Of Integer)
	
	Private _TermID As System.Nullable(Of Integer)
	
	Private _DueDate As System.Nullable(Of Date)
	
	Private _Priority As String
	
	Private _EstTime As String
	
	Private _PercentComplete As String
	
	Private _Done As System.Nullable(Of Boolean)
	
	Private _DateSet As System.Nullable(Of Boolean)
	
	Private _Score As String
	
	Private _Total As String
	
	Private _Grade As String
	
	Private _AssignmentType As String
	
	Private _TimeLeft As String
	
	Private _GradePercent As String
	
	Private _RTFDescription As String
	
	Private _ScheduleTBD1 As String
	
	Private _ScheduleTBD2 As String
	
	Private _ScheduleTBD3 As String
	
	''' <summary>
	''' Leaves every field at its default: ID is 0, and every nullable and string field is Nothing
	''' until it is set or loaded.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' The database generates this key, so LINQ to SQL leaves it out of the INSERT. With
	''' AutoSync.OnInsert, it copies the generated value back into _ID once SubmitChanges has run,
	''' so code that reads ID before the submit still sees 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			' Plain integer comparison, so assigning the current value, such as 5 over 5, raises
			' neither event.
			If ((Me._ID = value)  _
						= false) Then
				' Changing must fire before the field is overwritten, so that a change tracker
				' listening here can still record the original value. Changed fires only after the
				' new value is stored.
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Kind, Type, Status, Label and ResourceID are plain nullable integers; nothing in this class
	''' limits which numbers they may hold.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_Kind")>  _
	Public Property Kind() As System.Nullable(Of Integer)
		Get
			Return Me._Kind
		End Get
		Set
			' Nullable(Of Integer).Equals treats two Nothing values as equal and Nothing against a
			' number as different. Setting Nothing over Nothing, or 3 over 3, is silent; setting 3
			' over Nothing raises both events.
			If (Me._Kind.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Kind = value
				Me.SendPropertyChanged("Kind")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_Type")>  _
	Public Property Type() As System.Nullable(Of Integer)
		Get
			Return Me._Type
		End Get
		Set
			If (Me._Type.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Type = value
				Me.SendPropertyChanged("Type")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The SQL DateTime type stores time only to about 1/300 of a second. A value read back after a
	''' save may therefore differ slightly from the one assigned, and a later comparison against the
	''' original Date can fail.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="DateTime", Storage:="_StartDate")>  _
	Public Property StartDate() As System.Nullable(Of Date)
		Get
			Return Me._StartDate
		End Get
		Set
			' DateTime equality compares ticks only and ignores DateTimeKind. Assigning the same
			' instant with a different Kind is treated as no change and raises no events.
			If (Me._StartDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._StartDate = value
				Me.SendPropertyChanged("StartDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="DateTime", Storage:="_EndDate")>  _
	Public Property EndDate() As System.Nullable(Of Date)
		Get
			Return Me._EndDate
		End Get
		Set
			If (Me._EndDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EndDate = value
				Me.SendPropertyChanged("EndDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A nullable Boolean has three states: True, False and Nothing, which maps to a NULL bit.
	''' Callers must handle Nothing separately from False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Bit", Storage:="_AllDay")>  _
	Public Property AllDay() As System.Nullable(Of Boolean)
		Get
			Return Me._AllDay
		End Get
		Set
			If (Me._AllDay.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AllDay = value
				Me.SendPropertyChanged("AllDay")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter does not check length. A value longer than the declared column size is caught
	''' only by the database when the change is written.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(100)", Storage:="_Subject")>  _
	Public Property Subject() As String
		Get
			Return Me._Subject
		End Get
		Set
			' String.Equals is ordinal and case-sensitive, and it treats Nothing and "" as
			' different. Changing "Math" to "math", or Nothing to "", raises both events.
			If (String.Equals(Me._Subject, value) = false) Then
				Me.SendPropertyChanging
				Me._Subject = value
				Me.SendPropertyChanged("Subject")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(100)", Storage:="_Location")>  _
	Public Property Location() As String
		Get
			Return Me._Location
		End Get
		Set
			If (String.Equals(Me._Location, value) = false) Then
				Me.SendPropertyChanging
				Me._Location = value
				Me.SendPropertyChanged("Location")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The large text columns use UpdateCheck.Never, so LINQ to SQL leaves them out of the WHERE
	''' clause of its optimistic-concurrency check. Two edits to this column alone are therefore not
	''' detected as a conflict.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="NText", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_Status")>  _
	Public Property Status() As System.Nullable(Of Integer)
		Get
			Return Me._Status
		End Get
		Set
			If (Me._Status.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Status = value
				Me.SendPropertyChanged("Status")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_Label")>  _
	Public Property Label() As System.Nullable(Of Integer)
		Get
			Return Me._Label
		End Get
		Set
			If (Me._Label.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Label = value
				Me.SendPropertyChanged("Label")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_ResourceID")>  _
	Public Property ResourceID() As System.Nullable(Of Integer)
		Get
			Return Me._ResourceID
		End Get
		Set
			If (Me._ResourceID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ResourceID = value
				Me.SendPropertyChanged("ResourceID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stored and compared as opaque text; the setter neither parses nor validates the recurrence
	''' content.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecurrenceInfo", DbType:="NText", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property RecurrenceInfo() As String
		Get
			Return Me._RecurrenceInfo
		End Get
		Set
			If (String.Equals(Me._RecurrenceInfo, value) = false) Then
				Me.SendPropertyChanging
				Me._RecurrenceInfo = value
				Me.SendPropertyChanged("RecurrenceInfo")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_OccurrenceCount")>  _
	Public Property OccurrenceCount() As System.Nullable(Of Integer)
		Get
			Return Me._OccurrenceCount
		End Get
		Set
			If (Me._OccurrenceCount.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._OccurrenceCount = value
				Me.SendPropertyChanged("OccurrenceCount")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Like RecurrenceInfo, this is opaque text that is excluded from the concurrency check.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReminderInfo", DbType:="NText", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ReminderInfo() As String
		Get
			Return Me._ReminderInfo
		End Get
		Set
			If (String.Equals(Me._ReminderInfo, value) = false) Then
				Me.SendPropertyChanging
				Me._ReminderInfo = value
				Me.SendPropertyChanged("ReminderInfo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The time is kept as text of up to 20 characters, so nothing here parses it or relates it to
	''' StartDate or DueDate.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(20)", Storage:="_ReminderTime")>  _
	Public Property ReminderTime() As String
		Get
			Return Me._ReminderTime
		End Get
		Set
			If (String.Equals(Me._ReminderTime, value) = false) Then
				Me.SendPropertyChanging
				Me._ReminderTime = value
				Me.SendPropertyChanged("ReminderTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_ReminderSet")>  _
	Public Property ReminderSet() As System.Nullable(Of Integer)
		Get
			Return Me._ReminderSet
		End Get
		Set
			If (Me._ReminderSet.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReminderSet = value
				Me.SendPropertyChanged("ReminderSet")
			End If
		End Set
	End Property
	
	''' <summary>
	''' ClassID and TermID are bare integers with no Association mapping. LINQ to SQL loads no
	''' related objects through them, and any link to another row exists only in queries that
	''' compare the numbers.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_ClassID")>  _
	Public Property ClassID() As System.Nullable(Of Integer)
		Get
			Return Me._ClassID
		End Get
		Set
			If (Me._ClassID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ClassID = value
				Me.SendPropertyChanged("ClassID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This can be matched against Term.ID in a query; nothing here checks that such a term exists.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Int", Storage:="_TermID")>  _
	Public Property TermID() As System.Nullable(Of Integer)
		Get
			Return Me._TermID
		End Get
		Set
			If (Me._TermID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TermID = value
				Me.SendPropertyChanged("TermID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="DateTime", Storage:="_DueDate")>  _
	Public Property DueDate() As System.Nullable(Of Date)
		Get
			Return Me._DueDate
		End Get
		Set
			If (Me._DueDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DueDate = value
				Me.SendPropertyChanged("DueDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Priority, EstTime, PercentComplete, Score, Total, Grade, TimeLeft and GradePercent are all
	''' stored as text. Any numeric meaning depends on callers parsing them, and an ordering over
	''' these columns is alphabetical, so "10" sorts before "9".
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_Priority")>  _
	Public Property Priority() As String
		Get
			Return Me._Priority
		End Get
		Set
			If (String.Equals(Me._Priority, value) = false) Then
				Me.SendPropertyChanging
				Me._Priority = value
				Me.SendPropertyChanged("Priority")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(20)", Storage:="_EstTime")>  _
	Public Property EstTime() As String
		Get
			Return Me._EstTime
		End Get
		Set
			If (String.Equals(Me._EstTime, value) = false) Then
				Me.SendPropertyChanging
				Me._EstTime = value
				Me.SendPropertyChanged("EstTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_PercentComplete")>  _
	Public Property PercentComplete() As String
		Get
			Return Me._PercentComplete
		End Get
		Set
			' Comparison is on the text, not the number: changing "50" to "50.0" raises both
			' events, even though both strings read as the same percentage.
			If (String.Equals(Me._PercentComplete, value) = false) Then
				Me.SendPropertyChanging
				Me._PercentComplete = value
				Me.SendPropertyChanged("PercentComplete")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Done and DateSet are independent three-state flags. This class does not tie Done to
	''' PercentComplete or DateSet to DueDate.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Bit", Storage:="_Done")>  _
	Public Property Done() As System.Nullable(Of Boolean)
		Get
			Return Me._Done
		End Get
		Set
			If (Me._Done.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Done = value
				Me.SendPropertyChanged("Done")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Bit", Storage:="_DateSet")>  _
	Public Property DateSet() As System.Nullable(Of Boolean)
		Get
			Return Me._DateSet
		End Get
		Set
			If (Me._DateSet.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DateSet = value
				Me.SendPropertyChanged("DateSet")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_Score")>  _
	Public Property Score() As String
		Get
			Return Me._Score
		End Get
		Set
			' Score and Total are kept as separate strings. This class computes neither Grade nor
			' GradePercent from them; those fields hold only what callers assign.
			If (String.Equals(Me._Score, value) = false) Then
				Me.SendPropertyChanging
				Me._Score = value
				Me.SendPropertyChanged("Score")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_Total")>  _
	Public Property Total() As String
		Get
			Return Me._Total
		End Get
		Set
			If (String.Equals(Me._Total, value) = false) Then
				Me.SendPropertyChanging
				Me._Total = value
				Me.SendPropertyChanged("Total")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_Grade")>  _
	Public Property Grade() As String
		Get
			Return Me._Grade
		End Get
		Set
			If (String.Equals(Me._Grade, value) = false) Then
				Me.SendPropertyChanging
				Me._Grade = value
				Me.SendPropertyChanged("Grade")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(50)", Storage:="_AssignmentType")>  _
	Public Property AssignmentType() As String
		Get
			Return Me._AssignmentType
		End Get
		Set
			If (String.Equals(Me._AssignmentType, value) = false) Then
				Me.SendPropertyChanging
				Me._AssignmentType = value
				Me.SendPropertyChanged("AssignmentType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_TimeLeft")>  _
	Public Property TimeLeft() As String
		Get
			Return Me._TimeLeft
		End Get
		Set
			' Stored, not derived: nothing here recomputes this field when DueDate changes, so it
			' stays as last assigned.
			If (String.Equals(Me._TimeLeft, value) = false) Then
				Me.SendPropertyChanging
				Me._TimeLeft = value
				Me.SendPropertyChanged("TimeLeft")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_GradePercent")>  _
	Public Property GradePercent() As String
		Get
			Return Me._GradePercent
		End Get
		Set
			If (String.Equals(Me._GradePercent, value) = false) Then
				Me.SendPropertyChanging
				Me._GradePercent = value
				Me.SendPropertyChanged("GradePercent")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Also excluded from the concurrency check. It is a separate column from Description, and
	''' nothing here keeps the two in step.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RTFDescription", DbType:="NText", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property RTFDescription() As String
		Get
			Return Me._RTFDescription
		End Get
		Set
			If (String.Equals(Me._RTFDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._RTFDescription = value
				Me.SendPropertyChanged("RTFDescription")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This column allows 10 characters, while ScheduleTBD2 and ScheduleTBD3 allow 100.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_ScheduleTBD1")>  _
	Public Property ScheduleTBD1() As String
		Get
			Return Me._ScheduleTBD1
		End Get
		Set
			If (String.Equals(Me._ScheduleTBD1, value) = false) Then
				Me.SendPropertyChanging
				Me._ScheduleTBD1 = value
				Me.SendPropertyChanged("ScheduleTBD1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(100)", Storage:="_ScheduleTBD2")>  _
	Public Property ScheduleTBD2() As String
		Get
			Return Me._ScheduleTBD2
		End Get
		Set
			If (String.Equals(Me._ScheduleTBD2, value) = false) Then
				Me.SendPropertyChanging
				Me._ScheduleTBD2 = value
				Me.SendPropertyChanged("ScheduleTBD2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(100)", Storage:="_ScheduleTBD3")>  _
	Public Property ScheduleTBD3() As String
		Get
			Return Me._ScheduleTBD3
		End Get
		Set
			If (String.Equals(Me._ScheduleTBD3, value) = false) Then
				Me.SendPropertyChanging
				Me._ScheduleTBD3 = value
				Me.SendPropertyChanged("ScheduleTBD3")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A LINQ to SQL change tracker can subscribe here to learn of an edit before it happens.
	''' Binding code uses PropertyChanged instead, which names the property that changed.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raises the event only when there is at least one subscriber. It always passes the shared
	''' empty-name arguments.
	''' </summary>
	Protected Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Builds a new argument object for each change, but only when a listener is attached, so the
	''' event carries the exact property name.
	''' </summary>
	Protected Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class

''' <summary>
''' The table name is given explicitly as Terms, unlike Schedule, which takes its table name from
''' the class. Change notification follows the same pattern as in Schedule.
''' </summary>
<Table(Name:="Terms")>  _
Public NotInheritable Class Term
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Shared for the same reason as in Schedule: the changing event carries no property name.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Integer
	
	Private _TermName As String
	
	Private _StartDate As System.Nullable(Of Date)
	
	Private _EndDate As System.Nullable(Of Date)
	
	Private _Deleted As System.Nullable(Of Boolean)
	
	Private _TermsTBD1 As String
	
	Private _TermsTBD2 As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Identity key, generated by the database and copied back into _ID after insert; it stays 0 on
	''' a new Term until then.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' CanBeNull is false and the column is NOT NULL, yet the setter still accepts Nothing. A Term
	''' with no name is rejected only when the row is written.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(50) NOT NULL", Storage:="_TermName", CanBeNull:=false)>  _
	Public Property TermName() As String
		Get
			Return Me._TermName
		End Get
		Set
			' Ordinal and case-sensitive, so renaming "Fall" to "fall" counts as a change and
			' raises both events.
			If (String.Equals(Me._TermName, value) = false) Then
				Me.SendPropertyChanging
				Me._TermName = value
				Me.SendPropertyChanged("TermName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' StartDate and EndDate are independent; nothing here checks that StartDate comes before
	''' EndDate or that the Schedule rows of a term fall between them.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="DateTime", Storage:="_StartDate")>  _
	Public Property StartDate() As System.Nullable(Of Date)
		Get
			Return Me._StartDate
		End Get
		Set
			If (Me._StartDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._StartDate = value
				Me.SendPropertyChanged("StartDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="DateTime", Storage:="_EndDate")>  _
	Public Property EndDate() As System.Nullable(Of Date)
		Get
			Return Me._EndDate
		End Get
		Set
			If (Me._EndDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EndDate = value
				Me.SendPropertyChanged("EndDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This is only a stored three-state flag. Nothing in this class removes or filters rows by it,
	''' so queries that should skip such terms must test it themselves.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="Bit", Storage:="_Deleted")>  _
	Public Property Deleted() As System.Nullable(Of Boolean)
		Get
			Return Me._Deleted
		End Get
		Set
			If (Me._Deleted.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Deleted = value
				Me.SendPropertyChanged("Deleted")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This column allows 10 characters, while TermsTBD2 allows 100.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(10)", Storage:="_TermsTBD1")>  _
	Public Property TermsTBD1() As String
		Get
			Return Me._TermsTBD1
		End Get
		Set
			If (String.Equals(Me._TermsTBD1, value) = false) Then
				Me.SendPropertyChanging
				Me._TermsTBD1 = value
				Me.SendPropertyChanged("TermsTBD1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(DbType:="NVarChar(100)", Storage:="_TermsTBD2")>  _
	Public Property TermsTBD2() As String
		Get
			Return Me._TermsTBD2
		End Get
		Set
			If (String.Equals(Me._TermsTBD2, value) = false) Then
				Me.SendPropertyChanging
				Me._TermsTBD2 = value
				Me.SendPropertyChanged("TermsTBD2")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Runs before every field write in the setters above, so that the original values can be
	''' captured before they are lost.
	''' </summary>
	Protected Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' The name passed here must match the property name exactly, or bound controls will not
	''' refresh that property.
	''' </summary>
	Protected Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
