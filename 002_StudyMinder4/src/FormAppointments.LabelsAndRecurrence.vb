Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Linq
Imports System.Drawing

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' ID of the term whose classes fill the picker; PopulateLabelChoices sets it from the term
    ''' whose name matches the term filter option, and leaves it unchanged when no term matches.
    ''' </summary>
    Private _termId As Integer

#Region "LabelCollection"
    'Routine to retrieve a label collection
    Private Sub PopulateLabelChoices()
        ' Kind chooses the picker contents. 0 and 2 list the filtered term's classes, 1 gives one
        ' task label, and 3 and 4 give a "none" entry plus twenty custom labels. Any other value
        ' leaves the picker as it was.
        If _appointmentController.Kind = TaskKindType.Class_Assignment Or _appointmentController.Kind = TaskKindType.In_Class_Event Then

            'Next five lines determine if Term Filter has been applied
            Dim dbMe As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            ' Only non-deleted terms with positive IDs are scanned. If several share the matching
            ' name, the last one enumerated wins, because the loop overwrites _termId each time.
            Dim GetTerms = From Terms In dbMe.Terms Where Terms.ID > 0 AndAlso Terms.Deleted = False Select Terms
            For Each item In GetTerms
                If item.TermName.ToString = My.Forms.AppOptions.NameTermAll Then
                    Me._termId = item.ID
                End If
            Next
            dbMe.Dispose()

            'Routine to list classes of the filtered term
            Dim db3 As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            ' Ordering by ID keeps the item order, and with it each item's image index, the same
            ' every time the form opens.
            Dim GetList = From Classes In db3.Classes Where Classes.TermID = _termId AndAlso Classes.Deleted = False _
            Order By Classes.ID Select Classes

            ' count is the image index. It advances together with ColorImages, so item n shows the
            ' nth bitmap.
            Dim count As Integer = 0
            ' Images and items are cleared together so that the index stored in each new item
            ' points at the bitmap added alongside it.
            Me.ColorImages.Clear()
            With Me.ClassComboBox.Properties
                .Items.Clear()
            For Each classtitle In GetList
                ' Swatch layout is a 16x16 bitmap with a black outline drawn over pixels 0 to 15
                ' and the colour filled into the inner 14x14 square from (1,1). AddColorImage
                ' draws the same layout.
                Dim ColourImage As New Bitmap(16, 16)
                Dim rec As New Rectangle(1, 1, 14, 14)
                Dim g As Graphics = Graphics.FromImage(ColourImage)
                g.DrawRectangle(Pens.Black, 0, 0, 15, 15)
                ' The class colour is stored as an HTML colour string; for example "#FF0000" gives
                ' red.
                Dim sb As New SolidBrush(System.Drawing.ColorTranslator.FromHtml(classtitle.BackColor))
                g.FillRectangle(sb, rec)
                sb.Dispose()
                g.Dispose()

                ' Each item shows the class name, carries the class ID as its value, and uses
                ' count as its image; for example, the third class listed gets image 2.
                Dim item As Integer = .Items.Add(New ImageComboBoxItem(classtitle.ClassName.ToString, classtitle.ID, count))

                Me.ColorImages.AddImage(ColourImage)
                count += 1
            Next classtitle
            db3.Dispose()

            ' Assigned after the loop so the picker uses the complete image collection.
            .SmallImages = Me.ColorImages
            End With
            ' Preselects the first class, which is the one with the lowest ID.
            Me.ClassComboBox.SelectedIndex = 0
            ' The caption names the term whose classes are listed.
            Me.DetailLabelOne.Text = My.Resources.LabelClass & My.Forms.AppOptions.NameTermAll
        ElseIf _appointmentController.Kind = TaskKindType.Appointment Then
            Dim item As Integer
            Me.ColorImages.Clear()
            With Me.ClassComboBox.Properties
                .Items.Clear()
                Dim sb As SolidBrush
                ' The colour is rebuilt from its ARGB value, so the swatch matches the stored
                ' setting exactly.
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor21.ToArgb))
                AddColorImage(sb)
                ' The only task entry has value 0 and image 0.
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel21, 0, 0))
                .SmallImages = Me.ColorImages
            End With
            ' With index -1 nothing is selected, so a task starts with no label chosen.
            Me.ClassComboBox.SelectedIndex = -1
            Me.DetailLabelOne.Text = My.Resources.LabelLabel

        ElseIf _appointmentController.Kind = TaskKindType.Goal Or _appointmentController.Kind = TaskKindType.Personal_Tasks Then
            Dim item As Integer
            Me.ColorImages.Clear()
            With Me.ClassComboBox.Properties
                .Items.Clear()
                Dim sb As SolidBrush
                ' The white swatch stands for "none" and takes image 0, matching its value 0.
                sb = New SolidBrush(Color.White)
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Resources.LabelNone, 0, 0))

                ' From here on, CustomLabel n is added with value n and image n for n = 1 to 20.
                ' Each AddColorImage call must come right before its Items.Add so the image index
                ' stays equal to the item position.
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor1.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel1, 1, 1))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor2.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel2, 2, 2))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor3.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel3, 3, 3))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor4.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel4, 4, 4))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor5.ToArgb))
                AddColorImage(sb)
                .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel5, 5, 5))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor6.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel6, 6, 6))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor7.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel7, 7, 7))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor8.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel8, 8, 8))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor9.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel9, 9, 9))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor10.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel10, 10, 10))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor11.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel11, 11, 11))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor12.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel12, 12, 12))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor13.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel13, 13, 13))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor14.ToArgb))
                AddColorImage(sb)
                .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel14, 14, 14))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor15.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel15, 15, 15))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor16.ToArgb))
                AddColorImage(sb)
                .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel16, 16, 16))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor17.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel17, 17, 17))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor18.ToArgb))
                AddColorImage(sb)
                .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel18, 18, 18))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor19.ToArgb))
                AddColorImage(sb)
                item = .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel19, 19, 19))
                sb = New SolidBrush(Color.FromArgb(My.Settings.CustomLabelColor20.ToArgb))
                AddColorImage(sb)
                .Items.Add(New ImageComboBoxItem(My.Settings.CustomLabel20, 20, 20))
                ' Runs after the last swatch is drawn, when the brush is no longer needed.
                sb.Dispose()

                .SmallImages = Me.ColorImages
            End With
            ' Index 0 is the "none" entry.
            Me.ClassComboBox.SelectedIndex = 0
            Me.DetailLabelOne.Text = My.Resources.LabelLabel

        End If
    End Sub

    ''' <summary>
    ''' Draws a bordered 16x16 swatch filled with the given brush and appends it to ColorImages. The
    ''' caller adds the matching combo item next, so the new image's index equals that item's
    ''' position.
    ''' </summary>
    Private Sub AddColorImage(ByVal bitmapBrush As SolidBrush)
        Dim ColourImage As New Bitmap(16, 16)
        Dim rec As New Rectangle(1, 1, 14, 14)
        Dim g As Graphics = Graphics.FromImage(ColourImage)
        g.DrawRectangle(Pens.Black, 0, 0, 15, 15)
        g.FillRectangle(bitmapBrush, rec)
        g.Dispose()
        Me.ColorImages.AddImage(ColourImage)

    End Sub

#End Region

#Region "Recurrence and reminder"
    ''' <summary>
    ''' Only acts when _isRecurrenceFormPending is True. Clearing the flag first means a repeat of this event
    ''' does not open the dialog again.
    ''' </summary>
    Private Sub HandleDeferredRecurrenceForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If _isRecurrenceFormPending Then
            _isRecurrenceFormPending = False
            HandleRecurrenceRequest()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the toolbar item and an edit request from elsewhere both end up in the same dialog
    ''' routine.
    ''' </summary>
    Private Sub OnRecurrenceItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RecurrenceItem.ItemClick
        HandleRecurrenceRequest()
    End Sub

    Private Sub OnRecurrenceEditRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleRecurrenceRequest()
    End Sub

    Private Sub HandleRecurrenceRequest()
        ShowRecurrenceDialog()
    End Sub

    ''' <summary>
    ''' The dialog edits a copy of the pattern, and the result code decides what happens to the real
    ''' appointment. OK applies the copy, Abort removes recurrence, and Cancel leaves the pattern
    ''' unchanged.
    ''' </summary>
    Private Overloads Sub ShowRecurrenceDialog()
        ' When the scheduler has no recurrence support, the dialog never opens and neither the
        ' state nor the controls change.
        If Me._schedulerControl.SupportsRecurrence = False Then Return
        ' Kept for the identity check after OK: if the controller replaced its edited copy, the
        ' form's fields must be reloaded.
        Dim appointmentCopy As Appointment = Me._appointmentController.EditedAppointmentCopy
        Dim pattern As Appointment = Me._appointmentController.EditedPattern
        ' The dialog works on this prepared copy. The controller's pattern changes only through
        ' ApplyRecurrence or RemoveRecurrence below.
        Dim patternCopy As Appointment = Me._appointmentController.PrepareToRecurrenceEdit()
        ' The scheduler's first day of week is passed to the dialog so its weekly layout matches
        ' the calendar.
        Dim form As New AppointmentRecurrenceForm(patternCopy, Me._schedulerControl.OptionsView.FirstDayOfWeek, Me._appointmentController)
        form.LookAndFeel.ParentLookAndFeel = LookAndFeel.ParentLookAndFeel
        Dim result As DialogResult = form.ShowDialog(Me)
        ' The result is read before disposing, so the form can be released straight after it
        ' closes.
        form.Dispose()
        ' On Cancel the check mark is set back to whether the appointment recurs (a toolbar click
        ' has already flipped it), and the recurrence itself is left alone.
        If result = System.Windows.Forms.DialogResult.Cancel Then
            If pattern Is Nothing Then
                RecurrenceItem.Checked = False
            Else
                RecurrenceItem.Checked = True
            End If
        End If
        ' Abort removes the recurrence, clears the check mark and marks the form changed.
        If result = System.Windows.Forms.DialogResult.Abort Then
            Me._appointmentController.RemoveRecurrence()
            RecurrenceItem.Checked = False
            _isDirty = True
        ElseIf result = System.Windows.Forms.DialogResult.OK Then
            Me._appointmentController.ApplyRecurrence(patternCopy)
            RecurrenceItem.Checked = True
            _isDirty = True
            ' Reloading happens only when the controller swapped in a different copy object, not
            ' merely when values changed.
            If Not Object.ReferenceEquals(Me._appointmentController.EditedAppointmentCopy, appointmentCopy) Then
                LoadAppointmentValues()
            End If
        End If
        ' Runs after every result, including Cancel, so the interval controls show the final
        ' recurrence state.
        UpdateIntervalControls()
    End Sub

    ''' <summary>
    ''' The IsUpdateSuspended guard returns early so that changes made inside this handler, which
    ''' can raise further change events, do not run it again.
    ''' </summary>
    Private Sub ToggleReminder(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReminderCheckItem.CheckedChanged
        If IsUpdateSuspended Then
            Return
        End If
        SuspendUpdate()
        Try
            If ReminderCheckItem.Checked = False Then
                Me.ReminderTimeItem.Enabled = False
                _appointmentController.HasReminder = False
                ' Both branches clear the time editor before any new value is set.
                Me.ReminderTimeItem.EditValue = String.Empty
            Else
                Me.ReminderTimeItem.Enabled = True
                _appointmentController.HasReminder = True
                Me.ReminderTimeItem.EditValue = String.Empty

                ' Switching a reminder on sets a zero lead time, so the reminder fires at the
                ' appointment's start.
                _appointmentController.ReminderTimeBeforeStart = New TimeSpan(0, 0, 0, 0, 0)
            End If
        Finally
            ' In Finally so updates resume even if a controller setter throws.
            ResumeUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Every change to the reminder time editor is passed through NormalizeReminderTime.
    ''' </summary>
    Private Sub OnReminderTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderTimeItem.EditValueChanged
        NormalizeReminderTime()
    End Sub

#End Region
End Class
