Public Class Registration

    ''' <summary>
    ''' Saves the licence code to the license file that the start reads; the licence server judges
    ''' it at the next start.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Computer.FileSystem.WriteAllText("license", TextBox1.Text, False)
        MsgBox("The license code has been saved! Start the application again to check it.")
        Me.Close()
    End Sub
End Class
