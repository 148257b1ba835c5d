<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDatabaseUtility
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDatabaseUtility))
        Me.ButtonCompact = New System.Windows.Forms.Button()
        Me.ButtonVerify = New System.Windows.Forms.Button()
        Me.ButtonBackup = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.LabelLoc = New System.Windows.Forms.Label()
        Me.LabelSize = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonCompact
        '
        Me.ButtonCompact.Location = New System.Drawing.Point(15, 235)
        Me.ButtonCompact.Name = "ButtonCompact"
        Me.ButtonCompact.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCompact.TabIndex = 0
        Me.ButtonCompact.Text = "Compact"
        Me.ButtonCompact.UseVisualStyleBackColor = True
        '
        'ButtonVerify
        '
        Me.ButtonVerify.Location = New System.Drawing.Point(15, 196)
        Me.ButtonVerify.Name = "ButtonVerify"
        Me.ButtonVerify.Size = New System.Drawing.Size(75, 23)
        Me.ButtonVerify.TabIndex = 1
        Me.ButtonVerify.Text = "Verify"
        Me.ButtonVerify.UseVisualStyleBackColor = True
        '
        'ButtonBackup
        '
        Me.ButtonBackup.Location = New System.Drawing.Point(15, 274)
        Me.ButtonBackup.Name = "ButtonBackup"
        Me.ButtonBackup.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBackup.TabIndex = 2
        Me.ButtonBackup.Text = "Back Up"
        Me.ButtonBackup.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "File Location:"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(127, 323)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'LabelLoc
        '
        Me.LabelLoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelLoc.Location = New System.Drawing.Point(12, 137)
        Me.LabelLoc.Name = "LabelLoc"
        Me.LabelLoc.Size = New System.Drawing.Size(299, 31)
        Me.LabelLoc.TabIndex = 5
        Me.LabelLoc.Text = "location"
        '
        'LabelSize
        '
        Me.LabelSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSize.Location = New System.Drawing.Point(12, 81)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.Size = New System.Drawing.Size(299, 28)
        Me.LabelSize.TabIndex = 7
        Me.LabelSize.Text = "location"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "FileSize (in bytes):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(106, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Remove unused space from the database"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(106, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Confirm that database file is readable"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 279)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Create a backup copy of the database"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(296, 40)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Use this utility to verify, compact and back up your StudyMinder database file"
        '
        'FormDatabaseUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 360)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelSize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelLoc)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonBackup)
        Me.Controls.Add(Me.ButtonVerify)
        Me.Controls.Add(Me.ButtonCompact)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDatabaseUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StudyMinder Database Utility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCompact As System.Windows.Forms.Button
    Friend WithEvents ButtonVerify As System.Windows.Forms.Button
    Friend WithEvents ButtonBackup As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LabelLoc As System.Windows.Forms.Label
    Friend WithEvents LabelSize As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
