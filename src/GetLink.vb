' Fetches web pages through a WebClient, waits for each asynchronous read while pumping the
' Windows Forms message loop, and pulls links out of the returned HTML with regular expressions.
' wcGetHtml starts a read and polls flags that OpenReadCallback sets; the callback decodes the
' stream with the current Chartype and leaves the text in the shared subhtml buffer, or the marker
' "404Error". GetURLs fetches with UTF-8 first and fetches again when the page declares one of a
' fixed set of other charsets. GetURLsNext adds one retry and ExtractURL to return result links
' plus a next-page link, while NextLayerHtml filters a page's links by include words, exclude
' words and file extensions. Fetches must not overlap, because the flags and buffers are instance
' fields shared by every call.
Imports System.Windows.Forms
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Text.Encoding
Imports System.Net
Imports System.Threading
Imports System.IO
Imports System.Web.HttpUtility

Public Class GetLink
    Private U_Agent As String = "Mozilla/5.0 (Windows NT 6.1; Win64; x64; rv:67.0) Gecko/20100101 Firefox/67.0"
    Private cc As CookieContainer = New CookieContainer
    ''' <summary>
    ''' subhtml and NowURL are reused across calls and get new text in place through Replace or
    ''' Clear and Append rather than being reassigned, so code holding these public references sees
    ''' each new page.
    ''' </summary>
    Public subhtml As New StringBuilder("Initial", 50000), NowURL As New StringBuilder("Initial", 300)
    ''' <summary>
    ''' ObtainStreamComp is set only in the callback's Finally, so it turns True whether the read
    ''' succeeded or failed; ErrorFlag is set by a failed callback, a timeout or an out-of-time
    ''' start.
    ''' </summary>
    Private ObtainStreamComp, ErrorFlag As Boolean
    Private URLWord, NgURLWord As String
    Private URLWords() As String
    Private NgURLWords() As String
    Private Chartype As String = "utf-8"
    Private WordAnd, Through As Boolean, ccSwitch As Boolean = False, wHalt As Boolean = False, wESC As Boolean = False
    Private CiteTimeOut As Integer = 30
    Private Orfolder As String
    ''' <summary>
    ''' totalAccess counts decoded reads and wcError counts failed callbacks; both are shown
    ''' together as "total-errors" through Form1.WriteBoard.
    ''' </summary>
    Private RtnAns As Integer = 0, wcError As Integer = 0, totalAccess As Integer = 0, Google As Integer = 0
    Private NewLog As Boolean = False
    Private InitMessage As String = ""
    Private wc As WebClient
    ''' <summary>
    ''' OverTime marks a timeout, sysError an exception while starting the request, and bckError an
    ''' exception inside the callback; wcGetHtml clears all three before each fetch.
    ''' </summary>
    Private OverTime As Boolean, sysError As Boolean = False, bckError As Boolean = False
    Private _timeoutTimer As Threading.Timer

    Public Property Site() As Integer
        Get
            Return Google
        End Get
        Set(ByVal Value As Integer)
            Google = Value
        End Set
    End Property

    Public Property UserAgent() As String
        Get
            Return U_Agent
        End Get
        Set(ByVal Value As String)
            U_Agent = Value
        End Set
    End Property

    Public Property Word() As String
        Get
            Return URLWord
        End Get
        Set(ByVal Value As String)
            URLWord = Value
            ' A comma list such as "news,sport" becomes {"news","sport"}; an empty value becomes
            ' {""}, which NextLayerHtml treats as no include words.
            If URLWord.Contains(",") Then
                URLWords = URLWord.Split(",")
            Else
                ReDim URLWords(0)
                URLWords(0) = URLWord
            End If
        End Set
    End Property

    Public Property NGword() As String
        Get
            Return NgURLWord
        End Get
        Set(ByVal Value As String)
            ' Same split rule as Word; the exclude list is only filled in by this setter.
            NgURLWord = Value
            If NgURLWord.Contains(",") Then
                NgURLWords = NGword.Split(",")
            Else
                ReDim NgURLWords(0)
                NgURLWords(0) = NGword
            End If
        End Set
    End Property

    Public Property WordThrough As Boolean
        Get
            Return Through
        End Get
        Set(ByVal Value As Boolean)
            Through = Value
        End Set
    End Property

    Public Property WordLogic() As Boolean
        Get
            Return WordAnd
        End Get
        Set(ByVal Value As Boolean)
            WordAnd = Value
        End Set
    End Property

    Public Property Charset() As String
        Get
            Return Chartype
        End Get
        Set(ByVal value As String)
            Chartype = value
        End Set
    End Property

    Public Property Halt() As Boolean
        Get
            Return wHalt
        End Get
        Set(ByVal value As Boolean)
            wHalt = value
        End Set
    End Property

    Public Property Esc() As Boolean
        Get
            Return wESC
        End Get
        Set(ByVal value As Boolean)
            wESC = value
        End Set
    End Property

    Public Property CookieSwitch() As Boolean
        Get
            Return ccSwitch
        End Get
        Set(ByVal value As Boolean)
            ccSwitch = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds, compared with the elapsed TotalSeconds in wcGetHtml's wait loop.
    ''' </summary>
    Public Property TimeOut() As Integer
        Get
            Return CiteTimeOut
        End Get
        Set(ByVal Value As Integer)
            CiteTimeOut = Value
        End Set
    End Property

    Public Property OrgFolder() As String
        Get
            Return Orfolder
        End Get
        Set(ByVal Value As String)
            Orfolder = Value
        End Set
    End Property

    Public Property ClearLog() As Boolean
        Get
            Return NewLog
        End Get
        Set(ByVal Value As Boolean)
            NewLog = Value
        End Set
    End Property

    ''' <summary>
    ''' SecurityProtocol is a process-wide setting, so this affects every connection in the program.
    ''' The User-Agent header is copied from U_Agent now, so a later UserAgent change reaches
    ''' requests only after RestoreWebClient builds a new client.
    ''' </summary>
    Public Sub New()
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls11
        wc = New WebClient()
        wc.Headers.Add("User-Agent", U_Agent)
        AddHandler wc.OpenReadCompleted, AddressOf OpenReadCallback
    End Sub

    ''' <summary>
    ''' Fetches and extracts once, and if the page gave no result links or the fetch failed, was
    ''' halted or timed out, fetches once more; the second attempt returns {"404Error"},
    ''' {"TimeOver"} or whatever ExtractURL finds.
    ''' </summary>
    Public Function GetURLsNext(ByVal Word As String, ByVal nextGoogle As String, ByVal Page As Integer) As String()
        Form1.ToolStripStatusLabel7.Text = "Get_URLs" & Page.ToString
        GetURLs(nextGoogle)
        Dim retURLs() As String = ExtractURL(subhtml, Page)

        ' The flags describe the last wcGetHtml run inside GetURLs; the buffer is overwritten with
        ' "sysError" before the message is recorded, so the logged html is that marker.
        If bckError = True Then
            subhtml.Replace(subhtml.ToString(), "sysError")
            Dim Msg As String = "CallBackエラー＠GetURLsNext1" & vbLf & "URL:" & nextGoogle & vbLf & "URLS(0):" & retURLs(0) & vbLf & "html:" & subhtml.ToString
            Form1.FavoriteRecord(Msg, "BckError1", False)
        ElseIf sysError = True Then
            subhtml.Replace(subhtml.ToString(), "sysError")
            Dim Msg As String = "Html取得に失敗＠GetURLsNext1" & vbLf & "URL:" & nextGoogle & vbLf & "URLS(0):" & retURLs(0) & vbLf & "html:" & subhtml.ToString
            Form1.FavoriteRecord(Msg, "SysError1", False)
        End If
        If retURLs(0) = "None" Or ErrorFlag = True Or wHalt = True Or OverTime = True Then
            GetURLs(nextGoogle)

            If bckError = True Then
                subhtml.Replace(subhtml.ToString(), "sysError")
                Dim Msg As String = "CallBackエラー＠GetURLsNext2" & vbLf & "URL:" & nextGoogle & vbLf & "URLS(0):" & retURLs(0) & vbLf & "html:" & subhtml.ToString
                Form1.FavoriteRecord(Msg, "BckError2", False)
            ElseIf sysError = True Then
                subhtml.Replace(subhtml.ToString(), "sysError")
                Dim Msg As String = "Html取得に失敗＠GetURLsNext2" & vbLf & "URL:" & nextGoogle & vbLf & "URLS(0):" & retURLs(0) & vbLf & "html:" & subhtml.ToString
                Form1.FavoriteRecord(Msg, "SysError2", False)
            End If
            ' OverTime is only set together with ErrorFlag, so this branch covers halts and
            ' non-timeout errors, matching the markers wcGetHtml writes.
            If (ErrorFlag = True And OverTime = False) Or wHalt = True Then
                Return {"404Error"}
            ElseIf OverTime = True Then
                Return {"TimeOver"}
            Else
                Return ExtractURL(subhtml, Page)
            End If
        Else
            Return retURLs
        End If
    End Function

    ''' <summary>
    ''' The first fetch always decodes as UTF-8. The first charset= found inside any tag decides a
    ''' refetch: a page declaring charset="Shift_JIS" gives "shift_jis", which is in the list, so
    ''' the page is fetched again and decoded as Shift_JIS, while "utf-8" is not in the list and
    ''' leaves one fetch.
    ''' </summary>
    Public Function GetURLs(ByVal nextGoogle As String) As String
        Dim Charsets() As String = {"iso-8859-1", "iso-2022-jp", "jis", "euc-jp", "shift_jis", "shift-jis", "sjis", "x-sjis", "ibm290"}

        Try
            Chartype = "utf-8"
            wcGetHtml(nextGoogle)
            Dim Pattern As String = "<[^>]*\bcharset\s*=\s*[""']*(?<Charset>[\w0-9-_]+)\b", Matches As MatchCollection = PatternMatch(Pattern, subhtml.ToString)
            If Matches.Count > 0 Then
                Dim strCharset As String = Matches(0).Groups("Charset").Value.ToLower
                If strCharset <> "utf8" And Array.IndexOf(Charsets, strCharset) > -1 Then
                    Chartype = strCharset
                    wcGetHtml(nextGoogle)
                End If
            End If
        Catch ex As Exception

        End Try

        ' Exceptions in the charset step are swallowed above, so only the flags from the last
        ' wcGetHtml decide whether an error is recorded; the returned text may be a marker rather
        ' than HTML.
        If bckError = True Then
            subhtml.Replace(subhtml.ToString(), "sysError")
            Dim Msg As String = "CallBackエラー＠GetURLsNext3" & vbLf & "URL:" & nextGoogle & vbLf & "html:" & subhtml.ToString
            Form1.FavoriteRecord(Msg, "SysError", False)
        ElseIf sysError = True Then
            subhtml.Replace(subhtml.ToString(), "sysError")
            Dim Msg As String = "Html取得に失敗＠GetURLsNext3" & vbLf & "URL:" & nextGoogle & vbLf & "html:" & subhtml.ToString
            Form1.FavoriteRecord(Msg, "SysError", False)
        End If
        Return subhtml.ToString
    End Function

    ''' <summary>
    ''' Builds a fresh client with the current U_Agent and reattaches the completion handler, which
    ''' the new instance would otherwise lack.
    ''' </summary>
    Public Sub RestoreWebClient()
        wc.Dispose()
        Thread.Sleep(200)
        wc = New WebClient()
        wc.Headers.Add("User-Agent", U_Agent)
        AddHandler wc.OpenReadCompleted, AddressOf OpenReadCallback
    End Sub

    ''' <summary>
    ''' If called on the UI thread, WebClient posts OpenReadCompleted back to that thread, so the
    ''' Application.DoEvents calls in the wait loop are what let OpenReadCallback run and end the
    ''' wait.
    ''' </summary>
    Public Sub wcGetHtml(ByVal URL As String)
        Dim tmpTime As Double, StartTime As DateTime, TryMessage As String = ""

        Form1.ToolStripStatusLabel7.Text = "Get_Html"

        NowURL.Replace(NowURL.ToString(), URL)
        TryMessage &= "①"

        ' Cleared before the request so the flags describe only this fetch.
        ObtainStreamComp = False
        ErrorFlag = False
        OverTime = False
        sysError = False
        bckError = False

        Try
            StartTime = DateTime.Now
        Catch ex1 As Exception
            TryMessage &= "Xa"
            Dim ErrMessage As String = "--------------------------------------------------------" & vbLf & "■Xaエラー内容" & vbLf & "URL: " & NowURL.ToString & vbLf
            If ex1.InnerException IsNot Nothing Then
                ErrMessage &= ex1.InnerException.ToString & vbLf
            Else
                ErrMessage &= ex1.Message & vbLf
            End If
            ErrMessage &= "--------------------------------------------------------" & vbLf
            Form1.ProcessRecord(TryMessage & vbLf & ErrMessage, "Process", True)
            TryMessage = ""
        End Try

        TryMessage &= "②"

        Try
            ' A relative or malformed URL makes the Uri constructor throw, and a client still busy
            ' with an earlier read makes OpenReadAsync throw; both land in the catch below and set
            ' sysError.
            Dim u As New Uri(URL)
            TryMessage &= "③"
            wc.OpenReadAsync(u)
            TryMessage &= "④"
            tmpTime = DateTime.Now.Subtract(StartTime).TotalSeconds
            If tmpTime < CiteTimeOut Then
                ' Polls every 50 ms until the callback finishes or an error is flagged. With
                ' TimeOut 30, the first check that sees more than 30 elapsed seconds cancels the
                ' read and sets ErrorFlag and OverTime. A halt leaves the loop only while the
                ' client is busy.
                Do While ObtainStreamComp = False And ErrorFlag = False
                    Thread.Sleep(50)
                    Form1.ToolStripStatusLabel7.Text = "Get_Html " & tmpTime.ToString("N1")
                    tmpTime = DateTime.Now.Subtract(StartTime).TotalSeconds
                    If tmpTime > CiteTimeOut Then
                        ' A canceled read still raises OpenReadCompleted, where reading e.Result
                        ' throws, so the callback's error path can run after this method has
                        ' returned.
                        If wc.IsBusy = True Then wc.CancelAsync()
                        ErrorFlag = True
                        OverTime = True
                        Exit Do
                    End If
                    Form1.CountActivity(0.3, False)
                    If wHalt = True Then
                        If wc.IsBusy = True Then
                            wc.CancelAsync()
                            Exit Do
                        End If
                    End If
                    Application.DoEvents()
                Loop
                TryMessage &= "⑤"
            Else
                If wc.IsBusy = True Then
                    wc.CancelAsync()
                End If
                ErrorFlag = True
                TryMessage &= "Xb"
            End If
        Catch ex1 As Exception
            sysError = True
            TryMessage &= "Xc"
            Dim ErrMessage As String = "--------------------------------------------------------" & vbLf & "■Xcエラー内容" & vbLf & "URL: " & NowURL.ToString & vbLf
            If ex1.InnerException IsNot Nothing Then
                ErrMessage &= ex1.InnerException.ToString & vbLf
            Else
                ErrMessage &= ex1.Message & vbLf
            End If
            ErrMessage &= "--------------------------------------------------------" & vbLf
            Form1.ProcessRecord(TryMessage & vbLf & ErrMessage, "Process", True)
            TryMessage = ""
        End Try
        TryMessage &= "□"
        Form1.ProcessRecord(TryMessage & vbLf & "URL=" & URL, "Process", True)

        ' Halts and non-timeout errors give "404Error" after a one-second pause, timeouts give
        ' "TimeOver", and otherwise the buffer keeps what the callback stored; a failed callback
        ' has already written "404Error" and set ErrorFlag.
        If (ErrorFlag = True And OverTime = False) Or wHalt = True Then
            Form1.ToolStripStatusLabel7.Text = "404Error"
            Threading.Thread.Sleep(1000)
            subhtml.Replace(subhtml.ToString(), "404Error")
        ElseIf OverTime = True Then
            Form1.ToolStripStatusLabel7.Text = "TimeOver"
            subhtml.Replace(subhtml.ToString(), "TimeOver")
        Else
            Form1.ToolStripStatusLabel7.Text = "Obtained"
        End If
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Decodes with whatever Chartype holds when the read finishes; an encoding name that
    ''' GetEncoding does not know throws and takes the error path.
    ''' </summary>
    Private Sub OpenReadCallback(ByVal sender As Object, ByVal e As OpenReadCompletedEventArgs)
        Dim sr As StreamReader = Nothing, s As Stream = Nothing

        Try
            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(Chartype)

            s = e.Result
            sr = New System.IO.StreamReader(s, encode)
            Dim sData As String = sr.ReadToEnd
            sr.Close()
            s.Close()

            totalAccess += 1
            Form1.WriteBoard(25, totalAccess.ToString & "-" & wcError.ToString)

            ' An empty body is stored as "404Error", so callers see the same marker as for a
            ' failed fetch.
            If sData = "" Then
                subhtml.Clear()
                subhtml.Append("404Error")
            Else
                subhtml.Replace(subhtml.ToString(), sData)
            End If
            Form1.ProcessRecord("〇OpenReadCallback", "Process", True)

        Catch ex As Exception
            If sr IsNot Nothing Then sr.Close()
            If s IsNot Nothing Then s.Close()
            ErrorFlag = True
            bckError = True
            wcError += 1
            Form1.WriteBoard(25, totalAccess.ToString & "-" & wcError.ToString)
            ' StringBuilder.Replace rejects an empty old value, so an empty buffer is cleared and
            ' appended to instead.
            If subhtml.ToString() = "" Then
                subhtml.Clear()
                subhtml.Append("404Error")
            Else
                subhtml.Replace(subhtml.ToString(), "404Error")
            End If
            Dim TryMessage As String = "--------------------------------------------------------" & vbLf & "▲OpenReadCallbackError" & vbLf & "URL: " & NowURL.ToString & vbLf
            If ex.InnerException IsNot Nothing Then
                TryMessage &= ex.InnerException.ToString & vbLf
            Else
                TryMessage &= ex.Message & vbLf
            End If
            Form1.ProcessRecord(TryMessage, "CatchEx", True)
        Finally
            ' Runs on both paths so the wait loop in wcGetHtml always ends.
            ObtainStreamComp = True
        End Try
    End Sub

    ''' <summary>
    ''' Collects every http href of an anchor placed directly after a div with a class attribute,
    ''' turning each "%25" into "%", so "q%253D" becomes "q%3D". The array then ends with the
    ''' next-page link or "None", while a page with no result links yields just {"None"}.
    ''' </summary>
    Public Function ExtractURL(ByVal html As StringBuilder, ByVal Page As Integer) As String()
        Dim Matches As MatchCollection, Pattern As String
        Dim URLs(0) As String, intURL As Integer = 0

        Pattern = "<div\sclass=""[^""]+""><a\shref=""(?<URL>http[^""]+)"""

        Matches = PatternMatch(Pattern, html.ToString)
        If Matches.Count > 0 Then
            For Each match As Match In Matches
                ReDim Preserve URLs(intURL)
                URLs(intURL) = match.Groups("URL").Value.Replace("%25", "%")
                intURL += 1
            Next
        Else
            If Form1.CheckBox1.Checked Then
                Dim Msg As String = "検索URL取得できず" & vbLf & "パターン" & Pattern & vbLf & vbLf & subhtml.ToString()
                Form1.FavoriteRecord(Msg, "searchURLs", False)
            End If
            URLs(0) = "None"
            Return URLs
        End If
        '次ページのURLを取得
        ReDim Preserve URLs(intURL)
        ' The next-page link is the anchor whose href comes right before id="pnnext"; only
        ' &amp; is decoded in it.
        Pattern = "\shref=""(?<URL>[^""]+)""\sid=""pnnext""\s"
        Matches = PatternMatch(Pattern, html.ToString)
        If Matches.Count > 0 Then
            URLs(intURL) = Matches(0).Groups("URL").Value
            If URLs(intURL).Contains("&amp;") Then
                URLs(intURL) = URLs(intURL).Replace("&amp;", "&")
            End If
        Else
            If Form1.CheckBox1.Checked Then
                Dim Msg As String = "検索NextPageL取得できず" & vbLf & "パターン1" & Pattern & vbLf & vbLf & subhtml.ToString()
                Form1.FavoriteRecord(Msg, "NextPageURL", False)
            End If
            ' Keeps the final slot filled, so callers can always read the last element as the
            ' next-page entry.
            URLs(intURL) = "None"
        End If
        Return URLs
    End Function

    ''' <summary>
    ''' Matching ignores case; Multiline only changes how ^ and $ behave, and a new Regex is built
    ''' on every call.
    ''' </summary>
    Public Function PatternMatch(ByVal Pattern As String, ByVal strhtml As String) As MatchCollection
        Dim Ereg As New Regex(Pattern, RegexOptions.IgnoreCase Or RegexOptions.Multiline)
        Return Ereg.Matches(strhtml)
    End Function

    ''' <summary>
    ''' Hrefs may be quoted with either quote or unquoted, must not start with "#", and must end at
    ''' whitespace or "&gt;". With htmlOnly the path must end in ".htm" or ".html", optionally
    ''' followed by a query. Each match is passed with the page URL to Form1.RepairURL, and the
    ''' returned string is what gets filtered. No matches give an empty array, while matches that
    ''' all get dropped give one Nothing element.
    ''' </summary>
    Public Function NextLayerHtml(ByVal shtml As String, ByVal URL As String, ByVal htmlOnly As Boolean, ByVal sLayer As Integer) As String()
        Dim Matches As MatchCollection, Pattern As String, tmpstring As String
        Dim ignoreExtension() As String = {".jpg", ".jpeg", ".gif", ".bmp", ".png", ".pdf", ".mp4", ".mp3", ".wmv", ".zip"}, ignoreFlag, URLCnt As Integer
        Dim linkURLs(0) As String
        If htmlOnly Then
            Pattern = "<a(.*?|)\shref=(?<Quote>[""']*)(?<URL>[^#][^""'>]+\.html*(\?[^""'>]+|))\k<Quote>[\s>]"
        Else
            Pattern = "<a(.*?|)\shref=(?<Quote>[""']*)(?<URL>[^#][^""'>]+)\k<Quote>[\s>]"
        End If
        Matches = PatternMatch(Pattern, shtml)

        If Matches.Count > 0 Then
            URLCnt = 0
            For Each match As Match In Matches
                tmpstring = match.Groups("URL").Value
                tmpstring = Form1.RepairURL(tmpstring, URL)
                ' Word and NGword must both have been set first, since only their setters create
                ' these arrays; WordThrough skips the word filters but not the extension check.
                If Through Or (URLWords(0) = "" And NgURLWords(0) = "") Then
                    ignoreFlag = 0
                Else
                    ' ignoreFlag 0 means keep, above 0 means include words are missing, and -1
                    ' means excluded. In AND mode each word found counts down; for example,
                    ' "news,sport" starts at 2 and reaches 0 only if both are present. With no
                    ' include words it starts at 0, so only the exclude words drop a link.
                    ignoreFlag = If(URLWord = "", 0, URLWords.Length)
                    ' Empty words are skipped because every string contains "". In OR mode the
                    ' first word found clears the flag and ends the loop.
                    For Each strwd As String In URLWords
                        If tmpstring.Contains(strwd) = True Then
                            If strwd <> "" Then
                                If WordAnd = True Then
                                    ignoreFlag -= 1
                                Else
                                    ignoreFlag = 0
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' Exclude words are checked only for links that passed the include test; any
                    ' non-empty one found, such as "login" in "/login.html", drops the link.
                    If NgURLWords(0) <> "" AndAlso ignoreFlag = 0 Then
                        For Each strng As String In NgURLWords
                            If tmpstring.Contains(strng) = True Then
                                If strng <> "" Then
                                    ignoreFlag = -1
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                    ' Only links dropped by the word filters are counted for the layer; extension
                    ' drops are not.
                    If ignoreFlag <> 0 Then
                        Form1.countUpNoUse(1, sLayer)
                    End If
                End If
                ' The extension may appear anywhere in the link and case is ignored, so
                ' "/files/Report.PDF" and "/img.png/view" are both dropped.
                For Each avExtension As String In ignoreExtension
                    If tmpstring.IndexOf(avExtension, StringComparison.OrdinalIgnoreCase) > -1 Then
                        ignoreFlag = -1
                        Exit For
                    End If
                Next
                If ignoreFlag = 0 Then
                    ReDim Preserve linkURLs(URLCnt)
                    linkURLs(URLCnt) = tmpstring
                    URLCnt += 1
                End If
            Next
        Else
            ' An upper bound of -1 gives an empty array rather than a single Nothing element.
            ReDim linkURLs(-1)
        End If
        Return linkURLs
    End Function
End Class
