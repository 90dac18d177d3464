Namespace RSS
Public Class お気に入り
    ''' <summary>
    ''' Line n of Favolite_name.dat names line n of Favolite.dat, as Favolite_Click writes them.
    ''' Both files are created empty when missing, since the main window registers a page only when
    ''' Favolite.dat exists.
    ''' </summary>
    Private Sub お気に入り_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both paths are built from the working directory at the time of the call, as in every
        ' handler here, so the dialog reads and writes the files of whatever folder is current,
        ' not a fixed location.
        For Each file_name As String In New String() {"\Favolite.dat", "\Favolite_name.dat"}
            If System.IO.File.Exists(System.IO.Directory.GetCurrentDirectory() & file_name) = False Then
                System.IO.File.WriteAllText(System.IO.Directory.GetCurrentDirectory() & file_name, "")
            End If
        Next
        ListBox1.Items.Clear()
        ' Only names are listed, and blank lines are not dropped, so row i of the list stays line
        ' i of both files; Open and Delete rely on that pairing to reach the right address.
        ListBox1.Items.AddRange(System.IO.File.ReadAllLines(System.IO.Directory.GetCurrentDirectory() & "\Favolite_name.dat", System.Text.Encoding.Default))
    End Sub

    Private Sub Open_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Button.Click, ListBox1.DoubleClick
        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show("お気に入りが選択されていません", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        ' Favolite.dat is reread on each open and indexed by the selected row, e.g. row 1 takes
        ' the file's second line; the two files must therefore hold the same number of lines.
        Dim url As String = System.IO.File.ReadAllLines(System.IO.Directory.GetCurrentDirectory() & "\Favolite.dat", System.Text.Encoding.Default)(ListBox1.SelectedIndex)
        ' Label1 is set before navigation starts, so it shows the chosen address even while the
        ' page loads.
        My.Forms.メインフォーム.Label1.Text = url
        My.Forms.メインフォーム.WebBrowser1.Navigate(url)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Delete_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Button.Click
        ' The index is taken before anything changes, because removing the list item last shifts
        ' SelectedIndex.
        Dim no As Integer = ListBox1.SelectedIndex
        If no < 0 Then
            MessageBox.Show("お気に入りが選択されていません", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        For Each file_name As String In New String() {"\Favolite.dat", "\Favolite_name.dat"}
            Dim lines As New List(Of String)(System.IO.File.ReadAllLines(System.IO.Directory.GetCurrentDirectory() & file_name, System.Text.Encoding.Default))
            ' The same index is removed from both files so names stay paired with addresses;
            ' deleting row 0 of two pairs leaves only the second pair. The dialog stays open for
            ' further deletions.
            lines.RemoveAt(no)
            System.IO.File.WriteAllLines(System.IO.Directory.GetCurrentDirectory() & file_name, lines.ToArray(), System.Text.Encoding.Default)
        Next
        ListBox1.Items.RemoveAt(no)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
