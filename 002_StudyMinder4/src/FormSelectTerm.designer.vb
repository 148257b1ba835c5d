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
        Me._btnNewTerm = New DevExpress.XtraEditors.SimpleButton()
        Me._btnEditTerm = New DevExpress.XtraEditors.SimpleButton()
        Me._btnChangeTerm = New DevExpress.XtraEditors.SimpleButton()
        Me._btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ComboBoxTerms = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ComboBoxTerms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnNewTerm
        '
        Me._btnNewTerm.Location = New System.Drawing.Point(52, 49)
        Me._btnNewTerm.Name = "btnNewTerm"
        Me._btnNewTerm.Size = New System.Drawing.Size(200, 23)
        Me._btnNewTerm.TabIndex = 0
        Me._btnNewTerm.Text = "New Term"
        '
        '_btnEditTerm
        '
        Me._btnEditTerm.Location = New System.Drawing.Point(52, 123)
        Me._btnEditTerm.Name = "btnEditTerm"
        Me._btnEditTerm.Size = New System.Drawing.Size(200, 23)
        Me._btnEditTerm.TabIndex = 1
        Me._btnEditTerm.Text = "Edit Term Dates"
        '
        '_btnChangeTerm
        '
        Me._btnChangeTerm.Location = New System.Drawing.Point(88, 67)
        Me._btnChangeTerm.Name = "btnChangeTerm"
        Me._btnChangeTerm.Size = New System.Drawing.Size(104, 23)
        Me._btnChangeTerm.TabIndex = 3
        Me._btnChangeTerm.Text = "Change Term"
        '
        '_btnCancel
        '
        Me._btnCancel.Location = New System.Drawing.Point(115, 345)
        Me._btnCancel.Name = "btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(75, 23)
        Me._btnCancel.TabIndex = 4
        Me._btnCancel.Text = "Cancel"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ComboBoxTerms)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me._btnChangeTerm)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 164)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(280, 168)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "Select existing Term"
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
        Me.Controls.Add(Me._btnEditTerm)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me._btnCancel)
        Me.Controls.Add(Me._btnNewTerm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectTerm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter New Term"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.ComboBoxTerms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnNewTerm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _btnEditTerm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _btnChangeTerm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents _btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxTerms As DevExpress.XtraEditors.ComboBoxEdit
End Class
