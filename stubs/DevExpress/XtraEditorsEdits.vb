' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' value editors. Each hosts a WinForms control (Box) and keeps EditValue in step with it; EditValueChanged
' and the editor's own change events are raised whether the user or the code changes the value.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class BaseEdit
        Inherits Control
        Private _editValue As Object
        Private _toolTipController As ToolTipController
        Protected ReadOnly Box As Control
        Protected Updating As Boolean
        Public Event EditValueChanged As EventHandler

        Protected Sub New(properties As RepositoryItem, box As Control)
            Me.Properties = properties
            Me.Box = box
            box.Dock = DockStyle.Fill
            Controls.Add(box)
            Size = New Size(100, 20)
            AddHandler box.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler box.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler box.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler properties.PropertiesChanged, Sub(s, e) ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItem

        Public Property ToolTipController As ToolTipController
            Get
                Return _toolTipController
            End Get
            Set(value As ToolTipController)
                _toolTipController = value
                value?.Attach(Me, Function() Nothing)
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Equals(value, _editValue) Then Return
                _editValue = value
                Updating = True
                Try
                    ShowEditValue()
                Finally
                    Updating = False
                End Try
                OnEditValueChanged()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(value As String)
                Box.Text = value
            End Set
        End Property

        ' Puts EditValue into the box (while Updating is set).
        Protected Overridable Sub ShowEditValue()
            Box.Text = If(_editValue Is Nothing, "", _editValue.ToString())
        End Sub

        ' Takes the value the box now shows (the user or Text/Checked/SelectedIndex changed it).
        Protected Sub BoxValueChanged(value As Object)
            If Updating OrElse Equals(value, _editValue) Then Return
            _editValue = value
            OnEditValueChanged()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Friend Overridable Sub ApplyProperties()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Box.Focus()
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New RepositoryItemTextEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemTextEdit)
            Me.New(properties, New TextBox)
        End Sub

        Protected Sub New(properties As RepositoryItemTextEdit, box As TextBox)
            MyBase.New(properties, box)
            AddHandler box.TextChanged, Sub(s, e) BoxValueChanged(box.Text)
            ApplyProperties()
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Friend Overrides Sub ApplyProperties()
            Dim box = DirectCast(Me.Box, TextBox)
            box.ReadOnly = Properties.ReadOnly
            If Properties.MaxLength > 0 Then box.MaxLength = Properties.MaxLength
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Me.New(New RepositoryItemMemoEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemMemoEdit)
            MyBase.New(properties, New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical})
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Public Sub DeselectAll()
            DirectCast(Box, TextBox).DeselectAll()
        End Sub
    End Class

    Public Class SpinEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New RepositoryItemSpinEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemSpinEdit)
            MyBase.New(properties, New NumericUpDown)
            AddHandler Spinner.ValueChanged, Sub(s, e) BoxValueChanged(Spinner.Value)
            ' A typed number counts at once, before the box itself takes it on leaving.
            AddHandler Spinner.TextChanged, Sub(s, e) TypedValueChanged()
            ApplyProperties()
            MyBase.EditValue = 0D
        End Sub

        Private ReadOnly Property Spinner As NumericUpDown
            Get
                Return DirectCast(Box, NumericUpDown)
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Return If(EditValue Is Nothing OrElse IsDBNull(EditValue), 0D, CDec(EditValue))
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub ShowEditValue()
            Spinner.Value = Math.Max(Spinner.Minimum, Math.Min(Spinner.Maximum, Value))
        End Sub

        Private Sub TypedValueChanged()
            Dim typed As Decimal
            If Decimal.TryParse(Spinner.Text, typed) AndAlso typed >= Spinner.Minimum AndAlso typed <= Spinner.Maximum Then BoxValueChanged(typed)
        End Sub

        ' MinValue = MaxValue (both 0 by default) means no limit.
        Protected Friend Overrides Sub ApplyProperties()
            Dim p = Properties
            Dim limited = p.MaxValue > p.MinValue
            Spinner.Minimum = If(limited, p.MinValue, Decimal.MinValue)
            Spinner.Maximum = If(limited, p.MaxValue, Decimal.MaxValue)
            Spinner.DecimalPlaces = If(p.IsFloatValue, 2, 0)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits BaseEdit
        Private _filling As Boolean
        Public Event SelectedIndexChanged As EventHandler
        Public Event Spin As SpinEventHandler

        Public Sub New()
            Me.New(New RepositoryItemComboBox)
        End Sub

        Friend Sub New(properties As RepositoryItemComboBox)
            MyBase.New(properties, New ComboBox)
            AddHandler properties.Items.Changed, Sub(s, e) FillItems()
            AddHandler Combo.SelectedIndexChanged, AddressOf BoxIndexChanged
            AddHandler Combo.TextChanged, Sub(s, e) If Not _filling AndAlso Combo.SelectedIndex < 0 Then BoxValueChanged(Combo.Text)
            ' Spin is raised alongside the ComboBox's own change of selection and cannot stop it,
            ' unlike DevExpress, where a handler can mark the spin handled so the value stays.
            AddHandler Combo.KeyDown, Sub(s, e) If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then RaiseEvent Spin(Me, New SpinEventArgs)
            AddHandler Combo.MouseWheel, Sub(s, e) RaiseEvent Spin(Me, New SpinEventArgs)
            ApplyProperties()
            FillItems()
        End Sub

        Protected ReadOnly Property Combo As ComboBox
            Get
                Return DirectCast(Box, ComboBox)
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(value As Integer)
                Combo.SelectedIndex = If(value < Combo.Items.Count, value, -1)
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return Combo.SelectedItem
            End Get
            Set(value As Object)
                Combo.SelectedItem = value
            End Set
        End Property

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return Combo.DroppedDown
            End Get
        End Property

        ' The value an item stands for, and the index of the item standing for a value.
        Protected Overridable Function ItemValue(index As Integer) As Object
            Return Properties.Items(index)
        End Function

        Protected Overridable Function IndexOfValue(value As Object) As Integer
            Return Properties.Items.IndexOf(value)
        End Function

        Private Sub FillItems()
            _filling = True
            Try
                Combo.BeginUpdate()
                Combo.Items.Clear()
                Combo.Items.AddRange(Properties.Items.ToArray())
                Combo.EndUpdate()
                Updating = True
                ShowEditValue()
            Finally
                Updating = False
                _filling = False
            End Try
        End Sub

        Private Sub BoxIndexChanged(sender As Object, e As EventArgs)
            If _filling Then Return
            BoxValueChanged(If(Combo.SelectedIndex < 0, Nothing, ItemValue(Combo.SelectedIndex)))
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ShowEditValue()
            Dim index = If(EditValue Is Nothing, -1, IndexOfValue(EditValue))
            Combo.SelectedIndex = index
            If index < 0 AndAlso Combo.DropDownStyle <> ComboBoxStyle.DropDownList Then Combo.Text = If(EditValue Is Nothing, "", EditValue.ToString())
        End Sub

        Protected Friend Overrides Sub ApplyProperties()
            Combo.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.DisableTextEditor, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            Combo.MaxDropDownItems = Math.Max(1, Properties.DropDownRows)
        End Sub
    End Class

    ' Value is the Value of the selected item; setting it selects the item whose Value equals it.
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        Public Sub New()
            Me.New(New RepositoryItemImageComboBox)
        End Sub

        Friend Sub New(properties As RepositoryItemImageComboBox)
            MyBase.New(properties)
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return EditValue
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ItemValue(index As Integer) As Object
            Return Properties.Items(index).Value
        End Function

        Protected Overrides Function IndexOfValue(value As Object) As Integer
            Return Properties.Items.IndexOfValue(value)
        End Function
    End Class

    Public Class CheckEdit
        Inherits BaseEdit
        Public Event CheckedChanged As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemCheckEdit)
            MyBase.New(properties, New CheckBox)
            MyBase.EditValue = False
            AddHandler Check.CheckedChanged, AddressOf BoxCheckedChanged
            ApplyProperties()
        End Sub

        Private ReadOnly Property Check As CheckBox
            Get
                Return DirectCast(Box, CheckBox)
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return Check.Checked
            End Get
            Set(value As Boolean)
                Check.Checked = value
            End Set
        End Property

        Public ReadOnly Property CheckState As CheckState
            Get
                Return Check.CheckState
            End Get
        End Property

        Private Sub BoxCheckedChanged(sender As Object, e As EventArgs)
            BoxValueChanged(Check.Checked)
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            Properties.RaiseCheckedChanged(Me)
        End Sub

        Protected Overrides Sub ShowEditValue()
            Check.Checked = EditValue IsNot Nothing AndAlso Not IsDBNull(EditValue) AndAlso CBool(EditValue)
        End Sub

        Protected Friend Overrides Sub ApplyProperties()
            Check.Text = Properties.Caption
        End Sub
    End Class

    ' The date is edited; the time of day of EditValue is kept.
    Public Class DateEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New RepositoryItemDateEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemDateEdit)
            MyBase.New(properties, New DateTimePicker With {.Format = DateTimePickerFormat.Short})
            AddHandler Picker.ValueChanged, Sub(s, e) BoxValueChanged(Picker.Value.Date + If(TypeOf EditValue Is Date, CDate(EditValue).TimeOfDay, TimeSpan.Zero))
        End Sub

        Private ReadOnly Property Picker As DateTimePicker
            Get
                Return DirectCast(Box, DateTimePicker)
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub ShowEditValue()
            ' A null value, a value that is not a date, or a date before the picker's minimum
            ' leaves the picker showing its last date in this stub, while DevExpress's DateEdit
            ' shows an empty box for null.
            If TypeOf EditValue Is Date AndAlso CDate(EditValue) >= Picker.MinDate Then Picker.Value = CDate(EditValue)
        End Sub
    End Class

    ' The time of day is edited; the date part of EditValue is kept.
    Public Class TimeEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New RepositoryItemTimeEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemTimeEdit)
            MyBase.New(properties, New DateTimePicker With {.Format = DateTimePickerFormat.Time, .ShowUpDown = True})
            AddHandler Picker.ValueChanged, Sub(s, e) BoxValueChanged(If(TypeOf EditValue Is Date, CDate(EditValue).Date, Date.MinValue) + Picker.Value.TimeOfDay)
        End Sub

        Private ReadOnly Property Picker As DateTimePicker
            Get
                Return DirectCast(Box, DateTimePicker)
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property

        Protected Overrides Sub ShowEditValue()
            ' A null value, or one that is not a date, leaves the picker showing its last time in
            ' this stub, while DevExpress's TimeEdit shows an empty box for null.
            If TypeOf EditValue Is Date Then Picker.Value = Date.Today + CDate(EditValue).TimeOfDay
        End Sub

        Protected Friend Overrides Sub ApplyProperties()
            Picker.Format = If(Properties.Mask.EditMask = "", DateTimePickerFormat.Time, DateTimePickerFormat.Custom)
            Picker.CustomFormat = Properties.Mask.EditMask
        End Sub
    End Class

    ' A button showing the colour; clicking it picks another colour.
    Public Class ColorEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New RepositoryItemColorEdit)
        End Sub

        Friend Sub New(properties As RepositoryItemColorEdit)
            MyBase.New(properties, New Button)
            AddHandler Box.Click, AddressOf PickColor
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemColorEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemColorEdit)
            End Get
        End Property

        Private ReadOnly Property Color As Color
            Get
                Return If(TypeOf EditValue Is Color, CType(EditValue, Color), Color.Empty)
            End Get
        End Property

        ''' <summary>
        ''' A standard colour dialog opens in this stub, while DevExpress's ColorEdit opens its own
        ''' drop-down of colours under the editor.
        ''' </summary>
        Private Sub PickColor(sender As Object, e As EventArgs)
            Using dialog As New ColorDialog With {.Color = Color}
                If dialog.ShowDialog(Me) = DialogResult.OK Then BoxValueChanged(dialog.Color) : ShowEditValue()
            End Using
        End Sub

        Protected Overrides Sub ShowEditValue()
            Box.BackColor = If(Color.IsEmpty, SystemColors.Control, Color)
            Box.Text = If(EditValue Is Nothing, "", EditValue.ToString())
        End Sub
    End Class

End Namespace
