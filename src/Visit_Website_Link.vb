''' <summary>
''' Opens a fixed web address through Process.Start when the link label is clicked, then disposes
''' the returned process object.
''' </summary>
Public Class Visit_Website_Link

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Using Process.Start("http://www.dorvolor.com")
        End Using
    End Sub
End Class
