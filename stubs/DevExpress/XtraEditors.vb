' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' the form base, labels, buttons, panels and the checked list box.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        None
    End Enum

    Public Enum ImageAlignToText
        None
        LeftCenter
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        ' A dialog that ends by hiding (as these forms' OK buttons do) leaves Mono's other forms disabled:
        ' Mono enables them again only when the dialog closes, so they are enabled here as on Windows.
        Public Shadows Function ShowDialog() As DialogResult
            Return ShowDialog(Nothing)
        End Function

        Public Shadows Function ShowDialog(owner As IWin32Window) As DialogResult
            Dim enabledForms = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Enabled).ToList()
            Dim result = MyBase.ShowDialog(owner)
            For Each f In enabledForms
                f.Enabled = True
            Next
            Return result
        End Function
    End Class

    Public Class LabelControl
        Inherits Label
        Private _borderStyle As BorderStyles
        Private _autoSizeMode As LabelAutoSizeMode
        Private _toolTipController As ToolTipController

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, AddressOf ApplyAppearance
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ImageAlignToText As ImageAlignToText
        Public Property SuperTip As SuperToolTip

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.HotFlat, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.BorderStyle.None)
            End Set
        End Property

        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = value <> LabelAutoSizeMode.None
            End Set
        End Property

        Public Property ToolTipController As ToolTipController
            Get
                Return _toolTipController
            End Get
            Set(value As ToolTipController)
                _toolTipController = value
                value?.Attach(Me, Function() SuperTip)
            End Set
        End Property

        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
            If Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
            Image = Appearance.Image
            ImageAlign = ContentAlignment.MiddleLeft
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        ''' <summary>
        ''' Does nothing in this stub, as EndInit does too; DevExpress controls hold back their
        ''' setup between BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
    End Class

    ' ItemCheck is raised after the item's CheckState has changed.
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Private _showing As Boolean
        Public Shadows Event ItemCheck As Controls.ItemCheckEventHandler

        Public Sub New()
            Items = New CheckedListBoxItemCollection(Me)
            CheckOnClick = True
        End Sub

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection

        ' An index past the last item selects nothing instead of throwing (an empty list takes index 0).
        Public Shadows Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                MyBase.SelectedIndex = If(value < MyBase.Items.Count, value, -1)
            End Set
        End Property

        Friend ReadOnly Property BaseItems As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Friend Sub ShowItem(index As Integer, item As CheckedListBoxItem)
            _showing = True
            MyBase.Items.Insert(index, item)
            SetItemCheckState(index, item.CheckState)
            _showing = False
        End Sub

        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If _showing Then Return
            Items(ice.Index).CheckState = ice.NewValue
            RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
