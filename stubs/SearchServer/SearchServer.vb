' A stand-in for the web search that Sniper asks; the real engine cannot be reached from here.
' A small search server over the pages of its site folder, written from GetLink's regular
' expressions: each hit is <div class="g"><a href="http…">, and the next page's link is the href
' right before id="pnnext". Any other path serves that file of the site folder.
Public Module SearchServer
    ''' <summary>Command line: the prefix to listen on and the site folder.</summary>
    Public Sub Main(Args() As String)
        Serve(If(Args.Length > 0, Args(0), "http://127.0.0.1:8080/"),
              If(Args.Length > 1, Args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site")))
    End Sub

    Public Sub Serve(Prefix As String, Site As String)
        Dim Listener As New HttpListener
        Listener.Prefixes.Add(Prefix)
        Listener.Start()
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Body() As Byte
            If Context.Request.Url.AbsolutePath = "/search" Then
                Body = Encoding.UTF8.GetBytes(Results(Context.Request, Site))
            Else
                Dim Page As String = Path.Combine(Site, Uri.UnescapeDataString(Context.Request.Url.AbsolutePath.TrimStart("/"c)))
                Body = If(File.Exists(Page), File.ReadAllBytes(Page), Nothing)
            End If
            If Body Is Nothing Then
                Context.Response.StatusCode = 404
            Else
                Context.Response.ContentType = "text/html"
                Context.Response.OutputStream.Write(Body, 0, Body.Length)
            End If
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>The site's pages whose text holds every word of q, ordered by file name, num a
    ''' page from start, and the next page's link while more hits remain.</summary>
    Private Function Results(Request As HttpListenerRequest, Site As String) As String
        Dim Query As String = If(Request.QueryString("q"), "")
        Dim Words() As String = Query.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim Start As Integer = CInt(Val(Request.QueryString("start")))
        Dim Num As Integer = If(Request.QueryString("num") Is Nothing, 10, CInt(Val(Request.QueryString("num"))))
        Dim Hits = (From Page In Directory.GetFiles(Site).OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal)
                    Let Text = PageText(Page)
                    Where Words.All(Function(w) Text.IndexOf(w, StringComparison.OrdinalIgnoreCase) > -1)
                    Select Page, Text).ToList()
        Dim Html As New StringBuilder("<html><head><title>" & WebUtility.HtmlEncode(Query) & "</title></head><body>" & vbLf)
        For Each Hit In Hits.Skip(Start).Take(Num)
            Dim Title As Match = Regex.Match(Hit.Text, "<title>(.*?)</title>", RegexOptions.IgnoreCase)
            Html.Append("<div class=""g""><a href=""http://" & Request.Url.Authority & "/" & Path.GetFileName(Hit.Page) & """>" &
                        If(Title.Success, Title.Groups(1).Value, Path.GetFileName(Hit.Page)) & "</a></div>" & vbLf)
        Next
        If Start + Num < Hits.Count Then
            Html.Append("<a href=""/search?q=" & Uri.EscapeDataString(Query) & "&amp;start=" & (Start + Num) & "&amp;num=" & Num &
                        """ id=""pnnext"" >次へ</a>" & vbLf)
        End If
        Return Html.Append("</body></html>").ToString()
    End Function

    ''' <summary>A page's text in the charset it declares, utf-8 when it declares none.</summary>
    Private Function PageText(Page As String) As String
        Dim Bytes() As Byte = File.ReadAllBytes(Page)
        Dim Declared As Match = Regex.Match(Encoding.ASCII.GetString(Bytes), "charset\s*=\s*[""']?([\w-]+)", RegexOptions.IgnoreCase)
        Return If(Declared.Success, Encoding.GetEncoding(Declared.Groups(1).Value), Encoding.UTF8).GetString(Bytes)
    End Function
End Module
