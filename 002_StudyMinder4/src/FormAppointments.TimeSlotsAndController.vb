Imports App

Partial Public NotInheritable Class FormAppointments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds EndTimeCombo's items as 96 entries, four per hour across 24 hours, each 15 minutes
    ''' after the one before, starting at StartTimeCombo's time. With any True, each entry also gets
    ''' resource 37152 and an offset label after the time. With any False it holds only the time and
    ''' its marker. Example: a start of 9:10 gives 9:10, 9:25, 9:40, 9:55, then 10:10 and so on.
    ''' </summary>
    Private Sub PopulateTimeSlots(ByVal any As Boolean)
        ' StartTimeCombo.EditValue must convert to a Date. CDate throws otherwise, and that happens
        ' before the old items are cleared.
        Dim localHour = CDate(StartTimeCombo.EditValue).Hour
        Dim localMin = CDate(StartTimeCombo.EditValue).Minute
        ' localMode holds the last two characters of the start's short time string. As the hours
        ' advance, the loop flips it between resource strings 37064 and 37069.
        Dim localMode = Strings.Right(CDate(StartTimeCombo.EditValue).ToShortTimeString, 2)
        Dim internalHour = 0
        Dim internalMin = 0
        Dim offsetMin = 0
        Dim internalString As String = ""
        Dim internalInput As String = ""
        Dim offsetString As String = ""
        Dim normalSel As Boolean = False

        EndTimeCombo.Properties.Items.Clear()
        With EndTimeCombo.Properties.Items
            .BeginUpdate()
            ' i counts whole hours past the start, 0 on the first pass, and chooses which form of
            ' offset label is built.
            Dim i = -1
            Try
                For hour As Integer = localHour To localHour + 23
                    i = i + 1
                    ' The start hour itself never flips the marker; only later passes whose hour
                    ' is 12, 24 or 36 do.
                    If (hour > localHour) Then
                        If (hour = 12 Or hour = 24 Or hour = 36) Then
                            If (localMode = ResourceStrings.GetString(37064)) Then localMode = ResourceStrings.GetString(37069) Else localMode = ResourceStrings.GetString(37064)
                        End If
                    End If
                    offsetMin = -15
                    ' The loop always makes four passes, at localMin, +15, +30 and +45, because
                    ' +60 is past the +55 bound. offsetMin follows along as 0, 15, 30, 45.
                    For min = localMin To localMin + 55 Step 15
                        offsetMin = offsetMin + 15
                        normalSel = True
                        internalHour = hour
                        internalMin = min
                        ' Hour 0 is shown as 12.
                        If (internalHour = 0) Then internalHour = 12    'midnight
                        ' Minutes of 60 or more roll into the next hour. For example, a start of
                        ' 9:50 puts 10:05, 10:20 and 10:35 in the hour-9 pass, and normalSel marks
                        ' these rolled entries.
                        If (internalMin > 59) Then
                            internalMin = internalMin - 60
                            internalHour = internalHour + 1
                            normalSel = False           'set flag to reverse time if selected & used as a default
                        End If
                        ' Minutes below 10 get resource 35552 in front, so 5 is written as that
                        ' string followed by 5.
                        If (internalMin < 10) Then
                            internalString = ResourceStrings.GetString(35552) & CStr(internalMin)
                        Else
                            internalString = CStr(internalMin)
                        End If
                        ' Hours 13 to 24 fold to 1 to 12, and anything above 24 drops by 24. Hour
                        ' 25 shows 1, hour 24 shows 12, and hour 12 stays 12.
                        If (internalHour > 24) Then
                            internalHour = internalHour - 24
                        ElseIf (internalHour > 12) Then
                            internalHour = internalHour - 12
                        End If
                        internalInput = localMode
                        ' A rolled entry that lands on 12 is built one pass before the pass that
                        ' flips localMode, so it takes the opposite marker here. For example, a
                        ' start of 11:50 puts 12:05 in the hour-11 pass with the marker the
                        ' hour-12 pass will use.
                        If (internalHour = 12 And normalSel = False) Then
                            If (localMode = ResourceStrings.GetString(37064)) Then
                                internalInput = ResourceStrings.GetString(37069)
                            Else
                                internalInput = ResourceStrings.GetString(37064)
                            End If
                        End If

                        ' In the first hour the label is resource 37074, then the minute offset,
                        ' then 37077. For hour 1, on-the-hour entries use 37096 and the rest use
                        ' 37109 plus minutes; later hours use 37122 and 37137 the same way.
                        If (i = 0) Then
                            offsetString = ResourceStrings.GetString(37074) & CStr(offsetMin) & ResourceStrings.GetString(37077)
                        ElseIf (i = 1) Then
                            If (offsetMin = 0) Then
                                offsetString = ResourceStrings.GetString(37074) & CStr(i) & ResourceStrings.GetString(37096)
                            Else
                                offsetString = ResourceStrings.GetString(37074) & CStr(i) & ResourceStrings.GetString(37109) & CStr(offsetMin) & ResourceStrings.GetString(37077)
                            End If
                        Else
                            If (offsetMin = 0) Then
                                offsetString = ResourceStrings.GetString(37074) & CStr(i) & ResourceStrings.GetString(37122)
                            Else
                                offsetString = ResourceStrings.GetString(37074) & CStr(i) & ResourceStrings.GetString(37137) & CStr(offsetMin) & ResourceStrings.GetString(37077)
                            End If
                        End If
                        ' Every offset label begins with resource 37074, which is what lets
                        ' CommitTimeSlot split the label off again.
                        If (any) Then
                            .Add(CStr(internalHour) & ResourceStrings.GetString(35660) & internalString & ResourceStrings.GetString(35639) & internalInput & ResourceStrings.GetString(37152) & offsetString)
                        Else
                            .Add(CStr(internalHour) & ResourceStrings.GetString(35660) & internalString & ResourceStrings.GetString(35639) & internalInput)
                        End If
                    Next min
                Next hour
            Finally
                ' EndUpdate sits in Finally, so an exception while building still ends the batched
                ' update.
                .EndUpdate()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Typing switches the list to plain times: if it currently carries offset labels
    ''' (_endTimeListHasOffsets True), it is rebuilt without them and the flag is cleared. Enter then
    ''' commits the typed text.
    ''' </summary>
    Private Sub OnTimeKeyDown(sender As Object, e As KeyEventArgs) _
        Handles EndTimeCombo.KeyDown
        If (_isUpdating) Then Exit Sub
        If (_endTimeListHasOffsets) Then
            PopulateTimeSlots(False)
            _endTimeListHasOffsets = False
        End If
        If (e.KeyCode = Keys.Enter) Then
            CommitTimeSlot()
        End If
    End Sub

    ''' <summary>
    ''' A mouse press rebuilds the list with offset labels, but only when the flag is False.
    ''' Repeated clicks therefore reuse it until typing or spinning resets the flag.
    ''' </summary>
    Private Sub OnTimeMouseDown(sender As Object, e As MouseEventArgs) _
        Handles EndTimeCombo.MouseDown
        If (_isUpdating) Then Exit Sub
        If (_endTimeListHasOffsets = False) Then
            PopulateTimeSlots(True)
            _endTimeListHasOffsets = True
        End If
    End Sub
    ''' <summary>
    ''' A pick from the list commits at once; a negative index is skipped.
    ''' </summary>
    Private Sub OnTimeSlotSelected(sender As Object, e As EventArgs) _
        Handles EndTimeCombo.SelectedIndexChanged
        If (_isUpdating) Then Exit Sub
        If (EndTimeCombo.SelectedIndex >= 0) Then        '= -1 happened once<--
            CommitTimeSlot()
        End If
    End Sub
    ''' <summary>
    ''' Spinning only acts while the dropdown is closed. It drops the offset labels just as typing
    ''' does, then commits the stepped value.
    ''' </summary>
    Private Sub OnTimeSpin(sender As Object, e As DevExpress.XtraEditors.Controls.SpinEventArgs) _
        Handles EndTimeCombo.Spin
        If (_isUpdating) Then Exit Sub
        If (EndTimeCombo.IsPopupOpen = False) Then
            If (_endTimeListHasOffsets) Then
                PopulateTimeSlots(False)
                _endTimeListHasOffsets = False
            End If
            CommitTimeSlot()
        End If
    End Sub

    ''' <summary>
    ''' Validating fires as focus leaves the combo, so typed text is normalized then. e.Cancel is
    ''' never set, so leaving is never blocked.
    ''' </summary>
    Private Sub OnEndTimeValidating(sender As Object, e As System.ComponentModel.CancelEventArgs) _
        Handles EndTimeCombo.Validating
        If (_isUpdating) Then Exit Sub
        CommitTimeSlot()
    End Sub
    ''' <summary>
    ''' Normalizes EndTimeCombo's value and marks the form dirty. Everything before the first
    ''' resource 37074 is kept and trimmed, which drops any offset label. If that text is not a
    ''' date, resource 29149 is used instead, and the result is reformatted with format 26332.
    ''' </summary>
    Private Sub CommitTimeSlot()
        Dim adjBoxValue As Object = EndTimeCombo.EditValue     'boxedit doesn't get faked value
        ' With a limit of 2, only the first separator splits, so the left part is just the time
        ' text. An empty value yields a single empty element, which fails IsDate and takes the
        ' fallback.
        Dim parseDateString() = Split(adjBoxValue, ResourceStrings.GetString(37074), 2)
        Dim checkDate As Object = Trim(parseDateString(0))
        If (Not IsDate(checkDate)) Then checkDate = ResourceStrings.GetString(29149)
        adjBoxValue = Format(CDate(checkDate), ResourceStrings.GetString(26332))

        ' Writing EditValue can raise the combo's own events, and _isUpdating makes each of those
        ' handlers exit at once instead of re-entering this method.
        _isUpdating = True
        EndTimeCombo.EditValue = adjBoxValue
        _isUpdating = False
        _isDirty = True
        ' SyncEndTimeToEdit runs last so it sees the normalized value already in the combo.
        SyncEndTimeToEdit()
    End Sub

    ''' <summary>
    ''' The spell-check button runs the checker over the rich-text description.
    ''' </summary>
    Private Sub OnSpellCheckClicked(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SpellCheckButton.ItemClick
        SpellCheckProvider.Check(DescriptionEdit)
    End Sub

    ''' <summary>
    ''' Each new empty document in DescriptionEdit gets the default font from settings. Any
    ''' exception while building the font is swallowed, leaving the editor's font unchanged.
    ''' </summary>
    Private Sub ApplyDefaultFont(sender As Object, e As EventArgs) Handles DescriptionEdit.EmptyDocumentCreated
        Try
            DescriptionEdit.Appearance.Text.Font = _
                New Drawing.Font(AppConfig.Settings.DefaultFont.Name, AppConfig.Settings.DefaultFont.SizeInPoints, _
                                 AppConfig.Settings.DefaultFont.Style)
        Catch ex As Exception
            'ignore error   - fix 1/7/2014
        End Try
    End Sub
    ''' <summary>
    ''' Each key press in the description marks the form dirty; the handlers below do the same for
    ''' the subject, assignment type, priority and class editors.
    ''' </summary>
    Private Sub OnNotesKeyPress(sender As Object, e As KeyPressEventArgs) Handles DescriptionEdit.KeyPress
        _isDirty = True
    End Sub

    Private Sub OnSubjectChanged(sender As Object, e As EventArgs) Handles SubjectEdit.EditValueChanged
        _isDirty = True
    End Sub

    Private Sub OnAssignmentTypeChanged(sender As Object, e As EventArgs) Handles AssignmentTypeCombo.SelectedIndexChanged
        _isDirty = True
    End Sub

    Private Sub OnPriorityChanged(sender As Object, e As EventArgs) Handles PriorityCombo.EditValueChanged
        _isDirty = True
    End Sub

    Private Sub OnClassChanged(sender As Object, e As EventArgs) Handles ClassComboBox.EditValueChanged
        _isDirty = True
    End Sub

#Region "custom appointment controller"
    Partial Public NotInheritable Class MyAppointmentFormController
        Inherits DevExpress.XtraScheduler.UI.AppointmentFormController

        ''' <summary>
        ''' Passes the scheduler and appointment to the base controller. Every property below reads
        ''' and writes a custom field of the controller's EditedAppointmentCopy, keyed by a resource
        ''' string id.
        ''' </summary>
        Public Sub New(ByVal control As DevExpress.XtraScheduler.SchedulerControl, ByVal apt As DevExpress.XtraScheduler.Appointment)
            MyBase.New(control, apt)
        End Sub
        ''' <summary>
        ''' A DBNull field reads as 0. Any other value goes through CInt, which throws if the stored
        ''' value is not numeric.
        ''' </summary>
        Public Property Kind() As Integer
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1502))) Then
                    Return 0
                Else : Return CInt(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1502)))
                End If
            End Get
            Set(ByVal value As Integer)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1502)) = value
            End Set
        End Property
        ''' <summary>
        ''' A DBNull field reads as -1, which keeps an unset value apart from a stored 0.
        ''' </summary>
        Public Property ClassID() As Integer
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1779))) Then
                    Return -1
                Else : Return CInt(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1779)))
                End If
            End Get
            Set(ByVal value As Integer)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1779)) = value
            End Set
        End Property
        ''' <summary>
        ''' As with ClassID, a DBNull field reads as -1.
        ''' </summary>
        Public Property TermID() As Integer
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1277))) Then
                    Return -1
                Else : Return CInt(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1277)))
                End If
            End Get
            Set(ByVal value As Integer)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1277)) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull field reads as Today, which is the current date with no time part.
        ''' </summary>
        Public Property DueDate() As Date
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1794))) Then
                    Return Today
                Else : Return CDate(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1794)))
                End If
            End Get
            Set(ByVal value As Date)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1794)) = value
            End Set
        End Property
        ''' <summary>
        ''' A DBNull field reads as -1.
        ''' </summary>
        Public Property OccurrenceCount() As Integer
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1675))) Then
                    Return -1
                Else : Return CInt(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1675)))
                End If
            End Get
            Set(ByVal value As Integer)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1675)) = value
            End Set
        End Property

        ''' <summary>
        ''' Although named like a flag, this is an integer, and DBNull reads as 0.
        ''' </summary>
        Public Property ReminderSet() As Integer
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1756))) Then
                    Return 0
                Else : Return CInt(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1756)))
                End If
            End Get
            Set(ByVal value As Integer)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1756)) = value
            End Set
        End Property
        ''' <summary>
        ''' Reading treats any nonzero integer as True. The setter stores the Boolean itself, so a
        ''' read goes through CInt of that Boolean: True gives -1, which is nonzero.
        ''' </summary>
        Public Property DateSet() As Boolean
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1881))) Then
                    Return False
                Else : Return (CInt(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1881))) <> 0)
                End If
            End Get
            Set(ByVal value As Boolean)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1881)) = value
            End Set
        End Property

        ''' <summary>
        ''' This and the string properties below read DBNull as an empty string and otherwise return
        ''' CStr of the stored value.
        ''' </summary>
        Public Property Priority() As String
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1809))) Then
                    Return ""
                Else : Return CStr(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1809)))
                End If
            End Get
            Set(ByVal value As String)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1809)) = value
            End Set
        End Property
        Public Property EstTime() As String
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1826))) Then
                    Return ""
                Else : Return CStr(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1826)))
                End If
            End Get
            Set(ByVal value As String)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1826)) = value
            End Set
        End Property
        Public Property PercentComplete() As String
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1841))) Then
                    Return ""
                Else : Return CStr(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1841)))
                End If
            End Get
            Set(ByVal value As String)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1841)) = value
            End Set
        End Property
        ''' <summary>
        ''' A DBNull field reads as False; otherwise the value is converted with CBool.
        ''' </summary>
        Public Property Done() As Boolean
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1872))) Then
                    Return False
                Else : Return CBool(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1872)))
                End If
            End Get
            Set(ByVal value As Boolean)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1872)) = value
            End Set
        End Property
        ''' <summary>
        ''' DBNull reads as an empty string, and the string is stored unchanged.
        ''' </summary>
        Public Property Score() As String
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1896))) Then
                    Return ""
                Else : Return CStr(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1896)))
                End If
            End Get
            Set(ByVal value As String)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1896)) = value
            End Set
        End Property
        Public Property Total() As String
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1907))) Then
                    Return ""
                Else : Return CStr(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1907)))
                End If
            End Get
            Set(ByVal value As String)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1907)) = value
            End Set
        End Property
        Public Property Grade() As String
            Get
                If IsDBNull(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1918))) Then
                    Return ""
                Else : Return CStr(Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1918)))
                End If
            End Get
            Set(ByVal value As String)
                Me.EditedAppointmentCopy.CustomFields(ResourceStrings.GetString(1918)) = value
            End Set
        End Property
    End Class
#End Region

End Class
