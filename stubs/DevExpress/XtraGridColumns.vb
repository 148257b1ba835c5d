' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' grid columns, their options and sort settings.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns

    ' Shows the FieldName property of the list rows; where the list has no such property the column is
    ' unbound and its cells come from CustomUnboundColumnData (or what SetRowCellValue stored).
    Public Class GridColumn
        Inherits Component
        Private _caption As String = ""
        Private _fieldName As String = ""
        Private _columnEdit As RepositoryItem
        Friend View As ColumnView
        Friend IsVisible As Boolean
        Friend Position As Integer = -1
        Friend WidthValue As Integer = 75

        Public Property Name As String = ""
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property ToolTip As String = ""
        Public Property UnboundType As UnboundColumnType
        Public Property SortMode As ColumnSortMode
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = value
                Changed()
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                _columnEdit = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return WidthValue
            End Get
            Set(value As Integer)
                WidthValue = value
                Changed()
            End Set
        End Property

        ' A column made visible without a position goes after the others; a VisibleIndex moves the column there.
        Public Property Visible As Boolean
            Get
                Return IsVisible
            End Get
            Set(value As Boolean)
                If value = IsVisible Then Return
                IsVisible = value
                Position = If(value, Integer.MaxValue, -1)
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                If Not IsVisible Then Return -1
                Return If(View Is Nothing, Position, View.Columns.VisibleColumns.IndexOf(Me))
            End Get
            Set(value As Integer)
                IsVisible = value >= 0
                Position = value
                If View IsNot Nothing Then
                    Dim order = View.Columns.VisibleColumns()
                    order.Remove(Me)
                    If IsVisible Then order.Insert(Math.Min(value, order.Count), Me)
                    For i = 0 To order.Count - 1
                        order(i).Position = i
                    Next
                End If
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.ColumnsChanged()
        End Sub
    End Class

    ' Columns(name) and Item(name) find a column by its FieldName.
    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub AddRange(columns As GridColumn())
            For Each column In columns
                Add(column)
            Next
        End Sub

        Friend Function VisibleColumns() As List(Of GridColumn)
            Return Me.Where(Function(c) c.IsVisible).OrderBy(Function(c) c.Position).ToList()
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = _view
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each column In Me
                column.View = Nothing
            Next
            MyBase.ClearItems()
            _view.ColumnsChanged()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
    End Class

    ' Every change re-sorts the rows of the view.
    Public Class GridColumnSortInfoCollection
        Inherits Collection(Of GridColumnSortInfo)
        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(sortInfos As GridColumnSortInfo())
            _view.BeginSort()
            For Each info In sortInfos
                Add(info)
            Next
            _view.EndSort()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            _view.SortChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _view.SortChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _view.SortChanged()
        End Sub
    End Class

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowGroup As DefaultBoolean
        Public Property AllowSort As DefaultBoolean
        Public Property AllowMove As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowIncrementalSearch As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

End Namespace
