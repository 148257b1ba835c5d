Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<System.Data.Linq.Mapping.DatabaseAttribute(Name:="studyminder_data")>  _
Public Class DataClassStudyMinderDataContext
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
	
  Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public ReadOnly Property Classes() As System.Data.Linq.Table(Of [Class])
		Get
			Return Me.GetTable(Of [Class])
		End Get
	End Property
	
	Public ReadOnly Property Resources() As System.Data.Linq.Table(Of Resource)
		Get
			Return Me.GetTable(Of Resource)
		End Get
	End Property
	
	Public ReadOnly Property Schedules() As System.Data.Linq.Table(Of Schedule)
		Get
			Return Me.GetTable(Of Schedule)
		End Get
	End Property
	
	Public ReadOnly Property Terms() As System.Data.Linq.Table(Of Term)
		Get
			Return Me.GetTable(Of Term)
		End Get
	End Property
	
End Class

<Table(Name:="Classes")>  _
Public Class [Class]
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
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
	
  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If ((Me._ID = value)  _
						=  false) Then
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
			If (Me._TermID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TermID = value
				Me.SendPropertyChanged("TermID")
			End If
		End Set
	End Property
	
  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ClassName", DbType:="NVarChar(50)")>  _
	Public Property ClassName() As String
		Get
			Return Me._ClassName
		End Get
		Set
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
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class

<Table(Name:="Resources")>  _
Public Class Resource
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _ID As Integer

    Private _ResourceID As System.Nullable(Of Integer)

    Private _ResourceName As String

    Private _Color As System.Nullable(Of Integer)

    Private _Image As System.Data.Linq.Binary

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ResourceID", DbType:="Int")> _
    Public Property ResourceID() As System.Nullable(Of Integer)
        Get
            Return Me._ResourceID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._ResourceID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ResourceID = value
                Me.SendPropertyChanged("ResourceID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ResourceName", DbType:="NVarChar(50)")> _
    Public Property ResourceName() As String
        Get
            Return Me._ResourceName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ResourceName, value) = False) Then
                Me.SendPropertyChanging()
                Me._ResourceName = value
                Me.SendPropertyChanged("ResourceName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Color", DbType:="Int")> _
    Public Property Color() As System.Nullable(Of Integer)
        Get
            Return Me._Color
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._Color.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Color = value
                Me.SendPropertyChanged("Color")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Image", DbType:="VarBinary(8000)", CanBeNull:=True)> _
    Public Property Image() As System.Data.Linq.Binary
        Get
            Return Me._Image
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._Image, value) = False) Then
                Me.SendPropertyChanging()
                Me._Image = value
                Me.SendPropertyChanged("Image")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
