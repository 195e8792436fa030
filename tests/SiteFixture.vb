' Starts the site through start.sh on a free port and stops its whole process tree at the end.
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' Found by climbing from the test binaries, and the tests read src/Web.config under it.
    ''' </summary>
    Public ReadOnly Root As String
    Public ReadOnly BaseAddress As Uri
    Private ReadOnly site As Process

    Public Sub New()
        Root = AppContext.BaseDirectory
        ' Each pass moves one directory up until start.sh is in sight.
        Do Until File.Exists(Path.Combine(Root, "start.sh"))
            Root = Path.GetDirectoryName(Root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        ' Port 0 makes the OS pick a free port, which is released again so start.sh can bind it
        ' through PORT.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseAddress = New Uri("http://127.0.0.1:" & port & "/")
        Dim start As New ProcessStartInfo("bash", Path.Combine(Root, "start.sh"))
        start.Environment("PORT") = port.ToString()
        site = Process.Start(start)
        Using client As New HttpClient()
            ' Polls up to 120 times at 500 ms. A refused connection surfaces from Result as
            ' AggregateException and counts as another try.
            For attempt As Integer = 1 To 120
                Try
                    If client.GetAsync(New Uri(BaseAddress, "RepaymentSchedule.aspx")).Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        ' The throw leaves no instance to dispose, so the process is stopped here.
        Dispose()
        Throw New TimeoutException("The site did not start at " & BaseAddress.ToString())
    End Sub

    Public Function NewClient() As HttpClient
        Dim handler As New HttpClientHandler()
        ' Each client keeps its own cookies, so sessions never cross between tests.
        handler.CookieContainer = New CookieContainer()
        Return New HttpClient(handler) With {.BaseAddress = BaseAddress}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' True also ends the processes start.sh launched, not just bash.
        site.Kill(True)
        site.WaitForExit()
    End Sub

End Class
