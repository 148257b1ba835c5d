Imports System.Data.SqlClient
Imports App
Imports StudyMinder4.modFunctions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils.Menu

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Sub PopulateComboItems"
    '==========================================================
    '===============  Assemble Image Combo Boxes  =============
    '==========================================================
    Private Sub PopulateComboItems() '-uses global collections because I haven't a clue how to pass collection references into function
        Dim myItem As Integer = 0
        Dim myColor As Color
        Dim myBrush As SolidBrush
        Dim myBitmap As Bitmap
        Dim myGraphic As Graphics
        Dim myRectangle As Rectangle
        Dim myClasses As IQueryable(Of [Class])

        'assemble classes comboboxes
        Select Case MainGrid.MainView.Equals(MainGridView2)
            Case True
                Dim myDC As New DataClassStudyMinderDataContext(AppConfig.Settings.studyminder_dataConnectionString)
                myClasses = From items In myDC.Classes
                            Where items.TermID = CurrentTermId AndAlso items.Deleted = False
                            Order By items.ID
                            Select items

                myItem = 0

                '-create classes color images
                ImageCollection01.Clear()
                '-create classes keyvalues 
                ClassList.Clear()

                '-get classes image combo box for mainview
                With ImageComboRepository01
                    '-clear classes imagecombobox
                    .Items.Clear()
                    For Each row In myClasses
                        '-draw class color box
                        myBitmap = New Bitmap(16, 16)
                        myRectangle = New Rectangle(1, 1, 14, 14)
                        myGraphic = Graphics.FromImage(myBitmap)
                        myGraphic.DrawRectangle(Pens.Black, 0, 0, 15, 15)
                        myBrush = New SolidBrush(ColorTranslator.FromHtml(row.BackColor))
                        myGraphic.FillRectangle(myBrush, myRectangle)
                        myGraphic.Dispose()
                        '-add class to DB ID Keyvalue pair
                        .Items.Add(New ImageComboBoxItem(row.ClassName.ToString, row.ID, myItem))
                        ClassList.Add(row.ID)
                        '-add color box to classes image combo box values
                        ImageCollection01.AddImage(myBitmap)
                        '-iterate counter
                        myItem += 1
                        '-dispose objects coz my machine is slow
                        myBrush.Dispose()
                    Next
                    .SmallImages = ImageCollection01
                End With
                '-dispose datacontext
                myDC.Dispose()

            Case False
                Select Case MainGrid.MainView.Equals(TasksGridView)
                    Case True
                        '-create classes color images
                        ImageCollection01.Clear()

                        '-get labels image combo box for mainview
                        With StatusImageComboBox
                            '-clear labels imagecombobox
                            .Items.Clear()
                            '-draw first (empty) icon
                            myBrush = New SolidBrush(Color.White)
                            AddLabelSwatch(myBrush)
                            '-add default blank label
                            .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(35540), 0, 0))
                            '-Label 1
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor1
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel1, 1, 1))
                            '-Label 2
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor2
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel2, 2, 2))
                            '-Label 3
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor3
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel3, 3, 3))
                            '-Label 4
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor4
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel4, 4, 4))
                            '-Label 5
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor5
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel5, 5, 5))
                            '-Label 6
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor6
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel6, 6, 6))
                            '-Label 7
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor7
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel7, 7, 7))
                            '-Label 8
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor8
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel8, 8, 8))
                            '-Label 9
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor9
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel9, 9, 9))
                            '-Label 10
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor10
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel10, 10, 10))
                            '-Label 11
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor11
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel11, 11, 11))
                            '-Label 12
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor12
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel12, 12, 12))
                            '-Label 13
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor13
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel13, 13, 13))
                            '-Label 14
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor14
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel14, 14, 14))
                            '-Label 15
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor15
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel15, 15, 15))
                            '-Label 16
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor16
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel16, 16, 16))
                            '-Label 17
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor17
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel17, 17, 17))
                            '-Label 18
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor18
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel18, 18, 18))
                            '-Label 19
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor19
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel19, 19, 19))
                            '-Label 20
                            '-draw default color label
                            myColor = AppConfig.Settings.CustomLabelColor20
                            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
                            AddLabelSwatch(myBrush)
                            '-add label to DB ID Keyvalue pair
                            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomLabel20, 20, 20))
                            '-set combo box images to globalclasses list so they get updated
                            .SmallImages = ImageCollection01
                            '-dispose objects
                            myBrush.Dispose()
                        End With
                End Select
        End Select

        '-get statuses image combo box for mainview
        '-clear status imagecombobox
        ImageCollection02.Clear()
        With ImageComboRepository02
            .Items.Clear()
            '-add default label status 1
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor1
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus1, 0, 0))
            '-add default label status 2
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor2
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus2, 1, 1))
            '-add default label status 3
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor3
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus3, 2, 2))
            '-add default label status 4
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor4
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus4, 3, 3))
            '-add default label status 5
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor5
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus5, 4, 4))
            '-add default label status 6
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor6
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus6, 5, 5))
            '-add default label status 7
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor7
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus7, 6, 6))
            '-add default label status 8
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor8
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus8, 7, 7))
            '-add default label status 9
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor9
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus9, 8, 8))
            '-add default label status 10
            '-draw default color status
            myColor = AppConfig.Settings.CustomStatusColor10
            myBrush = New SolidBrush(Color.FromArgb(myColor.ToArgb))
            AddStatusSwatch(myBrush)
            .Items.Add(New ImageComboBoxItem(AppConfig.Settings.CustomStatus10, 9, 9))
            '-Return statuses images to combo box sources individually so new values get updated
            .SmallImages = ImageCollection02
            '-dispose objects
            myBrush.Dispose()
        End With
        '-get label image combo box for mainview
        With ImageComboRepository03
            '-clear labels imagecombobox
            .Items.Clear()
            '-add none
            Dim myI0 As Integer = .Items.Add(New ImageComboBoxItem("", 0, 0))
            '-add set dates on calendar as entries
            Dim myI1 As Integer = .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(70952), 1, 1))
            '-return labels images to combo box sources individually so new values get updated
            .SmallImages = ImageCollection03
        End With
        '-get resourceid image combo box for mainview
        Select Case MainGrid.MainView.Equals(MainGridView2)
            Case True
                With ImageComboRepository04
                    '-clear resourceid imagecombobox
                    .Items.Clear()
                    .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(52923), 0, 0))
                    Dim myItemTasks As Integer = .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(70977), 1, 1))
                    Dim myItemEvents As Integer = .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(5483), 2, 2))
                    .SmallImages = ImageCollection04
                End With
            Case False
                Select Case MainGrid.MainView.Equals(TasksGridView)
                    Case True
                        With ImageComboRepository04
                            '-clear resourceid imagecombobox
                            .Items.Clear()
                            .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(52923), 0, 0))
                            Dim myItemTasks As Integer = .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(70977), 1, 1))
                            Dim myItemEvents As Integer = .Items.Add(New ImageComboBoxItem(ResourceStrings.GetString(5483), 2, 2))
                            .SmallImages = IconCollection
                        End With
                End Select
        End Select
    End Sub
