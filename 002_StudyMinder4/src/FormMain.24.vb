Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Puts the ribbon's reminders item (BarButtonReminders, whose click VerifyLicenseOnClick
    ''' handles) after the view items.
    ''' </summary>
    Private Sub AddRemindersButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BarButtonReminders = New DevExpress.XtraBars.BarButtonItem With {.Caption = "Reminders"}
        ViewGroup.ItemLinks.Add(BarButtonReminders)
    End Sub

End Class
