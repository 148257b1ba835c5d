''' <summary>
''' Shows the trial state that FormMain.LoadTrialState has just set: the trial runs TrialDays days
''' from SelectedDate, the first-use date it keeps. UserChoice is what FormMain reads afterwards:
''' the quit choice is ResourceStrings.GetString(52040), as FormMain compares it before it ends
''' the program. Once the trial is over, Continue is disabled and closing the dialog quits too.
''' </summary>
Public NotInheritable Class FormTrial

    Friend Const TrialDays As Integer = 30
    Friend UserChoice As String = ""

    Private Sub FormTrial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim started As Date = My.Forms.FormMain.SelectedDate
        Dim daysLeft As Integer = TrialDays - CInt(DateDiff(DateInterval.Day, started, Today))
        ContinueButton.Enabled = daysLeft > 0
        If daysLeft > 0 Then
            UserChoice = ""
            TrialLabel.Text = String.Format("Trial since {0:d}: {1} of {2} days left.", started, daysLeft, TrialDays)
        Else
            UserChoice = App.ResourceStrings.GetString(52040)
            TrialLabel.Text = String.Format("The {0}-day trial that began on {1:d} has ended.", TrialDays, started)
        End If
    End Sub

    Private Sub ContinueButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContinueButton.Click
        Me.Close()
    End Sub

    Private Sub QuitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuitButton.Click
        UserChoice = App.ResourceStrings.GetString(52040)
        Me.Close()
    End Sub

End Class
