' Stand-in for the web sites that the program uses and that are gone: www.topinweb.com, the video
' search page at www.site.example, www.youtube.com's video pages, the converter at
' www.youtube-mp3.org and the two ad pages (an ad service is not rebuilt: each request shows the
' next ad of a short list). It listens on the port given as its first argument, and the program
' reaches it through http_proxy=http://127.0.0.1:PORT; the requested host tells the sites apart.
' Songs and videos come from songs.txt beside it: artist|title|length in seconds, one a line.
Module Sites
    Private songs As String()()
    Private ads As String() = {"Yeni albümler burada!", "Konser biletleri satışta", "Kulaklıklarda büyük indirim"}
    Private adCount As Integer
    ' Results on one topinweb.com page, and the longest video (seconds) that the converter takes.
    Private Const PageSize As Integer = 20
    Private Const LengthLimit As Integer = 1200

    Sub Main(ByVal args As String())
        songs = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "songs.txt")).Select(Function(line) line.Split("|"c)).ToArray()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.AbsoluteUri)
            Answer(context.Request, context.Response)
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse)
        Dim query As Specialized.NameValueCollection = request.QueryString
        Dim address As String = request.Url.Host & Uri.UnescapeDataString(request.Url.AbsolutePath)
        Select Case address
            Case "ads.example/yt-mp3/mp3.html", "site.example/yt-mp3/mp3.html"
                adCount += 1
                Send(response, "Reklam", Link("http://www.site.example/youtube/test", ads(adCount Mod ads.Length)))
            Case "www.topinweb.com/"
                Send(response, "topinweb.com", Link("/", "topinweb.com") & "<form action=""/ara"" method=""get""><input type=""text"" id=""q"" name=""q"">" &
                     "<input type=""image"" src=""/ara.png""></form>" & Link("/top100", "Top 100"))
            Case "www.topinweb.com/ara"
                Send(response, "topinweb.com", Layout(Results(query("q"), Math.Max(1, Val(query("s"))))))
            Case "www.topinweb.com/top100"
                Send(response, "topinweb.com", Layout(Enumerable.Range(0, PageSize).Select(AddressOf SongEntry).ToList()))
            Case "www.topinweb.com/indir"
                Mp3(response, Val(query("no")))
            Case "www.youtube.com/watch"
                Dim video As Integer = FindVideo(query("v"))
                If video < 0 Then
                    NotFound(response)
                Else
                    Send(response, songs(video)(0) & " - " & songs(video)(1), "")
                End If
            Case "www.youtube-mp3.org/tr"
                If request.HttpMethod = "POST" Then
                    Convert(response, Web.HttpUtility.ParseQueryString(New StreamReader(request.InputStream).ReadToEnd())("video"))
                Else
                    Send(response, "YouTube mp3", Link("/tr", "youtube-mp3.org") & Link("/tr/sss", "SSS") & "<form action=""/tr"" method=""post"">" &
                         "<input type=""text"" id=""youtube-url"" name=""video""><input type=""submit"" id=""submit"" value=""Dönüştür""></form>")
                End If
            Case "www.youtube-mp3.org/get"
                Mp3(response, FindVideo(query("video_id")))
            Case Else
                If address.StartsWith("www.site.example/youtube/test") Then
                    Videos(response, address.Substring("www.site.example/youtube/test".Length).Replace("/search/", ""))
                Else
                    NotFound(response)
                End If
        End Select
    End Sub

    ' Folds Turkish letters to ASCII as topinweb.vb's Button1_Click does.
    Private Function Fold(ByVal text As String) As String
        For Each pair As String In {"şs", "ŞS", "ğg", "ĞG", "öo", "ÖO", "üu", "ÜU", "çc", "ÇC", "ıi", "İI"}
            text = text.Replace(pair(0), pair(1))
        Next
        Return text
    End Function

    ' The songs whose artist or title holds the text, letter case and Turkish letters aside.
    Private Function Find(ByVal text As String) As List(Of Integer)
        Dim wanted As String = Fold(text).ToLowerInvariant()
        Return Enumerable.Range(0, songs.Length).Where(Function(i) Fold(songs(i)(0)).ToLowerInvariant().Contains(wanted) OrElse
                                                          Fold(songs(i)(1)).ToLowerInvariant().Contains(wanted)).ToList()
    End Function

    ' The entries of a topinweb.com result page (href, text, and the link that follows it): "<<",
    ' the page's songs and ">>"; when nothing is found, the site's "Top 100" link and two more.
    Private Function Results(ByVal text As String, ByVal page As Integer) As List(Of String())
        Dim found As List(Of Integer) = Find(text)
        Dim other As String = Link("/", "topinweb.com")
        If found.Count = 0 Then
            Return New List(Of String()) From {New String() {"/top100", "Top 100", other}, New String() {"/", "Yeni Şarkılar", other}, New String() {"/", "Sanatçılar", other}}
        End If
        Dim entries As List(Of String()) = found.Skip((page - 1) * PageSize).Take(PageSize).Select(AddressOf SongEntry).ToList()
        Dim address As String = "/ara?q=" & Uri.EscapeDataString(text) & "&s="
        If page > 1 Then entries.Insert(0, {address & (page - 1), "<<", other})
        If found.Count > page * PageSize Then entries.Add({address & (page + 1), ">>", other})
        Return entries
    End Function

    Private Function SongEntry(ByVal song As Integer) As String()
        Return {"/indir?no=" & song, songs(song)(1), Link("/ara?q=" & Uri.EscapeDataString(songs(song)(0)), songs(song)(0))}
    End Function

    ' Puts the entries at the link positions that topinweb.vb reads (1, 5, ..., 41, 46, ..., 78, 83,
    ' 91, ..., 203), each followed by its other link up to the next position.
    Private Function Layout(ByVal entries As List(Of String())) As String
        Dim positions As New List(Of Integer)
        For position As Integer = 1 To 41 Step 4
            positions.Add(position)
        Next
        For position As Integer = 46 To 78 Step 4
            positions.Add(position)
        Next
        positions.Add(83)
        For position As Integer = 91 To 203 Step 4
            positions.Add(position)
        Next
        Dim links As New List(Of String) From {Link("/", "topinweb.com")}
        For i As Integer = 0 To entries.Count - 1
            Do While links.Count < positions(i)
                links.Add(entries(i - 1)(2))
            Loop
            links.Add(Link(entries(i)(0), entries(i)(1)))
        Next
        Return String.Join("<br>", links)
    End Function

    Private Function VideoId(ByVal song As Integer) As String
        Return "v" & song.ToString("D10")
    End Function

    Private Function FindVideo(ByVal id As String) As Integer
        Return Enumerable.Range(0, songs.Length).Where(Function(i) VideoId(i) = id).DefaultIfEmpty(-1).First()
    End Function

    Private Sub Videos(ByVal response As HttpListenerResponse, ByVal text As String)
        Dim links As String = ""
        For Each song As Integer In Find(text)
            links &= Link("http://www.youtube.com/watch?v=" & VideoId(song), songs(song)(0) & " - " & songs(song)(1)) & "<br>"
        Next
        Send(response, "Test...", links)
    End Sub

    ' The download link (made from the video's id, longer than 75 characters) stands among short
    ' links; a video that is not known or is too long gets the short links only.
    Private Sub Convert(ByVal response As HttpListenerResponse, ByVal url As String)
        Dim video As Integer = FindVideo(Web.HttpUtility.ParseQueryString(If(url, "").Split("?"c).Last())("v"))
        Dim links As String = Link("/tr", "youtube-mp3.org") & Link("/tr", "Yeni video") & Link("/tr/sss", "SSS")
        If video >= 0 AndAlso Val(songs(video)(2)) <= LengthLimit Then
            Dim id As String = VideoId(video)
            Dim hash As Byte() = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.ASCII.GetBytes(id))
            links &= Link("http://www.youtube-mp3.org/get?ab=128&video_id=" & id & "&h=" & BitConverter.ToString(hash).Replace("-", ""), "İndir")
        Else
            links &= "Bu video dönüştürülemedi."
        End If
        Send(response, "YouTube mp3", links & Link("/tr/iletisim", "İletişim") & Link("/tr/hakkinda", "Hakkında"))
    End Sub

    ' One second of silent MPEG-1 Layer III frames, named after the song.
    Private Sub Mp3(ByVal response As HttpListenerResponse, ByVal song As Integer)
        If song < 0 OrElse song >= songs.Length Then
            NotFound(response)
            Return
        End If
        response.ContentType = "audio/mpeg"
        response.AddHeader("Content-Disposition", "attachment; filename=""" & Fold(songs(song)(0) & " - " & songs(song)(1)) & ".mp3""")
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &HC0
        For i As Integer = 1 To 38
            response.OutputStream.Write(frame, 0, frame.Length)
        Next
    End Sub

    Private Function Link(ByVal href As String, ByVal text As String) As String
        Return "<a href=""" & WebUtility.HtmlEncode(href) & """>" & WebUtility.HtmlEncode(text) & "</a> "
    End Function

    Private Sub NotFound(ByVal response As HttpListenerResponse)
        response.StatusCode = 404
        Send(response, "404", "Sayfa bulunamadı.")
    End Sub

    Private Sub Send(ByVal response As HttpListenerResponse, ByVal title As String, ByVal body As String)
        Dim data As Byte() = Text.Encoding.UTF8.GetBytes("<html><head><title>" & WebUtility.HtmlEncode(title) & "</title></head><body>" & body & "</body></html>")
        response.ContentType = "text/html; charset=utf-8"
        response.OutputStream.Write(data, 0, data.Length)
    End Sub
End Module
