Namespace RSS
Public Class 追加
    ''' <summary>
    ''' The main window reloads only when add_seikou_flg is 1 after the dialog closes, so the flag
    ''' starts at 0 and is set only once the address is written.
    ''' </summary>
    Private Sub 追加_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Forms.メインフォーム.add_seikou_flg = 0
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If TextBox1.Text = "" Then
            MessageBox.Show("URLが入力されていません", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(My.Forms.メインフォーム.CurDir)
        sw.WriteLine(TextBox1.Text)
        sw.Close()
        My.Forms.メインフォーム.add_seikou_flg = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
