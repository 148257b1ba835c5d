' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' editor items, buttons, event arguments and settings.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        HotFlat
    End Enum

    Public Enum ButtonPredefines
        [Default]
        Combo
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
    End Class

    ' Items of a combo box: the editors showing them refill when the list changes (once per BeginUpdate/EndUpdate).
    Public Class ComboBoxItemCollection
        Inherits Collection(Of Object)
        Private _updates As Integer
        Friend Event Changed As EventHandler

        Public Shadows Function Add(item As Object) As Integer
            MyBase.Add(item)
            Return Count - 1
        End Function

        Public Sub AddRange(items As Object())
            BeginUpdate()
            For Each one In items
                MyBase.Add(one)
            Next
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _updates += 1
        End Sub

        Public Sub EndUpdate()
            _updates -= 1
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If _updates = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Public Sub New()
        End Sub

        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub

        Public Property Description As String = ""
        Public Property Value As Object
        ''' <summary>
        ''' Only stored in this stub, which draws no image for the item; DevExpress draws the image
        ''' at this index from the editor's image list.
        ''' </summary>
        Public Property ImageIndex As Integer = -1

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ' An item matches a value when Object.Equals holds (Integer 1 does not match String "1").
    Public Class ImageComboBoxItemCollection
        Inherits ComboBoxItemCollection

        Default Public Shadows ReadOnly Property Item(index As Integer) As ImageComboBoxItem
            Get
                Return DirectCast(MyBase.Item(index), ImageComboBoxItem)
            End Get
        End Property

        Friend Function IndexOfValue(value As Object) As Integer
            For i = 0 To Count - 1
                If Equals(Item(i).Value, value) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class CheckedListBoxItem
        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value
            CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub

        Public Property Value As Object
        Public Property CheckState As CheckState

        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits Collection(Of CheckedListBoxItem)
        Private ReadOnly _owner As CheckedListBoxControl

        Friend Sub New(owner As CheckedListBoxControl)
            _owner = owner
        End Sub

        Public Overloads Sub Add(value As Object, isChecked As Boolean)
            Add(New CheckedListBoxItem(value, isChecked))
        End Sub

        Public Sub BeginUpdate()
            _owner.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            _owner.EndUpdate()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CheckedListBoxItem)
            MyBase.InsertItem(index, item)
            _owner.ShowItem(index, item)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.BaseItems.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' Carries nothing in this stub; the DevExpress arguments also give the item's Index and its
    ''' new State, so handlers here must read the item from the list.
    ''' </summary>
    Public Class ItemCheckEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    ''' <summary>
    ''' Carries nothing in this stub; the DevExpress arguments tell whether the spin goes up and let
    ''' a handler set Handled to keep the value from changing.
    ''' </summary>
    Public Class SpinEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub SpinEventHandler(sender As Object, e As SpinEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        DateTime
    End Enum

    Public Class MaskProperties
        Friend Event Changed As EventHandler
        Private _editMask As String = ""

        ''' <summary>
        ''' Neither this property nor UseMaskAsDisplayFormat changes what the stub's editors show;
        ''' of the three properties here only EditMask raises Changed.
        ''' </summary>
        Public Property MaskType As MaskType
        Public Property UseMaskAsDisplayFormat As Boolean

        Public Property EditMask As String
            Get
                Return _editMask
            End Get
            Set(value As String)
                _editMask = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace
