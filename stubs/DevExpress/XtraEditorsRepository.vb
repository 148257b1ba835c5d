' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' repository items, the settings an editor shares with the grid cells that use it.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository

    ' CreateEditor makes the WinForms editing control for a value (a BaseEdit: EditValue, EditValueChanged);
    ' GetDisplayText/GetDisplayImage give what a cell shows for a value.
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Private _readOnly As Boolean
        Friend Event PropertiesChanged As EventHandler

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnPropertiesChanged()
            End Set
        End Property

        Protected Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Friend Overridable Function CreateEditor() As BaseEdit
            ' A read-only item gives a disabled editor here, whereas DevExpress keeps a read-only
            ' editor enabled, so its text can still be selected and copied.
            Return New TextEdit With {.Enabled = Not [ReadOnly]}
        End Function

        Friend Overridable Function GetDisplayText(value As Object) As String
            Return If(value Is Nothing, "", value.ToString())
        End Function

        Friend Overridable Function GetDisplayImage(value As Object) As Image
            Return Nothing
        End Function

        ''' <summary>
        ''' Empty here, so setters still raise PropertiesChanged between BeginInit and EndInit,
        ''' while DevExpress holds change notifications back until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits Collection(Of RepositoryItem)

        ' Creates and adds the repository item of the named editor.
        Public Overloads Function Add(editorName As String) As RepositoryItem
            Dim item As RepositoryItem
            Select Case editorName
                ' Only the ImageComboBoxEdit name is known here and any other name throws, whereas
                ' DevExpress creates the item of any registered editor name, such as TextEdit or
                ' CheckEdit.
                Case "ImageComboBoxEdit" : item = New RepositoryItemImageComboBox
                Case Else : Throw New ArgumentException("Unknown editor: " & editorName, NameOf(editorName))
            End Select
            Add(item)
            Return item
        End Function

        Public Sub AddRange(items As RepositoryItem())
            For Each one In items
                Add(one)
            Next
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer

        Public Sub New()
            AddHandler Mask.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Property AllowNullInput As DefaultBoolean
        Public ReadOnly Property Mask As New MaskProperties

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                OnPropertiesChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New TextEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New MemoEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _textEditStyle As TextEditStyles

        Public ReadOnly Property Buttons As New EditorButtonCollection

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _textEditStyle
            End Get
            Set(value As TextEditStyles)
                _textEditStyle = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Private _dropDownRows As Integer = 7

        Public Sub New()
            Me.New(New ComboBoxItemCollection)
        End Sub

        Protected Sub New(items As ComboBoxItemCollection)
            Me.Items = items
        End Sub

        Public ReadOnly Property Items As ComboBoxItemCollection
        Public Property AutoComplete As Boolean = True

        Public Property DropDownRows As Integer
            Get
                Return _dropDownRows
            End Get
            Set(value As Integer)
                _dropDownRows = value
                OnPropertiesChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ComboBoxEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox

        Public Sub New()
            MyBase.New(New ImageComboBoxItemCollection)
            TextEditStyle = TextEditStyles.DisableTextEditor
        End Sub

        Public Shadows ReadOnly Property Items As ImageComboBoxItemCollection
            Get
                Return DirectCast(MyBase.Items, ImageComboBoxItemCollection)
            End Get
        End Property

        Public Property SmallImages As ImageCollection
        Public Property GlyphAlignment As HorzAlignment

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ImageComboBoxEdit(Me)
        End Function

        Friend Overrides Function GetDisplayText(value As Object) As String
            Dim i = Items.IndexOfValue(value)
            Return If(i < 0, MyBase.GetDisplayText(value), Items(i).Description)
        End Function

        Friend Overrides Function GetDisplayImage(value As Object) As Image
            Dim i = Items.IndexOfValue(value)
            If i < 0 OrElse SmallImages Is Nothing OrElse Items(i).ImageIndex < 0 Then Return Nothing
            Return SmallImages.Images(Items(i).ImageIndex)
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Event CheckedChanged As EventHandler

        Public Property BorderStyle As BorderStyles

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                OnPropertiesChanged()
            End Set
        End Property

        Friend Sub RaiseCheckedChanged(editor As CheckEdit)
            RaiseEvent CheckedChanged(editor, EventArgs.Empty)
        End Sub

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New CheckEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New DateEdit(Me)
        End Function

        Friend Overrides Function GetDisplayText(value As Object) As String
            Return If(TypeOf value Is Date, CDate(value).ToShortDateString(), MyBase.GetDisplayText(value))
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New TimeEdit(Me)
        End Function

        Friend Overrides Function GetDisplayText(value As Object) As String
            Return If(TypeOf value Is Date, CDate(value).ToShortTimeString(), MyBase.GetDisplayText(value))
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private _minValue As Decimal
        Private _maxValue As Decimal
        Private _isFloatValue As Boolean = True

        Public Property MinValue As Decimal
            Get
                Return _minValue
            End Get
            Set(value As Decimal)
                _minValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _maxValue
            End Get
            Set(value As Decimal)
                _maxValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return _isFloatValue
            End Get
            Set(value As Boolean)
                _isFloatValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New SpinEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemButtonEdit

        Public Property ShowSystemColors As Boolean = True

        Friend Overrides Function CreateEditor() As BaseEdit
            Return New ColorEdit(Me)
        End Function
    End Class

    ''' <summary>
    ''' No font list is filled in here, so its combo box starts empty, while DevExpress lists the
    ''' installed font families.
    ''' </summary>
    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
    End Class

    ''' <summary>
    ''' Uses the base CreateEditor and GetDisplayText, so it edits in a text box and cells show the
    ''' value as text, where DevExpress draws a progress bar.
    ''' </summary>
    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
    End Class

    ''' <summary>
    ''' Like the progress bar item, it edits in a text box and shows plain text here instead of a
    ''' track bar.
    ''' </summary>
    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItem
    End Class

End Namespace
