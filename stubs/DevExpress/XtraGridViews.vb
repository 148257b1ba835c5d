' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' grid views. A view holds the columns and works on the rows of its GridControl's DataSource; the
' GridControl's DataGridView shows the main view.
' Row handles: a view keeps, in display order, the list-source index (position in the DataSource list)
' of each row that CustomRowFilter left visible, sorted by SortInfo (CustomColumnSort for SortMode Custom).
' Row handle n is entry n of that list; GetListSourceRowCellValue and the Custom* events take list-source
' indexes. While CustomRowFilter runs, GetDataRow takes the list-source index it is given.
Imports System.ComponentModel
Imports System.Xml.Linq
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _gridControl As GridControl
        Protected InitCount As Integer
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler

        Public Property Name As String = ""

        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(value As GridControl)
                If value Is _gridControl Then Return
                _gridControl = value
                If value IsNot Nothing AndAlso Not value.ViewCollection.Contains(Me) Then value.ViewCollection.Add(Me)
                OnGridControlChanged()
            End Set
        End Property

        Public MustOverride Sub SaveLayoutToXml(xmlFile As String)
        Public MustOverride Sub RestoreLayoutFromXml(xmlFile As String)

        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub RaiseKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub

        Friend Sub RaiseMouseDown(e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub

        Friend Sub RaiseMouseUp(e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            InitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            InitCount -= 1
            If InitCount = 0 Then OnEndInit()
        End Sub

        Protected Overridable Sub OnEndInit()
        End Sub

        Protected Overridable Sub OnGridControlChanged()
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView
        Private _rows As List(Of Integer)
        Private _focused As Integer
        Private _sortLock As Integer
        Private _filtering As Boolean
        Private _rowModified As Boolean
        Private ReadOnly _unbound As New Dictionary(Of Object, Dictionary(Of GridColumn, Object))
        Friend Editor As BaseEdit
        Private _editorColumn As GridColumn
        Private _editorRow As Integer
        Private _editorModified As Boolean

        Public Event CustomRowFilter As EventHandler(Of RowFilterEventArgs)
        Public Event CustomColumnSort As EventHandler(Of CustomColumnSortEventArgs)
        Public Event CustomUnboundColumnData As EventHandler(Of CustomColumnDataEventArgs)
        Public Event CustomColumnDisplayText As EventHandler(Of CustomColumnDisplayTextEventArgs)
        Public Event CellValueChanging As EventHandler(Of CellValueChangedEventArgs)
        Public Event CellValueChanged As EventHandler(Of CellValueChangedEventArgs)
        Public Event ShowingEditor As CancelEventHandler
        Public Event RowUpdated As EventHandler(Of RowObjectEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection

        Private ReadOnly Property List As IList
            Get
                Return If(GridControl Is Nothing, Nothing, GridControl.List)
            End Get
        End Property

        Private ReadOnly Property IsMain As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.MainView Is Me
            End Get
        End Property

#Region "Rows"
        Private ReadOnly Property Rows As List(Of Integer)
            Get
                If _rows Is Nothing Then BuildRows()
                Return _rows
            End Get
        End Property

        Private Sub BuildRows()
            _rows = New List(Of Integer)
            If List Is Nothing Then Return
            _filtering = True
            Try
                For i = 0 To List.Count - 1
                    Dim e As New RowFilterEventArgs(i)
                    RaiseEvent CustomRowFilter(Me, e)
                    If e.Visible OrElse Not e.Handled Then _rows.Add(i)
                Next
            Finally
                _filtering = False
            End Try
            SortRows()
        End Sub

        Private Sub SortRows()
            Dim sorts = SortInfo.Where(Function(s) s.Column IsNot Nothing AndAlso s.SortOrder <> ColumnSortOrder.None).ToList()
            _rows.Sort(Function(a, b) CompareRows(sorts, a, b))
        End Sub

        Private Function CompareRows(sorts As List(Of GridColumnSortInfo), a As Integer, b As Integer) As Integer
            If a = b Then Return 0
            For Each s In sorts
                Dim v1 = ReadValue(a, s.Column.FieldName, s.Column), v2 = ReadValue(b, s.Column.FieldName, s.Column)
                Dim e As New CustomColumnSortEventArgs(s.Column, a, b, v1, v2, s.SortOrder)
                If s.Column.SortMode = ColumnSortMode.Custom Then RaiseEvent CustomColumnSort(Me, e)
                Dim result = If(e.Handled, e.Result, CompareValues(v1, v2))
                If s.SortOrder = ColumnSortOrder.Descending Then result = -result
                If result <> 0 Then Return result
            Next
            Return a.CompareTo(b)
        End Function

        Private Shared Function CompareValues(v1 As Object, v2 As Object) As Integer
            Dim null1 = v1 Is Nothing OrElse IsDBNull(v1), null2 = v2 Is Nothing OrElse IsDBNull(v2)
            If null1 OrElse null2 Then Return If(null1, If(null2, 0, -1), 1)
            If v1.GetType() Is v2.GetType() AndAlso TypeOf v1 Is IComparable Then Return DirectCast(v1, IComparable).CompareTo(v2)
            Return String.Compare(v1.ToString(), v2.ToString(), StringComparison.CurrentCulture)
        End Function

        ' Rows are filtered and sorted again when next read; a new data source also moves the focus to the first row.
        Friend Sub ResetRows(newSource As Boolean)
            CloseEditor(False)
            _rows = Nothing
            If newSource Then
                _unbound.Clear()
                _focused = 0
                _rowModified = False
            End If
        End Sub

        ' Sorts the rows again, keeping the focus on the same list row.
        Private Sub Resort()
            If _rows Is Nothing OrElse _sortLock > 0 OrElse InitCount > 0 Then Return
            Dim focusedIndex = ListIndex(FocusedRowHandle)
            SortRows()
            If focusedIndex >= 0 Then _focused = _rows.IndexOf(focusedIndex)
            If IsMain Then GridControl.ShowRows()
        End Sub

        Friend Sub SortChanged()
            Resort()
        End Sub

        Friend Sub ColumnsChanged()
            If InitCount = 0 AndAlso IsMain Then GridControl.ShowView()
        End Sub

        Protected Overrides Sub OnGridControlChanged()
            _rows = Nothing
            _unbound.Clear()
        End Sub

        Protected Overrides Sub OnEndInit()
            Resort()
            ColumnsChanged()
        End Sub

        Public Sub BeginSort()
            _sortLock += 1
        End Sub

        Public Sub EndSort()
            _sortLock = Math.Max(0, _sortLock - 1)
            Resort()
        End Sub

        Public Sub ClearSorting()
            SortInfo.Clear()
        End Sub

        Public Sub RefreshData()
            ResetRows(False)
            If IsMain Then GridControl.ShowRows()
        End Sub

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' RowCount always equals DataRowCount here because this stub has no group rows. In
        ''' DevExpress, RowCount also counts group rows, so the two can differ once rows are
        ''' grouped.
        ''' </summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Friend Function ListIndex(rowHandle As Integer) As Integer
            Return If(rowHandle >= 0 AndAlso rowHandle < Rows.Count, Rows(rowHandle), -1)
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            Dim index = ListIndex(rowHandle)
            Return If(index < 0, Nothing, List(index))
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim row = If(_filtering, List(rowHandle), GetRow(rowHandle))
            If TypeOf row Is DataRowView Then Return DirectCast(row, DataRowView).Row
            Return TryCast(row, DataRow)
        End Function
#End Region

#Region "Values"
        Private Shared Function RowKey(row As Object) As Object
            Return If(TypeOf row Is DataRowView, DirectCast(row, DataRowView).Row, row)
        End Function

        Private Function ReadValue(index As Integer, fieldName As String, column As GridColumn) As Object
            If List Is Nothing OrElse index < 0 OrElse index >= List.Count Then Return Nothing
            Dim row = List(index)
            Dim pd = GridControl.FindProperty(fieldName)
            If pd IsNot Nothing Then Return pd.GetValue(row)
            If column Is Nothing Then Return Nothing
            Dim values As Dictionary(Of GridColumn, Object) = Nothing, value As Object = Nothing
            If _unbound.TryGetValue(RowKey(row), values) Then values.TryGetValue(column, value)
            Dim e As New CustomColumnDataEventArgs(column, index, True, value)
            RaiseEvent CustomUnboundColumnData(Me, e)
            Return e.Value
        End Function

        Private Function WriteValue(rowHandle As Integer, column As GridColumn, value As Object) As Boolean
            Dim index = ListIndex(rowHandle)
            If column Is Nothing OrElse index < 0 Then Return False
            Dim row = List(index)
            Dim pd = GridControl.FindProperty(column.FieldName)
            If pd Is Nothing Then
                Dim values As Dictionary(Of GridColumn, Object) = Nothing
                If Not _unbound.TryGetValue(RowKey(row), values) Then values = New Dictionary(Of GridColumn, Object) : _unbound(RowKey(row)) = values
                values(column) = value
                RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(column, index, False, value))
                Return True
            End If
            Try
                Dim edit = TryCast(row, IEditableObject)
                If edit IsNot Nothing Then edit.BeginEdit()
                pd.SetValue(row, ConvertTo(value, pd.PropertyType, TypeOf row Is DataRowView))
                If edit IsNot Nothing Then edit.EndEdit()
                Return True
            Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
        End Function

        Private Shared Function ConvertTo(value As Object, type As Type, dataRow As Boolean) As Object
            type = If(Nullable.GetUnderlyingType(type), type)
            If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso type IsNot GetType(String)) Then
                Return If(dataRow, DBNull.Value, Nothing)
            End If
            If type.IsInstanceOfType(value) Then Return value
            If TypeOf value Is IConvertible AndAlso GetType(IConvertible).IsAssignableFrom(type) AndAlso Not type.IsEnum Then Return Convert.ChangeType(value, type)
            Dim converter = TypeDescriptor.GetConverter(type)
            Return If(converter.CanConvertFrom(value.GetType()), converter.ConvertFrom(value), value)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return ReadValue(ListIndex(rowHandle), column.FieldName, column)
        End Function

        Public Function GetListSourceRowCellValue(listSourceRowIndex As Integer, fieldName As String) As Object
            Return ReadValue(listSourceRowIndex, fieldName, Columns.ColumnByFieldName(fieldName))
        End Function

        ' Writes through to the list row (or the unbound store) and raises CellValueChanged.
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If Not WriteValue(rowHandle, column, value) Then Return
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
            If SortInfo.Count > 0 Then Resort() Else If IsMain Then GridControl.Display.Invalidate()
        End Sub

        ' The text a cell shows: the ColumnEdit's text for the value, then CustomColumnDisplayText.
        Friend Function GetDisplayText(rowHandle As Integer, column As GridColumn) As String
            Dim value = GetRowCellValue(rowHandle, column)
            Dim text = ""
            If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                text = If(column.ColumnEdit Is Nothing, value.ToString(), column.ColumnEdit.GetDisplayText(value))
            End If
            Dim e As New CustomColumnDisplayTextEventArgs(column, rowHandle, ListIndex(rowHandle), value, text)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function
#End Region

#Region "Focus and editing"
        ''' <summary>
        ''' With no rows, the getter gives -1 through Math.Min. DevExpress reports
        ''' GridControl.InvalidRowHandle for an empty view instead.
        ''' </summary>
        Public Property FocusedRowHandle As Integer
            Get
                Return Math.Min(_focused, Rows.Count - 1)
            End Get
            Set(value As Integer)
                FocusRow(value)
                If IsMain Then GridControl.ShowRows()
            End Set
        End Property

        ''' <summary>
        ''' Here FocusedColumn is read-only. It gives Nothing for any view that is not the
        ''' GridControl's MainView and reads only the DataGridView's current cell. In DevExpress,
        ''' ColumnView.FocusedColumn can also be set to move the focus.
        ''' </summary>
        Public ReadOnly Property FocusedColumn As GridColumn
            Get
                If Not IsMain Then Return Nothing
                Dim cell = GridControl.Display.CurrentCell
                Return If(cell Is Nothing, Nothing, TryCast(cell.OwningColumn.Tag, GridColumn))
            End Get
        End Property

        ' Leaving a row posts the open editor and raises RowUpdated when the user changed the row.
        Friend Sub FocusRow(rowHandle As Integer)
            CloseEditor(True)
            If rowHandle <> _focused Then UpdateCurrentRow()
            _focused = rowHandle
        End Sub

        ''' <summary>
        ''' This stub returns True even when PostEditor fails to write the value. In DevExpress,
        ''' UpdateCurrentRow returns False when the row cannot be posted or fails validation.
        ''' </summary>
        Public Function UpdateCurrentRow() As Boolean
            PostEditor()
            If _rowModified Then
                _rowModified = False
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(FocusedRowHandle, GetRow(FocusedRowHandle)))
            End If
            Return True
        End Function

        ' Opens the in-place editor of the focused cell unless the column is read-only or ShowingEditor cancels it.
        Friend Sub ShowEditor()
            Dim column = FocusedColumn, handle = FocusedRowHandle
            If Editor IsNot Nothing OrElse column Is Nothing OrElse handle < 0 Then Return
            If Not column.OptionsColumn.AllowEdit OrElse column.OptionsColumn.ReadOnly Then Return
            Dim item = GridControl.EditItem(column)
            If item.ReadOnly Then Return
            Dim e As New CancelEventArgs
            RaiseEvent ShowingEditor(Me, e)
            If e.Cancel Then Return
            Dim value = GetRowCellValue(handle, column)
            Dim edit = item.CreateEditor()
            edit.EditValue = If(IsDBNull(value), Nothing, value)
            edit.Bounds = GridControl.Display.GetCellDisplayRectangle(GridControl.Display.CurrentCell.ColumnIndex, handle, False)
            Editor = edit
            _editorColumn = column
            _editorRow = handle
            _editorModified = False
            AddHandler edit.EditValueChanged, AddressOf EditorValueChanged
            AddHandler edit.KeyDown, AddressOf EditorKeyDown
            AddHandler edit.Leave, Sub(s, a) CloseEditor(True)
            GridControl.Display.Controls.Add(edit)
            edit.Focus()
        End Sub

        Private Sub EditorValueChanged(sender As Object, e As EventArgs)
            If sender IsNot Editor Then Return
            _editorModified = True
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(_editorRow, _editorColumn, Editor.EditValue))
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then
                CloseEditor(e.KeyCode = Keys.Enter)
                e.Handled = True
            End If
        End Sub

        ' Writes the editor's value to the cell if the user changed it, raising CellValueChanged.
        Public Function PostEditor() As Boolean
            If Editor Is Nothing OrElse Not _editorModified Then Return True
            _editorModified = False
            Dim value = Editor.EditValue
            If Not WriteValue(_editorRow, _editorColumn, value) Then Return False
            _rowModified = True
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(_editorRow, _editorColumn, value))
            GridControl.Display.Invalidate()
            Return True
        End Function

        Friend Sub CloseEditor(post As Boolean)
            If Editor Is Nothing Then Return
            If post Then PostEditor()
            Dim edit = Editor
            If edit Is Nothing Then Return
            Editor = Nothing
            Dim hadFocus = edit.ContainsFocus
            GridControl.Display.Controls.Remove(edit)
            If hadFocus Then GridControl.Display.Focus()
            If GridControl.Display.IsHandleCreated Then GridControl.Display.BeginInvoke(New Action(AddressOf edit.Dispose)) Else edit.Dispose()
        End Sub
