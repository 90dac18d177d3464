Namespace RSS
Public Class 削除
    ''' <summary>
    ''' Lists the addresses of rss.dat; the flag starts at 0 so that closing without deleting
    ''' triggers no reload.
    ''' </summary>
    Private Sub 削除_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Forms.メインフォーム.del_seikou_flg = 0
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(rss_yomikomi().ToArray())
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show("RSSが選択されていません", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        sakujo(ListBox1.SelectedIndex)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the feed selected in the main window's list, whose row i is RssUrl(i). With no row
    ''' selected, SelectedIndices(0) throws and rss.dat is left as it is.
    ''' </summary>
    Public Sub del2()
        sakujo(My.Forms.メインフォーム.ListView2.SelectedIndices(0))
    End Sub

    ''' <summary>
    ''' The non-empty lines of rss.dat, in order; index i is RssUrl(i) after a reload.
    ''' </summary>
    Private Function rss_yomikomi() As List(Of String)
        Dim lines As New List(Of String)
        If System.IO.File.Exists(My.Forms.メインフォーム.CurDir) Then
            For Each readline As String In System.IO.File.ReadAllLines(My.Forms.メインフォーム.CurDir, System.Text.Encoding.Default)
                If readline <> "" Then
                    lines.Add(readline)
                End If
            Next
        End If
        Return lines
    End Function

    Private Sub sakujo(ByVal no As Integer)
        Dim lines As List(Of String) = rss_yomikomi()
        lines.RemoveAt(no)
        System.IO.File.WriteAllLines(My.Forms.メインフォーム.CurDir, lines.ToArray(), System.Text.Encoding.Default)
        My.Forms.メインフォーム.del_seikou_flg = 1
    End Sub

End Class
End Namespace
