<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormKind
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormKind))
        Me.MenuGroup = New DevExpress.XtraEditors.GroupControl()
        Me.EventButton = New DevExpress.XtraEditors.SimpleButton()
        Me.TaskButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ClassButton = New DevExpress.XtraEditors.SimpleButton()
        Me.StudyTimeButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AssignmentButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.MenuGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.MenuGroup.Controls.Add(Me.TaskButton)
        Me.MenuGroup.Controls.Add(Me.EventButton)
        Me.MenuGroup.Controls.Add(Me.ClassButton)
        Me.MenuGroup.Controls.Add(Me.StudyTimeButton)
        Me.MenuGroup.Controls.Add(Me.AssignmentButton)
        Me.MenuGroup.Location = New System.Drawing.Point(12, 12)
        Me.MenuGroup.Name = "GroupControl1"
        Me.MenuGroup.Size = New System.Drawing.Size(141, 189)
        Me.MenuGroup.TabIndex = 0
        Me.MenuGroup.Text = "Type of Event"
        '
        'btnTask
        '
        Me.TaskButton.Location = New System.Drawing.Point(22, 151)
        Me.TaskButton.Name = "btnTask"
        Me.TaskButton.Size = New System.Drawing.Size(101, 23)
        Me.TaskButton.TabIndex = 4
        Me.TaskButton.Text = "Task"
        '
        'btnEvent
        '
        Me.EventButton.Location = New System.Drawing.Point(22, 122)
        Me.EventButton.Name = "btnEvent"
        Me.EventButton.Size = New System.Drawing.Size(101, 23)
        Me.EventButton.TabIndex = 3
        Me.EventButton.Text = "Other Event"
        '
        'btnClass
        '
        Me.ClassButton.Location = New System.Drawing.Point(22, 93)
        Me.ClassButton.Name = "btnClass"
        Me.ClassButton.Size = New System.Drawing.Size(101, 23)
        Me.ClassButton.TabIndex = 2
        Me.ClassButton.Text = "Class Work"
        '
        'btnStudyTime
        '
        Me.StudyTimeButton.Location = New System.Drawing.Point(22, 64)
        Me.StudyTimeButton.Name = "btnStudyTime"
        Me.StudyTimeButton.Size = New System.Drawing.Size(101, 23)
        Me.StudyTimeButton.TabIndex = 1
        Me.StudyTimeButton.Text = "Study Time"
        '
        'btnAssignment
        '
        Me.AssignmentButton.Location = New System.Drawing.Point(22, 35)
        Me.AssignmentButton.Name = "btnAssignment"
        Me.AssignmentButton.Size = New System.Drawing.Size(101, 23)
        Me.AssignmentButton.TabIndex = 0
        Me.AssignmentButton.Text = "Assignment"
        '
        'FormKind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(163, 211)
        Me.Controls.Add(Me.MenuGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormKind"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = ""
        CType(Me.MenuGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents EventButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TaskButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ClassButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents StudyTimeButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AssignmentButton As DevExpress.XtraEditors.SimpleButton
End Class
