' Stand-in for the OFDB web site (www.ofdb.de), which can't be reached here. A small HTTP server
' on a port of this machine that the program reaches as its proxy (http_proxy): it serves the
' search result, film, plot pages and cover images that modOFDB reads, built from films.xml.
' Usage: OfdbStub.exe PORT
Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Xml.Linq

Module Program

    Private films As XElement

    Sub Main(ByVal args() As String)
        films = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "films.xml"))
        Dim listener As New HttpListener()
        ' The "*" host answers requests for www.ofdb.de, which arrive here as a proxy target.
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("OFDB stand-in listening on port " & args(0))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim url As Uri = context.Request.Url
        Dim query As NameValueCollection = context.Request.QueryString
        If query("page") Is Nothing AndAlso context.Request.HasEntityBody Then
            ' GetMovieInfoByID posts "page=film&fid=ID" to "view.php?".
            Using reader As New IO.StreamReader(context.Request.InputStream)
                query = HttpUtility.ParseQueryString(reader.ReadToEnd())
            End Using
        End If
        Console.WriteLine(context.Request.HttpMethod & " " & url.ToString())

        If url.AbsolutePath = "/view.php" AndAlso query("page") = "suchergebnis" Then
            ' SText is read from the URL; the POST body repeats it.
            Send(context, SearchPage(If(query("SText"), "").Trim().ToLower()))
            Return
        End If
        Dim film As XElement = FindFilm(query("fid"))
        If url.AbsolutePath = "/view.php" AndAlso film IsNot Nothing AndAlso query("page") = "film" Then
            Send(context, FilmPage(film))
        ElseIf url.AbsolutePath = "/view.php" AndAlso film IsNot Nothing AndAlso query("page") = "inhalt" Then
            Send(context, PlotPage(film))
        ElseIf url.AbsolutePath.StartsWith("/images/film/") AndAlso url.AbsolutePath.EndsWith(".jpg") AndAlso
                FindFilm(IO.Path.GetFileNameWithoutExtension(url.AbsolutePath)) IsNot Nothing Then
            SendCover(context)
        Else
            context.Response.StatusCode = 404
        End If
    End Sub

    Private Function FindFilm(ByVal id As String) As XElement
        For Each film As XElement In films.Elements("film")
            If film.@id = id Then Return film
        Next
        Return Nothing
    End Function

    Private Function SearchPage(ByVal text As String) As String
        Dim html As New StringBuilder("<html><body><p>Suchergebnis</p>")
        For Each film As XElement In films.Elements("film")
            If film.@title.ToLower().Contains(text) OrElse film.@original.ToLower().Contains(text) Then
                html.AppendFormat("<br><a href=""view.php?page=film&fid={0}"">{1}<font size=""1""> / {2}</font> ({3})</a>",
                                  film.@id, film.@title, film.@original, film.@year)
            End If
        Next
        Return html.Append("</body></html>").ToString()
    End Function

    Private Function FilmPage(ByVal film As XElement) As String
        Dim html As New StringBuilder("<html><body>")
        html.AppendFormat("<font size=""1"">Eintrag in der IMDb anzeigen</font><br><font size=""3""><b>{0}</b></font>", film.@title)
        html.AppendFormat("<br>Originaltitel: <b>{0}</b>", film.@original)
        html.AppendFormat("<br>Herstellungsland: <b>{0}</b>", Links("Land", film.@countries, ", "))
        html.AppendFormat("<br>Erscheinungsjahr: <b>{0}</b>", Links("Jahr", film.@year, ""))
        html.AppendFormat("<br>Regie: <b>{0}</b>", Links("Regie", film.@director, ""))
        html.AppendFormat("<br>Darsteller: <b>{0}</b>", Links("Darsteller", film.@actors, "<br>"))
        html.AppendFormat("<br>Genre(s): <b>{0}</b>", Links("Genre", film.@genres, " | "))
        html.AppendFormat("<br><b>Inhalt:</b> {0} <a href=""view.php?page=inhalt&fid={1}&sid=1"">[mehr]</a>", film.@title, film.@id)
        html.AppendFormat("<br><img src=""images/film/{0}.jpg"" alt="""" border=""0"">", film.@id)
        Return html.Append("</body></html>").ToString()
    End Function

    ' One link for each value of a "|"-separated list.
    Private Function Links(ByVal kind As String, ByVal values As String, ByVal separator As String) As String
        Dim parts As New List(Of String)
        For Each value As String In values.Split("|"c)
            parts.Add(String.Format("<a href=""view.php?page=blaettern&Kat={0}&Text={1}"">{1}</a>", kind, value))
        Next
        Return String.Join(separator, parts)
    End Function

    Private Function PlotPage(ByVal film As XElement) As String
        Return String.Format("<html><body><font class=""Blocksatz""><b>Inhaltsangabe: {0}</b><br><br>{1}</font></body></html>",
                             film.@title, film.@plot.Replace(vbLf, "<br>"))
    End Function

    Private Sub Send(ByVal context As HttpListenerContext, ByVal html As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(html)
        context.Response.ContentType = "text/html; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ' A blank cover, made on the fly.
    Private Sub SendCover(ByVal context As HttpListenerContext)
        ' Every cover request gets the same blank white 100×140 JPEG, made afresh each time,
        ' whereas the real site serves each film's own cover picture.
        Using cover As New Bitmap(100, 140), buffer As New IO.MemoryStream()
            Graphics.FromImage(cover).Clear(Color.White)
            cover.Save(buffer, Imaging.ImageFormat.Jpeg)
            context.Response.ContentType = "image/jpeg"
            context.Response.OutputStream.Write(buffer.ToArray(), 0, CInt(buffer.Length))
        End Using
    End Sub

End Module
