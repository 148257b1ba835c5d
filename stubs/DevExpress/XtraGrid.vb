' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' the grid control. It resolves its DataSource (DataTable, DataView, BindingSource or any IList) to a list,
' follows the list's ListChanged events, and shows its MainView on a DataGridView in virtual mode: each cell
' asks the view for its text; a cell is edited in the ColumnEdit's editor laid over the cell.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    Public Class ViewRepositoryCollection
        Inherits Collection(Of BaseView)

        Public Sub AddRange(views As BaseView())
            For Each view In views
                If Not Contains(view) Then Add(view)
            Next
        End Sub
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Friend ReadOnly Display As New GridDisplay(Me)
        Friend List As IList
        Private _dataSource As Object
        Private _mainView As BaseView
        Private _props As PropertyDescriptorCollection
        Private _init As Integer
        Private _syncing As Integer
        Private _inCellChange As Boolean
        Friend ClickedFocused As Boolean
        Private ReadOnly _defaultItems As New Dictionary(Of Type, RepositoryItem)

        Public Sub New()
            ' Its own binding context, so that an editor added later does not make Mono's DataGridView rebind.
            BindingContext = New BindingContext
            Display.Dock = DockStyle.Fill
            Controls.Add(Display)
            AddHandler Display.CellValueNeeded, Sub(s, e) e.Value = View.GetDisplayText(e.RowIndex, ColumnAt(e.ColumnIndex))
            AddHandler Display.CellPainting, AddressOf PaintCell
            AddHandler Display.CurrentCellChanged, AddressOf CurrentCellChanged
            AddHandler Display.CellMouseClick, AddressOf CellMouseClick
            AddHandler Display.ColumnHeaderMouseClick, AddressOf HeaderMouseClick
            AddHandler Display.ColumnWidthChanged, Sub(s, e) If _syncing = 0 Then ColumnAt(e.Column.Index).WidthValue = e.Column.Width
            AddHandler Display.ColumnDisplayIndexChanged, AddressOf ColumnMoved
            AddHandler Display.Scroll, Sub(s, e) View?.CloseEditor(True)
            AddHandler Display.DoubleClick,
                Sub(s, e)
                    OnDoubleClick(e)
                    View?.RaiseDoubleClick(e)
                End Sub
            AddHandler Display.KeyDown, AddressOf DisplayKeyDown
            AddHandler Display.KeyUp, Sub(s, e) View?.RaiseKeyUp(e)
            AddHandler Display.KeyPress, AddressOf DisplayKeyPress
            AddHandler Display.MouseDown, Sub(s, e) View?.RaiseMouseDown(e)
            AddHandler Display.MouseUp, Sub(s, e) View?.RaiseMouseUp(e)
        End Sub

        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection

        Public ReadOnly Property FocusedView As BaseView
            Get
                ' Always the main view here; in DevExpress it is the view that has the focus,
                ' which can be a detail view.
                Return _mainView
            End Get
        End Property

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                View?.CloseEditor(True)
                _mainView = value
                If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me
                ShowView()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                Dim bindingList = TryCast(List, IBindingList)
                If bindingList IsNot Nothing Then RemoveHandler bindingList.ListChanged, AddressOf SourceListChanged
                _dataSource = value
                ' The list comes from DataSource alone; DevExpress also applies DataMember to pick
                ' a list inside a DataSet.
                List = If(value Is Nothing, Nothing, TryCast(ListBindingHelper.GetList(value), IList))
                _props = Nothing
                bindingList = TryCast(List, IBindingList)
                If bindingList IsNot Nothing Then AddHandler bindingList.ListChanged, AddressOf SourceListChanged
                For Each columnView In ViewCollection.OfType(Of ColumnView)()
                    columnView.ResetRows(True)
                Next
                ShowRows()
            End Set
        End Property

        Public Sub RefreshDataSource()
            _props = Nothing
            For Each columnView In ViewCollection.OfType(Of ColumnView)()
                columnView.ResetRows(False)
            Next
            ShowRows()
        End Sub

        ' Property of the list rows with the given name (Nothing for unbound columns).
        Friend Function FindProperty(name As String) As PropertyDescriptor
            If List Is Nothing Then Return Nothing
            If _props Is Nothing OrElse _props.Count = 0 Then
                _props = ListBindingHelper.GetListItemProperties(List)
                If _props.Count = 0 AndAlso List.Count > 0 Then _props = TypeDescriptor.GetProperties(List(0))
            End If
            Return _props.Find(name, True)
        End Function

        ' The column's ColumnEdit, or an editor that suits the type of the column's values.
        Friend Function EditItem(column As GridColumn) As RepositoryItem
            If column.ColumnEdit IsNot Nothing Then Return column.ColumnEdit
            ' Only Boolean and Date values get their own default editor here and any other type,
            ' images included, gets a text editor, whereas DevExpress picks further editors, such
            ' as a picture editor for images.
            Dim pd = FindProperty(column.FieldName), type = GetType(String)
            Dim valueType = If(pd Is Nothing, Nothing, If(Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType))
            If valueType Is GetType(Boolean) OrElse (pd Is Nothing AndAlso column.UnboundType = UnboundColumnType.Boolean) Then type = GetType(Boolean)
            If valueType Is GetType(Date) OrElse (pd Is Nothing AndAlso column.UnboundType = UnboundColumnType.DateTime) Then type = GetType(Date)
            If Not _defaultItems.ContainsKey(type) Then
                _defaultItems(type) = If(type Is GetType(Boolean), New RepositoryItemCheckEdit, If(type Is GetType(Date), CType(New RepositoryItemDateEdit, RepositoryItem), New RepositoryItemTextEdit))
            End If
            Return _defaultItems(type)
        End Function

        Private Sub SourceListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Display.Invalidate()
                Return
            End If
            RefreshDataSource()
        End Sub

