<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAlert))
        Me.MemoEditAlert = New DevExpress.XtraEditors.MemoEdit()
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelIcon = New DevExpress.XtraEditors.LabelControl()
        Me.LabelAlertDescription = New DevExpress.XtraEditors.LabelControl()
        CType(Me.MemoEditAlert.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MemoEditAlert
        '
        Me.MemoEditAlert.Location = New System.Drawing.Point(12, 36)
        Me.MemoEditAlert.Name = "MemoEditAlert"
        Me.MemoEditAlert.Properties.ReadOnly = True
        Me.MemoEditAlert.Size = New System.Drawing.Size(333, 177)
        Me.MemoEditAlert.TabIndex = 1
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(141, 223)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        '
        'LabelIcon
        '
        Me.LabelIcon.Appearance.Image = CType(resources.GetObject("LabelIcon.Appearance.Image"), System.Drawing.Image)
        Me.LabelIcon.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelIcon.Location = New System.Drawing.Point(13, 8)
        Me.LabelIcon.Name = "LabelIcon"
        Me.LabelIcon.Size = New System.Drawing.Size(21, 20)
        Me.LabelIcon.TabIndex = 11
        '
        'LabelAlertDescription
        '
        Me.LabelAlertDescription.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelAlertDescription.Location = New System.Drawing.Point(37, 12)
        Me.LabelAlertDescription.Name = "LabelAlertDescription"
        Me.LabelAlertDescription.Size = New System.Drawing.Size(147, 13)
        Me.LabelAlertDescription.TabIndex = 10
        Me.LabelAlertDescription.Text = "You have 3 alert(s) for today:"
        '
        'FormAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 255)
        Me.Controls.Add(Me.LabelIcon)
        Me.Controls.Add(Me.LabelAlertDescription)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.MemoEditAlert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alert for Today"
        CType(Me.MemoEditAlert.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MemoEditAlert As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelIcon As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelAlertDescription As DevExpress.XtraEditors.LabelControl
End Class
