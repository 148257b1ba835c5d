''' <summary>
''' Binds the context to the database named studyminder_data in the attribute mapping; the tables
''' and columns come from the Table and Column attributes on the entity classes below.
''' </summary>
<Global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="studyminder_data")>  _
Public Class DataClassStudyMinderDataContext
	Inherits Global.System.Data.Linq.DataContext
	
	''' <summary>
	''' Built once and shared by every context made through the first two constructors, so all of
	''' them read the entity attributes into the same model.
	''' </summary>
	Private Shared mappingSource As Global.System.Data.Linq.Mapping.MappingSource = New Global.System.Data.Linq.Mapping.AttributeMappingSource
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As Global.System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	''' <summary>
	''' The mappingSource parameter shadows the shared field, so the caller's mapping replaces the
	''' attribute-based one for this instance only.
	''' </summary>
	Public Sub New(ByVal connection As String, ByVal mappingSource As Global.System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As Global.System.Data.IDbConnection, ByVal mappingSource As Global.System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	''' <summary>
	''' Each call returns this context's table for the type; no query runs until the table or a
	''' query built on it is enumerated. Class is bracketed because it is a Visual Basic keyword.
	''' </summary>
	Public ReadOnly Property Classes() As Global.System.Data.Linq.Table(Of [Class])
		Get
			Return Me.GetTable(Of [Class])
		End Get
	End Property
	
	Public ReadOnly Property Resources() As Global.System.Data.Linq.Table(Of Resource)
		Get
			Return Me.GetTable(Of Resource)
		End Get
	End Property
	
	Public ReadOnly Property Schedules() As Global.System.Data.Linq.Table(Of Schedule)
		Get
			Return Me.GetTable(Of Schedule)
		End Get
	End Property
	
	Public ReadOnly Property Terms() As Global.System.Data.Linq.Table(Of Term)
		Get
			Return Me.GetTable(Of Term)
		End Get
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Classes")>  _
Public Class [Class]
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' PropertyChanging is always raised with an empty property name, so listeners learn only that
	''' the object is about to change and not which member. One instance is shared by every Class
	''' object.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Integer
	
	Private _TermID As System.Nullable(Of Integer)
	
	Private _ClassName As String
	
	Private _Credits As System.Nullable(Of Integer)
	
	Private _BackColor As String
	
	Private _ForeColor As String
	
	Private _Notes As String
	
	Private _Deleted As System.Nullable(Of Boolean)
	
	Private _ClassesTBD1 As String
	
	Private _ClassesTBD2 As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' The database assigns the identity value. AutoSync.OnInsert reads it back into _ID after the
	''' row is inserted. Because Storage names the field, the framework can fill _ID without going
	''' through this setter and without raising events.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			' Assigning the current value raises no events, so a record is not reported as
			' changed.
			If ((Me._ID = value)  _
						= false) Then
				' Changing is raised before the field is written so that a listener can still read
				' the old value; reversing these steps would let it see only the new one.
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TermID", DbType:="Int")>  _
	Public Property TermID() As System.Nullable(Of Integer)
		Get
			Return Me._TermID
		End Get
		Set
			' Nullable.Equals treats two Nothing values as equal, but Nothing and 0 as different.
			' Moving from Nothing to 0 therefore raises both events.
			If (Me._TermID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TermID = value
				Me.SendPropertyChanged("TermID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter does not check the length against NVarChar(50); it only compares with the current
	''' value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ClassName", DbType:="NVarChar(50)")>  _
	Public Property ClassName() As String
		Get
			Return Me._ClassName
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side and compares by ordinal,
			' case-sensitive rules. For example, changing "Math" to "math" raises events, and
			' Nothing and an empty string count as different.
			If (String.Equals(Me._ClassName, value) = false) Then
				Me.SendPropertyChanging
				Me._ClassName = value
				Me.SendPropertyChanged("ClassName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Credits", DbType:="Int")>  _
	Public Property Credits() As System.Nullable(Of Integer)
		Get
			Return Me._Credits
		End Get
		Set
			If (Me._Credits.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Credits = value
				Me.SendPropertyChanged("Credits")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BackColor", DbType:="NVarChar(100)")>  _
	Public Property BackColor() As String
		Get
			Return Me._BackColor
		End Get
		Set
			If (String.Equals(Me._BackColor, value) = false) Then
				Me.SendPropertyChanging
				Me._BackColor = value
				Me.SendPropertyChanged("BackColor")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ForeColor", DbType:="NVarChar(100)")>  _
	Public Property ForeColor() As String
		Get
			Return Me._ForeColor
		End Get
		Set
			If (String.Equals(Me._ForeColor, value) = false) Then
				Me.SendPropertyChanging
				Me._ForeColor = value
				Me.SendPropertyChanged("ForeColor")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="NVarChar(200)")>  _
	Public Property Notes() As String
		Get
			Return Me._Notes
		End Get
		Set
			If (String.Equals(Me._Notes, value) = false) Then
				Me.SendPropertyChanging
				Me._Notes = value
				Me.SendPropertyChanged("Notes")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A nullable Bit column has three states. Nothing is separate from False, so code that reads
	''' the flag must handle a missing value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Deleted", DbType:="Bit")>  _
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
	''' Mapped to a 10-character column, unlike ClassesTBD2, which allows 100.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ClassesTBD1", DbType:="NVarChar(10)")>  _
	Public Property ClassesTBD1() As String
		Get
			Return Me._ClassesTBD1
		End Get
		Set
			If (String.Equals(Me._ClassesTBD1, value) = false) Then
				Me.SendPropertyChanging
				Me._ClassesTBD1 = value
				Me.SendPropertyChanged("ClassesTBD1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ClassesTBD2", DbType:="NVarChar(100)")>  _
	Public Property ClassesTBD2() As String
		Get
			Return Me._ClassesTBD2
		End Get
		Set
			If (String.Equals(Me._ClassesTBD2, value) = false) Then
				Me.SendPropertyChanging
				Me._ClassesTBD2 = value
				Me.SendPropertyChanged("ClassesTBD2")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raises the event only when at least one handler is attached. It sends the shared empty-name
	''' args, so nothing is allocated per call.
	''' </summary>
	Protected Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Creates new args on each call with the name the setter passes. The setters pass string
	''' literals, so renaming a property also means changing its literal, or listeners that match by
	''' name will not respond.
	''' </summary>
	Protected Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Follows the same pattern as Class: identity key, change checks, and Changing raised before the
''' field is written and Changed after it.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Resources")>  _
Public Class Resource
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Integer
	
	''' <summary>
	''' A plain nullable column with no key mapping, separate from the generated ID primary key.
	''' </summary>
	Private _ResourceID As System.Nullable(Of Integer)
	
	Private _ResourceName As String
	
	''' <summary>
	''' Stored as a nullable integer, whereas the colours on Class are strings of up to 100
	''' characters.
	''' </summary>
	Private _Color As System.Nullable(Of Integer)
	
	Private _Image As Global.System.Data.Linq.Binary
	
	Public Sub New()
		MyBase.New
	End Sub
	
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ResourceID", DbType:="Int")>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ResourceName", DbType:="NVarChar(50)")>  _
	Public Property ResourceName() As String
		Get
			Return Me._ResourceName
		End Get
		Set
			If (String.Equals(Me._ResourceName, value) = false) Then
				Me.SendPropertyChanging
				Me._ResourceName = value
				Me.SendPropertyChanged("ResourceName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Color", DbType:="Int")>  _
	Public Property Color() As System.Nullable(Of Integer)
		Get
			Return Me._Color
		End Get
		Set
			If (Me._Color.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Color = value
				Me.SendPropertyChanged("Color")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarBinary(8000) limits the stored bytes; the setter does not check this size.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Image", DbType:="VarBinary(8000)")>  _
	Public Property Image() As Global.System.Data.Linq.Binary
		Get
			Return Me._Image
		End Get
		Set
			' Object.Equals accepts Nothing and then calls Binary.Equals, which compares the
			' contents. A new Binary with the same bytes raises no events, while a change between
			' Nothing and an empty array does.
			If (Object.Equals(Me._Image, value) = false) Then
				Me.SendPropertyChanging
				Me._Image = value
				Me.SendPropertyChanged("Image")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Listeners that match by name receive "ResourceName", "Color" and the other literal names
	''' from the setters, so these must stay in step with the property names.
	''' </summary>
	Protected Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
