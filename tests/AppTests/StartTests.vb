<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks start-up: listing every line of rss.dat and keeping the bakUrl history.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartListsEveryFeedOfRssDatByTitle()
        Dim a As String = Serve("a.xml", Rss2("Feed A"))
        Dim b As String = Serve("b.xml", Rss2("Feed B"))
        Dim listed As String() = Nothing
        ' The blank middle line of rss.dat must produce no row.
        UI.Run({a, "", b}, Sub()
                               ' My.MyApplication.Main runs the program's message loop and returns
                               ' only when the main window closes, so a timer running inside that
                               ' loop reads the list and then quits.
                               Dim t As New Windows.Forms.Timer With {.Interval = 200}
                               AddHandler t.Tick, Sub()
                                                      t.Stop()
                                                      listed = Rows(My.Forms.メインフォーム.ListView2)
                                                      Quit()
                                                  End Sub
                               t.Start()
                               My.MyApplication.Main(New String() {})
                           End Sub)
        Assert.Equal({"Feed A", "Feed B"}, listed)
    End Sub

    <Fact>
    Public Sub AFeedThatCannotBeReadIsListedByItsAddressSoLaterRowsOpenTheirOwnFeeds()
        Dim a As String = Serve("a.xml", Rss2("Feed A", "One", "Tue, 01 Sep 2026 01:02:03 +0900"))
        Dim c As String = Serve("c.xml", Rss2("Feed C"))
        ' No page is served at this path, so the server answers it with 404.
        Dim missing As String = a.Replace("a.xml", "missing.xml")
        UI.Run({c, missing, a}, Sub()
                                    Dim f = Main()
                                    ' The unreadable feed is listed by its address, so row count
                                    ' matches line count and row 2 still opens a.
                                    Assert.Equal({"Feed C", missing, "Feed A"}, Rows(f.ListView2))
                                    ClickFeed(f, 2)
                                    Assert.Equal({"　　　　Feed A", "未読　One"}, Rows(f.ListView1))
                                End Sub)
    End Sub

    <Fact>
    Public Sub StartKeepsAHistoryOfMoreThan501OpenedArticles()
        Dim a As String = Serve("a.xml", Rss2("Feed A"))
        ' Two runs on either side of 501 lines; both histories must survive start-up unchanged.
        For Each count As Integer In {501, 502}
            Dim history As String() = Enumerable.Range(1, count).Select(Function(i) "http://example.invalid/" & i).ToArray()
            UI.Run({a}, Sub()
                            File.WriteAllLines("bakUrl", history)
                            Assert.Equal({"Feed A"}, Rows(Main().ListView2))
                            Assert.Equal(history, File.ReadAllLines("bakUrl"))
                        End Sub)
        Next
    End Sub
End Class
