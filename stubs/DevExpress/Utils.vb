' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' appearance settings, image collections and tooltips.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum

    ''' <summary>
    ''' HorzAlignment here has only Default and Near, VertAlignment only Default and Top, and
    ''' WordWrap only Default and Wrap; the library's enums also have Center and Far, Center and
    ''' Bottom, and NoWrap.
    ''' </summary>
    Public Enum HorzAlignment
        [Default]
        Near
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    Public Class AppearanceObject
        Private _font As Font
        Private _backColor As Color = Color.Empty
        Private _foreColor As Color = Color.Empty
        Private _image As Image
        Friend Event Changed As EventHandler

        Public ReadOnly Property TextOptions As New TextOptions

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ' Images that were never loaded (the program ships no image files) come out as blank placeholders of ImageSize.
    Public Class ImageCollection
        Inherits Component
        Private ReadOnly _list As New List(Of Image)

        Public Sub New()
            Images = New ImageCollectionImages(Me)
        End Sub

        Public Property ImageSize As New Size(16, 16)
        Public ReadOnly Property Images As ImageCollectionImages

        Public Sub AddImage(image As Image)
            _list.Add(image)
        End Sub

        Public Sub Clear()
            _list.Clear()
        End Sub

        Public Class ImageCollectionImages
            Private ReadOnly _owner As ImageCollection

            Friend Sub New(owner As ImageCollection)
                _owner = owner
            End Sub

            Default Public ReadOnly Property Item(index As Integer) As Image
                Get
                    If index >= 0 AndAlso index < _owner._list.Count AndAlso _owner._list(index) IsNot Nothing Then Return _owner._list(index)
                    Return New Bitmap(_owner.ImageSize.Width, _owner.ImageSize.Height)
                End Get
            End Property
        End Class
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTipSetupArgs
        Public ReadOnly Property Title As New ToolTipTitleItem
        Public ReadOnly Property Contents As New ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)

        Public Sub Setup(args As SuperToolTipSetupArgs)
            Items.Clear()
            Items.Add(New ToolTipTitleItem With {.Text = args.Title.Text})
            Items.Add(New ToolTipItem With {.Text = args.Contents.Text})
        End Sub

        Public Sub Assign(source As SuperToolTip)
            Items.Clear()
            Items.AddRange(source.Items)
        End Sub

        Friend ReadOnly Property Text As String
            Get
                Return String.Join(vbCrLf, Items.Select(Function(i) i.Text).Where(Function(t) t <> ""))
            End Get
        End Property
    End Class

    Public Class ToolTipControllerShowEventArgs
        Inherits EventArgs
        Public Property SelectedControl As Control
        Public Property Show As Boolean = True
        Public Property SuperTip As New SuperToolTip
    End Class

    Public Delegate Sub ToolTipControllerBeforeShowEventHandler(sender As Object, e As ToolTipControllerShowEventArgs)

    ' Shows the SuperTip of the controls that name it as their ToolTipController when the mouse rests on them;
    ' BeforeShow may change or cancel the tip.
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly _tip As New ToolTip
        Public Event BeforeShow As ToolTipControllerBeforeShowEventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoPopDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property

        Public Property InitialDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property

        ''' <summary>
        ''' Rounded is only stored and nothing reads it, so the tip's shape never changes, whereas
        ''' the library's controller draws tips with rounded corners when it is set.
        ''' </summary>
        Public Property Rounded As Boolean

        Friend Sub Attach(target As Control, tip As Func(Of SuperToolTip))
            Dim hover As EventHandler = Sub(s, e) ShowTip(target, tip())
            AddHandler target.MouseHover, hover
            For Each child As Control In target.Controls
                AddHandler child.MouseHover, hover
            Next
        End Sub

        Private Sub ShowTip(target As Control, tip As SuperToolTip)
            Dim args As New ToolTipControllerShowEventArgs With {.SelectedControl = target}
            If tip IsNot Nothing Then args.SuperTip.Assign(tip)
            RaiseEvent BeforeShow(Me, args)
            ' The SuperTip appears only as plain lines of text in a Windows Forms ToolTip just
            ' below the control, without the bold title and separate layout that the library's tip
            ' window gives it.
            If args.Show AndAlso args.SuperTip.Text <> "" Then _tip.Show(args.SuperTip.Text, target, 0, target.Height, _tip.AutoPopDelay)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class DefaultToolTipController
        Inherits Component
        Public ReadOnly Property DefaultController As New ToolTipController
    End Class

End Namespace