#Region "Display"
        Private Function ColumnAt(index As Integer) As GridColumn
            Return DirectCast(Display.Columns(index).Tag, GridColumn)
        End Function

        ' Builds the display columns from the main view's visible columns.
        Friend Sub ShowView()
            If _init > 0 Then Return
            View?.CloseEditor(True)
            _syncing += 1
            Try
                Display.Columns.Clear()
                If View Is Nothing Then Return
                For Each column In View.Columns.VisibleColumns()
                    Display.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = If(column.Caption = "", column.FieldName, column.Caption), .Name = column.Name, .Tag = column,
                        .Width = Math.Max(column.Width, column.MinWidth), .SortMode = DataGridViewColumnSortMode.Programmatic})
                Next
            Finally
                _syncing -= 1
            End Try
            ShowRows()
        End Sub

        ' Shows the main view's rows, focused row and sort glyphs.
        Friend Sub ShowRows()
            If _init > 0 OrElse View Is Nothing OrElse Display.ColumnCount = 0 Then Return
            _syncing += 1
            Try
                Display.RowCount = View.DataRowCount
                Dim handle = View.FocusedRowHandle
                If Not _inCellChange Then
                    If handle < 0 Then
                        Display.CurrentCell = Nothing
                    Else
                        Dim x = Display.CurrentCellAddress.X
                        Display.CurrentCell = Display(If(x >= 0, x, Display.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).First().Index), handle)
                    End If
                End If
                For Each displayColumn As DataGridViewColumn In Display.Columns
                    Dim sort = View.SortInfo.FirstOrDefault(Function(s) s.Column Is displayColumn.Tag)
                    displayColumn.HeaderCell.SortGlyphDirection = If(sort Is Nothing OrElse sort.SortOrder = ColumnSortOrder.None, SortOrder.None, If(sort.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending))
                Next
                Display.Invalidate()
            Finally
                _syncing -= 1
            End Try
        End Sub

        Private Sub CurrentCellChanged(sender As Object, e As EventArgs)
            If _syncing > 0 OrElse View Is Nothing Then Return
            _inCellChange = True
            Try
                View.FocusRow(Display.CurrentCellAddress.Y)
            Finally
                _inCellChange = False
            End Try
        End Sub

        ' A click opens the editor of a focused cell; a check box is toggled at once.
        Private Sub CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse View Is Nothing Then Return
            Dim cell = Display.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            Dim args As New MouseEventArgs(e.Button, e.Clicks, cell.X + e.X, cell.Y + e.Y, e.Delta)
            TryCast(View, GridView)?.RaiseRowClick(New RowClickEventArgs(args, e.RowIndex))
            If e.Button <> MouseButtons.Left OrElse e.Clicks <> 1 Then Return
            Dim isCheck = TypeOf EditItem(ColumnAt(e.ColumnIndex)) Is RepositoryItemCheckEdit
            If Not (isCheck OrElse ClickedFocused) Then Return
            View.ShowEditor()
            Dim check = TryCast(View.Editor, CheckEdit)
            If isCheck AndAlso check IsNot Nothing Then check.Checked = Not check.Checked
        End Sub

        Private Sub HeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim column = ColumnAt(e.ColumnIndex)
            If View Is Nothing OrElse e.Button <> MouseButtons.Left OrElse column.OptionsColumn.AllowSort = Utils.DefaultBoolean.False Then Return
            Dim sort = View.SortInfo.FirstOrDefault(Function(s) s.Column Is column)
            View.BeginSort()
            ' Every header click replaces the whole sort with this one column, while DevExpress
            ' adds the column to a multi-column sort on Shift+click and clears the column's sort
            ' on Ctrl+click.
            View.SortInfo.Clear()
            View.SortInfo.Add(New GridColumnSortInfo(column, If(sort IsNot Nothing AndAlso sort.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)))
            View.EndSort()
        End Sub

        Private Sub ColumnMoved(sender As Object, e As DataGridViewColumnEventArgs)
            If _syncing > 0 Then Return
            For Each displayColumn As DataGridViewColumn In Display.Columns
                ColumnAt(displayColumn.Index).Position = displayColumn.DisplayIndex
            Next
        End Sub

        ' Enter opens the focused cell's editor or posts and closes the open one; Escape closes it unposted.
        Friend Function DialogKey(keyData As Keys) As Boolean
            If View Is Nothing OrElse (keyData <> Keys.Enter AndAlso (keyData <> Keys.Escape OrElse View.Editor Is Nothing)) Then Return False
            If View.Editor Is Nothing Then View.ShowEditor() Else View.CloseEditor(keyData = Keys.Enter)
            Return True
        End Function

        Private Sub DisplayKeyDown(sender As Object, e As KeyEventArgs)
            View?.RaiseKeyDown(e)
            If e.KeyCode = Keys.F2 AndAlso Not e.Handled Then View?.ShowEditor()
        End Sub

        ' Typing on a cell opens its editor with the typed character.
        Private Sub DisplayKeyPress(sender As Object, e As KeyPressEventArgs)
            If View Is Nothing OrElse Char.IsControl(e.KeyChar) Then Return
            View.ShowEditor()
            If TypeOf View.Editor IsNot TextEdit Then Return
            View.Editor.Text = e.KeyChar
            Dim box = View.Editor.Controls.OfType(Of TextBoxBase)().FirstOrDefault()
            If box IsNot Nothing Then box.SelectionStart = box.TextLength
            e.Handled = True
        End Sub

        ' Check boxes and image-combo images are drawn in the cell.
        Private Sub PaintCell(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse View Is Nothing Then Return
            Dim column = ColumnAt(e.ColumnIndex), item = EditItem(column)
            Dim value = View.GetRowCellValue(e.RowIndex, column)
            Dim bounds = e.CellBounds
            If TypeOf item Is RepositoryItemCheckEdit Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                Dim isChecked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
                Dim glyph = CheckBoxRenderer.GetGlyphSize(e.Graphics, CheckBoxState.UncheckedNormal)
                CheckBoxRenderer.DrawCheckBox(e.Graphics, New Point(bounds.X + (bounds.Width - glyph.Width) \ 2, bounds.Y + (bounds.Height - glyph.Height) \ 2), If(isChecked, CheckBoxState.CheckedNormal, CheckBoxState.UncheckedNormal))
                e.Handled = True
                Return
            End If
            Dim image = If(value Is Nothing OrElse IsDBNull(value), Nothing, item.GetDisplayImage(value))
            If image Is Nothing Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            e.Graphics.DrawImage(image, bounds.X + 2, bounds.Y + (bounds.Height - 16) \ 2, 16, 16)
            Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
            TextRenderer.DrawText(e.Graphics, CStr(e.FormattedValue), e.CellStyle.Font, New Rectangle(bounds.X + 20, bounds.Y, bounds.Width - 20, bounds.Height),
                If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            e.Handled = True
        End Sub
#End Region

        ' Previews the main view's visible columns and rows as a plain table.
        Public Sub ShowPrintPreview()
            ' The preview here is a plain PrintDocument table of display texts with bold captions,
            ' split across pages, whereas DevExpress prints through its own printing library and
            ' keeps the grid's look.
            If View Is Nothing Then Return
            Dim columns = View.Columns.VisibleColumns(), row = 0
            Using document As New PrintDocument, dialog As New PrintPreviewDialog With {.Document = document}
                AddHandler document.BeginPrint, Sub(s, e) row = 0
                AddHandler document.PrintPage,
                    Sub(s, e)
                        Dim scale = e.MarginBounds.Width / Math.Max(1, columns.Sum(Function(c) c.Width)), lineHeight = Font.Height + 4
                        Dim y = e.MarginBounds.Top
                        Using bold As New Font(Font, FontStyle.Bold)
                            PrintLine(e.Graphics, columns.Select(Function(c) c.Caption), columns, scale, e.MarginBounds.Left, y, bold)
                        End Using
                        y += lineHeight
                        While row < View.DataRowCount AndAlso y + lineHeight <= e.MarginBounds.Bottom
                            Dim handle = row
                            PrintLine(e.Graphics, columns.Select(Function(c) View.GetDisplayText(handle, c)), columns, scale, e.MarginBounds.Left, y, Font)
                            y += lineHeight
                            row += 1
                        End While
                        e.HasMorePages = row < View.DataRowCount
                    End Sub
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

        Private Shared Sub PrintLine(g As Graphics, texts As IEnumerable(Of String), columns As List(Of GridColumn), scale As Double, x As Integer, y As Integer, font As Font)
            Dim i = 0
            For Each cellText In texts
                Dim cellWidth = CInt(columns(i).Width * scale)
                TextRenderer.DrawText(g, cellText, font, New Rectangle(x, y, cellWidth, font.Height + 4), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter)
                x += cellWidth
                i += 1
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init -= 1
            If _init = 0 Then ShowView()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Dim bindingList = TryCast(List, IBindingList)
            If disposing AndAlso bindingList IsNot Nothing Then RemoveHandler bindingList.ListChanged, AddressOf SourceListChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' The DataGridView the main view is shown on; Enter and Escape go to the grid's editor handling.
    Friend Class GridDisplay
        Inherits DataGridView
        Private ReadOnly _owner As GridControl

        Public Sub New(owner As GridControl)
            _owner = owner
            VirtualMode = True
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AllowUserToOrderColumns = True
            RowHeadersVisible = False
            MultiSelect = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = SystemColors.Window
            DoubleBuffered = True
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            Return _owner.DialogKey(keyData) OrElse MyBase.ProcessDialogKey(keyData)
        End Function

        ' Whether the press is on the cell that has the focus, taken before the press moves the focus there (Mono moves
        ' it before CellMouseDown).
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim hit = HitTest(e.X, e.Y)
            _owner.ClickedFocused = hit.RowIndex = CurrentCellAddress.Y AndAlso hit.ColumnIndex = CurrentCellAddress.X
            MyBase.OnMouseDown(e)
        End Sub
    End Class

End Namespace
