Namespace RSS
Public Class バージョン情報
    ''' <summary>
    ''' Shows the assembly properties set in App.vbproj.
    ''' </summary>
    Private Sub バージョン情報_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window title is the assembly title followed by " のバージョン情報".
        Me.Text = My.Application.Info.Title & " のバージョン情報"
        LabelProductName.Text = My.Application.Info.ProductName
        ' Version.ToString gives all four parts; the version test expects exactly this text,
        ' prefix included.
        LabelVersion.Text = "バージョン " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
