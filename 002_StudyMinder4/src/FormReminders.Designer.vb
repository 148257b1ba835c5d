<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReminders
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReminders))
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IconColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TimeColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IndexColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SortColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IconImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ViewButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DismissButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SnoozeButton = New DevExpress.XtraEditors.SimpleButton()
        Me.TimeComboBox = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ReminderLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DismissAllButton = New DevExpress.XtraEditors.SimpleButton()
        Me.EventDescriptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.EventTimeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.IconLabel = New DevExpress.XtraEditors.LabelControl()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconImageComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(13, 58)
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl1"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.IconImageComboBox})
        Me.GridControl.Size = New System.Drawing.Size(476, 187)
        Me.GridControl.TabIndex = 0
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IconColumn, Me.LabelColumn, Me.DescriptionColumn, Me.TimeColumn, Me.IdColumn, Me.IndexColumn, Me.SortColumn})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView1"
        Me.GridView.OptionsCustomization.AllowFilter = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsMenu.EnableColumnMenu = False
        Me.GridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.TimeColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'IconColumn
        '
        Me.IconColumn.Caption = "Type"
        Me.IconColumn.FieldName = "Icon"
        Me.IconColumn.MaxWidth = 100
        Me.IconColumn.MinWidth = 50
        Me.IconColumn.Name = "colIcon"
        Me.IconColumn.OptionsColumn.AllowEdit = False
        Me.IconColumn.OptionsColumn.AllowFocus = False
        Me.IconColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.IconColumn.OptionsColumn.AllowMove = False
        Me.IconColumn.OptionsColumn.AllowShowHide = False
        Me.IconColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.IconColumn.OptionsColumn.ReadOnly = True
        Me.IconColumn.OptionsFilter.AllowAutoFilter = False
        Me.IconColumn.OptionsFilter.AllowFilter = False
        Me.IconColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Object]
        Me.IconColumn.Visible = True
        Me.IconColumn.VisibleIndex = 0
        Me.IconColumn.Width = 100
        '
        'LabelColumn
        '
        Me.LabelColumn.Caption = "Label"
        Me.LabelColumn.FieldName = "Label"
        Me.LabelColumn.Name = "colLabel"
        Me.LabelColumn.OptionsColumn.AllowEdit = False
        Me.LabelColumn.OptionsColumn.AllowFocus = False
        Me.LabelColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.LabelColumn.OptionsColumn.AllowMove = False
        Me.LabelColumn.OptionsColumn.AllowShowHide = False
        Me.LabelColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.LabelColumn.OptionsColumn.ReadOnly = True
        Me.LabelColumn.OptionsFilter.AllowAutoFilter = False
        Me.LabelColumn.OptionsFilter.AllowFilter = False
        Me.LabelColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.LabelColumn.Visible = True
        Me.LabelColumn.VisibleIndex = 1
        Me.LabelColumn.Width = 94
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.Caption = "Description"
        Me.DescriptionColumn.FieldName = "Description"
        Me.DescriptionColumn.Name = "colDescription"
        Me.DescriptionColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionColumn.OptionsColumn.AllowFocus = False
        Me.DescriptionColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.DescriptionColumn.OptionsColumn.AllowMove = False
        Me.DescriptionColumn.OptionsColumn.AllowShowHide = False
        Me.DescriptionColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.DescriptionColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionColumn.OptionsFilter.AllowAutoFilter = False
        Me.DescriptionColumn.OptionsFilter.AllowFilter = False
        Me.DescriptionColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.DescriptionColumn.Visible = True
        Me.DescriptionColumn.VisibleIndex = 2
        Me.DescriptionColumn.Width = 116
        '
        'TimeColumn
        '
        Me.TimeColumn.Caption = "Time"
        Me.TimeColumn.FieldName = "Time"
        Me.TimeColumn.Name = "colTime"
        Me.TimeColumn.OptionsColumn.AllowEdit = False
        Me.TimeColumn.OptionsColumn.AllowFocus = False
        Me.TimeColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.TimeColumn.OptionsColumn.AllowMove = False
        Me.TimeColumn.OptionsColumn.AllowShowHide = False
        Me.TimeColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.TimeColumn.OptionsColumn.ReadOnly = True
        Me.TimeColumn.OptionsFilter.AllowAutoFilter = False
        Me.TimeColumn.OptionsFilter.AllowFilter = False
        Me.TimeColumn.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.TimeColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.TimeColumn.Visible = True
        Me.TimeColumn.VisibleIndex = 3
        Me.TimeColumn.Width = 114
        '
        'IdColumn
        '
        Me.IdColumn.Caption = "ID"
        Me.IdColumn.FieldName = "ID"
        Me.IdColumn.Name = "colID"
        Me.IdColumn.OptionsColumn.AllowEdit = False
        Me.IdColumn.OptionsColumn.AllowFocus = False
        Me.IdColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.IdColumn.OptionsColumn.AllowMove = False
        Me.IdColumn.OptionsColumn.AllowShowHide = False
        Me.IdColumn.OptionsColumn.ReadOnly = True
        Me.IdColumn.OptionsFilter.AllowAutoFilter = False
        Me.IdColumn.OptionsFilter.AllowFilter = False
        Me.IdColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.IdColumn.Width = 20
        '
        'IndexColumn
        '
        Me.IndexColumn.Caption = "Index"
        Me.IndexColumn.FieldName = "Index"
        Me.IndexColumn.Name = "colIndex"
        Me.IndexColumn.OptionsColumn.AllowEdit = False
        Me.IndexColumn.OptionsColumn.AllowFocus = False
        Me.IndexColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.IndexColumn.OptionsColumn.AllowMove = False
        Me.IndexColumn.OptionsColumn.AllowShowHide = False
        Me.IndexColumn.OptionsColumn.ReadOnly = True
        Me.IndexColumn.OptionsFilter.AllowAutoFilter = False
        Me.IndexColumn.OptionsFilter.AllowFilter = False
        Me.IndexColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        '
        'SortColumn
        '
        Me.SortColumn.Caption = "Sort"
        Me.SortColumn.FieldName = "Sort"
        Me.SortColumn.Name = "colSort"
        Me.SortColumn.OptionsColumn.AllowEdit = False
        Me.SortColumn.OptionsColumn.AllowFocus = False
        Me.SortColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.SortColumn.OptionsColumn.AllowMove = False
        Me.SortColumn.OptionsColumn.AllowShowHide = False
        Me.SortColumn.OptionsColumn.ReadOnly = True
        Me.SortColumn.OptionsFilter.AllowAutoFilter = False
        Me.SortColumn.OptionsFilter.AllowFilter = False
        '
        'IconImageComboBox
        '
        Me.IconImageComboBox.AutoHeight = False
        Me.IconImageComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.IconImageComboBox.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Appointment", CType("169", Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Birthday", Nothing, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Exam", Nothing, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Task", Nothing, -1)})
        Me.IconImageComboBox.Name = "RepositoryItemImageComboBox1"
        '
        'ViewButton
        '
        Me.ViewButton.Location = New System.Drawing.Point(259, 251)
        Me.ViewButton.Name = "btnView"
        Me.ViewButton.Size = New System.Drawing.Size(91, 23)
        Me.ViewButton.TabIndex = 2
        Me.ViewButton.Text = "View /  Edit"
        '
        'DismissButton
        '
        Me.DismissButton.Location = New System.Drawing.Point(369, 251)
        Me.DismissButton.Name = "btnDismiss"
        Me.DismissButton.Size = New System.Drawing.Size(120, 23)
        Me.DismissButton.TabIndex = 3
        Me.DismissButton.Text = "Dismiss"
        '
        'SnoozeButton
        '
        Me.SnoozeButton.Location = New System.Drawing.Point(369, 288)
        Me.SnoozeButton.Name = "btnResetTime"
        Me.SnoozeButton.Size = New System.Drawing.Size(120, 23)
        Me.SnoozeButton.TabIndex = 5
        Me.SnoozeButton.Text = "Snooze"
        '
        'TimeComboBox
        '
        Me.TimeComboBox.Location = New System.Drawing.Point(166, 291)
        Me.TimeComboBox.Name = "ComboBoxTime"
        Me.TimeComboBox.Properties.AutoComplete = False
        Me.TimeComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TimeComboBox.Properties.DropDownRows = 12
        Me.TimeComboBox.Properties.Items.AddRange(New Object() {"5 minutes", "10 minutes", "15 minutes", "30 minutes", "45 minutes", "1 hour", "2 hours", "3 hours", "4 hours", "5 hours", "6 hours", "7 hours", "8 hours", "9 hours", "10 hours", "11 hours", "12 hours", "13 hours", "14 hours", "15 hours", "16 hours", "1 day", "2 days", "1 week"})
        Me.TimeComboBox.Size = New System.Drawing.Size(184, 20)
        Me.TimeComboBox.TabIndex = 4
        '
        'ReminderLabel
        '
        Me.ReminderLabel.Location = New System.Drawing.Point(13, 294)
        Me.ReminderLabel.Name = "LabelReminder"
        Me.ReminderLabel.Size = New System.Drawing.Size(147, 13)
        Me.ReminderLabel.TabIndex = 5
        Me.ReminderLabel.Text = "Remind me again in this long:"
        '
        'DismissAllButton
        '
        Me.DismissAllButton.Location = New System.Drawing.Point(13, 251)
        Me.DismissAllButton.Name = "btnDismissAll"
        Me.DismissAllButton.Size = New System.Drawing.Size(92, 23)
        Me.DismissAllButton.TabIndex = 1
        Me.DismissAllButton.Text = "Dismiss All"
        '
        'EventDescriptionLabel
        '
        Me.EventDescriptionLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.EventDescriptionLabel.Location = New System.Drawing.Point(56, 12)
        Me.EventDescriptionLabel.Name = "LabelEventDescription"
        Me.EventDescriptionLabel.Size = New System.Drawing.Size(64, 13)
        Me.EventDescriptionLabel.TabIndex = 7
        Me.EventDescriptionLabel.Text = "Description"
        '
        'EventTimeLabel
        '
        Me.EventTimeLabel.Location = New System.Drawing.Point(58, 32)
        Me.EventTimeLabel.Name = "LabelEventTime"
        Me.EventTimeLabel.Size = New System.Drawing.Size(29, 13)
        Me.EventTimeLabel.TabIndex = 8
        Me.EventTimeLabel.Text = "Time: "
        '
        'IconLabel
        '
        Me.IconLabel.Appearance.Image = CType(resources.GetObject("LabelIcon.Appearance.Image"), System.Drawing.Image)
        Me.IconLabel.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.IconLabel.Location = New System.Drawing.Point(32, 8)
        Me.IconLabel.Name = "LabelIcon"
        Me.IconLabel.Size = New System.Drawing.Size(21, 20)
        Me.IconLabel.TabIndex = 9
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Interval = 15000
        '
        'FormReminders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 322)
        Me.Controls.Add(Me.EventTimeLabel)
        Me.Controls.Add(Me.IconLabel)
        Me.Controls.Add(Me.EventDescriptionLabel)
        Me.Controls.Add(Me.DismissAllButton)
        Me.Controls.Add(Me.ReminderLabel)
        Me.Controls.Add(Me.TimeComboBox)
        Me.Controls.Add(Me.SnoozeButton)
        Me.Controls.Add(Me.DismissButton)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.GridControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormReminders"
        Me.Text = "Your StudyMinder Reminders"
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconImageComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IconColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TimeColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ViewButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DismissButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SnoozeButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TimeComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ReminderLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DismissAllButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents IdColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IconImageComboBox As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents EventDescriptionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EventTimeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents IconLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents IndexColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SortColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
