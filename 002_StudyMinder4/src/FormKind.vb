''' <summary>
''' Records which of five entry kinds the user picks in _selectedIndex: 0 for assignment, 1 for
''' study time, 2 for class work, 3 for other, 4 for task, or -1 when the user closes the window. Shown as
''' a dialog, it is hidden rather than disposed when it closes, so the same instance and its choice
''' survive. It is centred on the first load
''' and, each time it is shown, placed at the pointer and kept inside the screen's working area.
''' </summary>
Public NotInheritable Class FormKind

    Friend _selectedIndex As Integer
    ''' <summary>
    ''' Read by FormMain's ShowAppointmentForm: -1 there skips one editor request.
    ''' </summary>
    Friend _pendingAction As Integer
    Private _First As Boolean = True

    Private Sub FormShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Mono keeps the last showing's result; a close without a button must not find it.
        Me.DialogResult = DialogResult.None
        ' Centres the form horizontally on the pointer, then clamps it; for example, pointer X 10
        ' with width 170 gives Left -75, which is reset to 0.
        Me.Left = Control.MousePosition.X - (Me.Width \ 2)
        If Me.Left + Me.Width > My.Computer.Screen.WorkingArea.Width Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width
        ElseIf Me.Left < 0 Then
            Me.Left = 0
        End If
        ' The vertical offset depends on which button has focus, so that button's row sits near
        ' the pointer; Assignment, focused in Load, takes the default.
        If StudyTimeButton.Focused Then
            Me.Top = Control.MousePosition.Y - 106
        ElseIf ClassButton.Focused Then
            Me.Top = Control.MousePosition.Y - 135
        ElseIf EventButton.Focused Then
            Me.Top = Control.MousePosition.Y - 164
        Else
            Me.Top = Control.MousePosition.Y - 82
        End If
        If Me.Top < 0 Then
            Me.Top = 0
        ElseIf Me.Top + Me.Height > My.Computer.Screen.WorkingArea.Height Then
            Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
        End If
    End Sub

    Private Sub FormKind_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close that no button made gives -1; other close reasons proceed normally.
        ' (Under Mono a dialog that hides itself leaves its owner disabled, so it is closed.)
        If e.CloseReason = CloseReason.UserClosing AndAlso Me.DialogResult <> DialogResult.OK Then
            _selectedIndex = -1
        End If
    End Sub

    Private Sub LoadHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _First Then
            Me.Left = CInt((My.Computer.Screen.WorkingArea.Width - Me.Width) / 2)
            Me.Top = CInt((My.Computer.Screen.WorkingArea.Height - Me.Height) / 2)
            _First = False
        End If
        AssignmentButton.Focus()
    End Sub

    Private Sub btnAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssignmentButton.Click
        ' Indexes 0–4 follow the buttons' top-to-bottom order.
        _selectedIndex = 0
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnStudyTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StudyTimeButton.Click
        _selectedIndex = 1
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnLecture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassButton.Click
        _selectedIndex = 2
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventButton.Click
        _selectedIndex = 3
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskButton.Click
        _selectedIndex = 4
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
