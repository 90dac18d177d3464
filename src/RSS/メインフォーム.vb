' Keeps a list of RSS feed addresses in rss.dat and shows each feed's title in ListView2. Clicking
' a feed downloads it and walks its XML to fill ListView1 with article titles, dates and read/new
' marks, storing each link in KiziUrl. Clicking an article records its link in bakUrl, which is
' how read state is worked out, and opens the page in WebBrowser1. The methods share state through
' form fields rather than parameters: cnt, title_bak, the flg_ fields and the menu_List_ClickNo
' fields carry values between KiziDataAdd, the click handlers and reload. Because of this, a
' method has to reset those fields before it starts a walk.
Imports System.IO
Imports System.Threading

Namespace RSS
Public Class メインフォーム
    ''' <summary>
    ''' Feed addresses in rss.dat order; slot i goes with row i of ListView2, and the click and sort
    ''' handlers rely on that pairing.
    ''' </summary>
    Public RssUrl(500) As String
    ''' <summary>
    ''' Link texts in the order they appear in the selected feed; row i of ListView1 opens
    ''' KiziUrl(i) because rows and links are added in the same walk.
    ''' </summary>
    Public KiziUrl(500) As String
    ''' <summary>
    ''' Despite its name, this holds the full path of rss.dat in the working directory, one feed
    ''' address per line.
    ''' </summary>
    Public CurDir As String = Directory.GetCurrentDirectory() & "\rss.dat"
    Public add_flag As String = "Add_Err"
    ''' <summary>
    ''' Shared counter: the feed count in reload, the link count in KiziDataAdd, and the write index
    ''' in Up_Click and Down_Click; each of these sets it to 0 before using it.
    ''' </summary>
    Public cnt As Integer
    ''' <summary>
    ''' 0 until RssTitleAdd has taken a title for the current feed, then 1; after reload finishes, a
    ''' value of 0 means the last feed read gave no title.
    ''' </summary>
    Public nameAdd_flg As Integer = 0
    ''' <summary>
    ''' Each of these flags is set to 1 when an element of that kind is visited, so the very next
    ''' node visited (the element's text child) is taken as its value; the flag is then cleared.
    ''' </summary>
    Public flg_title As Integer = 0
    Public flg_link As Integer = 0
    Public flg_date1 As Integer = 0
    Public flg_date2 As Integer = 0
    ''' <summary>
    ''' Title waiting for its date to complete a row; "" means no title is pending.
    ''' </summary>
    Public title_bak As String = ""
    ''' <summary>
    ''' Overwritten by Split while a date is parsed, so the declared size of 10 plays no part.
    ''' </summary>
    Public dcdate(10) As String
    Public dcdate2(10) As String

    ''' <summary>
    ''' Read once the add and delete dialogs have closed; a value of 1 makes this form reload.
    ''' </summary>
    Public add_seikou_flg As Integer
    Public del_seikou_flg As Integer
    ''' <summary>
    ''' Index of the row last clicked in either list; the background worker reads it as an index
    ''' into KiziUrl.
    ''' </summary>
    Public menu_List_ClickNo As Integer
    ''' <summary>
    ''' 1 when the link just read was found in bakUrl, meaning the article has already been opened.
    ''' </summary>
    Public readFlg_ As Integer
    ''' <summary>
    ''' Line buffer shared by both blank-line cleaners; it is cleared before each use.
    ''' </summary>
    Private Kuuhaku(500) As String
    Private KuuhakuCnt As Integer
    ''' <summary>
    ''' Article and feed row indices kept for Favolite_Click to build the favourite's name.
    ''' </summary>
    Private bufFavolite As Integer
    Private bufFavolitelist1 As Integer
    ''' <summary>
    ''' Index of the selected feed, kept as a String; View1Reload converts it back to an index into
    ''' RssUrl.
    ''' </summary>
    Public menu_List_ClickNo_bak As String


    ''' <summary>
    ''' Named mutex held for the life of the form so that a second running copy can detect the
    ''' first.
    ''' </summary>
    Dim objMutex As Threading.Mutex 'Mutex定義

    Private Sub 終了ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem1.Click
        If MessageBox.Show("本当に終了しますか", "終了確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK Then
            Application.Exit()
        End If
    End Sub

    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        add()
    End Sub

    Private Sub 追加ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem1.Click
        add()
    End Sub

    ''' <summary>
    ''' Opens the add dialog modally; after a successful add, the list is rebuilt before both files
    ''' have their blank lines removed.
    ''' </summary>
    Sub add()
        Dim buf_add As New 追加
        buf_add.ShowDialog()
        If add_seikou_flg = 1 Then
            reload()
            kuuhaku_sakujo_bakUrl()
            kuuhaku_sakujo_rss()
        End If
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        delete()
    End Sub

    ''' <summary>
    ''' The dialog variant only reloads the list; it does not clean the files.
    ''' </summary>
    Sub delete()
        Dim buf_del As New 削除
        buf_del.ShowDialog()
        If del_seikou_flg = 1 Then
            reload()
        End If
    End Sub

    Private Sub 削除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem1.Click
        ' Any exception from del2 is reported as no feed being selected.
        Try
            My.Forms.削除.del2()
            If del_seikou_flg = 1 Then
                reload()
                kuuhaku_sakujo_bakUrl()
                kuuhaku_sakujo_rss()
            End If
        Catch ex As Exception
            MessageBox.Show("RSSが選択されていません", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub バージョン情報ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem1.Click
        Dim ver As New バージョン情報
        ver.ShowDialog()
    End Sub

    Private Sub ヘルプToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプToolStripMenuItem1.Click
        Dim help As New ヘルプ
        help.ShowDialog()
    End Sub

    ''' <summary>
    ''' Downloads Line and decodes the body with the named encoding into source; returns False on
    ''' any failure, leaving source unchanged.
    ''' </summary>
    Public Function GetWebPageSource(ByVal Line As String,
                             ByRef source As String,
                             ByVal charCode As String) _
                             As Boolean
        Dim stream As Stream
        Dim webRes As System.Net.HttpWebResponse = Nothing
        Try
            'HTMLの取得
            '※必要ならプロキシの設定を行う
            Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(Line)
            ' HttpWebRequest? (System.Net.HttpWebRequest 型)を取得するようにしておかないと
            ' プロキシクラス(Proxy) を利用して通信する時に機能しない場合がある。
            webRes = req.GetResponse()
            ' The reader, stream and response are closed in turn only on success; on failure, the
            ' catch block closes only the response.
            stream = webRes.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(stream, _
                            System.Text.Encoding.GetEncoding(charCode))

            source = reader.ReadToEnd()
            reader.Close()
            stream.Close()
            webRes.Close()

            Return True
        Catch ex As Exception
            ' webRes is still Nothing if GetResponse threw, hence this check.
            If webRes IsNot Nothing Then webRes.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fetches one feed and appends its first text node, normally the channel title, as a row of
    ''' ListView2; errors are shown in a message box and add no row.
    ''' </summary>
    Public Sub RssTitleAdd_main(ByVal XML_URL As String)
        Dim source As String = ""
        Dim charCode As String = ""
        Dim xmlDoc As New System.Xml.XmlDocument
        ' With no resolver set, LoadXml does not fetch external DTDs or entities named in the
        ' feed.
        xmlDoc.XmlResolver = Nothing

        '文字コードを指定
        charCode = "utf-8"

        'HTMLの取得
        If XML_URL <> "" Then
            If GetWebPageSource(XML_URL, source, charCode) Then
                'XMLのロード
                Try
                    xmlDoc.LoadXml(source)
                    ' A document with no child nodes is reported as having no data.
                    If xmlDoc.FirstChild IsNot Nothing Then
                        ' Reset so that RssTitleAdd takes the first text node of this feed and not
                        ' of the previous one.
                        nameAdd_flg = 0
                        RssTitleAdd(xmlDoc, Nothing)
                    Else
                        MessageBox.Show("データがありませんでした", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                Catch ex As Exception
                    MessageBox.Show("RSSを読込むことができませんでした", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the XML depth-first, adding the first "#text" node it meets to ListView2 and then
    ''' setting nameAdd_flg to stop further adds; the walk still visits every node but adds nothing
    ''' more.
    ''' </summary>
    Public Sub RssTitleAdd(ByVal xmlParentNode As System.Xml.XmlNode, _
                        ByVal tvwParentNode As System.Windows.Forms.TreeNode)
        Dim tvwNode As System.Windows.Forms.TreeNode = Nothing
        Dim xmlCNode As System.Xml.XmlNode
        Dim xmlTNode As System.Xml.XmlNode
        For Each xmlCNode In xmlParentNode.ChildNodes
            If nameAdd_flg = 0 Then
                ' The tree node only carries the XML node in its Tag; xmlTNode ends up as the same
                ' node as xmlCNode.
                tvwNode = New System.Windows.Forms.TreeNode(xmlCNode.Name)
                tvwNode.Tag = xmlCNode
                xmlTNode = CType(tvwNode.Tag, System.Xml.XmlNode)
                If xmlTNode IsNot Nothing Then
                    If xmlTNode.Name = "#text" Then
                        Dim ListView2Item As ListViewItem = New ListViewItem(xmlTNode.Value)
                        ListView2.Items.Add(ListView2Item)
                        nameAdd_flg = 1
                    End If
                End If
            End If

            ' Recursing after the check means an element's text child is reached straight after
            ' the element, so the first text in document order wins.
            Call RssTitleAdd(xmlCNode, tvwNode)


        Next
    End Sub

    ''' <summary>
    ''' Walks the feed depth-first, acting as a small state machine: an element named title, link,
    ''' dc:date, pubDate or published sets a flag, and the next node visited (its text) is consumed
    ''' under that flag. A title waits in title_bak until its date arrives, and the date then
    ''' completes one ListView1 row. Links go into KiziUrl at cnt. The caller must reset cnt,
    ''' title_bak and KiziUrl first.
    ''' </summary>
    Public Sub KiziDataAdd(ByVal xmlParentNode As System.Xml.XmlNode, _
                       ByVal tvwParentNode As System.Windows.Forms.TreeNode)
        Dim tvwNode As System.Windows.Forms.TreeNode
        Dim xmlCNode As System.Xml.XmlNode
        Dim xmlTNode As System.Xml.XmlNode
        Dim readline As String
        Dim reader As System.IO.StreamReader
        Dim title_bak2 As String = ""

        For Each xmlCNode In xmlParentNode.ChildNodes
            tvwNode = New System.Windows.Forms.TreeNode(xmlCNode.Name)
            tvwNode.Tag = xmlCNode
            xmlTNode = CType(tvwNode.Tag, System.Xml.XmlNode)
            Try
                If xmlTNode IsNot Nothing Then
                    ' The flag is tested before this node can set it, so the title element itself
                    ' is skipped and its text child, visited next, is taken.
                    If flg_title = 1 Then
                        title_bak = xmlTNode.Value
                        flg_title = 0
                    End If
                    If xmlTNode.Name = "title" Then
                        flg_title = 1
                    End If

                    ' Each link text is stored and checked against bakUrl; readFlg_ then applies
                    ' to the date that follows in the same entry.
                    If flg_link = 1 Then
                        KiziUrl(cnt) = xmlTNode.Value
                        cnt = cnt + 1
                        flg_link = 0
                        add_flag = "Add_Ok"

                        readFlg_ = 0
                        If System.IO.File.Exists(Directory.GetCurrentDirectory() & "\bakUrl") = False Then
                            Exit Sub
                        End If
                        reader = New System.IO.StreamReader(Directory.GetCurrentDirectory() & "\bakUrl", System.Text.Encoding.Default)
                        ' Reads until the first blank line or the end of the file, setting
                        ' readFlg_ on any line equal to the link.
                        While True
                            readline = reader.ReadLine
                            If readline = xmlTNode.Value Then
                                readFlg_ = 1
                            End If
                            If (readline Is Nothing) Or readline = "" Then
                                Exit While
                            End If
                        End While
                        reader.Close()
                    End If
                    If xmlTNode.Name = "link" Then
                        flg_link = 1
                    End If

                    ' Handles dc:date and published values of the form YYYY-MM-DDThh:mm:ss+zone:
                    ' the split on "T" and then "+" isolates the time, and the split on "-" and
                    ' ":" gives the year, month and day in dcdate and the hour, minute and second
                    ' in dcdate2.
                    If flg_date1 = 1 Then
                        title_bak2 = title_bak
                        dcdate = xmlTNode.Value.Split("T")
                        ' A value with no "T" or "+" part makes this index throw, and the catch
                        ' below restores the pending title.
                        dcdate2 = dcdate(1).Split("+")
                        dcdate = dcdate(0).Split("-")
                        dcdate2 = dcdate2(0).Split(":")

                        ' The first row is the feed's own entry, so it gets the blank prefix and
                        ' no date column; later rows are marked unread unless bakUrl lists their
                        ' link.
                        If readFlg_ = 1 Or ListView1.Items.Count = 0 Then
                            title_bak = "　　　　" & title_bak
                        Else
                            title_bak = "未読　" & title_bak
                        End If


                        Dim dt_start As DateTime = DateTime.Now
                        Dim dt As DateTime = New DateTime(dcdate(0), dcdate(1), dcdate(2))
                        ' Days counts whole days, so an entry 3 days old gives 3, which is not
                        ' more than 7, and the unread prefix becomes NEW.
                        If dt_start.Subtract(dt).Days <= 7 And ListView1.Items.Count <> 0 Then
                            Dim title_bak6 As String
                            title_bak6 = title_bak
                            ' title_bak2 is the title before any prefix, so NEW replaces the
                            ' unread mark rather than being added in front of it; a read entry
                            ' keeps its blank prefix instead.
                            title_bak = "NEW　" & title_bak2
                            If readFlg_ = 1 Then
                                title_bak = title_bak6
                            End If
                        End If

                        Dim buf_title6 As New ListViewItem(title_bak)
                        If ListView1.Items.Count <> 0 Then
                            buf_title6.SubItems.Add(dcdate(0) & "年" & dcdate(1) & "月" & dcdate(2) & "日　" & dcdate2(0) & "時" & dcdate2(1) & "分" & dcdate2(2) & "秒")
                        Else
                            buf_title6.SubItems.Add("")
                        End If
                        ListView1.Items.Add(buf_title6)
                        '全部追加したら
                        title_bak = ""
                        flg_date1 = 0
                    End If

                    ' pubDate values split on spaces as "Day, DD Mon YYYY hh:mm:ss zone", so
                    ' dcdate(1) is the day, dcdate(2) the month name, dcdate(3) the year and
                    ' dcdate(4) the time.
                    If flg_date2 = 1 Then
                        title_bak2 = title_bak
                        dcdate = xmlTNode.Value.Split(" ")
                        dcdate2 = dcdate(4).Split(":")
                        ' Turns the English month abbreviation into its number so that the
                        ' DateTime below and the display text can use it.
                        Select Case dcdate(2)
                            Case "Jan"
                                dcdate(2) = "1"
                            Case "Feb"
                                dcdate(2) = "2"
                            Case "Mar"
                                dcdate(2) = "3"
                            Case "Apr"
                                dcdate(2) = "4"
                            Case "May"
                                dcdate(2) = "5"
                            Case "Jun"
                                dcdate(2) = "6"
                            Case "Jul"
                                dcdate(2) = "7"
                            Case "Aug"
                                dcdate(2) = "8"
                            Case "Sep"
                                dcdate(2) = "9"
                            Case "Oct"
                                dcdate(2) = "10"
                            Case "Nov"
                                dcdate(2) = "11"
                            Case "Dec"
                                dcdate(2) = "12"
                        End Select

                        If readFlg_ = 1 Or ListView1.Items.Count = 0 Then
                            title_bak = "　　　　" & title_bak
                        Else
                            title_bak = "未読　" & title_bak
                        End If

                        Dim dt_start As DateTime = DateTime.Now
                        ' The year, month and day strings are converted to numbers here; a value
                        ' that is not numeric throws into the catch below.
                        Dim dt As DateTime = New DateTime(dcdate(3), dcdate(2), dcdate(1))
                        If dt_start.Subtract(dt).Days <= 7 And ListView1.Items.Count <> 0 Then
                            Dim title_bak6 As String
                            title_bak6 = title_bak
                            title_bak = "NEW　" & title_bak2
                            If readFlg_ = 1 Then
                                title_bak = title_bak6
                            End If
                        End If

                        Dim buf_title6 As New ListViewItem(title_bak)
                        If ListView1.Items.Count <> 0 Then
                            buf_title6.SubItems.Add(dcdate(3) & "年" & dcdate(2) & "月" & dcdate(1) & "日　" & dcdate2(0) & "時" & dcdate2(1) & "分" & dcdate2(2) & "秒")
                        Else
                            buf_title6.SubItems.Add("")
                        End If
                        ListView1.Items.Add(buf_title6)
                        '全部追加したら
                        title_bak = ""
                        flg_date2 = 0
                    End If

                    ' These flags are set after the flag checks above, so this element's text
                    ' child is handled on the next visit, through the recursive call at the end of
                    ' the loop.
                    If xmlTNode.Name = "dc:date" Then
                        flg_date1 = 1
                    End If
                    If xmlTNode.Name = "pubDate" Then
                        flg_date2 = 1
                    End If
                    If xmlTNode.Name = "published" Then
                        flg_date1 = 1
                    End If

                    ' A title still pending when the next title element arrives had no date
                    ' element it could read. It is added here with an empty date column so it is
                    ' not lost.
                    If title_bak <> "" And xmlTNode.Name = "title" Then
                        If readFlg_ = 1 Or ListView1.Items.Count = 0 Then
                            title_bak = "　　　　" & title_bak
                            Dim buf_title6 As New ListViewItem(title_bak)
                            buf_title6.SubItems.Add("")
                            ListView1.Items.Add(buf_title6)
                            '全部追加したら
                            title_bak = ""
                        Else
                            title_bak = "未読　" & title_bak
                            Dim buf_title6 As New ListViewItem(title_bak)
                            buf_title6.SubItems.Add("")
                            ListView1.Items.Add(buf_title6)
                            '全部追加したら
                            title_bak = ""
                        End If
                    End If

                End If
            Catch ex As Exception
                ' A date in another form (a date alone, say) leaves the entry's title pending,
                ' without its prefixes, so the next title adds it with an empty date column.
                If flg_date1 = 1 Or flg_date2 = 1 Then
                    title_bak = title_bak2
                    flg_date1 = 0
                    flg_date2 = 0
                End If
            End Try
            ' Descends into the node's children only after the node itself has been handled; this
            ' gives the element-then-text order the flags depend on.
            Call KiziDataAdd(xmlCNode, tvwNode)
        Next

    End Sub

    ''' <summary>
    ''' Clears all three views and rebuilds ListView2 from rss.dat, fetching every feed again in
    ''' file order.
    ''' </summary>
    Sub reload()
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        Label1.Text = ""
        WebBrowser1.Navigate("about:blank")
        Dim readline As String
        Dim readline_bak As String
        If System.IO.File.Exists(CurDir) = False Then
            Exit Sub
        End If

        Dim sr As _
        New System.IO.StreamReader(CurDir, _
            System.Text.Encoding.Default)
        ' cnt here counts feeds, so it also indexes RssUrl and the expected number of ListView2
        ' rows.
        cnt = 0
        ' Starts non-empty so that the exit test cannot fire on the first pass.
        readline = "null_data_ptr"
        readline_bak = "null_data_ptr"
        ' Clears indices 0 to 498 before the file is read back.
        Array.Clear(RssUrl, 0, 499)

        ' The loop stops when two reads in a row are empty or missing: for a file "A", "B" the
        ' reads are A, B, end (previous value B, keep going), end (previous value empty, stop), so
        ' a single blank line between entries is skipped.
        Do While True
            readline = readline_bak
            readline_bak = sr.ReadLine
            If (readline_bak Is Nothing) Or readline_bak = "" Then
                If readline = "" Then
                    Exit Do
                End If
            End If
            If readline_bak <> "" Then
                RssUrl(cnt) = readline_bak
                cnt = cnt + 1

                Call RssTitleAdd_main(readline_bak)
                ' A feed that gave no row is listed by its address, so rows stay paired with RssUrl.
                If ListView2.Items.Count < cnt Then
                    ListView2.Items.Add(readline_bak)
                End If
            End If

        Loop

        ' Adds a placeholder row when the last feed fetched produced no title.
        If nameAdd_flg = 0 Then
            ListView2.Items.Add("   項目がありません")
        End If
        sr.Close()
    End Sub

    ''' <summary>
    ''' Opens the clicked article: its address goes to Label1, it is added to bakUrl if not already
    ''' there, the list is rebuilt so its mark updates, and the worker then navigates.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim readFlg As Integer
        Dim reader As System.IO.StreamReader
        Try
            ' With no selection, SelectedIndices(0) throws and the catch shows the no-article
            ' message.
            menu_List_ClickNo = ListView1.SelectedIndices(0)
            bufFavolite = menu_List_ClickNo
            Label1.Text = KiziUrl(menu_List_ClickNo)
            If System.IO.File.Exists(Directory.GetCurrentDirectory() & "\bakUrl") = False Then
                Exit Sub
            End If
            reader = New System.IO.StreamReader(Directory.GetCurrentDirectory() & "\bakUrl", System.Text.Encoding.Default)
            readFlg = 0
            ' Stops at the first matching line or at the end of the file.
            While True
                Dim strValue As String = reader.ReadLine
                If KiziUrl(menu_List_ClickNo) = strValue Then
                    readFlg = 1
                    Exit While
                End If
                If strValue Is Nothing Then
                    Exit While
                End If
            End While
            reader.Close()
            ' Adding each link only once keeps bakUrl free of duplicates from repeated clicks.
            If Not readFlg = 1 Then
                Dim sw As System.IO.StreamWriter = _
                    System.IO.File.AppendText(Directory.GetCurrentDirectory() & "\bakUrl")
                'ファイルに書き込む()
                sw.WriteLine(KiziUrl(menu_List_ClickNo))
                sw.Close()
            End If
            ' Fetches and parses the feed again so that the clicked row's unread or NEW prefix is
            ' dropped.
            View1Reload()
        Catch ex As Exception
            MessageBox.Show("記事が選択されていません", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        Try
            ' RunWorkerAsync throws if the worker is still busy, and the empty catch ignores that.
            BackgroundWorker1.RunWorkerAsync()
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Value = 0
            For i As Integer = 0 To 100000 Step 10
                ToolStripProgressBar1.Value = i

            Next
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked feed into ListView1, recreating its columns and resetting the shared state
    ''' that KiziDataAdd needs.
    ''' </summary>
    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click

        Dim source As String = ""
        Dim charCode As String = ""
        Dim xmlDoc As New System.Xml.XmlDocument
        xmlDoc.XmlResolver = Nothing
        Dim xml_url As String = ""
        menu_List_ClickNo = ListView2.SelectedIndices(0)
        ' Stored for View1Reload, which rebuilds this same feed after an article is clicked.
        menu_List_ClickNo_bak = menu_List_ClickNo
        bufFavolitelist1 = menu_List_ClickNo
        Try
            xml_url = RssUrl(menu_List_ClickNo)
        Catch ex As Exception
            MessageBox.Show("項目が選択されていません", "選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        ListView1.Items.Clear()

        '文字コードを指定
        charCode = "utf-8"

        'HTMLの取得
        If xml_url <> "" Then
            If GetWebPageSource(xml_url, source, charCode) Then
                'XMLのロード
                Try
                    ' A parse error leaves the document empty, so FirstChild is Nothing and the
                    ' no-data message is shown.
                    xmlDoc.LoadXml(source)
                Catch ex As Exception
                End Try
                If xmlDoc.FirstChild IsNot Nothing Then
                    cnt = 0
                    ' Clear removes the columns as well as the rows, which is why both columns are
                    ' added again.
                    ListView1.Clear() '一旦全部クリア
                    ListView1.View = View.Details
                    ListView1.Columns.Add("　　　　　記事名", 360)
                    ListView1.Columns.Add("更新日時", 240)

                    Array.Clear(KiziUrl, 0, 499)
                    title_bak = ""
                    KiziDataAdd(xmlDoc, Nothing)
                    ' The first link counted is the feed's own link, so cnt - 1 is the number of
                    ' articles.
                    Label3.Text = cnt - 1
                    cnt = 0
                Else
                    MessageBox.Show("データがありませんでした", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            End If
        End If
    End Sub


    'フォームクローズ時の処理
    Private Sub メインフォーム_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Mutex解放
        objMutex.Close()
    End Sub
    ''' <summary>
    ''' Blocks a second copy of the program, removes blank lines from both data files, then builds
    ''' ListView2 the same way reload does.
    ''' </summary>
    Private Sub メインフォーム_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Mutex定義(イニシャルオーナーをFalse、名前をapp446に設定)
        objMutex = New Threading.Mutex(False, "app446")

        '二重起動検出処理
        If objMutex.WaitOne(0, False) = False Then
            System.Windows.Forms.MessageBox.Show("二重起動は禁止されています", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Me.Close()
            Exit Sub
        End If

        ' The files are cleaned before rss.dat is read, so the read loop sees no blank lines.
        kuuhaku_sakujo_bakUrl()

        kuuhaku_sakujo_rss()

        ToolStripProgressBar1.Visible = False

        ListView2.Clear() '一旦全部クリア
        ListView2.View = View.Details
        ListView2.Columns.Add("ＲＳＳ名", 197)

        Dim readline As String
        Dim readline_bak As String
        If System.IO.File.Exists(CurDir) = False Then
            Exit Sub
        End If

        ListView2.Items.Clear()

        Dim sr As _
        New System.IO.StreamReader(CurDir, _
            System.Text.Encoding.Default)
        ' A local counter plays the role that cnt plays in reload.
        Dim i As Integer = 0
        readline = "null_data_ptr"
        readline_bak = "null_data_ptr"
        Array.Clear(RssUrl, 0, 499)

        Do While True
            readline = readline_bak
            readline_bak = sr.ReadLine
            If (readline_bak Is Nothing) Or readline_bak = "" Then
                If readline = "" Then
                    Exit Do
                End If
            End If
            If readline_bak <> "" Then
                RssUrl(i) = readline_bak
                i = i + 1

                Call RssTitleAdd_main(readline_bak)
                ' A feed that gave no row is listed by its address, so rows stay paired with RssUrl.
                If ListView2.Items.Count < i Then
                    ListView2.Items.Add(readline_bak)
                End If
            End If

        Loop

        If nameAdd_flg = 0 Then
            ListView2.Items.Add("   項目がありません")
        End If
        sr.Close()

        ' The context menu is attached only when rss.dat exists, because the method returns
        ' earlier otherwise.
        ListView2.ContextMenuStrip = ContextMenuStrip1


    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The controls belong to the UI thread, so the work is handed to it.
        Me.Invoke(New MethodInvoker(Sub()
                                        ' Navigate only starts the load, so the status text is
                                        ' cleared straight after it is set.
                                        ToolStripStatusLabel1.Text = "webサイトにアクセスしています"
                                        WebBrowser1.Navigate(KiziUrl(menu_List_ClickNo))
                                        ToolStripStatusLabel1.Text = ""
                                    End Sub))

    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 for the feed last clicked in ListView2, in the same way as
    ''' ListView2_Click.
    ''' </summary>
    Sub View1Reload()
        Dim source As String = ""
        Dim charCode As String = ""
        Dim xmlDoc As New System.Xml.XmlDocument
        xmlDoc.XmlResolver = Nothing
        Dim xml_url As String = ""

        '文字コードを指定
        charCode = "utf-8"

        'HTMLの取得
        If RssUrl(menu_List_ClickNo_bak) <> "" Then
            If GetWebPageSource(RssUrl(menu_List_ClickNo_bak), source, charCode) Then
                'XMLのロード
                Try
                    xmlDoc.LoadXml(source)
                Catch ex As Exception
                End Try
                If xmlDoc.FirstChild IsNot Nothing Then
                    cnt = 0
                    ListView1.Clear() '一旦全部クリア
                    ListView1.View = View.Details
                    ListView1.Columns.Add("　　　　　記事名", 360)
                    ListView1.Columns.Add("更新日時", 240)

                    Array.Clear(KiziUrl, 0, 499)
                    title_bak = ""
                    KiziDataAdd(xmlDoc, Nothing)
                    Label3.Text = cnt - 1
                    cnt = 0
                Else
                    MessageBox.Show("データがありませんでした", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub エクスポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles エクスポートToolStripMenuItem.Click
        Dim myDialogResult As DialogResult


        '「ファイル名を指定して保存」ダイアログボックスのタイトルを指定する
        SaveFileDialog1.Title = "エクスポート"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        SaveFileDialog1.RestoreDirectory = True
        '既に存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        SaveFileDialog1.OverwritePrompt = True
        '[ファイルの種類]に表示されるオプションを設定する
        SaveFileDialog1.Filter = _
            "DATファイル(*.dat)|*.dat|テキストファイル(*.txt)|*.txt"
        'ダイアログボックスを表示する
        myDialogResult = SaveFileDialog1.ShowDialog()

        If myDialogResult = DialogResult.OK Then
            ' Overwrites the chosen file with a copy of rss.dat.
            System.IO.File.Copy(Directory.GetCurrentDirectory() & "\rss.dat", System.IO.Path.GetFullPath(SaveFileDialog1.FileName), True)
            MessageBox.Show("エクスポートが完了しました")
        End If
    End Sub

    Private Sub インポートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles インポートToolStripMenuItem.Click
        Dim myDialogResult As DialogResult

        'タイトルを設定する
        OpenFileDialog1.Title = "インポート"
        'ファイル名が存在しないとき警告を表示する
        OpenFileDialog1.CheckFileExists = True
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        OpenFileDialog1.RestoreDirectory = True
        'ファイルの複数選択
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = _
            "DATファイル(*.dat)|*.dat|テキストファイル(*.txt)|*.txt"
        'ダイアログボックスを表示する
        myDialogResult = OpenFileDialog1.ShowDialog()

        If myDialogResult = DialogResult.OK Then
            Select Case MessageBox.Show("データを上書きしますか？", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                Case DialogResult.OK
                    Try
                        ' Replaces rss.dat with the chosen file; on failure the list is reloaded
                        ' from whatever rss.dat now holds.
                        IO.File.Copy(OpenFileDialog1.FileName, Directory.GetCurrentDirectory() & "\rss.dat", True)
                    Catch ex As Exception
                        MessageBox.Show("このファイルはソフトが使用しているためインポートできません", "エラーが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        reload()
                        Exit Sub
                    End Try

                    MessageBox.Show("インポートが完了しました")
                    reload()
                Case DialogResult.Cancel
                    MessageBox.Show("キャンセルされました")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Each index from 0 to 8 opens a fixed home page and shows its address in Label1.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 0
                Label1.Text = "http://www.yahoo.co.jp"
                WebBrowser1.Navigate("http://www.yahoo.co.jp")

            Case 1
                Label1.Text = "http://www.msn.co.jp"
                WebBrowser1.Navigate("http://www.msn.co.jp")
            Case 2
                Label1.Text = "http://www.google.co.jp"
                WebBrowser1.Navigate("http://www.google.co.jp")
            Case 3
                Label1.Text = "http://ss.nikkei.co.jp/ss/"
                WebBrowser1.Navigate("http://ss.nikkei.co.jp/ss/")

            Case 4
                Label1.Text = "http://www.asahi.com/home.html"
                WebBrowser1.Navigate("http://www.asahi.com/home.html")

            Case 5
                Label1.Text = "http://www.mainichi.co.jp/"
                WebBrowser1.Navigate("http://www.mainichi.co.jp/")

            Case 6
                Label1.Text = "http://www.sankei.co.jp/"
                WebBrowser1.Navigate("http://www.sankei.co.jp/")

            Case 7
                Label1.Text = "http://www.nikkei.co.jp/"
                WebBrowser1.Navigate("http://www.nikkei.co.jp/")

            Case 8
                Label1.Text = "http://www.yomiuri.co.jp/index.htm"
                WebBrowser1.Navigate("http://www.yomiuri.co.jp/index.htm")

        End Select

    End Sub

    ''' <summary>
    ''' Toggles between collapsing both splitters to 0 and restoring them to 159, with fullHantei
    ''' recording which state is current.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If fullHantei = 0 Then
            SplitContainer1.SplitterDistance = 0
            SplitContainer2.SplitterDistance = 0
            Button1.Text = "簡易表示"
            fullHantei = 1
        Else
            SplitContainer1.SplitterDistance = 159
            SplitContainer2.SplitterDistance = 159
            Button1.Text = "フル表示"
            fullHantei = 0
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        WebBrowser1.GoForward()
    End Sub

    ''' <summary>
    ''' On Enter, text whose part before the first ":" is "http" is opened as an address; any other
    ''' text is sent to a search page as the query.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Dim AF(10) As String
            AF = ComboBox1.Text.Split(":")
            If AF(0) = "http" Then
                Label1.Text = ComboBox1.Text
                WebBrowser1.Navigate(ComboBox1.Text)
                Exit Sub
            Else
                Label1.Text = ""
                WebBrowser1.Navigate("http://search.jword.jp/cns.dll?type=ab&fm=590&agent=&bypass=2&partner=sleipnir&name=" & ComboBox1.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites bakUrl without blank lines. Kuuhaku is shared with kuuhaku_sakujo_rss and the write
    ''' pass stops at the first empty slot, so it is cleared first to keep lines from the other file
    ''' out.
    ''' </summary>
    Sub kuuhaku_sakujo_bakUrl()
        Array.Clear(Kuuhaku, 0, Kuuhaku.Length)
        failReadRoop()
        failWriteRoop()
    End Sub

    ''' <summary>
    ''' Loads every non-empty line of bakUrl into Kuuhaku, dropping blank ones; if the file is
    ''' missing, Kuuhaku stays cleared.
    ''' </summary>
    Sub failReadRoop()
        Dim readline As String
        Dim reader As System.IO.StreamReader
        If System.IO.File.Exists(Directory.GetCurrentDirectory() & "\bakUrl") = False Then
            Exit Sub
        End If
        reader = New System.IO.StreamReader(Directory.GetCurrentDirectory() & "\bakUrl", System.Text.Encoding.Default)
        KuuhakuCnt = 0
        While True
            '行の読み込み()
            readline = reader.ReadLine()
            If (readline Is Nothing) Then


                Exit While
            End If
            If readline <> "" Then
                Kuuhaku(KuuhakuCnt) = readline
                KuuhakuCnt = KuuhakuCnt + 1
                ' The array grows as the file does, keeping an empty slot after the last line.
                If KuuhakuCnt > UBound(Kuuhaku) Then ReDim Preserve Kuuhaku(KuuhakuCnt * 2)
            End If
        End While

        reader.Close()
    End Sub

    ''' <summary>
    ''' Rewrites bakUrl from Kuuhaku up to its first empty slot; when the read found no file, this
    ''' creates an empty bakUrl.
    ''' </summary>
    Sub failWriteRoop()
        Dim writer As New System.IO.StreamWriter(Directory.GetCurrentDirectory() & "\bakUrl")
        KuuhakuCnt = 0
        While True
            If Kuuhaku(KuuhakuCnt) = "" Then
                Exit While
            Else
                writer.WriteLine(Kuuhaku(KuuhakuCnt))
                KuuhakuCnt = KuuhakuCnt + 1
            End If
        End While

        writer.Close()
    End Sub

    ''' <summary>
    ''' Does the same for rss.dat, reusing the shared Kuuhaku buffer.
    ''' </summary>
    Sub kuuhaku_sakujo_rss()
        Array.Clear(Kuuhaku, 0, Kuuhaku.Length)
        failReadRoop_rss()
        failWriteRoop_rss()
    End Sub

    ''' <summary>
    ''' Same steps as failReadRoop, applied to rss.dat.
    ''' </summary>
    Sub failReadRoop_rss()
        Dim readline As String
        Dim reader As System.IO.StreamReader
        If System.IO.File.Exists(Directory.GetCurrentDirectory() & "\rss.dat") = False Then
            Exit Sub
        End If
        reader = New System.IO.StreamReader(Directory.GetCurrentDirectory() & "\rss.dat", System.Text.Encoding.Default)
        KuuhakuCnt = 0
        While True
            '行の読み込み()
            readline = reader.ReadLine()
            If (readline Is Nothing) Then


                Exit While
            End If
            If readline <> "" Then
                Kuuhaku(KuuhakuCnt) = readline
                KuuhakuCnt = KuuhakuCnt + 1
                ' The array grows as the file does, keeping an empty slot after the last line.
                If KuuhakuCnt > UBound(Kuuhaku) Then ReDim Preserve Kuuhaku(KuuhakuCnt * 2)
            End If
        End While

        reader.Close()
    End Sub

    ''' <summary>
    ''' Same steps as failWriteRoop; when rss.dat was missing, an empty rss.dat is created.
    ''' </summary>
    Sub failWriteRoop_rss()
        Dim writer As New System.IO.StreamWriter(Directory.GetCurrentDirectory() & "\rss.dat")
        KuuhakuCnt = 0
        While True
            If Kuuhaku(KuuhakuCnt) = "" Then
                Exit While
            Else
                writer.WriteLine(Kuuhaku(KuuhakuCnt))
                KuuhakuCnt = KuuhakuCnt + 1
            End If
        End While

        writer.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Label1.Text = "http://www.homepage.example/bbs/board.cgi"
        WebBrowser1.Navigate("http://www.homepage.example/bbs/board.cgi")
    End Sub

    ''' <summary>
    ''' 0 while the normal layout is shown, 1 after the splitters have been collapsed.
    ''' </summary>
    Dim fullHantei As Integer = 0

    ''' <summary>
    ''' After confirmation, deletes rss.dat, rebuilds the empty list and cleans bakUrl.
    ''' </summary>
    Private Sub 登録済RSSをすべて削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録済RSSをすべて削除ToolStripMenuItem.Click
        Select Case MessageBox.Show("本当にデータをクリアしますか？", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            Case DialogResult.OK
                Array.Clear(RssUrl, 0, 499)
                IO.File.Delete(CurDir)
                MessageBox.Show("ＲＳＳをクリアしました")
                reload()
                kuuhaku_sakujo_bakUrl()
            Case DialogResult.Cancel
                MessageBox.Show("キャンセルされました")
        End Select
    End Sub

    ''' <summary>
    ''' Row index being moved by Up_Click or Down_Click.
    ''' </summary>
    Public SortNumber As Integer

    ''' <summary>
    ''' Moves the selected feed up one place in RssUrl, rss.dat and ListView2, keeping all three in
    ''' the same order.
    ''' </summary>
    Private Sub Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up.Click
        Try
            SortNumber = ListView2.SelectedIndices(0)
        Catch
            MessageBox.Show("並べ替え対象のRSSが選択されていません")
            Exit Sub
        End Try
        Dim selectedText As String
        Dim neighbourText As String
        If SortNumber = 0 Then
            MessageBox.Show("一番目のデータのため並べ替え処理を続行できません")
        Else
            Buffer = RssUrl(SortNumber)
            RssUrl(SortNumber) = RssUrl(SortNumber - 1)
            RssUrl(SortNumber - 1) = Buffer
            Try
                ' Writes entries until the first Nothing slot; WriteLine runs before the check, so
                ' the file ends with one blank line, which reload's loop skips.
                Dim filein As New System.IO.StreamWriter(CurDir)
                cnt = 0
                While True
                    filein.WriteLine(RssUrl(cnt))
                    If RssUrl(cnt) Is Nothing Then
                        Exit While
                    End If
                    cnt = cnt + 1
                End While
                filein.Close()
            Catch ex As Exception
                MessageBox.Show("並べ替え時にエラーが発生しました", "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The row text is read from Text: ListViewItem.ToString is "ListViewItem: {News}" on
            ' .NET but "ListViewItem: News" on Mono.
            selectedText = ListView2.Items(SortNumber).Text
            neighbourText = ListView2.Items(SortNumber - 1).Text
            ' The later row is removed first so that the earlier index still points at the right
            ' row.
            ListView2.Items.RemoveAt(SortNumber)
            ListView2.Items.RemoveAt(SortNumber - 1)
            ' Inserting strings creates new rows that carry only their text.
            ListView2.Items.Insert(SortNumber - 1, selectedText)
            ListView2.Items.Insert(SortNumber, neighbourText)
        End If
    End Sub

    ''' <summary>
    ''' Holds one address during the swap in Up_Click and Down_Click.
    ''' </summary>
    Public Buffer As String

    ''' <summary>
    ''' Mirror of Up_Click that swaps the selected feed with the one below it.
    ''' </summary>
    Private Sub Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Down.Click
        Try
            SortNumber = ListView2.SelectedIndices(0)
        Catch
            MessageBox.Show("並べ替え対象のRSSが選択されていません")
            Exit Sub
        End Try
        Dim selectedText As String
        Dim neighbourText As String
        ' With 5 rows, index 4 is the last.
        If ListView2.Items.Count = SortNumber + 1 Then
            MessageBox.Show("一番下のデータのため並べ替え処理を続行できません")
        Else
            Buffer = RssUrl(SortNumber)
            RssUrl(SortNumber) = RssUrl(SortNumber + 1)
            RssUrl(SortNumber + 1) = Buffer

            Try
                Dim filein As New System.IO.StreamWriter(CurDir)
                cnt = 0
                While True
                    filein.WriteLine(RssUrl(cnt))
                    If RssUrl(cnt) Is Nothing Then
                        Exit While
                    End If
                    cnt = cnt + 1
                End While
                filein.Close()
            Catch ex As Exception
                MessageBox.Show("並べ替え時にエラーが発生しました", "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            selectedText = ListView2.Items(SortNumber).Text
            neighbourText = ListView2.Items(SortNumber + 1).Text
            ' As in Up_Click, the higher index is removed first.
            ListView2.Items.RemoveAt(SortNumber + 1)
            ListView2.Items.RemoveAt(SortNumber)
            ListView2.Items.Insert(SortNumber, neighbourText)
            ListView2.Items.Insert(SortNumber + 1, selectedText)
        End If
    End Sub


    ''' <summary>
    ''' Saves the page shown in WebBrowser1 as a favourite: its address goes to Favolite.dat and a
    ''' name built from the selected feed and article rows goes to Favolite_name.dat, so line i of
    ''' each file describes the same favourite.
    ''' </summary>
    Private Sub Favolite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Favolite.Click
        Dim readline As String
        Dim readFlg As Integer
        Dim buf_favolite As System.IO.StreamReader

        'ホームページ表示判定
        Try
            ' Url is Nothing before any page loads, so the access throws and the catch shows the
            ' same message.
            If WebBrowser1.Url.AbsoluteUri.ToString = "" Then
                MessageBox.Show("ホームページが表示されていないため登録できません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("ホームページが表示されていないため登録できません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End Try

        '既に登録されているか調べる
        If System.IO.File.Exists(Directory.GetCurrentDirectory() & "\Favolite.dat") = False Then
            Exit Sub
        End If
        buf_favolite = New System.IO.StreamReader(Directory.GetCurrentDirectory() & "\Favolite.dat", System.Text.Encoding.Default)
        readFlg = 1
        ' readFlg becomes 0 when the address is already listed, which stops the add.
        While True
            readline = buf_favolite.ReadLine
            If readline = WebBrowser1.Url.AbsoluteUri.ToString Then
                buf_favolite.Close()
                readFlg = 0
                Exit While
            End If
            If readline Is Nothing Then
                buf_favolite.Close()
                Exit While
            End If

        End While
        buf_favolite.Close()
        If readFlg = 0 Then
            MessageBox.Show("既に登録済みのため登録できません")
            Exit Sub
        End If

        '登録
        Try
            WebBrowser1.Url.AbsoluteUri.ToString()
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            Dim sw As System.IO.StreamWriter
            Dim sw2 As System.IO.StreamWriter

            ' Joins the text of the last clicked feed row and article row; an index that is out of
            ' range throws before either file is opened.
            Dim name As String = ListView2.Items(bufFavolitelist1).Text & ListView1.Items(bufFavolite).Text

            ' Opened once the name is made, so a row index out of range leaves no writer open.
            sw2 = System.IO.File.AppendText(Directory.GetCurrentDirectory() & "\Favolite_name.dat")
            sw2.WriteLine(name)
            sw2.Close()

            ' The name is written first and the address second, so each name line has a matching
            ' address line.
            sw = System.IO.File.AppendText(Directory.GetCurrentDirectory() & "\Favolite.dat")
            sw.WriteLine(WebBrowser1.Url.AbsoluteUri.ToString)

            sw.Close()
            MessageBox.Show("登録完了しました", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("登録時にエラーが発生しました", "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub お気に入りToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles お気に入りToolStripMenuItem.Click
        Dim fav As New お気に入り
        fav.ShowDialog()
    End Sub
End Class
End Namespace
