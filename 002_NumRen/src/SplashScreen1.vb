Partial Public NotInheritable Class SplashScreen1
    ''' <summary>
    ''' Version.Text must still hold the designer's {0}.{1}.{2}.{3} template here, because it is
    ''' formatted in place.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set the title of the form using the assembly description and title.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Description & vbCrLf & My.Application.Info.Title
        Else
            ' Used when Title is empty; any text after the last dot in the assembly name is
            ' dropped.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' Initialize the version and copyright text displayed on the splash screen.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        Copyright.Text = My.Application.Info.Copyright
    End Sub
End Class
