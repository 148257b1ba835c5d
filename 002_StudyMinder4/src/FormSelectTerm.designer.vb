<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectTerm
    Inherits DevExpress.XtraEditors.XtraForm

    'Form accepts disposable members
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelectTerm))
        Me.NewTermButton = New DevExpress.XtraEditors.SimpleButton()
        Me.EditTermButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ChangeTermButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelTermButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SelectTermGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ComboBoxTerms = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.SelectTermGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectTermGroup.SuspendLayout()
        CType(Me.ComboBoxTerms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NewTermButton
        '
        Me.NewTermButton.Location = New System.Drawing.Point(52, 49)
        Me.NewTermButton.Name = "btnNewTerm"
        Me.NewTermButton.Size = New System.Drawing.Size(200, 23)
        Me.NewTermButton.TabIndex = 0
        Me.NewTermButton.Text = "New Term"
        '
        'EditTermButton
        '
        Me.EditTermButton.Location = New System.Drawing.Point(52, 123)
        Me.EditTermButton.Name = "btnEditTerm"
        Me.EditTermButton.Size = New System.Drawing.Size(200, 23)
        Me.EditTermButton.TabIndex = 1
        Me.EditTermButton.Text = "Edit Term Dates"
        '
        'ChangeTermButton
        '
        Me.ChangeTermButton.Location = New System.Drawing.Point(88, 67)
        Me.ChangeTermButton.Name = "btnChangeTerm"
        Me.ChangeTermButton.Size = New System.Drawing.Size(104, 23)
        Me.ChangeTermButton.TabIndex = 3
        Me.ChangeTermButton.Text = "Change Term"
        '
        'CancelTermButton
        '
        Me.CancelTermButton.Location = New System.Drawing.Point(115, 345)
        Me.CancelTermButton.Name = "btnCancel"
        Me.CancelTermButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelTermButton.TabIndex = 4
        Me.CancelTermButton.Text = "Cancel"
        '
        'SelectTermGroup
        '
        Me.SelectTermGroup.Controls.Add(Me.ComboBoxTerms)
        Me.SelectTermGroup.Controls.Add(Me.LabelControl4)
        Me.SelectTermGroup.Controls.Add(Me.LabelControl3)
        Me.SelectTermGroup.Controls.Add(Me.ChangeTermButton)
        Me.SelectTermGroup.Location = New System.Drawing.Point(12, 164)
        Me.SelectTermGroup.Name = "GroupControl1"
        Me.SelectTermGroup.Size = New System.Drawing.Size(280, 168)
        Me.SelectTermGroup.TabIndex = 4
        Me.SelectTermGroup.Text = "Select existing Term"
        '
        'ComboBoxTerms
        '
        Me.ComboBoxTerms.Location = New System.Drawing.Point(40, 36)
        Me.ComboBoxTerms.Name = "ComboBoxTerms"
        Me.ComboBoxTerms.Properties.AutoComplete = False
        Me.ComboBoxTerms.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxTerms.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxTerms.Size = New System.Drawing.Size(200, 20)
        Me.ComboBoxTerms.TabIndex = 2
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(27, 140)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(227, 23)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "or select an existing Term from the dropdown list and click 'Change Term' below:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(27, 101)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(238, 33)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "click 'Change Term' above to apply the new term for the remainder of your current" & _
    " session only:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(22, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(255, 33)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "For most students one term is enough. Click 'New Term' below to create a new term" & _
    ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(22, 90)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(255, 35)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "However some students with modules from different examining boards may need two t" & _
    "erms as they will sit exams at different times:"
        '
        'FormSelectTerm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 380)
        Me.Controls.Add(Me.EditTermButton)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.SelectTermGroup)
        Me.Controls.Add(Me.CancelTermButton)
        Me.Controls.Add(Me.NewTermButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectTerm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter New Term"
        CType(Me.SelectTermGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectTermGroup.ResumeLayout(False)
        CType(Me.ComboBoxTerms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NewTermButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EditTermButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ChangeTermButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelTermButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectTermGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxTerms As DevExpress.XtraEditors.ComboBoxEdit
End Class
