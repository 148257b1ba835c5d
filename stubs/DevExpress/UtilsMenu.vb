' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' menu items that become a ContextMenuStrip when shown.
Imports System.Collections.ObjectModel

Namespace DevExpress.Utils.Menu

    Public Class DXMenuItem
        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(caption As String, click As EventHandler, image As Image)
            Me.Caption = caption
            Me.Image = image
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub

        ''' <summary>
        ''' Caption and Image are the only settings carried over to the ToolStripMenuItem, and the
        ''' library's item also has settings such as Enabled, Visible and BeginGroup that this one
        ''' lacks.
        ''' </summary>
        Public Property Caption As String = ""
        Public Property Image As Image

        Friend Overridable Function CreateToolStripItem() As ToolStripItem
            Dim item As New ToolStripMenuItem(Caption, Image)
            AddHandler item.Click, Sub(s, e) RaiseEvent Click(Me, EventArgs.Empty)
            Return item
        End Function
    End Class

    Public Class DXMenuItemCollection
        Inherits Collection(Of DXMenuItem)

        Public Shadows Function Add(item As DXMenuItem) As DXMenuItem
            MyBase.Add(item)
            Return item
        End Function
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New DXMenuItemCollection

        Friend Overrides Function CreateToolStripItem() As ToolStripItem
            Dim item = DirectCast(MyBase.CreateToolStripItem(), ToolStripMenuItem)
            For Each child In Items
                item.DropDownItems.Add(child.CreateToolStripItem())
            Next
            Return item
        End Function
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem

        Friend Function CreateContextMenu() As ContextMenuStrip
            Dim menu As New ContextMenuStrip
            For Each child In Items
                menu.Items.Add(child.CreateToolStripItem())
            Next
            Return menu
        End Function
    End Class

End Namespace
