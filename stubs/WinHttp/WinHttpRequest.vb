' Stand-in for the Windows COM class WinHttp.WinHttpRequest (WinHTTP Services), which Mono lacks.
' Only the members that General.vb calls, on System.Net. As with the real one opened with
' async = True, Send only starts the request and a failed connection is raised by WaitForResponse;
' an answer other than 200 still gives its Status and ResponseText.
Namespace Global.WinHttp

    Public Class WinHttpRequest
        Public Status As Integer
        Public ResponseText As String
        Private method As String
        Private url As String
        Private sending As System.Threading.Tasks.Task

        Public Sub Open(ByVal Method As String, ByVal Url As String, Optional ByVal Async As Boolean = False)
            Me.method = Method
            Me.url = Url
        End Sub

        Public Sub Send()
            sending = System.Threading.Tasks.Task.Run(AddressOf Fetch)
        End Sub

        Public Sub WaitForResponse()
            sending.GetAwaiter().GetResult()
        End Sub

        Private Sub Fetch()
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
            request.Method = method
            request.ContentLength = 0
            Dim response As System.Net.HttpWebResponse
            Try
                response = request.GetResponse()
            Catch ex As System.Net.WebException When ex.Response IsNot Nothing
                response = ex.Response
            End Try
            Using response
                Status = response.StatusCode
                ResponseText = New System.IO.StreamReader(response.GetResponseStream()).ReadToEnd()
            End Using
        End Sub
    End Class
End Namespace
