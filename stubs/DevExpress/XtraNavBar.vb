' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' a navigation bar stacking its groups; a group's header button expands or collapses its control container.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraNavBar

    ''' <summary>
    ''' Lays the groups out top to bottom as 24-pixel header buttons, each followed by its control
    ''' container while the group is expanded, and lays them out again when a group is added,
    ''' toggled or given a container; DevExpress paints its group headers itself instead of using
    ''' Button controls.
    ''' </summary>
    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            AutoScroll = True
        End Sub

        Public ReadOnly Property Groups As NavBarGroupCollection

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim y = AutoScrollPosition.Y
            For Each group In Groups
                group.Header.SetBounds(0, y, ClientSize.Width, 24)
                y += 24
                Dim container = group.ControlContainer
                If container Is Nothing Then Continue For
                If container.Parent IsNot Me Then Controls.Add(container)
                container.Visible = group.Expanded
                If group.Expanded Then
                    container.SetBounds(0, y, ClientSize.Width, container.Height)
                    y += container.Height
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NavBarGroupCollection
        Inherits Collection(Of NavBarGroup)
        Private ReadOnly _owner As NavBarControl

        Friend Sub New(owner As NavBarControl)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item.NavBar = _owner
            _owner.Controls.Add(item.Header)
            _owner.PerformLayout()
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits Component
        Private _expanded As Boolean = True
        Private _container As NavBarGroupControlContainer
        Friend ReadOnly Header As New Button With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft}
        Friend NavBar As NavBarControl

        Public Sub New()
            AddHandler Header.Click, Sub(s, e) Expanded = Not Expanded
        End Sub

        Public Property Caption As String
            Get
                Return Header.Text
            End Get
            Set(value As String)
                Header.Text = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                If NavBar IsNot Nothing Then NavBar.PerformLayout()
            End Set
        End Property

        Public Property ControlContainer As NavBarGroupControlContainer
            Get
                Return _container
            End Get
            Set(value As NavBarGroupControlContainer)
                _container = value
                If NavBar IsNot Nothing Then NavBar.PerformLayout()
            End Set
        End Property
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

End Namespace
