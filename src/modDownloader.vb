''' <summary>
''' Fetches a URL and returns the response body as text decoded with the system default ANSI
''' encoding. When a body is given, it is sent as a form-encoded POST. The second overload also sets
''' the referer and attaches a cookie container, so cookies persist across calls that share that
''' container.
''' </summary>
Module modDownloader

    Public Function Download(ByVal url As String, ByVal post As String) As String
        Dim req As Net.WebRequest = Net.WebRequest.Create(url)
        ' Nothing and the empty string compare equal here, so an empty body sends a plain GET.
        If Not post = Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            ' ASCII encoding writes one byte per character, with non-ASCII characters becoming
            ' '?', so the character count equals the byte count.
            req.ContentLength = post.Length
            Dim s As IO.Stream = req.GetRequestStream()
            s.Write(System.Text.ASCIIEncoding.ASCII.GetBytes(post.ToCharArray), 0, post.Length) : s.Close()
        End If
        Dim res As Net.WebResponse = req.GetResponse
        Dim r As New IO.StreamReader(res.GetResponseStream, System.Text.Encoding.Default)
        Return r.ReadToEnd
    End Function

    Public Function Download(ByVal url As String, ByVal referer As String, ByVal cookies As System.Net.CookieContainer, ByVal post As String) As String
        Dim req As Net.HttpWebRequest = Net.WebRequest.Create(url)
        req.Referer = referer
        If Not post = Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = post.Length
            Dim s As IO.Stream = req.GetRequestStream()
            s.Write(System.Text.ASCIIEncoding.ASCII.GetBytes(post.ToCharArray), 0, post.Length) : s.Close()
        End If
        If Not cookies Is Nothing Then
            req.CookieContainer = cookies
        End If
        Dim res As Net.HttpWebResponse = req.GetResponse
        Dim r As New IO.StreamReader(res.GetResponseStream, System.Text.Encoding.Default)
        Return r.ReadToEnd
    End Function

End Module
