''' <summary>
''' The start-up splash screen (App.StartupApplication): it shows the program's title and version
''' until the main form has loaded.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TitleLabel.Text = My.Application.Info.Title
        VersionLabel.Text = String.Format("Version {0}", My.Application.Info.Version)
    End Sub

End Class
