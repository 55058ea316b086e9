' A stand-in for the label print server, another maker's program that drives a label printer and is not
' to be had here. It listens on http://localhost:8080/ and answers GET /Format/Print: it checks the format
' archive and the count, "prints" the label as one line on standard output, and replies with a small XML
' document holding a result element (OK or NG) and, for NG, a message element.
Public Module PrintServer

    Public Const Prefix As String = "http://localhost:8080/"

    Sub Main()
        Dim listener As New HttpListener()
        listener.Prefixes.Add(Prefix)
        listener.Start()
        Console.WriteLine("Listening on " & Prefix)
        Do
            Answer(listener.GetContext())
        Loop
    End Sub

    ' Answers one request; any other path than /Format/Print answers 404.
    Public Sub Answer(context As HttpListenerContext)
        Dim response As HttpListenerResponse = context.Response
        If context.Request.HttpMethod <> "GET" OrElse context.Request.Url.AbsolutePath <> "/Format/Print" Then
            response.StatusCode = 404
            response.Close()
            Return
        End If
        ' The key (発行枚数) and Japanese values come percent-escaped as UTF-8.
        Dim message As String = Print(HttpUtility.ParseQueryString(context.Request.Url.Query, Encoding.UTF8))
        Dim reply As New XElement("response", New XElement("result", If(message Is Nothing, "OK", "NG")))
        If message IsNot Nothing Then reply.Add(New XElement("message", message))
        Dim body As Byte() = Encoding.UTF8.GetBytes(reply.ToString())
        response.ContentType = "text/xml; charset=utf-8"
        response.OutputStream.Write(body, 0, body.Length)
        response.Close()
    End Sub

    ' Prints the label that the query asks for, or returns why it can't.
    Private Function Print(query As NameValueCollection) As String
        Dim archive As Uri = Nothing
        If Not Uri.TryCreate(query("__format_archive_url"), UriKind.Absolute, archive) OrElse Not File.Exists(archive.LocalPath) Then
            Return "The format archive does not exist: " & query("__format_archive_url")
        End If
        Dim count As Integer
        If Not Integer.TryParse(query("(発行枚数)"), count) OrElse count < 1 Then
            Return "(発行枚数) is not a whole number of at least 1: " & query("(発行枚数)")
        End If
        Dim fields = From key In query.AllKeys Where Not key.StartsWith("__") AndAlso key <> "(発行枚数)" Select key & "=" & query(key)
        Console.WriteLine("Printed {0} format {1} x{2}: {3}", archive.LocalPath, query("__format_id_number"), count, String.Join(" ", fields))
        Return Nothing
    End Function

End Module