#End Region

#Region "Private Sub AddStatusSwatch"
    Private Sub AddStatusSwatch(ByVal brush As SolidBrush)
        Dim myBitmap As Bitmap
        Dim myGraphic As Graphics
        Dim myRectangle As Rectangle
        '-draw default color status
        myBitmap = New Bitmap(16, 16)
        myRectangle = New Rectangle(1, 1, 14, 14)
        myGraphic = Graphics.FromImage(myBitmap)
        myGraphic.DrawRectangle(Pens.Black, 0, 0, 15, 15)
        myGraphic.FillRectangle(brush, myRectangle)
        myGraphic.Dispose()
        brush.Dispose()
        ImageCollection02.AddImage(myBitmap)
    End Sub
#End Region

#Region "Private Sub AddLabelSwatch"
    Private Sub AddLabelSwatch(ByVal brush As SolidBrush)
        Dim myBitmap As Bitmap
        Dim myGraphic As Graphics
        Dim myRectangle As Rectangle
        '-draw color box
        myBitmap = New Bitmap(16, 16)
        myRectangle = New Rectangle(1, 1, 14, 14)
        myGraphic = Graphics.FromImage(myBitmap)
        myGraphic.DrawRectangle(Pens.Black, 0, 0, 15, 15)
        myGraphic.FillRectangle(brush, myRectangle)
        myGraphic.Dispose()
        brush.Dispose()
        ImageCollection01.AddImage(myBitmap)
    End Sub
#End Region

#Region "Private Sub SwitchToAssignmentsView"
    Private Sub SwitchToAssignmentsView(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles RibbonCheckFirst.ItemClick
        MainCategory.Visible = False
        StatusItem.Caption = ResourceStrings.GetString(70996)
        _pendingCommand = ResourceStrings.GetString(57245)
        RibbonCheckSecond.Checked = False
        RibbonCheckThird.Checked = False
        ListCheckItem.Checked = False
        RibbonCheckFirst.Checked = True
        NewClassButton.Enabled = False
        NewStudyTimeButton.Enabled = False
        NewEventButton.Enabled = False
        NewTaskButton.Enabled = False
        NewAssignmentButton.Enabled = True
        MainGrid.MainView = MainGridView2
        PopulateComboItems()
        DetailLabelSecond.Visible = False
        DetailLabelSeventh.Visible = False
        DetailLabelFourth.Visible = False
        DetailLabelSixth.Visible = False
        DetailLabelThird.Visible = False
        DetailLabelFifth.Visible = False
        SelectionComboBox.Visible = False
        Scheduler.Visible = False
        Scheduler.SendToBack()
        ListGrid.Visible = False
        ListGrid.SendToBack()
        MainGrid.Visible = True
        MainGrid.RefreshDataSource()
    End Sub
#End Region

End Class
