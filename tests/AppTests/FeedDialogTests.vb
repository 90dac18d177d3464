''' <summary>
''' Covers adding and deleting feed addresses through the add dialog, the delete dialog and the feed
''' list's context-menu delete. Each field serves a small RSS 2.0 feed from the local test server
''' and holds its address, and Run seeds rss.dat with the chosen ones. Tests check both rss.dat,
''' which the dialogs write, and ListView2, which the main window rebuilds by feed title after a
''' dialog sets its success flag.
''' </summary>
Public Class FeedDialogTests
    ''' <summary>
    ''' Serve only stores a body under a path in the shared page map, so setting the same three
    ''' pages up again for each test instance replaces them with identical content.
    ''' </summary>
    Private ReadOnly a As String = Serve("a.xml", Rss2("Feed A"))
    Private ReadOnly b As String = Serve("b.xml", Rss2("Feed B"))
    Private ReadOnly c As String = Serve("c.xml", Rss2("Feed C"))

    <Fact>
    Public Sub AddingAFeedListsItByTitleAfterTheReload()
        UI.Run({a}, Sub()
                        Dim f = Main()
                        Dialogs(Sub(d)
                                    CType(d, RSS.追加).TextBox1.Text = c
                                    CType(d, RSS.追加).OK_Button.PerformClick()
                                End Sub)
                        f.追加ToolStripMenuItem.PerformClick()
                        Assert.Equal({"Feed A", "Feed C"}, Rows(f.ListView2))
                        Assert.Equal({a, c}, File.ReadAllLines("rss.dat"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyAddressIsRefusedAndNothingIsWritten()
        UI.Run({a}, Sub()
                        Dim f = Main()
                        Dim message As String = Nothing
                        ' Three modal windows are answered in order: the add dialog clicks OK with
                        ' an empty box, the error box that opens over it has its caption recorded
                        ' and is closed, then the add dialog, again on top, is cancelled.
                        Dialogs(Sub(d) CType(d, RSS.追加).OK_Button.PerformClick(),
                                Sub(d)
                                    message = d.Text
                                    d.DialogResult = DialogResult.OK
                                End Sub,
                                Press(DialogResult.Cancel))
                        f.追加ToolStripMenuItem1.PerformClick()
                        Assert.Equal("入力エラー", message)
                        ' The flag keeps the 0 set in Load, and rss.dat still holds only a.
                        Assert.Equal(0, f.add_seikou_flg)
                        Assert.Equal({a}, File.ReadAllLines("rss.dat"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheSecondOfThreeFeedsInTheDialogKeepsTheOthersInOrder()
        UI.Run({a, b, c}, Sub()
                              Dim f = Main()
                              Dialogs(Sub(d)
                                          ' Row 1 of the dialog list is the second non-empty line
                                          ' of rss.dat, b, so a and c remain in their order.
                                          CType(d, RSS.削除).ListBox1.SelectedIndex = 1
                                          CType(d, RSS.削除).OK_Button.PerformClick()
                                      End Sub)
                              f.削除ToolStripMenuItem.PerformClick()
                              Assert.Equal({a, c}, File.ReadAllLines("rss.dat"))
                              Assert.Equal({"Feed A", "Feed C"}, Rows(f.ListView2))
                          End Sub)
    End Sub

    <Fact>
    Public Sub ContextMenuDeleteRemovesTheSelectedFeedAndRefusesWithoutOne()
        UI.Run({a, b, c}, Sub()
                              Dim f = Main()
                              ' With no row selected a modal box appears and OK answers it;
                              ' rss.dat must stay as seeded.
                              Dialogs(Press(DialogResult.OK))
                              f.削除ToolStripMenuItem1.PerformClick()
                              Assert.Equal({a, b, c}, File.ReadAllLines("rss.dat"))
                              f.ListView2.Items(1).Selected = True
                              f.削除ToolStripMenuItem1.PerformClick()
                              Assert.Equal({a, c}, File.ReadAllLines("rss.dat"))
                              Assert.Equal({"Feed A", "Feed C"}, Rows(f.ListView2))
                          End Sub)
    End Sub
End Class
