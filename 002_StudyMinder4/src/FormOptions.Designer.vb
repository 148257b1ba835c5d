<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptions
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOptions))
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OptionsTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.OptionsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.StartupLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StartupHintLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StartupCombo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.RemindersHeaderLabel = New DevExpress.XtraEditors.LabelControl()
        Me.RemindersCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.SpellCheckCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.SizeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.SizeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FontStyleLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FontNameLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FontButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FontStyleEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FontNameEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FontHeaderLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StartDayLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StartDayCombo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.HolidaysTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.HolidaysHintLabel = New DevExpress.XtraEditors.LabelControl()
        Me.HolidaysCheckedList = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        CType(Me.OptionsTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsTabControl.SuspendLayout()
        Me.OptionsTabPage.SuspendLayout()
        CType(Me.StartupCombo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemindersCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpellCheckCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SizeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontStyleEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontNameEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDayCombo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HolidaysTabPage.SuspendLayout()
        CType(Me.HolidaysCheckedList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(151, 324)
        Me.OkButton.Name = "ButtonOK"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK"
        '
        'OptionsTabControl
        '
        Me.OptionsTabControl.Location = New System.Drawing.Point(12, 12)
        Me.OptionsTabControl.Name = "XtraTabControlOptions"
        Me.OptionsTabControl.SelectedTabPage = Me.OptionsTabPage
        Me.OptionsTabControl.Size = New System.Drawing.Size(351, 300)
        Me.OptionsTabControl.TabIndex = 1
        Me.OptionsTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.OptionsTabPage, Me.HolidaysTabPage})
        '
        'OptionsTabPage
        '
        Me.OptionsTabPage.Controls.Add(Me.StartupLabel)
        Me.OptionsTabPage.Controls.Add(Me.StartupHintLabel)
        Me.OptionsTabPage.Controls.Add(Me.StartupCombo)
        Me.OptionsTabPage.Controls.Add(Me.RemindersHeaderLabel)
        Me.OptionsTabPage.Controls.Add(Me.RemindersCheck)
        Me.OptionsTabPage.Controls.Add(Me.SpellCheckCheck)
        Me.OptionsTabPage.Controls.Add(Me.SizeLabel)
        Me.OptionsTabPage.Controls.Add(Me.SizeTextEdit)
        Me.OptionsTabPage.Controls.Add(Me.FontStyleLabel)
        Me.OptionsTabPage.Controls.Add(Me.FontNameLabel)
        Me.OptionsTabPage.Controls.Add(Me.FontButton)
        Me.OptionsTabPage.Controls.Add(Me.FontStyleEdit)
        Me.OptionsTabPage.Controls.Add(Me.FontNameEdit)
        Me.OptionsTabPage.Controls.Add(Me.FontHeaderLabel)
        Me.OptionsTabPage.Controls.Add(Me.StartDayLabel)
        Me.OptionsTabPage.Controls.Add(Me.StartDayCombo)
        Me.OptionsTabPage.Name = "XtraTabPageOptions"
        Me.OptionsTabPage.Size = New System.Drawing.Size(345, 274)
        Me.OptionsTabPage.Text = "Options"
        '
        'StartupLabel
        '
        Me.StartupLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartupLabel.Location = New System.Drawing.Point(406, 65)
        Me.StartupLabel.Name = "LabelControl3"
        Me.StartupLabel.Size = New System.Drawing.Size(63, 13)
        Me.StartupLabel.TabIndex = 15
        Me.StartupLabel.Text = "Already set."
        '
        'StartupHintLabel
        '
        Me.StartupHintLabel.Location = New System.Drawing.Point(406, 84)
        Me.StartupHintLabel.Name = "LabelControl2"
        Me.StartupHintLabel.Size = New System.Drawing.Size(185, 13)
        Me.StartupHintLabel.TabIndex = 14
        Me.StartupHintLabel.Text = "S: %systemroot%\system32\sounds\chimes.wav"
        '
        'StartupCombo
        '
        Me.StartupCombo.Location = New System.Drawing.Point(406, 108)
        Me.StartupCombo.Name = "ComboBoxStartup"
        Me.StartupCombo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StartupCombo.Properties.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.StartupCombo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.StartupCombo.Size = New System.Drawing.Size(112, 20)
        Me.StartupCombo.TabIndex = 13
        '
        'RemindersHeaderLabel
        '
        Me.RemindersHeaderLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemindersHeaderLabel.Location = New System.Drawing.Point(21, 22)
        Me.RemindersHeaderLabel.Name = "LabelControl1"
        Me.RemindersHeaderLabel.Size = New System.Drawing.Size(50, 13)
        Me.RemindersHeaderLabel.TabIndex = 12
        Me.RemindersHeaderLabel.Text = "Reminders"
        '
        'RemindersCheck
        '
        Me.RemindersCheck.Location = New System.Drawing.Point(17, 76)
        Me.RemindersCheck.Name = "CheckEditReminders"
        Me.RemindersCheck.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RemindersCheck.Properties.Caption = "Play reminder sound when reminder alert shows."
        Me.RemindersCheck.Size = New System.Drawing.Size(196, 19)
        Me.RemindersCheck.TabIndex = 11
        '
        'SpellCheckCheck
        '
        Me.SpellCheckCheck.Location = New System.Drawing.Point(17, 151)
        Me.SpellCheckCheck.Name = "CheckEditSpellCheck"
        Me.SpellCheckCheck.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.SpellCheckCheck.Properties.Caption = "Automatically check spelling"
        Me.SpellCheckCheck.Size = New System.Drawing.Size(196, 19)
        Me.SpellCheckCheck.TabIndex = 10
        '
        'SizeLabel
        '
        Me.SizeLabel.Location = New System.Drawing.Point(164, 222)
        Me.SizeLabel.Name = "LabelControl6"
        Me.SizeLabel.Size = New System.Drawing.Size(19, 13)
        Me.SizeLabel.TabIndex = 9
        Me.SizeLabel.Text = "Size"
        '
        'SizeTextEdit
        '
        Me.SizeTextEdit.Location = New System.Drawing.Point(164, 237)
        Me.SizeTextEdit.Name = "TextEditSize"
        Me.SizeTextEdit.Properties.ReadOnly = True
        Me.SizeTextEdit.Size = New System.Drawing.Size(35, 20)
        Me.SizeTextEdit.TabIndex = 8
        '
        'FontStyleLabel
        '
        Me.FontStyleLabel.Location = New System.Drawing.Point(223, 222)
        Me.FontStyleLabel.Name = "LabelControl5"
        Me.FontStyleLabel.Size = New System.Drawing.Size(24, 13)
        Me.FontStyleLabel.TabIndex = 7
        Me.FontStyleLabel.Text = "Style"
        '
        'FontNameLabel
        '
        Me.FontNameLabel.Location = New System.Drawing.Point(164, 183)
        Me.FontNameLabel.Name = "LabelControl4"
        Me.FontNameLabel.Size = New System.Drawing.Size(22, 13)
        Me.FontNameLabel.TabIndex = 6
        Me.FontNameLabel.Text = "Font"
        '
        'FontButton
        '
        Me.FontButton.Location = New System.Drawing.Point(21, 195)
        Me.FontButton.Name = "ButtonFont"
        Me.FontButton.Size = New System.Drawing.Size(122, 23)
        Me.FontButton.TabIndex = 5
        Me.FontButton.Text = "Other default font..."
        '
        'FontStyleEdit
        '
        Me.FontStyleEdit.Location = New System.Drawing.Point(223, 237)
        Me.FontStyleEdit.Name = "TextEditStyle"
        Me.FontStyleEdit.Properties.ReadOnly = True
        Me.FontStyleEdit.Size = New System.Drawing.Size(102, 20)
        Me.FontStyleEdit.TabIndex = 4
        '
        'FontNameEdit
        '
        Me.FontNameEdit.Location = New System.Drawing.Point(164, 198)
        Me.FontNameEdit.Name = "TextEditFont"
        Me.FontNameEdit.Properties.ReadOnly = True
        Me.FontNameEdit.Size = New System.Drawing.Size(161, 20)
        Me.FontNameEdit.TabIndex = 3
        '
        'FontHeaderLabel
        '
        Me.FontHeaderLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontHeaderLabel.Location = New System.Drawing.Point(19, 122)
        Me.FontHeaderLabel.Name = "LabelControl7"
        Me.FontHeaderLabel.Size = New System.Drawing.Size(32, 13)
        Me.FontHeaderLabel.TabIndex = 2
        Me.FontHeaderLabel.Text = "Fonts"
        '
        'StartDayLabel
        '
        Me.StartDayLabel.Location = New System.Drawing.Point(21, 52)
        Me.StartDayLabel.Name = "LabelControl8"
        Me.StartDayLabel.Size = New System.Drawing.Size(179, 13)
        Me.StartDayLabel.TabIndex = 1
        Me.StartDayLabel.Text = "Start week with the following weekday:"
        '
        'StartDayCombo
        '
        Me.StartDayCombo.Location = New System.Drawing.Point(213, 47)
        Me.StartDayCombo.Name = "ComboBoxDays"
        Me.StartDayCombo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StartDayCombo.Properties.Items.AddRange(New Object() {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"})
        Me.StartDayCombo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.StartDayCombo.Size = New System.Drawing.Size(112, 20)
        Me.StartDayCombo.TabIndex = 0
        '
        'HolidaysTabPage
        '
        Me.HolidaysTabPage.Controls.Add(Me.HolidaysHintLabel)
        Me.HolidaysTabPage.Controls.Add(Me.HolidaysCheckedList)
        Me.HolidaysTabPage.Name = "XtraTabPageHolidays"
        Me.HolidaysTabPage.Size = New System.Drawing.Size(345, 274)
        Me.HolidaysTabPage.Text = "Holidays"
        '
        'HolidaysHintLabel
        '
        Me.HolidaysHintLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.HolidaysHintLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.HolidaysHintLabel.Location = New System.Drawing.Point(17, 25)
        Me.HolidaysHintLabel.Name = "LabelControlHolidayGuide"
        Me.HolidaysHintLabel.Size = New System.Drawing.Size(310, 31)
        Me.HolidaysHintLabel.TabIndex = 1
        Me.HolidaysHintLabel.Text = "The following holidays are taken from Microsoft Outlook Calendar, to modify the l" & _
            "ist you'll need to add/remove holidays in Outlook."
        '
        'HolidaysCheckedList
        '
        Me.HolidaysCheckedList.Location = New System.Drawing.Point(48, 68)
        Me.HolidaysCheckedList.Name = "CheckedListBoxHolidays"
        Me.HolidaysCheckedList.Size = New System.Drawing.Size(251, 186)
        Me.HolidaysCheckedList.TabIndex = 0
        '
        'FormOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 358)
        Me.Controls.Add(Me.OptionsTabControl)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.OptionsTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsTabControl.ResumeLayout(False)
        Me.OptionsTabPage.ResumeLayout(False)
        Me.OptionsTabPage.PerformLayout()
        CType(Me.StartupCombo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemindersCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpellCheckCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SizeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontStyleEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontNameEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDayCombo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HolidaysTabPage.ResumeLayout(False)
        CType(Me.HolidaysCheckedList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OptionsTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents HolidaysTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents HolidaysHintLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HolidaysCheckedList As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents OptionsTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents RemindersCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SpellCheckCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SizeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SizeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FontStyleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FontNameLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FontButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FontStyleEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FontNameEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FontHeaderLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartDayLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartDayCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents RemindersHeaderLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartupLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartupHintLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartupCombo As DevExpress.XtraEditors.ComboBoxEdit
End Class
