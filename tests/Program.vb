Imports System.Collections.Concurrent
Imports System.Collections.Specialized

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one STA thread, where WinForms and the program's default forms live, and
''' starts the program there as a user does: in a fresh working folder that holds notify.wav and
''' the shipped config.txt, pointed at a local order script. Message boxes are closed from a timer
''' and their texts kept in Messages.
''' </summary>
Module Program
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly ui As Threading.Thread = StartUi()
    Private ReadOnly shipped As String = IO.Path.GetDirectoryName(GetType(General).Assembly.Location)

    Public Const Pizza As String = "2#1001*Pizza~1~1~10.50~Size~Large~*Cola~2~0~3.00~%John Smith&Main St 5&Athens%$Cash~Pay on delivery$^Floor^2^Bell^Smith^~Ring twice~"
    Public Const Souvlaki As String = "1#1002*Souvlaki~3~2~7.50~Sauce~Tzatziki~Onion~no~%Maria Papadopoulou&Ermou 12&Thessaloniki%$Card~Paid online$~No Value~"

    Function Forms() As Easy_Order_Print.My.MyProject.MyForms
        Return Easy_Order_Print.My.MyProject.Forms
    End Function

    Private Function StartUi() As Threading.Thread
        Dim t As New Threading.Thread(
            Sub()
                Dim closer As New Timer With {.Interval = 50, .Enabled = True}
                AddHandler closer.Tick, AddressOf CloseMessageBoxes
                For Each item In work.GetConsumingEnumerable()
                    item()
                Next
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name.Contains("MessageBox")).ToList()
            Messages.Add(String.Join(" ", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                     Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(box))))
            box.Close()
        Next
    End Sub

    ''' <summary>Runs a test on the UI thread and hands back its failure.</summary>
    Sub OnUi(ByVal test As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             test()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Starts the program afresh with the shipped config.txt, its URL line set to url; change may
    ''' edit the 63 lines (line N is lines(N - 1)) before they are written.
    ''' </summary>
    Function StartProgram(ByVal url As String, Optional ByVal change As Action(Of String()) = Nothing) As General
        Forms.General = Nothing
        Forms.Configuration = Nothing
        Forms.New_order = Nothing
        Forms.About = Nothing
        Forms.Registration = Nothing
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "eop-" & Guid.NewGuid().ToString("N"))).FullName
        IO.File.Copy(IO.Path.Combine(shipped, "notify.wav"), "notify.wav")
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(shipped, "config.txt"), Text.Encoding.Unicode)
        lines(4) = url
        If change IsNot Nothing Then change(lines)
        IO.File.WriteAllLines("config.txt", lines, Text.Encoding.Unicode)
        Messages.Clear()
        Dim main = Forms.General
        main.Show()
        Return main
    End Function

    ''' <summary>Lets the program's timers run until done is true or seconds pass.</summary>
    Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        While Not done() AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    Function IsOpen(Of T As Form)() As Boolean
        Return Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible)
    End Function
End Module

''' <summary>
''' Plays the web shop's order script on 127.0.0.1: answers getnew with GetNew and update_order
''' with "OK", with the status Status, and keeps every query it was sent.
''' </summary>
Class OrderScript
    Implements IDisposable
    Public GetNew As String
    Public Status As Integer = 200
    Public ReadOnly Queries As New ConcurrentQueue(Of NameValueCollection)
    Public ReadOnly Url As String
    Private ReadOnly listener As New Net.HttpListener()

    Sub New(Optional ByVal getNew As String = "NO_ORDER")
        Me.GetNew = getNew
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/check_for_order.php"
        probe.Stop()
        listener.Prefixes.Add(Url.Replace("check_for_order.php", ""))
        listener.Start()
        Dim serve As New Threading.Thread(AddressOf Answer) With {.IsBackground = True}
        serve.Start()
    End Sub

    Private Sub Answer()
        While listener.IsListening
            Dim context As Net.HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim query = context.Request.QueryString
            Queries.Enqueue(query)
            Dim reply As String = If(query("action") = "getnew", GetNew, If(query("action") = "update_order", "OK", ""))
            Dim bytes = Text.Encoding.UTF8.GetBytes(reply)
            context.Response.StatusCode = Status
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        End While
    End Sub

    Function Actions() As String()
        Return Queries.Select(Function(q) q("action")).ToArray()
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
