' Keeps the scheduler's appointments and the term selection in step with the database and the user
' settings. ValidateAppointmentSaving filters each appointment by its AppointmentType custom field
' and the current term id. For type 0 it also checks whether the linked class row still exists and
' is not deleted. RefreshTerms drives the term-selection and term-editing dialogs, then reloads
' labels, combo items, grid data, statistics and the main view in a fixed order. CheckLicense
' shows the colours dialog, rebuilds the ten custom statuses from settings, and ends the program
' when the decrypted license does not match AccessKey.
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Security.Cryptography
Imports System.Data.Linq
Imports System.Linq
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports System.Runtime

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs for each appointment the storage filters, and setting e.Cancel to True leaves that
    ''' appointment out. Appointments with no AppointmentType value are dropped before any other
    ''' comparison.
    ''' </summary>
    Private Sub ValidateAppointmentSaving(sender As Object, e As PersistentObjectCancelEventArgs) Handles Storage.FilterAppointment

        Dim HasNoClassTagForCheckin As Boolean = False

        ' Cancel those appointments that has no classtag 
        If IsDBNull(CType(e.Object, Appointment).CustomFields.Item("AppointmentType")) Then
            e.Cancel = True
            Exit Sub
        End If
        'Appointment is an appointment that has a tag
        If CType(e.Object, Appointment).CustomFields.Item("AppointmentType") = 4 Then
            If Me._pendingCommand <> "All Classes" Then
                e.Cancel = True
                Exit Sub
            End If
        ElseIf CType(e.Object, Appointment).CustomFields.Item("AppointmentType") = 0 Then
            ' For type 0 the linked class id comes from a custom field, and a value of 0 or less
            ' counts as having no class.
            Dim Index As Integer = CInt(CType(e.Object, Appointment).CustomFields.Item(App.ResourceStrings.GetString(1779)))
            If Index > 0 Then
                Dim LClass As [Class]
                ' A data context is opened for each type 0 appointment and disposed as soon as the
                ' single class row has been read.
                Dim LDB As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
                Dim LQuery = From Classes In LDB.Classes Where Classes.ID = Index Select Classes
                LClass = LQuery.FirstOrDefault
                ' A missing class row, or one flagged Deleted, hides the appointment. For example,
                ' a field value of 7 where class 7 is deleted gives True here, so the final test
                ' cancels it whatever its term.
                HasNoClassTagForCheckin = LClass Is Nothing OrElse CBool(LClass.Deleted)
                LDB.Dispose()
            Else
                HasNoClassTagForCheckin = True
            End If

        Else
            ' Types other than 0 and 4 skip the class check entirely.
            HasNoClassTagForCheckin = False
        End If


        ' AndAlso binds tighter than Or, so this reads as (type 0 and another term) or (type 2 and
        ' another term) or no class. A type 2 appointment whose ClassNumber equals CurrentTermId
        ' is kept, and a type 3 one is kept whatever its ClassNumber.
        e.Cancel = CType(e.Object, Appointment).CustomFields.Item("AppointmentType") = 0 AndAlso CType(e.Object, Appointment).CustomFields.Item("ClassNumber") <> Me.CurrentTermId _
            Or (CType(e.Object, Appointment).CustomFields.Item("AppointmentType") = 2 AndAlso CType(e.Object, Appointment).CustomFields.Item("ClassNumber") <> Me.CurrentTermId) _
            Or HasNoClassTagForCheckin

    End Sub

    Private Sub OnRefreshTermsClick(sender As Object, e As ItemClickEventArgs) Handles TermsButton.ItemClick
        RefreshTerms()
    End Sub

    Private Sub RefreshTerms()

        Dim LDB As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)


        ' The query is deferred over non-deleted terms with positive ids. It runs again on Count
        ' and again on For Each, and both happen before LDB is disposed further down.
        Dim LQueryTerms = From Terms In LDB.Terms Where
               Terms.ID > 0 _
               AndAlso Terms.Deleted = False _
               Select Terms.TermName

        ' With no terms at all, the user is sent straight to creating one.
        If LQueryTerms.Count = 0 Then
            FormTermNew.DBAction = "New"
            FormTermNew.ShowDialog()
            LoadSelectedTerm()
        Else


            FormSelectTerm.ComboBoxTerms.Properties.Items.Clear()
            With FormSelectTerm.ComboBoxTerms.Properties.Items
                .BeginUpdate()
                Dim Term As String
                For Each Term In LQueryTerms
                    .Add(Term.ToString)
                Next
                .EndUpdate()
                ' Clearing the selection first means a CurrentTermName that matches no item leaves
                ' the combo empty. If names repeat, the last match wins.
                FormSelectTerm.ComboBoxTerms.SelectedIndex = -1


                Dim x As Object

                For Each x In FormSelectTerm.ComboBoxTerms.Properties.Items
                    If x.ToString = CurrentTermName Then
                        FormSelectTerm.ComboBoxTerms.SelectedItem = x.ToString
                    End If
                Next

            End With


            Dim r As DialogResult = FormSelectTerm.ShowDialog()

            ' The _resultCode set by the selection dialog picks one of three follow-ups. Any other
            ' code changes nothing here, but the refresh below still runs.
            If FormSelectTerm._resultCode = "NewTerm" Then
                FormTermNew.DBAction = "New"
                r = FormTermNew.ShowDialog()
                LoadSelectedTerm()
            ElseIf FormSelectTerm._resultCode = "CurrentTerm" Then
                FormTermNew.DBAction = "Edit"
                FormTermNew.TermBeingEdited = FormSelectTerm._selectedTerm
                ' The edited term becomes current and is loaded before its editor opens. The
                ' new-term branch, by contrast, loads only after its dialog closes.
                CurrentTermName = FormSelectTerm._selectedTerm
                My.Settings.CurrentTerm = CurrentTermName
                LoadSelectedTerm()
                r = FormTermNew.ShowDialog()
            ElseIf FormSelectTerm._resultCode = App.ResourceStrings.GetString(70629) Then
                CurrentTermName = FormSelectTerm._selectedTerm
                My.Settings.CurrentTerm = CurrentTermName
                LoadSelectedTerm()
            End If

        End If
        LDB.Dispose()

        ' Labels and combo items are refreshed first, then the scheduler reloads in ResetGridData,
        ' then the grids, statistics and main view follow.
        RefreshAppointmentLabels()
        PopulateComboItems()
        ResetGridData()
        Me.MainGrid.RefreshDataSource()

        If Me._pendingCommand = "All Classes" Then
            RefreshAppointmentRows(-1)
        End If

        LoadScheduleStatistics()
        RefreshMainView()


    End Sub

    Private Sub OnCheckLicenseClick(sender As Object, e As ItemClickEventArgs) Handles PrimaryButton.ItemClick
        CheckLicense()
    End Sub

    Private Sub CheckLicense()

        Dim Rslt As DialogResult = FormColors.ShowDialog

        ' Statuses and labels are rebuilt from My.Settings after the dialog closes, so the
        ' scheduler shows whatever the settings now hold.
        ConfigureStatuses()
        RefreshAppointmentLabels()
        ResetGridData()

        Dim NewSchool As New School
        ' When the decrypted license text differs from AccessKey, End stops the whole application
        ' at once.
        If Me.AccessKey <> NewSchool.FileDecrypt(Me.EncryptedLicense) Then
            End
        End If

        If Me._pendingCommand = "All Classes" Then
            RefreshAppointmentRows(-1)
        End If


    End Sub
    ''' <summary>
    ''' Replaces every status with ten custom ones read from settings in order, so setting N sits at
    ''' collection index N-1, for example CustomStatus3 at index 2. BeginUpdate and EndUpdate make
    ''' the clear and the adds a single batched update.
    ''' </summary>
    Private Sub ConfigureStatuses()
        Dim LStatuses As AppointmentStatusCollection = Storage.Appointments.Statuses
        LStatuses.BeginUpdate()
        LStatuses.Clear()
        LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor1, My.Settings.CustomStatus1))
        Dim AppointmentStatusCustom2 As Integer = LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor2, My.Settings.CustomStatus2))
        LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor3, My.Settings.CustomStatus3))
        Dim AppointmentStatusCustom4 As Integer = LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor4, My.Settings.CustomStatus4))
        Dim AppointmentStatusCustom5 As Integer = LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor5, My.Settings.CustomStatus5))
        LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor6, My.Settings.CustomStatus6))
        LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor7, My.Settings.CustomStatus7))
        Dim AppointmentStatusCustom8 As Integer = LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor8, My.Settings.CustomStatus8))
        Dim AppointmentStatusCustom9 As Integer = LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor9, My.Settings.CustomStatus9))
        Dim AppointmentStatusCustom10 As Integer = LStatuses.Add(New AppointmentStatus(AppointmentStatusType.Custom, My.Settings.CustomStatusColor10, My.Settings.CustomStatus10))

        LStatuses.EndUpdate()

    End Sub


End Class
