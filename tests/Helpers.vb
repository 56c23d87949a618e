' Registry and settings are shared by all tests, so none run in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ' The publisher and activation that every test keeps its keys under.
    Public Const Pub As String = "TESTPUB"
    Public Const Act As String = "TESTACT"
    Private _standIn As String

    ''' <summary>Points the library at the store's stand-in from stubs/, started once in this process.</summary>
    Public Sub UseStandIn()
        If _standIn Is Nothing Then
            Dim port As Integer = FreePort()
            Dim stub As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StoreStub.exe")
            Dim thread As New Threading.Thread(Sub() AppDomain.CurrentDomain.ExecuteAssembly(stub, {port.ToString}))
            thread.IsBackground = True
            thread.Start()
            _standIn = "http://127.0.0.1:" & port
            For tries As Integer = 1 To 50 ' until the stand-in listens, five seconds at most
                Try
                    Using New Net.Sockets.TcpClient("127.0.0.1", port)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
        End If
        Global.peldaZo.EWS.My.MySettings.Default("StoreUrl") = _standIn
    End Sub

    ''' <summary>Points the library at a store of the test's own that gives every query this answer.</summary>
    Public Function StoreAnswering(ByVal body As String) As IDisposable
        Dim listener As New Net.HttpListener
        Dim port As Integer = FreePort()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/store/", port))
        listener.Start()
        Dim thread As New Threading.Thread(
            Sub()
                Try
                    While True
                        Dim context As Net.HttpListenerContext = listener.GetContext()
                        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
                        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                        context.Response.Close()
                    End While
                Catch ex As Exception ' the listener was closed
                End Try
            End Sub)
        thread.IsBackground = True
        thread.Start()
        Global.peldaZo.EWS.My.MySettings.Default("StoreUrl") = "http://127.0.0.1:" & port
        Return listener
    End Function

    Private Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Runs the call that opens windows; each step then acts, a timer tick apart, on the newest
    ''' window open. A failed step closes every window and is thrown once the call has returned.
    ''' </summary>
    Public Function Driving(Of T)(ByVal run As Func(Of T), ByVal ParamArray steps As Action(Of Form)()) As T
        Dim failure As Exception = Nothing
        Dim nextStep As Integer = 0
        Dim busy As Boolean = False
        Dim timer As New Timer With {.Interval = 300}
        ' A step is posted rather than run in the tick, so a window that it opens does not block the
        ' ticks that drive that window.
        AddHandler timer.Tick,
            Sub()
                If Application.OpenForms.Count = 0 OrElse busy Then Return
                If nextStep >= steps.Length Then timer.Stop() : Return
                Dim form As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                Dim [step] As Action(Of Form) = steps(nextStep)
                nextStep += 1
                busy = True
                form.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            busy = False
                            [step](form)
                        Catch ex As Exception
                            failure = ex
                            timer.Stop()
                            For Each open As Form In Application.OpenForms.Cast(Of Form).Reverse.ToArray
                                open.Close()
                            Next
                        End Try
                    End Sub))
            End Sub
        timer.Start()
        Driving = run()
        timer.Stop()
        If failure IsNot Nothing Then Throw New Exception("A step failed", failure)
    End Function
End Module
