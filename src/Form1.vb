''' <summary>
''' The main window restores its position, size and debug checkbox from user settings on load and
''' writes them back when it closes; while Permission is unset, it opens the registration dialog
''' (Form5) at start. A search asks for a keyword through the Form7 prompt, and Search then drives
''' the shared GetLink instance. First it walks the search engine's result pages to build layer one.
''' Then it fetches every page of each layer to gather the next, up to the Layers setting. Listed
''' filters and deduplicates each layer, appends it to ListBox1 and returns it as the next layer's
''' input. Link.Halt is shared: Button2 sets it, and Search clears it and checks it between fetches.
''' </summary>
Public Class Form1
    Private Activity As Double
    ''' <summary>
    ''' Counts of keyword-excluded links for each layer; index 0 is never shown.
    ''' </summary>
    Private NoUse(0) As Integer
    Private Link As New GetLink

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Location = New Point(My.Settings.LocationX, My.Settings.LocationY)
        Size = New Size(My.Settings.FormWidth, My.Settings.FormHeight)
        CheckBox1.Checked = My.Settings.debugBox
        ' 未登録の間は起動のたびに登録画面を出す。「閉じる」なら試用として続ける。
        If Not My.Settings.Permission Then
            Using Dialog As New Form5
                Dialog.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.LocationX = Location.X
        My.Settings.LocationY = Location.Y
        My.Settings.FormWidth = Width
        My.Settings.FormHeight = Height
        My.Settings.debugBox = CheckBox1.Checked
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Using Dialog As New Form4
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Using Dialog As New Form5
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Cancel or a title-bar close gives "", so nothing is searched and the saved keyword stays
        ' as it was.
        Dim KeyWord As String = Ask("Input", "検索", "検索するキーワードを入力してください", My.Settings.KeyWord, "OkCan", "Input", "False")
        If KeyWord = "" Then Exit Sub
        My.Settings.KeyWord = KeyWord
        ' GetLink keeps handling window messages while it fetches, so the button is disabled to
        ' stop a second click from starting a nested search.
        Button1.Enabled = False
        Search(KeyWord)
        Button1.Enabled = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' This only raises the flag; Search checks it before each page of a deeper layer, and
        ' while it is set GetURLsNext answers "404Error".
        Link.Halt = True
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedItem IsNot Nothing Then RegisterAvoid(ListBox1.SelectedItem.ToString)
    End Sub

    ''' <summary>Form7を開いて答えを返す。タイトルバーで閉じたとき（Tagが依頼のまま）は""。</summary>
    Private Function Ask(ParamArray Order() As String) As String
        Dim Request As String = String.Join("^|", Order)
        Using Box As New Form7 With {.Tag = Request}
            Box.ShowDialog(Me)
            ' Form7 replaces Tag with its answer, so a Tag still equal to the joined request means
            ' the user gave no answer.
            Return If(Box.Tag.ToString = Request, "", Box.Tag.ToString)
        End Using
    End Function

    ''' <summary>キーワードで検索し、結果ページのリンクを階層ごとにたどって一覧に出す。</summary>
    Public Sub Search(ByVal KeyWord As String)
        Link.Word = My.Settings.Words
        Link.NGword = My.Settings.NGwords
        Link.WordThrough = My.Settings.Through
        Link.WordLogic = My.Settings.WordAnd
        Link.TimeOut = My.Settings.CiteTimeOut
        ' A stop left over from an earlier search would otherwise make every fetch of this one
        ' fail.
        Link.Halt = False
        ListBox1.Items.Clear()
        ReDim NoUse(0)
        CountActivity(0, True)

        ' For example, SearchURL "…/search?num=3&q=" with keyword "alpine" gives
        ' "…/search?num=3&q=alpine".
        Dim Found As New List(Of String), NextPage As String = My.Settings.SearchURL & System.Web.HttpUtility.UrlEncode(KeyWord)
        ' If PageMax is below 1, the loop is skipped and this "None" makes the no-hit message show
        ' no error word.
        Dim URLs() As String = {"None"}
        For Page As Integer = 1 To My.Settings.PageMax
            URLs = Link.GetURLsNext(KeyWord, NextPage, Page)
            ' 1件だけの答えは "None"・"404Error"・"TimeOver" で、第一階層はそこまで。
            If URLs.Length = 1 Then Exit For
            ' The last element is the next-page link or "None", and every element before it is a
            ' hit; {a, b, c, "/search?…&start=3"} adds three hits.
            Found.AddRange(URLs.Take(URLs.Length - 1))
            If URLs.Last = "None" Then Exit For
            ' The next-page link is relative, so it is resolved against the page it came from.
            NextPage = RepairURL(URLs.Last, NextPage)
        Next
        Dim Layer() As String = Listed(Found, 1)
        If Layer.Length = 0 Then
            ToolStripStatusLabel7.Text = "検索終了"
            ' The error word ("404Error" or "TimeOver") is added only when the last answer was a
            ' single element other than "None".
            Ask("Message", "検索", "「" & KeyWord & "」で見つかったURLはありません" & If(URLs.Length > 1 Or URLs(0) = "None", "", "（" & URLs(0) & "）"), "", "", "Information", "False")
            Exit Sub
        End If

        For Depth As Integer = 2 To My.Settings.Layers
            Found.Clear()
            For Each URL As String In Layer
                ' After a stop, what was gathered so far is still listed, and later layers end at
                ' once.
                If Link.Halt Then Exit For
                Dim Html As String = Link.GetURLs(URL)
                If Html <> "404Error" And Html <> "TimeOver" And Html <> "sysError" Then
                    ' NextLayerHtml may return {Nothing} when no link matches; Listed drops null
                    ' entries.
                    Found.AddRange(Link.NextLayerHtml(Html, URL, Not My.Settings.AllURL, Depth))
                End If
            Next
            Layer = Listed(Found, Depth)
        Next
        ' 停止で取得を打ち切った後は、新しいWebClientで次の検索を始める。
        If Link.Halt Then Link.RestoreWebClient()
        ToolStripStatusLabel7.Text = "検索終了"
    End Sub

    ''' <summary>忌避URLと重複を除いて一覧に加える。Avoidは全階層で、Avoid2は第二階層以降で除く。</summary>
    Private Function Listed(ByVal URLs As List(Of String), ByVal Depth As Integer) As String()
        Dim Avoid As String = My.Settings.Avoid & If(Depth > 1, "\" & My.Settings.Avoid2, "")
        ' RemoveEmptyEntries matters because an empty Avoid2 leaves a trailing "\", and
        ' Contains("") is true for every URL.
        Dim Entries() As String = Avoid.Split({"\"c}, StringSplitOptions.RemoveEmptyEntries)
        ' Matching is an ordinal substring test, so "lake" drops both lake.htm and
        ' lake.htm?season=summer.
        Dim Kept() As String = URLs.Where(Function(URL) URL IsNot Nothing AndAlso Not Entries.Any(Function(Entry) URL.Contains(Entry))).ToArray()
        ' Duplicates are removed only within one layer, so a URL from layer one can be listed
        ' again in a later layer.
        unDupArray(Kept)
        ListBox1.Items.AddRange(Kept)
        Return Kept
    End Function

    ''' <summary>URLを忌避登録する。「〇」付きの答え（全階層忌避）はAvoidへ、ほかはAvoid2へ加える。</summary>
    Public Sub RegisterAvoid(ByVal URL As String)
        Dim Pattern As String = System.Text.RegularExpressions.Regex.Replace(URL, "^https?://", "")
        Dim Entry As String = Ask("Tag3", "忌避登録", "忌避するURLを登録します", Pattern, "OkCan", "Question", "True")
        If Entry.StartsWith("〇", StringComparison.Ordinal) Then
            ' An answer that is only the mark adds nothing.
            If Entry.Length > 1 Then My.Settings.Avoid = Joined(My.Settings.Avoid, Entry.Substring(1))
        ElseIf Entry <> "" Then
            My.Settings.Avoid2 = Joined(My.Settings.Avoid2, Entry)
        End If
    End Sub

    Private Function Joined(ByVal List As String, ByVal Entry As String) As String
        ' With an empty list, no leading "\" is written.
        Return If(List = "", Entry, List & "\" & Entry)
    End Function

    ''' <summary>Form7の「Input」アイコン</summary>
    Public ReadOnly Property Inp As Icon
        Get
            Return Icon
        End Get
    End Property

    ''' <summary>重複を除く。各値の最初の1件を順序どおりに残す。</summary>
    Public Sub unDupArray(ByRef URL() As String)
        URL = URL.Distinct().ToArray()
    End Sub

    ''' <summary>ページ上のリンクをページのURLを基準に絶対URLにする。できなければそのまま返す。</summary>
    Public Function RepairURL(ByVal Link As String, ByVal PageURL As String) As String
        Dim Page As Uri = Nothing, Full As Uri = Nothing
        If Uri.TryCreate(PageURL, UriKind.Absolute, Page) AndAlso Uri.TryCreate(Page, Link, Full) Then
            Return Full.AbsoluteUri
        End If
        Return Link
    End Function

    ''' <summary>プログラムの横のlogフォルダにName.txtを書く。Appendが真なら追記、偽なら上書き。</summary>
    Public Sub FavoriteRecord(ByVal Msg As String, ByVal Name As String, ByVal Append As Boolean)
        Dim Folder As String = Path.Combine(Application.StartupPath, "log")
        Directory.CreateDirectory(Folder)
        Dim Record As String = Path.Combine(Folder, Name & ".txt")
        If Append Then
            ' Each message ends with a single LF.
            File.AppendAllText(Record, Msg & vbLf)
        Else
            File.WriteAllText(Record, Msg & vbLf)
        End If
    End Sub

    Public Sub ProcessRecord(ByVal Msg As String, ByVal Name As String, ByVal Append As Boolean)
        FavoriteRecord(Msg, Name, Append)
    End Sub

    ''' <summary>ページ待ちの経過を数える。Resetが真なら0から数え直す。</summary>
    Public Sub CountActivity(ByVal Seconds As Double, ByVal Reset As Boolean)
        ' Values are shown to one decimal, for example 0.5 then 1.2 displays "1.7".
        Activity = If(Reset, 0, Activity + Seconds)
        ToolStripStatusLabel1.Text = Activity.ToString("N1")
    End Sub

    Public Sub WriteBoard(ByVal Slot As Integer, ByVal Text As String)
        ToolStripStatusLabel2.Text = Text
    End Sub

    ''' <summary>キーワードで除いたリンクを階層ごとに数える。</summary>
    Public Sub countUpNoUse(ByVal Count As Integer, ByVal Layer As Integer)
        ' The array grows and keeps earlier counts: from {0}, countUpNoUse(3, 2) gives {0, 0, 3}
        ' and the label "除外 0/3".
        If Layer >= NoUse.Length Then ReDim Preserve NoUse(Layer)
        NoUse(Layer) += Count
        ToolStripStatusLabel3.Text = "除外 " & String.Join("/", NoUse.Skip(1))
    End Sub
End Class
