''' <summary>
''' Drives the favourites and version dialogs from the main window's menu, answering each modal
''' dialog with a handler queued through Dialogs. Each test writes its files into a fresh working
''' folder, opens the main window, queues the answer, then clicks the menu item. Because the dialog
''' is modal, the click returns only after the handler closes it, so the assertions that follow see
''' the final files and labels. The two favourite names contain an ideographic space, which the list
''' shows as written.
''' </summary>
Public Class FavouriteAndVersionTests
    Private Sub WriteFavourites()
        ' Line n of the address file pairs with line n of the name file, the pairing the dialog
        ' keeps; the .invalid host means only Label1 is checked, not the loaded page.
        File.WriteAllLines("Favolite.dat", {"http://example.invalid/one", "http://example.invalid/two"})
        File.WriteAllLines("Favolite_name.dat", {"Feed A　One", "Feed B　Two"})
    End Sub

    <Fact>
    Public Sub TheDialogListsTheNamesAndOpeningOneShowsItsAddress()
        UI.Run({}, Sub()
                       WriteFavourites()
                       Dim f = Main()
                       Dim names As String() = Nothing
                       Dialogs(Sub(d)
                                   Dim fav = CType(d, RSS.お気に入り)
                                   names = fav.ListBox1.Items.Cast(Of String).ToArray()
                                   fav.ListBox1.SelectedIndex = 1
                                   fav.Open_Button.PerformClick()
                               End Sub)
                       f.お気に入りToolStripMenuItem.PerformClick()
                       Assert.Equal({"Feed A　One", "Feed B　Two"}, names)
                       Assert.Equal("http://example.invalid/two", f.Label1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAFavouriteRemovesItsLineFromBothFiles()
        UI.Run({}, Sub()
                       WriteFavourites()
                       Dim f = Main()
                       Dialogs(Sub(d)
                                   Dim fav = CType(d, RSS.お気に入り)
                                   fav.ListBox1.SelectedIndex = 0
                                   fav.Delete_Button.PerformClick()
                                   ' Delete leaves the dialog open, so OK is also pressed to close
                                   ' it and let the menu click return.
                                   fav.OK_Button.PerformClick()
                               End Sub)
                       f.お気に入りToolStripMenuItem.PerformClick()
                       Assert.Equal({"http://example.invalid/two"}, File.ReadAllLines("Favolite.dat"))
                       Assert.Equal({"Feed B　Two"}, File.ReadAllLines("Favolite_name.dat"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub OpeningTheDialogCreatesMissingFiles()
        UI.Run({}, Sub()
                       Dim f = Main()
                       ' Run writes no favourite files, so pressing OK right away shows that Load
                       ' alone creates both.
                       Dialogs(Press(DialogResult.OK))
                       f.お気に入りToolStripMenuItem.PerformClick()
                       Assert.True(File.Exists("Favolite.dat") AndAlso File.Exists("Favolite_name.dat"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub TheVersionDialogShowsTheAssemblyVersion()
        UI.Run({}, Sub()
                       Dim f = Main()
                       Dim shown As String = Nothing
                       Dialogs(Sub(d)
                                   shown = CType(d, RSS.バージョン情報).LabelVersion.Text
                                   CType(d, RSS.バージョン情報).OK_Button.PerformClick()
                               End Sub)
                       f.バージョン情報ToolStripMenuItem1.PerformClick()
                       ' The expected text is built from the main window's assembly, the same
                       ' source My.Application.Info reads.
                       Assert.Equal("バージョン " & GetType(RSS.メインフォーム).Assembly.GetName().Version.ToString(), shown)
                   End Sub)
    End Sub
End Class
