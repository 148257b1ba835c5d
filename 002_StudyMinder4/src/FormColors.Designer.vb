<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormColors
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormColors))
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.ColorGroup = New DevExpress.XtraEditors.GroupControl
        Me.ColorGrid = New DevExpress.XtraGrid.GridControl
        Me.ColorGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TypeColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NameColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NameEditor = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.ColorColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ColorEditor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.LabelNameColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ValueEditor = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.TypeHelpLabel = New DevExpress.XtraEditors.LabelControl
        Me.ColorToolTips = New DevExpress.Utils.ToolTipController(Me.components)
        Me.ColorHelpLabel = New DevExpress.XtraEditors.LabelControl
        Me.NameHelpLabel = New DevExpress.XtraEditors.LabelControl
        Me.CancelButton = New DevExpress.XtraEditors.SimpleButton
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton
        Me.RestoreDefaultsButton = New DevExpress.XtraEditors.SimpleButton
        CType(Me.ColorGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColorGroup.SuspendLayout()
        CType(Me.ColorGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValueEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColorGroup
        '
        Me.ColorGroup.Controls.Add(Me.ColorGrid)
        Me.ColorGroup.Controls.Add(Me.TypeHelpLabel)
        Me.ColorGroup.Controls.Add(Me.ColorHelpLabel)
        Me.ColorGroup.Controls.Add(Me.NameHelpLabel)
        Me.ColorGroup.Location = New System.Drawing.Point(12, 12)
        Me.ColorGroup.Name = "GroupControl2"
        Me.ColorGroup.Size = New System.Drawing.Size(474, 318)
        Me.ColorGroup.TabIndex = 18
        Me.ColorGroup.Text = "Colors"
        '
        'ColorGrid
        '
        Me.ColorGrid.Location = New System.Drawing.Point(13, 48)
        Me.ColorGrid.MainView = Me.ColorGridView
        Me.ColorGrid.Name = "gridControl1"
        Me.ColorGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.NameEditor, Me.ValueEditor, Me.ColorEditor})
        Me.ColorGrid.Size = New System.Drawing.Size(448, 257)
        Me.ColorGrid.TabIndex = 4
        Me.ColorGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ColorGridView})
        '
        'ColorGridView
        '
        Me.ColorGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.TypeColumn, Me.NameColumn, Me.ColorColumn, Me.LabelNameColumn})
        Me.ColorGridView.GridControl = Me.ColorGrid
        Me.ColorGridView.Name = "GridView1"
        Me.ColorGridView.NewItemRowText = "Add label"
        Me.ColorGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        Me.ColorGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        Me.ColorGridView.OptionsCustomization.AllowFilter = False
        Me.ColorGridView.OptionsCustomization.AllowGroup = False
        Me.ColorGridView.OptionsMenu.EnableColumnMenu = False
        Me.ColorGridView.OptionsMenu.EnableFooterMenu = False
        Me.ColorGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.ColorGridView.OptionsView.ShowGroupPanel = False
        '
        'TypeColumn
        '
        Me.TypeColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.TypeColumn.Caption = "Type"
        Me.TypeColumn.FieldName = "Type"
        Me.TypeColumn.MinWidth = 50
        Me.TypeColumn.Name = "colType"
        Me.TypeColumn.OptionsColumn.AllowEdit = False
        Me.TypeColumn.OptionsColumn.AllowFocus = False
        Me.TypeColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.TypeColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.TypeColumn.OptionsColumn.AllowMove = False
        Me.TypeColumn.OptionsColumn.AllowShowHide = False
        Me.TypeColumn.OptionsColumn.ReadOnly = True
        Me.TypeColumn.OptionsFilter.AllowAutoFilter = False
        Me.TypeColumn.ToolTip = "Type"
        Me.TypeColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.TypeColumn.Visible = True
        Me.TypeColumn.VisibleIndex = 0
        Me.TypeColumn.Width = 57
        '
        'NameColumn
        '
        Me.NameColumn.Caption = "Name"
        Me.NameColumn.ColumnEdit = Me.NameEditor
        Me.NameColumn.FieldName = "Name"
        Me.NameColumn.MinWidth = 85
        Me.NameColumn.Name = "colName"
        Me.NameColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.True
        Me.NameColumn.OptionsColumn.AllowMove = False
        Me.NameColumn.OptionsColumn.AllowShowHide = False
        Me.NameColumn.OptionsFilter.AllowAutoFilter = False
        Me.NameColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.NameColumn.Visible = True
        Me.NameColumn.VisibleIndex = 1
        Me.NameColumn.Width = 165
        '
        'NameEditor
        '
        Me.NameEditor.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.NameEditor.AutoHeight = False
        Me.NameEditor.MaxLength = 50
        Me.NameEditor.Name = "RepositoryItemTextEdit1"
        '
        'ColorColumn
        '
        Me.ColorColumn.Caption = "Default label"
        Me.ColorColumn.ColumnEdit = Me.ColorEditor
        Me.ColorColumn.FieldName = "LabelColor"
        Me.ColorColumn.MinWidth = 75
        Me.ColorColumn.Name = "colLabelName"
        Me.ColorColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.True
        Me.ColorColumn.OptionsColumn.AllowMove = False
        Me.ColorColumn.OptionsColumn.AllowShowHide = False
        Me.ColorColumn.OptionsFilter.AllowAutoFilter = False
        Me.ColorColumn.ToolTip = "Default label"
        Me.ColorColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.ColorColumn.Visible = True
        Me.ColorColumn.VisibleIndex = 2
        Me.ColorColumn.Width = 140
        '
        'ColorEditor
        '
        Me.ColorEditor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorEditor.Name = "RepositoryItemColorEdit1"
        Me.ColorEditor.ShowSystemColors = False
        '
        'LabelNameColumn
        '
        Me.LabelNameColumn.Caption = "Color/Font"
        Me.LabelNameColumn.FieldName = "LabelName"
        Me.LabelNameColumn.MinWidth = 30
        Me.LabelNameColumn.Name = "colColor"
        Me.LabelNameColumn.OptionsColumn.AllowEdit = False
        Me.LabelNameColumn.OptionsColumn.AllowFocus = False
        Me.LabelNameColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.LabelNameColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.LabelNameColumn.OptionsColumn.AllowMove = False
        Me.LabelNameColumn.OptionsColumn.AllowShowHide = False
        Me.LabelNameColumn.OptionsColumn.ReadOnly = True
        Me.LabelNameColumn.OptionsFilter.AllowAutoFilter = False
        Me.LabelNameColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.LabelNameColumn.Width = 30
        '
        'ValueEditor
        '
        Me.ValueEditor.AutoHeight = False
        Me.ValueEditor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton, New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ValueEditor.IsFloatValue = False
        Me.ValueEditor.Mask.EditMask = "N00"
        Me.ValueEditor.MaxValue = New Decimal(New Integer() {25, 0, 0, 0})
        Me.ValueEditor.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValueEditor.Name = "RepositoryItemSpinEdit1"
        '
        'TypeHelpLabel
        '
        Me.TypeHelpLabel.Appearance.Image = CType(resources.GetObject("LabelControl4.Appearance.Image"), System.Drawing.Image)
        Me.TypeHelpLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.TypeHelpLabel.Location = New System.Drawing.Point(52, 24)
        Me.TypeHelpLabel.Name = "LabelControl4"
        Me.TypeHelpLabel.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem9.Text = "Type"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = resources.GetString("ToolTipItem9.Text")
        SuperToolTip8.Items.Add(ToolTipTitleItem9)
        SuperToolTip8.Items.Add(ToolTipItem9)
        Me.TypeHelpLabel.SuperTip = SuperToolTip8
        Me.TypeHelpLabel.TabIndex = 24
        Me.TypeHelpLabel.ToolTipController = Me.ColorToolTips
        '
        'ColorToolTips
        '
        Me.ColorToolTips.AutoPopDelay = 60000
        Me.ColorToolTips.InitialDelay = 400
        Me.ColorToolTips.Rounded = True
        '
        'ColorHelpLabel
        '
        Me.ColorHelpLabel.Appearance.Image = CType(resources.GetObject("LabelControl2.Appearance.Image"), System.Drawing.Image)
        Me.ColorHelpLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.ColorHelpLabel.Location = New System.Drawing.Point(322, 25)
        Me.ColorHelpLabel.Name = "LabelControl2"
        Me.ColorHelpLabel.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem11.Text = "Default label"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Optional built-in label to come up for new studies."
        SuperToolTip9.Items.Add(ToolTipTitleItem11)
        SuperToolTip9.Items.Add(ToolTipItem19)
        Me.ColorHelpLabel.SuperTip = SuperToolTip9
        Me.ColorHelpLabel.TabIndex = 22
        Me.ColorHelpLabel.ToolTipController = Me.ColorToolTips
        '
        'NameHelpLabel
        '
        Me.NameHelpLabel.Appearance.Image = CType(resources.GetObject("LabelControl1.Appearance.Image"), System.Drawing.Image)
        Me.NameHelpLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.NameHelpLabel.Location = New System.Drawing.Point(141, 25)
        Me.NameHelpLabel.Name = "LabelControl1"
        Me.NameHelpLabel.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem10.Text = "Name"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Colors will be set for labels and statuses."
        SuperToolTip10.Items.Add(ToolTipTitleItem10)
        SuperToolTip10.Items.Add(ToolTipItem18)
        Me.NameHelpLabel.SuperTip = SuperToolTip10
        Me.NameHelpLabel.TabIndex = 21
        Me.NameHelpLabel.ToolTipController = Me.ColorToolTips
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(179, 343)
        Me.CancelButton.Name = "btnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 16
        Me.CancelButton.Text = "Cancel"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(68, 343)
        Me.OkButton.Name = "btnOK"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 15
        Me.OkButton.Text = "OK"
        '
        'RestoreDefaultsButton
        '
        Me.RestoreDefaultsButton.Location = New System.Drawing.Point(278, 343)
        Me.RestoreDefaultsButton.Name = "BtnRestoreDefaults"
        Me.RestoreDefaultsButton.Size = New System.Drawing.Size(153, 23)
        Me.RestoreDefaultsButton.TabIndex = 20
        Me.RestoreDefaultsButton.Text = "Restore defaults"
        '
        'FormColors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 379)
        Me.Controls.Add(Me.RestoreDefaultsButton)
        Me.Controls.Add(Me.ColorGroup)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormColors"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Colors"
        CType(Me.ColorGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColorGroup.ResumeLayout(False)
        CType(Me.ColorGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValueEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ColorGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents ColorGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NameEditor As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents TypeColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ValueEditor As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents ColorColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColorEditor As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents LabelNameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CancelButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RestoreDefaultsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TypeHelpLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ColorHelpLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NameHelpLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ColorToolTips As DevExpress.Utils.ToolTipController
End Class
