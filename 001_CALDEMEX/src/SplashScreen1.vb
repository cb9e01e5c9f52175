Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The label shows the version: {0} becomes the major version and {1} the minor.
        Me.version.Text = System.String.Format("Version {0}.{1}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
    End Sub

    Private Sub SplashScreen1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()

    End Sub
End Class
