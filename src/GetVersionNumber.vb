Public Class GetVersionNumber

#Region "Code to find the application version"
    Private Sub VersionNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Reads the file version of the exe named after the assembly, so a renamed exe throws
            ' and ends in the catch below.
            Me.Label1.Text = "Version : " & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".exe")).FileVersion
        Catch ex As Exception
            Me.Label1.Text = "Version : Unknown" 'Set the version number to a default value if we get an error attempting to read the version number from the assembly info or the assembly itself
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
#End Region

End Class
