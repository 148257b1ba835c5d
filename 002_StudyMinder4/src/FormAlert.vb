''' <summary>
''' Hides the form on OK and moves focus to OK each time the form is shown.
''' </summary>
Public NotInheritable Class FormAlert

    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
        ' Hiding does not dispose the form, so the same instance can be shown again.
        Me.Hide()
    End Sub

    Private Sub FormAlert_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set here because controls cannot take focus before the form is visible.
        ButtonOK.Focus()
    End Sub
End Class
