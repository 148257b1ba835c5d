<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel()
        Me.RegisteredToLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CodeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DateLabel = New DevExpress.XtraEditors.LabelControl()
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton()
        Me.TextDate = New DevExpress.XtraEditors.TextEdit()
        Me.TextCode = New DevExpress.XtraEditors.TextEdit()
        Me.BannerLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DetailsLabel = New DevExpress.XtraEditors.LabelControl()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProductNameLabel = New DevExpress.XtraEditors.LabelControl()
        Me.VersionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CopyrightLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CompanyNameLabel = New DevExpress.XtraEditors.LabelControl()
        CType(Me.TextDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebsiteLink
        '
        Me.WebsiteLink.AutoSize = True
        Me.WebsiteLink.BackColor = System.Drawing.Color.Transparent
        Me.WebsiteLink.Location = New System.Drawing.Point(82, 129)
        Me.WebsiteLink.Name = "WebsiteLink"
        Me.WebsiteLink.Size = New System.Drawing.Size(149, 13)
        Me.WebsiteLink.TabIndex = 24
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "http://www.learningplanner.example"
        '
        'RegisteredToLabel
        '
        Me.RegisteredToLabel.Location = New System.Drawing.Point(16, 182)
        Me.RegisteredToLabel.Name = "RegisteredToLabel"
        Me.RegisteredToLabel.Size = New System.Drawing.Size(117, 13)
        Me.RegisteredToLabel.TabIndex = 35
        Me.RegisteredToLabel.Text = "Registered user name:"
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(16, 212)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(22, 13)
        Me.CodeLabel.TabIndex = 36
        Me.CodeLabel.Text = "EULA"
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(16, 241)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(27, 13)
        Me.DateLabel.TabIndex = 37
        Me.DateLabel.Text = "Code"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(148, 275)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(87, 23)
        Me.OkButton.TabIndex = 38
        Me.OkButton.Text = "OK"
        '
        'TextDate
        '
        Me.TextDate.Location = New System.Drawing.Point(65, 238)
        Me.TextDate.Name = "TextDate"
        Me.TextDate.Properties.ReadOnly = True
        Me.TextDate.Size = New System.Drawing.Size(296, 20)
        Me.TextDate.TabIndex = 39
        '
        'TextCode
        '
        Me.TextCode.Location = New System.Drawing.Point(65, 209)
        Me.TextCode.Name = "TextCode"
        Me.TextCode.Properties.ReadOnly = True
        Me.TextCode.Size = New System.Drawing.Size(296, 20)
        Me.TextCode.TabIndex = 40
        '
        'BannerLabel
        '
        Me.BannerLabel.Appearance.BackColor = System.Drawing.Color.SteelBlue
        Me.BannerLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.BannerLabel.Location = New System.Drawing.Point(13, 14)
        Me.BannerLabel.Name = "BannerLabel"
        Me.BannerLabel.Size = New System.Drawing.Size(356, 148)
        Me.BannerLabel.TabIndex = 41
        '
        'DetailsLabel
        '
        Me.DetailsLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.DetailsLabel.Location = New System.Drawing.Point(21, 22)
        Me.DetailsLabel.Name = "DetailsLabel"
        Me.DetailsLabel.Size = New System.Drawing.Size(340, 133)
        Me.DetailsLabel.TabIndex = 42
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.LogoPictureBox.InitialImage = Nothing
        Me.LogoPictureBox.Location = New System.Drawing.Point(36, 36)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 43
        Me.LogoPictureBox.TabStop = False
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ProductNameLabel.Location = New System.Drawing.Point(85, 32)
        Me.ProductNameLabel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ProductNameLabel.Name = "ProductNameLabel"
        Me.ProductNameLabel.Size = New System.Drawing.Size(36, 17)
        Me.ProductNameLabel.TabIndex = 44
        Me.ProductNameLabel.Text = "Label1"
        '
        'VersionLabel
        '
        Me.VersionLabel.Location = New System.Drawing.Point(85, 55)
        Me.VersionLabel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(35, 13)
        Me.VersionLabel.TabIndex = 45
        Me.VersionLabel.Text = "Label2"
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.Location = New System.Drawing.Point(85, 71)
        Me.CopyrightLabel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(47, 13)
        Me.CopyrightLabel.TabIndex = 46
        Me.CopyrightLabel.Text = "Label3"
        '
        'CompanyNameLabel
        '
        Me.CompanyNameLabel.Location = New System.Drawing.Point(85, 108)
        Me.CompanyNameLabel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CompanyNameLabel.Name = "CompanyNameLabel"
        Me.CompanyNameLabel.Size = New System.Drawing.Size(45, 13)
        Me.CompanyNameLabel.TabIndex = 47
        Me.CompanyNameLabel.Text = "Company"
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 313)
        Me.Controls.Add(Me.CompanyNameLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.ProductNameLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.TextCode)
        Me.Controls.Add(Me.TextDate)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.RegisteredToLabel)
        Me.Controls.Add(Me.WebsiteLink)
        Me.Controls.Add(Me.DetailsLabel)
        Me.Controls.Add(Me.BannerLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormAbout"
        CType(Me.TextDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebsiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents RegisteredToLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CodeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BannerLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailsLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ProductNameLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VersionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CopyrightLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CompanyNameLabel As DevExpress.XtraEditors.LabelControl
End Class
