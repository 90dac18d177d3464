''' <summary>
''' Run on its own, after the other tests (see test.sh): the help dialog's browser and
''' Application.Exit leave Mono's browser engine unusable for main windows opened later in the
''' same process.
''' </summary>
Public Class ExitTests
    <Fact>
    Public Sub HelpClosesWithItsButtonAndExitAsksForConfirmationFirst()
        UI.Run({}, Sub()
                       Dim f = Main()
                       Dim help As Form = Nothing
                       Dialogs(Sub(d)
                                   help = d
                                   CType(d, RSS.ヘルプ).OK_Button.PerformClick()
                               End Sub)
                       f.ヘルプToolStripMenuItem1.PerformClick()
                       Assert.Equal(DialogResult.OK, help.DialogResult)
                       Assert.False(help.Visible)
                       Dialogs(Press(DialogResult.Cancel), Sub(d)
                                                               Release(f)
                                                               d.DialogResult = DialogResult.OK
                                                           End Sub)
                       f.終了ToolStripMenuItem1.PerformClick()
                       Assert.True(f.Visible)
                       f.終了ToolStripMenuItem1.PerformClick()
                       Assert.True(f.IsDisposed)
                   End Sub)
    End Sub
End Class
