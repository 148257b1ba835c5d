' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' bar items. An item is shown through links (ToolStrip items) in ribbon groups, menus and status bars;
' clicking any link raises the item's ItemClick; Caption, Enabled, Hint and Checked reach every link.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _hint As String = ""
        Protected ReadOnly Links As New List(Of ToolStripItem)
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                For Each link In Links
                    link.Text = value
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each link In Links
                    link.Enabled = value
                Next
            End Set
        End Property

        Public Property Hint As String
            Get
                Return _hint
            End Get
            Set(value As String)
                _hint = value
                For Each link In Links
                    link.ToolTipText = value
                Next
            End Set
        End Property

        Friend Function CreateLink(inMenu As Boolean) As ToolStripItem
            Dim link = NewLink(inMenu)
            link.Text = _caption
            link.Enabled = _enabled
            link.ToolTipText = _hint
            AddHandler link.Click, Sub(s, e) OnLinkClick()
            Links.Add(link)
            Return link
        End Function

        Protected Overridable Function NewLink(inMenu As Boolean) As ToolStripItem
            If inMenu Then Return New ToolStripMenuItem
            Return New ToolStripButton
        End Function

        Protected Overridable Sub OnLinkClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Public Sub PerformClick()
            OnLinkClick()
        End Sub
    End Class

    ' The items placed in a group, menu or bar; each place the collection is shown gets its own links.
    Public Class BarItemLinkCollection
        Private ReadOnly _items As New List(Of BarItem)
        Private ReadOnly _places As New List(Of Tuple(Of ToolStripItemCollection, Boolean))

        Public Sub Add(item As BarItem)
            _items.Add(item)
            For Each place In _places
                place.Item1.Add(item.CreateLink(place.Item2))
            Next
        End Sub

        Friend Sub ShowIn(target As ToolStripItemCollection, inMenu As Boolean)
            _places.Add(Tuple.Create(target, inMenu))
            For Each item In _items
                target.Add(item.CreateLink(inMenu))
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ' A click flips Checked (raising CheckedChanged), then raises ItemClick.
    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If value = _checked Then Return
                _checked = value
                For Each link In Links
                    ShowChecked(link)
                Next
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me))
            End Set
        End Property

        Private Sub ShowChecked(link As ToolStripItem)
            If TypeOf link Is ToolStripButton Then DirectCast(link, ToolStripButton).Checked = _checked
            If TypeOf link Is ToolStripMenuItem Then DirectCast(link, ToolStripMenuItem).Checked = _checked
        End Sub

        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Dim link = MyBase.NewLink(inMenu)
            ShowChecked(link)
            Return link
        End Function

        Protected Overrides Sub OnLinkClick()
            Checked = Not Checked
            MyBase.OnLinkClick()
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        ''' <summary>
        ''' The link is always a label in this stub, even in a menu, so it has no menu item's look.
        ''' </summary>
        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel
        End Function
    End Class

    ' Shows the editor that Edit creates; EditValue is kept in step with it.
    Public Class BarEditItem
        Inherits BarItem
        Private _editValue As Object
        Private ReadOnly _editors As New List(Of BaseEdit)
        Public Event EditValueChanged As EventHandler

        Public Property Edit As RepositoryItem

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Equals(value, _editValue) Then Return
                _editValue = value
                For Each editor In _editors
                    editor.EditValue = value
                Next
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Dim editor = If(Edit, New RepositoryItemTextEdit).CreateEditor()
            editor.EditValue = _editValue
            AddHandler editor.EditValueChanged, Sub(s, e) EditValue = editor.EditValue
            _editors.Add(editor)
            Return New ToolStripControlHost(editor)
        End Function
    End Class

    ' Opens a drop-down of its ItemLinks.
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Dim link As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem, CType(New ToolStripDropDownButton, ToolStripDropDownItem))
            ItemLinks.ShowIn(link.DropDownItems, True)
            Return link
        End Function
    End Class

    ''' <summary>
    ''' Shows its items in a drop-down in this stub, while DevExpress lays them out side by side in
    ''' a row inside the ribbon group.
    ''' </summary>
    Public Class BarButtonGroup
        Inherits BarSubItem
    End Class

    ''' <summary>
    ''' Shows as a plain button or menu item in this stub, with no gallery of items as DevExpress
    ''' shows.
    ''' </summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
    End Class

    ''' <summary>
    ''' Holds no settings in this stub; in DevExpress it sets the look shared by the bars and dock
    ''' panels tied to it.
    ''' </summary>
    Public Class BarAndDockingController
        Inherits Component
    End Class

    Public Class PopupMenu
        Inherits Component
        Private ReadOnly _menu As New ContextMenuStrip

        Public Sub New()
            ItemLinks.ShowIn(_menu.Items, True)
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Public Sub ShowPopup(position As Point)
            _menu.Show(position)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
