''' <summary>
''' Run on its own, after the other tests (see test.sh): Application.Exit also shuts down Mono's
''' browser engine for the rest of the process.
''' </summary>
Public Class ExitTests
    <Fact>
    Public Sub ExitAsksForConfirmationFirst()
        UI.Run({}, Sub()
                       Dim f = Main()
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
