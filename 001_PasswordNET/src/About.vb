Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same lines as SplashScreen shows; the registration comes from its licence check.
        ApplicationTitle.Text = My.Application.Info.Title
        ' Version.Text is the format template, and its {0} to {3} placeholders receive major,
        ' minor, build and revision.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        Copyright.Text = My.Application.Info.Copyright

        ' Only the value 1 counts as registered. Any other value shows the unregistered text.
        If User.Registrovano = 1 Then
            lblUsername.Text = "Registrováno na: " + User.Username + "."
        Else
            lblUsername.Text = "Neregistrovaná kopie."
        End If
    End Sub

End Class
