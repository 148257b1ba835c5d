<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTermNew
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TermNameLabel = New DevExpress.XtraEditors.LabelControl
        Me.TermNameEdit = New DevExpress.XtraEditors.TextEdit
        Me.StartDateLabel = New DevExpress.XtraEditors.LabelControl
        Me.StartDateEdit = New DevExpress.XtraEditors.DateEdit
        Me.EndDateLabel = New DevExpress.XtraEditors.LabelControl
        Me.EndDateEdit = New DevExpress.XtraEditors.DateEdit
        Me.ClassGroup = New DevExpress.XtraEditors.GroupControl
        Me.ClassGrid = New DevExpress.XtraGrid.GridControl
        Me.ClassGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.ClassNameColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CreditsColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CreditsEditor = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.ColorColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ColorEditor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.AddClassButton = New DevExpress.XtraEditors.SimpleButton
        Me.RemoveClassButton = New DevExpress.XtraEditors.SimpleButton
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton
        Me.CancelButton = New DevExpress.XtraEditors.SimpleButton
        CType(Me.ClassGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClassGroup.SuspendLayout()
        CType(Me.ClassGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClassGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TermNameLabel
        '
        Me.TermNameLabel.Location = New System.Drawing.Point(12, 15)
        Me.TermNameLabel.Name = "TermNameLabel"
        Me.TermNameLabel.Text = "Term name:"
        '
        'TermNameEdit
        '
        Me.TermNameEdit.Location = New System.Drawing.Point(100, 12)
        Me.TermNameEdit.Name = "TermNameEdit"
        Me.TermNameEdit.Properties.MaxLength = 50
        Me.TermNameEdit.Size = New System.Drawing.Size(260, 20)
        Me.TermNameEdit.TabIndex = 0
        '
        'StartDateLabel
        '
        Me.StartDateLabel.Location = New System.Drawing.Point(12, 41)
        Me.StartDateLabel.Name = "StartDateLabel"
        Me.StartDateLabel.Text = "Start date:"
        '
        'StartDateEdit
        '
        Me.StartDateEdit.Location = New System.Drawing.Point(100, 38)
        Me.StartDateEdit.Name = "StartDateEdit"
        Me.StartDateEdit.Size = New System.Drawing.Size(120, 20)
        Me.StartDateEdit.TabIndex = 1
        '
        'EndDateLabel
        '
        Me.EndDateLabel.Location = New System.Drawing.Point(12, 67)
        Me.EndDateLabel.Name = "EndDateLabel"
        Me.EndDateLabel.Text = "End date:"
        '
        'EndDateEdit
        '
        Me.EndDateEdit.Location = New System.Drawing.Point(100, 64)
        Me.EndDateEdit.Name = "EndDateEdit"
        Me.EndDateEdit.Size = New System.Drawing.Size(120, 20)
        Me.EndDateEdit.TabIndex = 2
        '
        'ClassGroup
        '
        Me.ClassGroup.Controls.Add(Me.ClassGrid)
        Me.ClassGroup.Controls.Add(Me.AddClassButton)
        Me.ClassGroup.Controls.Add(Me.RemoveClassButton)
        Me.ClassGroup.Location = New System.Drawing.Point(12, 96)
        Me.ClassGroup.Name = "ClassGroup"
        Me.ClassGroup.Size = New System.Drawing.Size(456, 222)
        Me.ClassGroup.TabIndex = 3
        Me.ClassGroup.Text = "Classes"
        '
        'ClassGrid
        '
        Me.ClassGrid.Location = New System.Drawing.Point(8, 22)
        Me.ClassGrid.MainView = Me.ClassGridView
        Me.ClassGrid.Name = "ClassGrid"
        Me.ClassGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CreditsEditor, Me.ColorEditor})
        Me.ClassGrid.Size = New System.Drawing.Size(440, 160)
        Me.ClassGrid.TabIndex = 0
        Me.ClassGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ClassGridView})
        '
        'ClassGridView
        '
        Me.ClassGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ClassNameColumn, Me.CreditsColumn, Me.ColorColumn})
        Me.ClassGridView.GridControl = Me.ClassGrid
        Me.ClassGridView.Name = "ClassGridView"
        Me.ClassGridView.NewItemRowText = "Add class"
        Me.ClassGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        Me.ClassGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        Me.ClassGridView.OptionsView.ShowGroupPanel = False
        '
        'ClassNameColumn
        '
        Me.ClassNameColumn.Caption = "Class"
        Me.ClassNameColumn.FieldName = "ClassName"
        Me.ClassNameColumn.Name = "ClassNameColumn"
        Me.ClassNameColumn.Visible = True
        Me.ClassNameColumn.VisibleIndex = 0
        Me.ClassNameColumn.Width = 220
        '
        'CreditsColumn
        '
        Me.CreditsColumn.Caption = "Credits"
        Me.CreditsColumn.ColumnEdit = Me.CreditsEditor
        Me.CreditsColumn.FieldName = "Credits"
        Me.CreditsColumn.Name = "CreditsColumn"
        Me.CreditsColumn.Visible = True
        Me.CreditsColumn.VisibleIndex = 1
        Me.CreditsColumn.Width = 70
        '
        'CreditsEditor
        '
        Me.CreditsEditor.IsFloatValue = False
        Me.CreditsEditor.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.CreditsEditor.Name = "CreditsEditor"
        '
        'ColorColumn
        '
        Me.ColorColumn.Caption = "Colour"
        Me.ColorColumn.ColumnEdit = Me.ColorEditor
        Me.ColorColumn.FieldName = "ClassColor"
        Me.ColorColumn.Name = "ColorColumn"
        Me.ColorColumn.Visible = True
        Me.ColorColumn.VisibleIndex = 2
        Me.ColorColumn.Width = 120
        '
        'ColorEditor
        '
        Me.ColorEditor.Name = "ColorEditor"
        Me.ColorEditor.ShowSystemColors = False
        '
        'AddClassButton
        '
        Me.AddClassButton.Location = New System.Drawing.Point(8, 190)
        Me.AddClassButton.Name = "AddClassButton"
        Me.AddClassButton.Size = New System.Drawing.Size(100, 23)
        Me.AddClassButton.TabIndex = 1
        Me.AddClassButton.Text = "Add class"
        '
        'RemoveClassButton
        '
        Me.RemoveClassButton.Location = New System.Drawing.Point(116, 190)
        Me.RemoveClassButton.Name = "RemoveClassButton"
        Me.RemoveClassButton.Size = New System.Drawing.Size(100, 23)
        Me.RemoveClassButton.TabIndex = 2
        Me.RemoveClassButton.Text = "Remove class"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(300, 330)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(393, 330)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Cancel"
        '
        'FormTermNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 365)
        Me.Controls.Add(Me.TermNameLabel)
        Me.Controls.Add(Me.TermNameEdit)
        Me.Controls.Add(Me.StartDateLabel)
        Me.Controls.Add(Me.StartDateEdit)
        Me.Controls.Add(Me.EndDateLabel)
        Me.Controls.Add(Me.EndDateEdit)
        Me.Controls.Add(Me.ClassGroup)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTermNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Term"
        CType(Me.ClassGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClassGroup.ResumeLayout(False)
        CType(Me.ClassGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClassGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TermNameLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TermNameEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents StartDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EndDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EndDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ClassGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ClassGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents ClassGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ClassNameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CreditsColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CreditsEditor As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents ColorColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColorEditor As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents AddClassButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RemoveClassButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelButton As DevExpress.XtraEditors.SimpleButton
End Class
