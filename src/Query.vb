''' <summary>
''' Sends requests to the store's ews.aspx page under the base address held in application settings
''' and returns the response body as text. StoreQuery builds the full address from a relative query
''' string. StoreResponse sends that address by GET, or as a form POST when a body is given, and
''' reads the reply. StoreResult passes that reply to AsNumber along with Api.ResultCode.Failure.
''' Any exception during the request is caught and discarded, so callers receive an empty string
''' instead of an error.
''' </summary>
Module Query
#Region "   All Query Handling "
    ''' <summary>
    ''' Sends the established query to a web server and returns any content in response.
    ''' </summary>
    ''' <param name="query">The query, in relative form, to send.</param>
    ''' <returns>A string containing the response or String.Empty if the query did not return a response.</returns>
    Public Function StoreResponse(ByVal query As String, Optional ByVal post As String = Nothing) As String
        Dim response As String = String.Empty
        Dim reader As IO.StreamReader = Nothing
        Dim web As System.Net.WebResponse = Nothing
        Dim stream As IO.Stream = Nothing
        Try
            Dim request As Net.WebRequest = Net.WebRequest.Create(StoreQuery(query))
            If NotBlank(post) Then
                With request
                    .Method = Net.WebRequestMethods.Http.Post
                    .ContentType = "application/x-www-form-urlencoded"
                    Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(post)
                    ' ContentLength counts encoded bytes, not characters; for example, "a=é" is 3
                    ' characters but 4 UTF-8 bytes. It must be set before GetRequestStream is
                    ' called.
                    .ContentLength = bytes.Length
                    stream = .GetRequestStream
                    stream.Write(bytes, 0, bytes.Length)
                End With
            End If
            web = request.GetResponse
            ' The body is read only when the status description is exactly "OK"; any other
            ' description leaves the response empty. HTTP error statuses make GetResponse throw,
            ' and the empty Catch turns that into an empty result as well.
            Select Case CType(web, Net.HttpWebResponse).StatusDescription
                Case "OK"
                    stream = web.GetResponseStream
                    reader = New IO.StreamReader(stream)
                    response = reader.ReadToEnd()
            End Select
            web.Close()
        Catch ex As Exception
        Finally
            ' This cleanup runs after both success and failure, so the stream, reader and response
            ' are closed even when the Catch block swallows an error.
            If NotNothing(stream) Then stream.Close()
            If NotNothing(reader) Then reader.Close()
            If NotNothing(web) Then web.Close()
        End Try
        Return response
    End Function
    ''' <summary>
    ''' No post body is passed, so this always sends a GET request.
    ''' </summary>
    Public Function StoreResult(ByVal query As String) As Integer
        Return AsNumber(StoreResponse(query), Api.ResultCode.Failure)
    End Function
    Public ReadOnly Property StoreQuery(ByVal query As String) As String
        Get
            ' The query is inserted without encoding, so callers must escape it themselves; for
            ' example, StoreUrl "X" with query "a=1" gives "X/store/ews.aspx?a=1".
            Return String.Format("{0}/store/ews.aspx?{1}", StoreUrl, query)
        End Get
    End Property
    Private ReadOnly Property StoreUrl() As String
        Get
            Return My.Settings.StoreUrl
        End Get
    End Property
#End Region
End Module
