' A stand-in for the store's web service, which can't be had here: a billing and licence service
' answering /store/ews.aspx on 127.0.0.1 from stores.xml. It takes no payment (the purchase page
' holds no order) and refuses every activation, deactivation and confirmation.
' Usage: StoreStub.exe PORT
Module StoreStub
    Private Const Refused As String = "-25012" ' Api.ResultCode.RequestDenied

    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/store/", args(0)))
        listener.Start()
        Console.WriteLine("Store stand-in listening on {0}", listener.Prefixes.First())
        Serve(listener)
    End Sub

    Public Sub Serve(ByVal listener As Net.HttpListener)
        Dim stores As XElement = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "stores.xml"))
        While listener.IsListening
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim body As Byte() = Text.Encoding.UTF8.GetBytes(Answer(stores, context.Request.QueryString))
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        End While
    End Sub

    Private Function Answer(ByVal stores As XElement, ByVal query As Specialized.NameValueCollection) As String
        Dim store As XElement = stores.Elements("Store").FirstOrDefault(Function(s) s.@ID = query("store"))
        Select Case query("do")
            Case "dimension"
                If store Is Nothing Then Return String.Empty
                Return String.Format("<PublisherID>{0}</PublisherID><Width>{1}</Width><Height>{2}</Height>", store.@PublisherID, store.@Width, store.@Height)
            Case "purchase"
                Return "<html><head><title>Store</title></head><body>This store takes no payment here: nothing was bought.</body></html>"
            Case "checkforupdate"
                If store Is Nothing Then Return "<ErrorCode>-1</ErrorCode><UpdateMessage>No such store.</UpdateMessage>"
                Dim update As XElement = store.Elements("Update").FirstOrDefault(Function(u) u.@Sku = query("sku"))
                If update Is Nothing Then Return "<UpdateMessage>This product is up to date.</UpdateMessage><UpdateAvailable>false</UpdateAvailable>"
                Return String.Format("<UpdateMessage>{0}</UpdateMessage><UpdateAvailable>true</UpdateAvailable><UpdateSkuRefNum>{1}</UpdateSkuRefNum>", update.Value, update.@UpdateSku)
            Case "activate", "deactivate", "confirm"
                Return Refused
        End Select
        Return String.Empty
    End Function
End Module
