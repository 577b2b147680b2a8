' Stand-in for the web shop's order script (check_for_order.php), which is not part of this program.
' It answers on 127.0.0.1 from a folder of orders, one file an order in the script's wire format;
' an order marked printed gets ".printed" added to its file name, so getnew no longer hands it out.
' Usage: mono OrderScript.exe PORT PASSWORD ORDERS_FOLDER
Imports System.IO
Imports System.Net
Imports System.Text

Module OrderScript

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Order script stand-in on http://127.0.0.1:" & args(0) & "/, orders from " & args(2))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(Answer(context.Request.QueryString, args(1), args(2)))
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Function Answer(ByVal query As Specialized.NameValueCollection, ByVal password As String, ByVal folder As String) As String
        If query("code") <> password Then Return "Wrong_Password"
        ' Not yet printed, oldest first.
        Dim waiting = Directory.GetFiles(folder, "*.txt").OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).ThenBy(Function(f) f)
        Select Case query("action")
            Case "getnew"
                If Not waiting.Any() Then Return "NO_ORDER"
                Return File.ReadAllText(waiting.First()).Trim()
            Case "update_order"
                For Each f In waiting
                    Dim order As String = File.ReadAllText(f)
                    ' The order id stands between the first # and the first *.
                    Dim id As String = order.Substring(order.IndexOf("#") + 1, order.IndexOf("*") - order.IndexOf("#") - 1)
                    If id = query("order_id") Then
                        File.Move(f, f & ".printed")
                        Return "OK"
                    End If
                Next
                Return "NOT_FOUND"
        End Select
        Return ""
    End Function
End Module
