Public Class About

    'Shows the program's title and its information link, which the template settings may change.
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = General.Text & vbCrLf & vbCrLf & General.application_link
    End Sub
End Class