#End Region

#Region "Layout"
        ' Saves each column's order, width and visibility.
        Public Overrides Sub SaveLayoutToXml(xmlFile As String)
            ' Only Name, FieldName, VisibleIndex and Width are written for each column, and
            ' RestoreLayoutFromXml reads back only those. DevExpress layouts also store sorting,
            ' grouping, filtering and other view settings, so those are neither saved nor restored
            ' here.
            Dim layout As New XElement("Layout", Columns.Select(Function(c) New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName), New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width))))
            layout.Save(xmlFile)
        End Sub

        Public Overrides Sub RestoreLayoutFromXml(xmlFile As String)
            Dim layout = XElement.Load(xmlFile)
            For Each saved In layout.Elements("Column")
                Dim column = Columns.FirstOrDefault(Function(c) c.Name = saved.@Name AndAlso c.FieldName = saved.@FieldName)
                If column Is Nothing Then Continue For
                column.WidthValue = CInt(saved.@Width)
                column.Position = CInt(saved.@VisibleIndex)
                column.IsVisible = column.Position >= 0
            Next
            ColumnsChanged()
        End Sub
#End Region
    End Class

    Public Class RowFilterEventArgs
        Inherits EventArgs

        Public Sub New(listSourceRow As Integer)
            Me.ListSourceRow = listSourceRow
        End Sub

        Public ReadOnly Property ListSourceRow As Integer
        Public Property Visible As Boolean = True
        Public Property Handled As Boolean
    End Class

    Public Class CustomColumnSortEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, listSourceRowIndex1 As Integer, listSourceRowIndex2 As Integer, value1 As Object, value2 As Object, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.ListSourceRowIndex1 = listSourceRowIndex1
            Me.ListSourceRowIndex2 = listSourceRowIndex2
            Me.Value1 = value1
            Me.Value2 = value2
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex1 As Integer
        Public ReadOnly Property ListSourceRowIndex2 As Integer
        Public ReadOnly Property Value1 As Object
        Public ReadOnly Property Value2 As Object
        Public ReadOnly Property SortOrder As ColumnSortOrder
        Public Property Result As Integer
        Public Property Handled As Boolean
    End Class

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, listSourceRowIndex As Integer, isGetData As Boolean, value As Object)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.IsGetData = isGetData
            Me.Value = value
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property IsGetData As Boolean
        Public Property Value As Object

        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, rowHandle As Integer, listSourceRowIndex As Integer, value As Object, displayText As String)
            Me.Column = column
            Me.RowHandle = rowHandle
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Value = value
            Me.DisplayText = displayText
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Class RowObjectEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridView
        Inherits Base.ColumnView
        Public Event RowClick As EventHandler(Of RowClickEventArgs)

        Public Property NewItemRowText As String = ""
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsView As New GridOptionsView

        Friend Sub RaiseRowClick(e As RowClickEventArgs)
            RaiseEvent RowClick(Me, e)
        End Sub
    End Class

    Public Class RowClickEventArgs
        Inherits MouseEventArgs

        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Class GridOptionsBehavior
        Public Property AllowAddRows As Utils.DefaultBoolean
        Public Property AllowDeleteRows As Utils.DefaultBoolean
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
    End Class

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
    End Class

End Namespace
