Imports App
Imports DevExpress.XtraScheduler

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ' Controls that handlers name and that neither field set declares (created in InitializeComponent).
    Friend WithEvents SettingsButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AboutLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RegistrationLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UpgradeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PurchaseLabel As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Rebuilds the storage's labels, which give the appointments their colours: 0 is none, 1 to 21
    ''' are CustomLabel1 to CustomLabel21 (21 the task label), and from 22 on come the current term's
    ''' classes in ID order, each in its BackColor; the editor saves a class as its index + 22.
    ''' </summary>
    Friend Sub RefreshAppointmentLabels()
        Dim labels As AppointmentLabelCollection = Storage.Appointments.Labels
        labels.BeginUpdate()
        labels.Clear()
        labels.Add(New AppointmentLabel(Color.White, ResourceStrings.GetString(35540)))
        For n As Integer = 1 To 21
            labels.Add(New AppointmentLabel(CType(My.Settings("CustomLabelColor" & n), Color), CStr(My.Settings("CustomLabel" & n))))
        Next
        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        Dim classes = From c In db.Classes Where c.TermID = CurrentTermId AndAlso c.Deleted = False Order By c.ID Select c
        For Each row In classes
            labels.Add(New AppointmentLabel(ColorTranslator.FromHtml(row.BackColor), row.ClassName))
        Next
        db.Dispose()
        labels.EndUpdate()
    End Sub

    ''' <summary>
    ''' Sets _alertCount to the number of recurring appointments with a reminder in the span that
    ''' CollectRecurringAlerts scans, so that it runs only when one may be due.
    ''' </summary>
    Private Sub CountPendingAlerts()
        _alertCount = 0
        For Each apt As Appointment In Storage.GetAppointments(Today.AddDays(-31), Today.AddDays(1))
            If apt.IsRecurring AndAlso apt.HasReminder Then _alertCount += 1
        Next
    End Sub

    ''' <summary>
    ''' Shows the changes in the view on screen: the list is filled again keeping its focused row,
    ''' the grids read their rows again.
    ''' </summary>
    Private Sub RefreshMainView()
        If _pendingCommand = ResourceStrings.GetString(70420) Then
            RefreshAppointmentRows(CustomDataGridView.FocusedRowHandle)
        Else
            MainGrid.RefreshDataSource()
        End If
    End Sub

    ''' <summary>
    ''' Puts the date and the time in the status bar, in the formats the clock and the list use.
    ''' </summary>
    Private Sub UpdateStatusBarInfo()
        CurrentDateItem.Caption = Format(Now.Date, ResourceStrings.GetString(26365))
        CurrentTimeItem.Caption = Format(Now, ResourceStrings.GetString(25176))
    End Sub

End Class
