Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class studyminderdataDataSet
    Inherits Global.System.Data.DataSet
    
    Public Sub New()
        MyBase.New
        Me.DataSetName = "studyminderdataDataSet"
        MyBase.Tables.Add(New ScheduleDataTable)
        MyBase.Tables.Add(New ResourcesDataTable)
    End Sub
    
    Public ReadOnly Property Schedule() As ScheduleDataTable
        Get
            Return CType(MyBase.Tables(App.ResourceStrings.GetString(23961)),ScheduleDataTable)
        End Get
    End Property
    
    Public ReadOnly Property Resources() As ResourcesDataTable
        Get
            Return CType(MyBase.Tables("Resources"),ResourcesDataTable)
        End Get
    End Property
    
    '''<summary>
    '''Represents the strongly named DataTable class. The table and the columns the program reads by
    '''name carry the names its code gives them (App.ResourceStrings); ScheduleTableAdapter maps them
    '''to the database's.
    '''</summary>
    Public Class ScheduleDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScheduleRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = App.ResourceStrings.GetString(23961)
            Dim columnID As Global.System.Data.DataColumn = MyBase.Columns.Add(App.ResourceStrings.GetString(1272), GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1502), GetType(Integer))
            MyBase.Columns.Add("Type", GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1520), GetType(Date))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1539), GetType(Date))
            MyBase.Columns.Add("AllDay", GetType(Boolean))
            MyBase.Columns.Add("Subject", GetType(String))
            MyBase.Columns.Add("Location", GetType(String))
            MyBase.Columns.Add("Description", GetType(String))
            MyBase.Columns.Add("Status", GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1635), GetType(Integer))
            MyBase.Columns.Add("ResourceID", GetType(Integer))
            MyBase.Columns.Add("RecurrenceInfo", GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1675), GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1706), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1731), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1756), GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1779), GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1277), GetType(Integer))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1794), GetType(Date))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1809), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1826), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1841), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1872), GetType(Boolean))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1881), GetType(Boolean))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1896), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1907), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1918), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1929), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1958), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(1975), GetType(String))
            MyBase.Columns.Add(App.ResourceStrings.GetString(2000), GetType(String))
            MyBase.Columns.Add("ScheduleTBD1", GetType(String))
            MyBase.Columns.Add("ScheduleTBD2", GetType(String))
            MyBase.Columns.Add("ScheduleTBD3", GetType(String))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {columnID}, true))
            columnID.AutoIncrement = true
            columnID.AutoIncrementSeed = -1
            columnID.AutoIncrementStep = -1
            columnID.AllowDBNull = false
            columnID.ReadOnly = true
        End Sub
        
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return MyBase.Columns(App.ResourceStrings.GetString(1272))
            End Get
        End Property
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ScheduleRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ScheduleRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Public Class ResourcesDataTable
        Inherits Global.System.Data.TypedTableBase(Of ResourcesRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Resources"
            Dim columnID As Global.System.Data.DataColumn = MyBase.Columns.Add("ID", GetType(Integer))
            MyBase.Columns.Add("ResourceID", GetType(Integer))
            MyBase.Columns.Add("ResourceName", GetType(String))
            MyBase.Columns.Add("Color", GetType(Integer))
            MyBase.Columns.Add("Image", GetType(Byte()))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {columnID}, true))
            columnID.AutoIncrement = true
            columnID.AutoIncrementSeed = -1
            columnID.AutoIncrementStep = -1
            columnID.AllowDBNull = false
            columnID.ReadOnly = true
        End Sub
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ResourcesRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ResourcesRow)
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ScheduleRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ResourcesRow
        Inherits Global.System.Data.DataRow
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
