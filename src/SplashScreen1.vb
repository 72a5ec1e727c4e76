Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the application.
        Dim ApplicationTitle As String
        ' An empty title falls back to the assembly name.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.ApplicationTitle.Text = ApplicationTitle

        ' The label's own text is the format string; {0} and {1} take major and minor.
        Me.Version.Text = System.String.Format(Me.Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Me.Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
