''' <summary>
''' Exercises the main window's own controls: the feed and article lists, Up and Down reordering,
''' delete-all, export and import, and the browser bar. Feeds are served locally in RSS 2.0 and RSS
''' 1.0 (RDF) form. Clicks are raised through the controls' protected OnClick methods with Raise, so
''' the form's handlers run as they would for a user click. Any modal box the program shows is
''' answered by handlers queued with Dialogs, in the order the boxes appear.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Shared, so every test uses the same moment; the expectations pair this article with the
    ''' "NEW" prefix and the fixed date with "未読".
    ''' </summary>
    Private Shared ReadOnly Yesterday As Date = Date.Now.AddDays(-1)
    ''' <summary>
    ''' The pubDate uses RFC 822 form with the invariant culture, so day and month names are English
    ''' whatever the machine's culture.
    ''' </summary>
    Private ReadOnly a As String = Serve("a.xml", Rss2("Feed A", "One", Yesterday.ToString("ddd, dd MMM yyyy HH:mm:ss +0900", Globalization.CultureInfo.InvariantCulture), "Two", "Tue, 01 Sep 2026 01:02:03 +0900"))
    Private ReadOnly b As String = Serve("b.xml", Rss2("Feed B"))
    Private ReadOnly c As String = Serve("c.xml", Rss2("Feed C"))
    ''' <summary>
    ''' An RSS 1.0 feed whose item carries its date in dc:date, in ISO 8601 form.
    ''' </summary>
    Private ReadOnly r As String = Serve("r.xml", "<?xml version=""1.0""?><rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"" xmlns=""http://purl.org/rss/1.0/"" xmlns:dc=""http://purl.org/dc/elements/1.1/""><channel rdf:about=""http://example.invalid/r""><title>Feed R</title><link>http://example.invalid/r</link><description>R</description></channel><item rdf:about=""http://example.invalid/3""><title>Three</title><link>http://example.invalid/3</link><dc:date>2026-01-02T03:04:05+09:00</dc:date></item></rdf:RDF>")

    Private Function Articles(ByVal f As RSS.メインフォーム) As String()
        ' SubItems(1) is the date column; the channel row leaves it empty, giving "title|".
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub ClickingAnRss2FeedListsItsArticlesWithPrefixesAndCount()
        UI.Run({a}, Sub()
                        Dim f = Main()
                        ClickFeed(f, 0)
                        ' Row 0 is the channel title behind four ideographic spaces with no date;
                        ' Label3 counts only the two articles. The RSS 2.0 date shows an unpadded
                        ' month, e.g. 2026年9月01日.
                        Assert.Equal({"　　　　Feed A|", "NEW　One|" & Yesterday.ToString("yyyy年M月dd日　HH時mm分ss秒"), "未読　Two|2026年9月01日　01時02分03秒"}, Articles(f))
                        Assert.Equal("2", f.Label3.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ClickingAnRss1FeedListsItsDcDateArticlesAndANonXmlFeedListsNothing()
        Dim n As String = Serve("n.xml", Rss2("Feed N"))
        UI.Run({r, n}, Sub()
                           Dim f = Main()
                           ClickFeed(f, 0)
                           ' The RSS 1.0 path pads the month, 2026年01月02日, unlike the RSS 2.0 path
                           ' above.
                           Assert.Equal({"　　　　Feed R|", "未読　Three|2026年01月02日　03時04分05秒"}, Articles(f))
                           Assert.Equal("1", f.Label3.Text)
                           ' Deselecting row 0 makes the next ClickFeed leave row 1 as the only
                           ' selection.
                           f.ListView2.Items(0).Selected = False
                           ' The start-up already listed this feed by title; its body is now
                           ' replaced with text that is not XML, a modal box is answered with OK,
                           ' and the article list ends empty.
                           Serve("n.xml", "not a feed")
                           Dialogs(Press(DialogResult.OK))
                           ClickFeed(f, 1)
                           Assert.Empty(f.ListView1.Items)
                       End Sub)
    End Sub

    <Fact>
    Public Sub AnEntryWhoseDateCannotBeReadKeepsItsRowPairedWithItsLink()
        ' "2026-09-01" is not in RFC 822 form, so the first article's date cannot be read.
        Dim x As String = Serve("x.xml", Rss2("Feed X", "Odd", "2026-09-01", "Two", "Tue, 01 Sep 2026 01:02:03 +0900"))
        Dim y As String = Serve("y.xml", "<?xml version=""1.0""?><rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"" xmlns=""http://purl.org/rss/1.0/"" xmlns:dc=""http://purl.org/dc/elements/1.1/""><channel><title>Feed Y</title><link>http://example.invalid/y</link></channel><item><title>Odd</title><link>http://example.invalid/Odd</link><dc:date>2026-01-01</dc:date></item><item><title>Three</title><link>http://example.invalid/3</link><dc:date>2026-01-02T03:04:05+09:00</dc:date></item></rdf:RDF>")
        UI.Run({x, y}, Sub()
                           Dim f = Main()
                           ClickFeed(f, 0)
                           ' The unreadable date leaves an empty date cell, but the row still
                           ' appears, so rows after it keep their positions.
                           Assert.Equal({"　　　　Feed X|", "未読　Odd|", "未読　Two|2026年9月01日　01時02分03秒"}, Articles(f))
                           f.ListView1.Items(2).Selected = True
                           Raise(f.ListView1, "OnClick")
                           ' Row 2 must open Two's link, showing row i still pairs with link i
                           ' after the odd entry.
                           Assert.Equal("http://example.invalid/Two", f.Label1.Text)
                           f.ListView2.Items(0).Selected = False
                           ClickFeed(f, 1)
                           ' The date-only dc:date of the RDF feed behaves the same way: empty
                           ' date, row kept.
                           Assert.Equal({"　　　　Feed Y|", "未読　Odd|", "未読　Three|2026年01月02日　03時04分05秒"}, Articles(f))
                       End Sub)
    End Sub

    <Fact>
    Public Sub ClickingAnArticleRecordsItOnceShowsItsAddressAndMarksItRead()
        UI.Run({a}, Sub()
                        Dim f = Main()
                        ClickFeed(f, 0)
                        ' The page is opened through the worker; controls used from its thread fail this
                        ' check. A handler added after the program's runs only when that one returned.
                        Control.CheckForIllegalCrossThreadCalls = True
                        Dim done As Boolean = False
                        ' Added after the program's own handler, so done turns true only once that
                        ' handler has returned.
                        AddHandler f.BackgroundWorker1.DoWork, Sub(s, e) done = True
                        ' Clicked twice so that bakUrl can be checked to hold the address once.
                        For i As Integer = 1 To 2
                            f.ListView1.Items(2).Selected = True
                            Raise(f.ListView1, "OnClick")
                        Next
                        Dim wait As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                        ' DoEvents keeps the message loop running while the worker runs, for at
                        ' most ten seconds.
                        Do Until done OrElse wait.Elapsed.TotalSeconds > 10
                            Application.DoEvents()
                        Loop
                        Control.CheckForIllegalCrossThreadCalls = False
                        Assert.True(done)
                        Assert.Equal("http://example.invalid/Two", f.Label1.Text)
                        Assert.Equal({"http://example.invalid/Two"}, File.ReadAllLines("bakUrl"))
                        ' A read article loses its prefix and shows four ideographic spaces, like
                        ' the channel row.
                        Assert.Equal("　　　　Two", f.ListView1.Items(2).Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub UpAndDownSwapFeedsButNotPastTheEnds()
        UI.Run({a, b, c}, Sub()
                              Dim f = Main()
                              ' Two boxes are expected: one for moving the first row up and one
                              ' for moving the last row down; rss.dat must be unchanged after
                              ' both.
                              Dialogs(Press(DialogResult.OK), Press(DialogResult.OK))
                              f.ListView2.Items(0).Selected = True
                              Raise(f.Up, "OnClick")
                              f.ListView2.Items(2).Selected = True
                              Raise(f.Down, "OnClick")
                              Assert.Equal({a, b, c}, File.ReadAllLines("rss.dat"))
                              f.ListView2.Items(1).Selected = True
                              Raise(f.Up, "OnClick")
                              Assert.Equal({"Feed B", "Feed A", "Feed C"}, Rows(f.ListView2))
                              ' Blank lines are filtered out, so only the order of the addresses
                              ' in the rewritten rss.dat is checked.
                              Assert.Equal({b, a, c}, File.ReadAllLines("rss.dat").Where(Function(l) l <> ""))
                              f.ListView2.Items(1).Selected = True
                              Raise(f.Down, "OnClick")
                              Assert.Equal({"Feed B", "Feed C", "Feed A"}, Rows(f.ListView2))
                              Assert.Equal({b, c, a}, File.ReadAllLines("rss.dat").Where(Function(l) l <> ""))
                          End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAllFeedsAsksThenRemovesRssDatAndEmptiesTheList()
        UI.Run({a, b}, Sub()
                           Dim f = Main()
                           ' The answers are consumed in the order boxes appear; cancelling the
                           ' first must leave rss.dat as seeded.
                           Dialogs(Press(DialogResult.Cancel), Press(DialogResult.OK))
                           f.登録済RSSをすべて削除ToolStripMenuItem.PerformClick()
                           Assert.Equal({a, b}, File.ReadAllLines("rss.dat"))
                           ' Both boxes are confirmed this time; rss.dat is removed and the feed
                           ' list emptied.
                           Dialogs(Press(DialogResult.OK), Press(DialogResult.OK))
                           f.登録済RSSをすべて削除ToolStripMenuItem.PerformClick()
                           Assert.False(File.Exists("rss.dat"))
                           Assert.Empty(f.ListView2.Items)
                       End Sub)
    End Sub

    <Fact>
    Public Sub ExportCopiesRssDatAndImportCopiesItBackAndReloads()
        UI.Run({a}, Sub()
                        Dim f = Main()
                        Dim exported As String = Path.GetFullPath("export.dat")
                        f.SaveFileDialog1.FileName = exported
                        ' The file dialog's Save button is pressed, then the box that follows is
                        ' answered.
                        Dialogs(PressFileButton("Save"), Press(DialogResult.OK))
                        f.エクスポートToolStripMenuItem.PerformClick()
                        Assert.Equal({a}, File.ReadAllLines(exported))
                        ' The export file is overwritten with b and c, so an import that worked
                        ' differs from the original rss.dat.
                        File.WriteAllLines(exported, {b, c})
                        f.OpenFileDialog1.FileName = exported
                        ' Open is pressed in the file dialog, then the two boxes that follow are
                        ' answered.
                        Dialogs(PressFileButton("Open"), Press(DialogResult.OK), Press(DialogResult.OK))
                        f.インポートToolStripMenuItem.PerformClick()
                        Assert.Equal({b, c}, File.ReadAllLines("rss.dat"))
                        Assert.Equal({"Feed B", "Feed C"}, Rows(f.ListView2))
                    End Sub)
    End Sub

    ''' <summary>Clicks Save or Open in Mono's file dialog, which takes the FileName set before.</summary>
    Private Function PressFileButton(ByVal text As String) As Action(Of Form)
        ' The first button whose caption matches is clicked.
        Return Sub(d) d.Controls.OfType(Of Button).First(Function(x) x.Text = text).PerformClick()
    End Function

    <Fact>
    Public Sub TheBrowserBarTogglesThePanesAndSetsTheAddressNavigatedTo()
        UI.Run({a}, Sub()
                        Dim f = Main()
                        f.Button1.PerformClick()
                        ' Setting 0 leaves each pane at its Panel1MinSize, on .NET as on Mono.
                        Assert.Equal({25, 25, "簡易表示"}, {f.SplitContainer1.SplitterDistance, f.SplitContainer2.SplitterDistance, f.Button1.Text})
                        f.Button1.PerformClick()
                        ' The second click restores both panes to 159 and the caption to "フル表示".
                        Assert.Equal({159, 159, "フル表示"}, {f.SplitContainer1.SplitterDistance, f.SplitContainer2.SplitterDistance, f.Button1.Text})
                        ' Choosing entry 2 of the combo box navigates there, and Label1 shows the
                        ' address.
                        f.ComboBox1.SelectedIndex = 2
                        Assert.Equal("http://www.google.co.jp", f.Label1.Text)
                        f.ComboBox1.Text = "http://example.invalid/page"
                        ' Return in the combo box navigates to the typed text.
                        Raise(f.ComboBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
                        Assert.Equal("http://example.invalid/page", f.Label1.Text)
                    End Sub)
    End Sub
End Class
