Public NotInheritable Class SplashScreen
    ''' <summary>
    ''' Version.Text is used as a format string for major and minor. Text without placeholders is
    ''' left unchanged.
    ''' </summary>
    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up the dialog text at runtime according to the application's assembly information (found in "Project Properties").
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        ' Copyright info
        Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub Version_Click(sender As Object, e As EventArgs) Handles Version.Click

    End Sub
End Class
