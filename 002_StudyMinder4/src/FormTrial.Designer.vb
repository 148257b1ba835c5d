<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTrial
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TrialLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ContinueButton = New DevExpress.XtraEditors.SimpleButton()
        Me.QuitButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'TrialLabel
        '
        Me.TrialLabel.Location = New System.Drawing.Point(12, 20)
        Me.TrialLabel.Name = "TrialLabel"
        Me.TrialLabel.TabIndex = 2
        '
        'ContinueButton
        '
        Me.ContinueButton.Location = New System.Drawing.Point(172, 70)
        Me.ContinueButton.Name = "ContinueButton"
        Me.ContinueButton.Size = New System.Drawing.Size(75, 23)
        Me.ContinueButton.TabIndex = 0
        Me.ContinueButton.Text = "Continue"
        '
        'QuitButton
        '
        Me.QuitButton.Location = New System.Drawing.Point(253, 70)
        Me.QuitButton.Name = "QuitButton"
        Me.QuitButton.Size = New System.Drawing.Size(75, 23)
        Me.QuitButton.TabIndex = 1
        Me.QuitButton.Text = "Quit"
        '
        'FormTrial
        '
        Me.AcceptButton = Me.ContinueButton
        Me.ClientSize = New System.Drawing.Size(340, 105)
        Me.Controls.Add(Me.TrialLabel)
        Me.Controls.Add(Me.ContinueButton)
        Me.Controls.Add(Me.QuitButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTrial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrialLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ContinueButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents QuitButton As DevExpress.XtraEditors.SimpleButton
End Class
