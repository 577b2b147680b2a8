Public Class New_order

    'Shows the new order message, which the template settings may change.
    Private Sub New_order_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = General.new_order_message
    End Sub
End Class
