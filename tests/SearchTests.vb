Imports Sniper

Public Class SearchTests
    Private Function Main() As Form1
        Settings("SearchURL") = Base & "search?num=3&q="
        Return ShowMain()
    End Function

    Private Function Listed(Main As Form1) As String()
        ' Base is replaced with "/" so expected URLs stay short.
        Return Main.ListBox1.Items.Cast(Of String)().Select(Function(URL) URL.Replace(Base, "/")).ToArray()
    End Function

    <Fact>
    Public Sub SearchButton_ListsLayerOneOverPagesAndLayerTwoLinks()
        Run(Sub()
                Dim Form = Main()
                Answer(Of Form7)(Sub(f)
                                     f.TextBox1.Text = "alpine"
                                     f.Button1.PerformClick()
                                 End Sub)
                Form.Button1.PerformClick()
                Assert.Equal("alpine", Settings.KeyWord)
                ' The first four come from the two result pages, and the rest are layer-two links
                ' deduplicated only within that layer; the twitter link is dropped by the default
                ' Avoid list.
                Assert.Equal({"/alps.html", "/huts.html", "/lake.htm", "/sjis.html",
                              "/huts.html", "/sjis.html", "/lake.htm?season=summer", "/trails/map.php", "http://example.com/alpine/news.html",
                              "/alps.html", "/lake.htm", "/river.html"}, Listed(Form))
                Assert.Equal("検索終了", Form.ToolStripStatusLabel7.Text)
                Assert.True(Form.Button1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchButton_DoesNothingWhenTheDialogIsClosedByItsTitleBar()
        Run(Sub()
                Dim Form = Main()
                ' A title-bar close leaves Tag unchanged, so Ask returns "" and no search runs.
                Answer(Of Form7)(Sub(f) f.Close())
                Form.Button1.PerformClick()
                Assert.Empty(Form.ListBox1.Items)
                Assert.Equal("KeyWordを入力", Settings.KeyWord)
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_DropsAvoidInEveryLayer_AndAvoid2FromLayerTwo()
        Run(Sub()
                Settings.Avoid = "lake\twitter"
                Settings.Avoid2 = "huts"
                Dim Form = Main()
                Form.Search("alpine")
                ' lake is dropped in every layer, huts only from layer two.
                Assert.Equal({"/alps.html", "/huts.html", "/sjis.html",
                              "/sjis.html", "/trails/map.php", "http://example.com/alpine/news.html", "/alps.html"}, Listed(Form))
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_WithNoHits_SaysSoAndListsNothing()
        Run(Sub()
                Dim Form = Main()
                Dim Message As String = Nothing
                Answer(Of Form7)(Sub(f)
                                     Message = f.TextBox2.Text
                                     f.Button1.PerformClick()
                                 End Sub)
                Form.Search("zzz")
                ' The last answer was "None", so no error word is appended.
                Assert.Equal("「zzz」で見つかったURLはありません", Message)
                Assert.Empty(Form.ListBox1.Items)
            End Sub)
    End Sub

    <Fact>
    Public Sub Stop_EndsTheSearchWithWhatItFound_AndTheNextSearchRuns()
        Run(Sub()
                Dim Form = Main()
                ' Search keeps handling window messages while it fetches, so this timer can press
                ' stop once something is listed.
                Dim Tick As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler Tick.Tick, Sub()
                                          If Form.ListBox1.Items.Count = 0 Then Exit Sub
                                          Tick.Dispose()
                                          Form.Button2.PerformClick()
                                      End Sub
                Tick.Start()
                Form.Search("alpine")
                ' At least layer one is listed, but fewer than a full search's 12 items.
                Assert.InRange(Form.ListBox1.Items.Count, 4, 11)
                Assert.Equal("検索終了", Form.ToolStripStatusLabel7.Text)
                Form.Search("alpine")
                ' Halt is cleared at the start of the search, so the second search runs to the
                ' end.
                Assert.Equal(12, Form.ListBox1.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub RegisterAvoid_AddsToAvoidWithTheMark_ToAvoid2Without_AndNothingOnClose()
        Run(Sub()
                Dim Form = Main()
                Dim Pattern As String = Nothing
                Answer(Of Form7)(Sub(f)
                                     Pattern = f.TextBox1.Text
                                     f.CheckBox1.Checked = True
                                     f.Button1.PerformClick()
                                 End Sub)
                Form.RegisterAvoid(Base & "huts.html")
                Dim Host As String = Base.Substring("http://".Length)
                ' Form7 offers only the host part of the URL.
                Assert.Equal(Host, Pattern)
                Assert.Equal("2ch\5ch\wikipedia\twitter\google\lotus.kuee\" & Host, Settings.Avoid)
                Answer(Of Form7)(Sub(f)
                                     f.CheckBox1.Checked = False
                                     f.TextBox1.Text = "huts.html"
                                     f.Button1.PerformClick()
                                 End Sub)
                Form.RegisterAvoid(Base & "huts.html")
                ' Avoid2 starts empty, so the entry is stored without a leading "\".
                Assert.Equal("huts.html", Settings.Avoid2)
                Answer(Of Form7)(Sub(f) f.Close())
                Form.RegisterAvoid(Base & "lake.htm")
                ' Closing the dialog adds nothing.
                Assert.Equal("huts.html", Settings.Avoid2)
            End Sub)
    End Sub
End Class
