Public Class SearchBooK
    Private WithEvents MySearch As New ClsSearch

    Private Sub SearchBooK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The workers end at their next check of Search_IsOff.
        Search_IsOff = "Stop"
        Me.Dispose()
    End Sub

    Private Sub SearchBooK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every rule folder is listed and ticked.
        Dim di_A As New IO.DirectoryInfo("ActConfig")
        For Each di_B As IO.DirectoryInfo In di_A.GetDirectories
            CheckedListBox1.Items.Add(di_B.Name, True)
        Next
    End Sub

    '搜索
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入搜索关键字")
            Exit Sub
        End If
        DataGridView1.Rows.Clear()
        Search_IsOff = Cfun.FormatName
        ' Entries left by a stopped search are dropped, so only the ticked rules are searched.
        Cfil.DelFile("Temp/TempSearchBook.xml")
        Dim TempXml As New Clsxml("Temp/TempSearchBook.xml")
        For Each TempAct As String In CheckedListBox1.CheckedItems
            TempXml.AddAppNode("Search", TempAct, TextBox1.Text)
        Next
        ' One thread per queued rule: each search of a rule takes one off Search_Thri, so the
        ' search has ended when it reaches 0.
        Search_Taski = CheckedListBox1.CheckedItems.Count
        Search_Thri = Search_Taski
        For I As Integer = 1 To Search_Taski
            Dim SearchThr As New System.Threading.Thread(AddressOf MySearch.start)
            SearchThr.IsBackground = True
            SearchThr.Start(Search_IsOff)
        Next
        Label2.Text = "正在搜索：" & TextBox1.Text
        Timer1.Start()
    End Sub

    '停止
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Search_IsOff = "Stop"
        Timer1.Stop()
        Label2.Text = "搜索已停止"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Search_Thri <= 0 Then
            Timer1.Stop()
            Label2.Text = "搜索结束，共找到 " & DataGridView1.Rows.Count & " 本书籍"
        End If
    End Sub

    ' Raised on a worker thread; the row is added on the form's thread.
    Private Sub MySearch_ReturnMsg(ByVal nReturn As ClsSearch.OutMsg) Handles MySearch.ReturnMsg
        Me.BeginInvoke(New Action(Of ClsSearch.OutMsg)(AddressOf AddRow), nReturn)
    End Sub
    Private Sub AddRow(ByVal nReturn As ClsSearch.OutMsg)
        DataGridView1.Rows.Add(nReturn.BookName, nReturn.BookAct, nReturn.BookUrl)
    End Sub

    '加入书架
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("没有选中记录")
            Exit Sub
        End If
        ' The folder name becomes an element name in Temp/TempDownBook.xml and Bookmark.xml, so it
        ' starts with a letter.
        Dim TempPath As String = "B" & Cfun.FormatName
        Cfil.AddFolder("Book/" & TempPath)
        Dim MyXmlFile As New Clsxml("Book/" & TempPath & "/Config.xml")
        MyXmlFile.AddAppNode("书籍信息", "书籍名称", DataGridView1.CurrentRow.Cells("书籍名称").Value)
        MyXmlFile.AddAppNode("书籍信息", "书籍地址", DataGridView1.CurrentRow.Cells("书籍地址").Value)
        MyXmlFile.AddAppNode("书籍信息", "采集规则", DataGridView1.CurrentRow.Cells("采集规则").Value)
        MyXmlFile.AddAppNode("书籍信息", "书籍作者", "")
        MyXmlFile.AddAppNode("书籍信息", "书籍状态", "")
        MyXmlFile.AddAppNode("书籍信息", "书籍封面", "../../Skin/Frontc.jpg")
        My.Computer.FileSystem.CopyFile("Mode/Book.mdb", "Book/" & TempPath & "/Book.mdb")
        Main.LoadBookShelf()
        Main.UpBookOne(TempPath)
    End Sub

End Class
