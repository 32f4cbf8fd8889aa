Imports Sniper

Public Class GetLinkTests
    <Fact>
    Public Sub GetURLsNext_GivesHitsWithNextPage_None_Or404()
        Run(Sub()
                Dim Link As New GetLink
                ' With num=3, the answer holds three absolute hits followed by the relative
                ' next-page link.
                Assert.Equal({Base & "alps.html", Base & "huts.html", Base & "lake.htm", "/search?q=alpine&start=3&num=3"},
                             Link.GetURLsNext("alpine", Base & "search?num=3&q=alpine", 1))
                Dim Record As String = Path.Combine(Application.StartupPath, "log", "searchURLs.txt")
                ' The log is deleted first so the following asserts can tell whether GetURLsNext
                ' writes it.
                File.Delete(Record)
                Assert.Equal({"None"}, Link.GetURLsNext("zzz", Base & "search?q=zzz", 1))
                Assert.False(File.Exists(Record))
                MainForm.CheckBox1.Checked = True
                ' With the main window's debug checkbox on, a search with no hits logs
                ' "検索URL取得できず" to searchURLs.txt.
                Assert.Equal({"None"}, Link.GetURLsNext("zzz", Base & "search?q=zzz", 1))
                Assert.Contains("検索URL取得できず", File.ReadAllText(Record))
                ' A missing page yields the single element "404Error".
                Assert.Equal({"404Error"}, Link.GetURLsNext("zzz", Base & "missing.html", 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub GetURLs_DecodesAPageInItsDeclaredCharset()
        Run(Sub() Assert.Contains("山小屋", New GetLink().GetURLs(Base & "sjis.html")))
    End Sub

    <Fact>
    Public Sub GetURLsNext_GivesAnErrorWhileHalted()
        ' While Halt is set, even a reachable search page answers "404Error".
        Run(Sub() Assert.Equal({"404Error"}, New GetLink With {.Halt = True}.GetURLsNext("alpine", Base & "search?q=alpine", 1)))
    End Sub

    <Fact>
    Public Sub NextLayerHtml_MakesLinksAbsolute_AndFiltersThemByWordsAndKind()
        Run(Sub()
                Dim Link As New GetLink With {.Word = "", .NGword = ""}
                Dim Page As String = Base & "alps.html", Html As String = Link.GetURLs(Page)
                Dim Huts = Base & "huts.html", Sjis = Base & "sjis.html", Lake = Base & "lake.htm?season=summer", Map = Base & "trails/map.php"
                Dim News = "http://example.com/alpine/news.html", Twitter = "https://twitter.com/alpine_huts"
                Assert.Equal({Huts, Sjis, Lake, Map, News, Twitter}, Link.NextLayerHtml(Html, Page, False, 2))
                ' With the third argument True, map.php and the twitter link are dropped.
                Assert.Equal({Huts, Sjis, Lake, News}, Link.NextLayerHtml(Html, Page, True, 2))
                Link.Word = "huts,news"
                ' Comma-separated words match any of them while WordLogic is False.
                Assert.Equal({Huts, News, Twitter}, Link.NextLayerHtml(Html, Page, False, 2))
                Link.WordLogic = True
                Link.Word = "alpine,news"
                ' With WordLogic True, a link must hold every word.
                Assert.Equal({News}, Link.NextLayerHtml(Html, Page, False, 2))
                Link.WordLogic = False
                Link.Word = ""
                Link.NGword = "twitter"
                Assert.Equal({Huts, Sjis, Lake, Map, News}, Link.NextLayerHtml(Html, Page, False, 2))
                Link.Word = "alpine"
                Assert.Equal({News}, Link.NextLayerHtml(Html, Page, False, 2))
                Link.Word = "zzz"
                ' When no link matches, the result is a single Nothing rather than an empty array.
                Assert.Equal({CType(Nothing, String)}, Link.NextLayerHtml(Html, Page, False, 2))
                Link.WordThrough = True
                ' WordThrough ignores Word, so every link comes back.
                Assert.Equal({Huts, Sjis, Lake, Map, News, Twitter}, Link.NextLayerHtml(Html, Page, False, 2))
            End Sub)
    End Sub
End Class
