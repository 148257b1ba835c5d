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
            Return CType(MyBase.Tables("Schedule"),ScheduleDataTable)
        End Get
    End Property
    
    Public ReadOnly Property Resources() As ResourcesDataTable
        Get
            Return CType(MyBase.Tables("Resources"),ResourcesDataTable)
        End Get
    End Property
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Public Class ScheduleDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScheduleRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Schedule"
            Dim columnID As Global.System.Data.DataColumn = MyBase.Columns.Add("ID", GetType(Integer))
            MyBase.Columns.Add("Kind", GetType(Integer))
            MyBase.Columns.Add("Type", GetType(Integer))
            MyBase.Columns.Add("StartDate", GetType(Date))
            MyBase.Columns.Add("EndDate", GetType(Date))
            MyBase.Columns.Add("AllDay", GetType(Boolean))
            MyBase.Columns.Add("Subject", GetType(String))
            MyBase.Columns.Add("Location", GetType(String))
            MyBase.Columns.Add("Description", GetType(String))
            MyBase.Columns.Add("Status", GetType(Integer))
            MyBase.Columns.Add("Label", GetType(Integer))
            MyBase.Columns.Add("ResourceID", GetType(Integer))
            MyBase.Columns.Add("RecurrenceInfo", GetType(String))
            MyBase.Columns.Add("OccurrenceCount", GetType(Integer))
            MyBase.Columns.Add("ReminderInfo", GetType(String))
            MyBase.Columns.Add("ReminderTime", GetType(String))
            MyBase.Columns.Add("ReminderSet", GetType(Integer))
            MyBase.Columns.Add("ClassID", GetType(Integer))
            MyBase.Columns.Add("TermID", GetType(Integer))
            MyBase.Columns.Add("DueDate", GetType(Date))
            MyBase.Columns.Add("Priority", GetType(String))
            MyBase.Columns.Add("EstTime", GetType(String))
            MyBase.Columns.Add("PercentComplete", GetType(String))
            MyBase.Columns.Add("Done", GetType(Boolean))
            MyBase.Columns.Add("DateSet", GetType(Boolean))
            MyBase.Columns.Add("Score", GetType(String))
            MyBase.Columns.Add("Total", GetType(String))
            MyBase.Columns.Add("Grade", GetType(String))
            MyBase.Columns.Add("AssignmentType", GetType(String))
            MyBase.Columns.Add("TimeLeft", GetType(String))
            MyBase.Columns.Add("GradePercent", GetType(String))
            MyBase.Columns.Add("RTFDescription", GetType(String))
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
                Return MyBase.Columns("ID")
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
