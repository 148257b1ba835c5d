' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' the ribbon as a tab control docked at the top, one tab per page, one tool strip per page group.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Ribbon

    Public Class RibbonControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Sub New()
            Dock = DockStyle.Top
            ' The height stays at 100 pixels in this stub, while DevExpress sizes the ribbon to
            ' fit its pages and groups.
            Height = 100
            Pages = New RibbonPageCollection(AddressOf TabPages.Add)
            PageCategories = New RibbonPageCategoryCollection(Me)
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property PageCategories As RibbonPageCategoryCollection

        Public Property SelectedPage As RibbonPage
            Get
                Return TryCast(SelectedTab, RibbonPage)
            End Get
            Set(value As RibbonPage)
                SelectedTab = value
            End Set
        End Property

        ''' <summary>
        ''' Does nothing in this stub, as EndInit does too; DevExpress holds back the ribbon's
        ''' layout between BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits Collection(Of RibbonPage)
        Private ReadOnly _show As Action(Of TabPage)

        Friend Sub New(show As Action(Of TabPage))
            _show = show
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            MyBase.InsertItem(index, item)
            _show(item)
        End Sub
    End Class

    Public Class RibbonPage
        Inherits TabPage
        Private ReadOnly _panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = True}

        Public Sub New()
            Controls.Add(_panel)
            Groups = New RibbonPageGroupCollection(_panel)
        End Sub

        Public ReadOnly Property Groups As RibbonPageGroupCollection
    End Class

    Public Class RibbonPageGroupCollection
        Inherits Collection(Of RibbonPageGroup)
        Private ReadOnly _panel As Control

        Friend Sub New(panel As Control)
            _panel = panel
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            MyBase.InsertItem(index, item)
            _panel.Controls.Add(item)
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits ToolStrip

        Public Sub New()
            MyBase.New()
            Dock = DockStyle.None
            GripStyle = ToolStripGripStyle.Hidden
            ItemLinks.ShowIn(Items, False)
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    ' Hiding a category takes its pages off the ribbon.
    Public Class RibbonPageCategory
        Inherits Component
        Private _visible As Boolean = True
        Friend Ribbon As RibbonControl

        Public Sub New()
            Pages = New RibbonPageCollection(AddressOf ShowPage)
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                For Each page In Pages
                    ShowPage(page)
                Next
            End Set
        End Property

        Friend Sub ShowPage(page As TabPage)
            If Ribbon Is Nothing Then Return
            If _visible AndAlso Not Ribbon.TabPages.Contains(page) Then Ribbon.TabPages.Add(page)
            If Not _visible Then Ribbon.TabPages.Remove(page)
        End Sub
    End Class

    Public Class RibbonPageCategoryCollection
        Inherits Collection(Of RibbonPageCategory)
        Private ReadOnly _ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageCategory)
            MyBase.InsertItem(index, item)
            item.Ribbon = _ribbon
            item.Visible = item.Visible
        End Sub
    End Class

    Public Class ApplicationMenu
        Inherits PopupMenu
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip

        Public Sub New()
            ItemLinks.ShowIn(Items, False)
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

End Namespace
