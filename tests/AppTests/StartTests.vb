<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartListsEveryFeedOfRssDatByTitle()
        Dim a As String = Serve("a.xml", Rss2("Feed A"))
        Dim b As String = Serve("b.xml", Rss2("Feed B"))
        Dim listed As String() = Nothing
        UI.Run({a, "", b}, Sub()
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
End Class
