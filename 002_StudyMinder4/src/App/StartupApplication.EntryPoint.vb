Namespace Global.App
Partial Friend Class StartupApplication

    ''' <summary>
    ''' The program's entry point (StartupObject, with MyType WindowsFormsWithCustomSubMain): the
    ''' application framework raises Startup, shows SplashScreen1 and then runs frmMain.
    ''' </summary>
    <STAThread()> _
    Friend Shared Sub Main(ByVal args As String())
        Call New StartupApplication().Run(args)
    End Sub

    ''' <summary>
    ''' With a custom Sub Main no generated code saves My.Settings, so the SaveMySettingsOnExit that
    ''' the constructor sets is honoured here, once the main form has closed. Mono saves an empty
    ''' value for each setting not assigned during the run, so each is first assigned its own value.
    ''' </summary>
    Private Sub SaveSettingsOnShutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
        If Me.SaveMySettingsOnExit Then
            For Each value As System.Configuration.SettingsPropertyValue In Global.StudyMinder4.My.Settings.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            Global.StudyMinder4.My.Settings.Save()
        End If
    End Sub

End Class
End Namespace
