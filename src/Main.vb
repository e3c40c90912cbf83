''' <summary>
''' Main window of a book reader that keeps downloaded books as folders under Book, each holding a
''' Config.xml, a Book.mdb chapter database and per-chapter HTML pages, and shows them in the 内容
''' browser beside a chapter grid. UpBookAll and UpBookOne queue folder names in
''' Temp/TempDownBook.xml, then DownBook starts a coordinator thread that runs MyDown.Start on a
''' worker and waits for it. Down_IsOff is the shared run flag: "Stop" means idle, and any other
''' value is the token of the current run. Worker messages arrive through ReturnMsg events and are
''' passed to the window's thread with BeginInvoke before any control is touched. The Show_ values
''' record which page is open, and the page-changing methods set them before calling UpTools, which
''' enables toolbar buttons from them.
''' </summary>
Public Class Main
    Private WithEvents MyDown As New ClsDownBook
    Private WithEvents MyOutBook As New ClsOutBook
    ''' <summary>
    ''' Holds only the worker thread of the latest download run, so that the next run can wait for
    ''' it to finish before starting its own.
    ''' </summary>
    Dim DownThr(0) As Threading.Thread

    Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SysClose()
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo LoadError
        Me.Icon = New System.Drawing.Icon("ReadBook.ico")
        Control.CheckForIllegalCrossThreadCalls = False
        导航_停止.Visible = False
        内容.ObjectForScripting = Me
        内容.Navigate("about:blank")
        内容.WebBrowserShortcutsEnabled = False

        ' Downloads and exports work inside these folders, so they are created before anything
        ' else can run.
        Cfil.AddFolder(Application.StartupPath & "/Temp/TempTXT")
        Cfil.AddFolder(Application.StartupPath & "/Temp/HtmlCode")
        My.Application.DoEvents()


        LoadBookShelf()
        ' With AutoUpBook set to Yes in Config.ini, every book on the shelf is queued for update
        ' as soon as the window opens.
        If Cini.Getini("Config", "AutoUpBook", "No", Application.StartupPath & "/Config.ini") = "Yes" Then UpBookAll()
        版本.Text = "当前版本：" & Cini.Getini("Config", "Version", "V1.0", Application.StartupPath & "/Config.ini")
        If Cini.Getini("Config", "ShowLastUrl", "No", Application.StartupPath & "/Config.ini") = "Yes" Then
            Dim LastUrl As String
            ' The default "BookShelf" means the shelf was the last page, so nothing is restored
            ' and the shelf built above stays in view.
            LastUrl = Cini.Getini("Config", "LastUrl", "BookShelf", Application.StartupPath & "/User.ini")
            If LastUrl <> "BookShelf" Then
                Show_BookPath = Cini.Getini("Config", "LastBookPath", "", Application.StartupPath & "/User.ini")
                ' Dir returns an empty string when the folder is gone, so a book deleted since the
                ' last session is not reopened.
                If Dir("Book/" & Show_BookPath, FileAttribute.Directory) <> "" Then
                    Show_BookName = Cini.Getini("Config", "LastBookName", "", Application.StartupPath & "/User.ini")
                    目前正在浏览.Text = "目前正在浏览：书籍-" & Show_BookName
                    内容.Navigate(LastUrl)
                    LoadBookList(Show_BookPath)

                End If
            End If
        End If

        ' 300000 ms is five minutes, so the tick handler repeats the counter request below at that
        ' interval.
        Timer1.Interval = 300000
        Timer1.Start()
        OnLine.Navigate("http://www.bookreader.example/counts/cmscount.asp?soft=懒人读书")
        Exit Sub
LoadError:
        ' A step that fails is shown, and the rest of the window still loads.
        MsgBox(Err.Description)
        Resume Next
    End Sub
    '--------------左边菜单-----------------
    Private Sub 导航_采集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_采集.Click
        ActList.ShowDialog()
    End Sub
    Private Sub 导航_搜书_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_搜书.Click
        SearchBooK.ShowDialog()
    End Sub
    Private Sub 导航_过滤_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub 导航_书架_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_书架.Click
        RichTextBox1.Visible = False
        LoadBookShelf()
    End Sub
    Private Sub 导航_更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_更新.Click
        UpBookAll()
    End Sub
    Private Sub 导航_停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_停止.Click
        ' Setting the flag back to "Stop" makes it differ from the running token, which ends the
        ' coordinator loop in DownStart; deleting the queue file drops any titles that have not
        ' yet been fetched.
        Down_IsOff = "Stop"
        Cfil.DelFile(Application.StartupPath & "/Temp/TempDownBook.xml")
    End Sub
    Private Sub 导航_设置_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_设置.Click
        SysConfig.ShowDialog()
    End Sub
    Private Sub 生成电子书_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 生成电子书.Click
        ' Out_IsOff is set to "Start" by OutBookStart, and while it holds that value a second
        ' export dialog is refused.
        If Out_IsOff = "Start" Then
            MsgBox("上次制作电子书的任务还未完成，请耐心等待...")
        Else
            OutBook.ShowDialog()
        End If
    End Sub
    '--------------更新-----------------
    Public Sub UpBookAll()
        ' Adds one "down" node per book folder to the queue file, then starts a single run that
        ' covers them all.
        Dim ListInfo As New IO.DirectoryInfo("Book")
        Dim TempXml As New Clsxml("Temp/TempDownBook.xml")
        For Each BookFolder As IO.DirectoryInfo In ListInfo.GetDirectories()
            TempXml.AddAppNode("down", BookFolder.Name, "down")
        Next
        DownBook()
    End Sub
    Public Sub UpBookOne(ByVal path As String)
        Dim TempXml As New Clsxml("Temp/TempDownBook.xml")
        ' The folder name is queued even when a run is already going, because DownBook then
        ' returns without starting another one.
        TempXml.AddAppNode("down", path, "down")
        DownBook()
    End Sub
    Public Sub DownBook()
        Try
            ' Only one run at a time: any value other than "Stop" is the token of a run in
            ' progress, so the call does nothing.
            If Down_IsOff <> "Stop" Then Exit Sub
            DBookThr = New System.Threading.Thread(AddressOf DownStart)
            DBookThr.IsBackground = True
            ' The new token is both stored in the shared flag and passed to the thread, so the
            ' thread can later tell whether it is still the current run.
            Down_IsOff = Cfun.FormatName
            DBookThr.Start(Down_IsOff)

            RichTextBox1.Text = Nothing
            导航_更新.Visible = False
            导航_停止.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the coordinator thread with IsStop as its own token and blocks until the worker
    ''' ends, so the window stays responsive during the download.
    ''' </summary>
    Private Sub DownStart(ByVal IsStop As String)
        Try
            Dim i As Integer
            ' A run started after a stop begins once the stopped one has ended.
            If DownThr(0) IsNot Nothing Then DownThr(0).Join()
            i = 0
            ' With i going from 0 to 1 after one pass, the loop starts exactly one worker, in
            ' DownThr(0), and only when the flag still holds this run's token.
            Do While Down_IsOff = IsStop
                DownThr(i) = New System.Threading.Thread(AddressOf MyDown.Start)
                DownThr(i).IsBackground = True
                DownThr(i).Start(IsStop)

                i = i + 1
                If i > 0 Then
                    Exit Do
                End If
            Loop
            For i = 0 To 0
                DownThr(i).Join()
            Next
            ' On the window's thread, and only while no later run has taken over.
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 ' Resets the flag when it still holds this run's
                                                 ' token or when a stop already set it to "Stop".
                                                 If Down_IsOff <> IsStop And Down_IsOff <> "Stop" Then Exit Sub
                                                 Down_IsOff = "Stop"
                                                 Cfil.DelFile(Application.StartupPath & "/Temp/TempDownBook.xml")
                                                 导航_更新.Visible = True
                                                 导航_停止.Visible = False
                                                 ' Ending the message with "-|-|" gives SetStatus the
                                                 ' three parts it indexes.
                                                 SetStatus("-|-|书籍下载结束", EventArgs.Empty)
                                             End Sub))
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    '--------------更新状态-----------------
    Private Sub MyDown_ReturnMsg(ByVal nReturn As String) Handles MyDown.ReturnMsg
        ' "UpBookShelf" is a command to rebuild the shelf; any other string is a status message.
        ' Both are queued with BeginInvoke because the event is raised on the worker thread.
        If nReturn = "UpBookShelf" Then
            Me.BeginInvoke(New MethodInvoker(AddressOf LoadBookShelf))
        Else
            Me.BeginInvoke(New EventHandler(AddressOf SetStatus), New Object() {nReturn, EventArgs.Empty})
        End If
    End Sub
    Public Sub SetStatus(ByVal TempStatus As Object, ByVal e As EventArgs)
        Dim TempStatus2() As String
        ' Messages must carry at least two "|" separators, since parts 0 to 2 are read. For
        ' "a|b|c", label 1 shows a, label 2 shows b, and c replaces label 3 and starts a new log
        ' line.
        TempStatus2 = Split(TempStatus, "|")
        ToolStripStatusLabel1.Text = TempStatus2(0)
        ToolStripStatusLabel2.Text = TempStatus2(1)
        ' Text containing "→" continues the current entry: it is appended to label 3 and to the
        ' same log line instead of starting a new one.
        If InStr(TempStatus2(2), "→") Then
            ToolStripStatusLabel3.Text += TempStatus2(2)
            RichTextBox1.AppendText(TempStatus2(2))
        Else
            ToolStripStatusLabel3.Text = TempStatus2(2)
            RichTextBox1.AppendText(vbCrLf & TempStatus2(2))
        End If

    End Sub
    '--------------生成电子书-----------------
    Public Sub OutBookStart(ByVal OutList As String)
        ' Exports run on their own background thread, separate from downloads. Out_IsOff is set
        ' before the thread starts, so the menu check sees the export as busy immediately.
        Dim OutBookThr As New System.Threading.Thread(AddressOf MyOutBook.Start)
        OutBookThr.IsBackground = True
        Out_IsOff = "Start"
        OutBookThr.Start(OutList)
    End Sub
    Private Sub MyOutBook_ReturnMsg(ByVal nReturn As String) Handles MyOutBook.ReturnMsg
        Me.BeginInvoke(New EventHandler(AddressOf SetOutBookStatus), New Object() {nReturn, EventArgs.Empty})
    End Sub
    Public Sub SetOutBookStatus(ByVal TempStatus As Object, ByVal e As EventArgs)
        ToolStripStatusLabel4.Text = TempStatus
    End Sub

    Sub LoadBookShelf()
        ' Clearing the book values makes UpTools disable every toolbar button except none; on the
        ' shelf all four are off.
        Show_MainPage = "BookShelf"
        Show_BookPath = Nothing
        Show_BookUpID = Nothing
        Show_BookID = Nothing
        Show_BookDownID = Nothing
        UpTools()
        目前正在浏览.Text = "目前正在浏览：藏书架"
        Dim sTemp As String
        ' Two GB2312 templates: the page itself and a fragment that is repeated once for each book
        ' folder.
        Dim mCode As String = Cfil.ReadTxt("Mode/BookShelf.html", "GB2312")
        Dim bCode As String = Cfil.ReadTxt("Mode/BookShelfBook.html", "GB2312")
        Dim ListInfo As New IO.DirectoryInfo("Book")
        sTemp = ""
        For Each BookFolder As IO.DirectoryInfo In ListInfo.GetDirectories()
            Dim TempXml As New Clsxml("Book/" & BookFolder.Name & "/Config.xml")
            ' The fragment is appended first and its placeholders are replaced afterwards; books
            ' added earlier have no placeholders left, so only the newest copy changes.
            sTemp += Cfun.ReplaceStr(bCode, "[$书籍名称$]", TempXml.GetNodeXml("书籍信息", "书籍名称"))
            sTemp = Cfun.ReplaceStr(sTemp, "[$封面$]", TempXml.GetNodeXml("书籍信息", "书籍封面"))
            sTemp = Cfun.ReplaceStr(sTemp, "[$书籍作者$]", TempXml.GetNodeXml("书籍信息", "书籍作者"))
            sTemp = Cfun.ReplaceStr(sTemp, "[$书籍状态$]", TempXml.GetNodeXml("书籍信息", "书籍状态"))
            sTemp = Cfun.ReplaceStr(sTemp, "[$书籍路径$]", BookFolder.Name)
        Next
        mCode = mCode.Replace("[$书籍列表$]", sTemp)
        ' [$path$] lets the page refer to files under the program folder, such as cover images.
        mCode = Cfun.ReplaceStr(mCode, "[$path$]", Application.StartupPath)
        内容.DocumentText = mCode
    End Sub
    '--------------显示书籍-----------------
    Sub ShowBookPage(ByVal Path As String)
        ' On a book's info page ShowBookPage leaves Show_BookID empty, so UpTools enables only
        ' button 3 (back to the info page) and disables bookmark, previous and next.
        Show_MainPage = Application.StartupPath & "/Book/" & Path & "/Bookinfo.html"
        Show_BookPath = Path
        Show_BookUpID = Nothing
        Show_BookID = Nothing
        Show_BookDownID = Nothing
        UpTools()
        Dim TempXml As New Clsxml("Book/" & Path & "/Config.xml")
        Show_BookName = Cfun.HtmlDecode(TempXml.GetNodeXml("书籍信息", "书籍名称"))
        目前正在浏览.Text = "目前正在浏览：书籍-" & Show_BookName
        内容.Navigate(Application.StartupPath & "/Book/" & Path & "/Bookinfo.html")
        LoadBookList(Path)
    End Sub
    Sub SetBookPage(ByVal upid As String, ByVal thisid As String, ByVal downid As String)
        Show_MainPage = Application.StartupPath & "/Book/" & Show_BookPath & "/" & thisid & ".html"
        Show_BookUpID = upid
        Show_BookID = thisid
        Show_BookDownID = downid
        UpTools()
        ' "Bookinfo" is the info page, which has no chapter row to mark as read.
        If Show_BookID <> "Bookinfo" Then
            Dim data As New ClsAccess
            data.Open("Book/" & Show_BookPath & "/Book.mdb")
            ' IsNew 99 marks a chapter as read; LoadBookList treats only 11 as new, so the chapter
            ' loads un-bolded from then on.
            data.Written("Update BookList Set IsNew='99' where ID=" & Val(thisid))
            data.Close()
            For i = 0 To BookList.Rows.Count - 1
                If BookList.Rows(i).Cells("ID").Value = thisid Then
                    BookList.Rows(i).Cells("状态").Value = "Old"
                    BookList.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.0!, FontStyle.Regular)
                    BookList.Rows(i).Selected = True
                    ' Scrolls so the chosen chapter sits about 15 rows below the top: row 40 puts
                    ' row 25 first, and row 7 gives -8, which is clamped to row 0.
                    Dim num As Integer = i - 15
                    If num < 0 Then
                        num = 0
                    End If
                    BookList.FirstDisplayedScrollingRowIndex = num
                End If
            Next

        End If

    End Sub
    '--------------章节列表-----------------
    Sub LoadBookList(ByVal Path As String)
        BookList.Rows.Clear()
        Dim data As New ClsAccess
        data.Open(Application.StartupPath & "/Book/" & Path & "/Book.mdb")
        ' Builds a flat grid: one "Vol" header row per volume in Sort order, followed by that
        ' volume's chapters, also in Sort order.
        Dim rec1 As OleDb.OleDbDataReader = data.Read("Select * From BookVol Order by Sort Asc")
        If rec1.HasRows Then
            While rec1.Read
                BookList.Rows.Add("", Cfun.HtmlDecode(rec1("Title")), "Vol", "", "")
                Dim rec2 As OleDb.OleDbDataReader
                ' Chapters are matched to a volume by its title, with single quotes doubled so a
                ' title like Bob's stays inside the SQL string literal.
                rec2 = data.Read("Select * From BookList Where VolID='" & Replace(rec1("Title").ToString(), "'", "''") & "' Order by Sort Asc")
                If rec2.HasRows Then
                    While rec2.Read
                        ' Rows hold blank, title, status, ID and book folder. The ID and folder
                        ' let a click build the chapter file path, and status 11 gives "New".
                        If rec2("IsNew") = 11 Then
                            BookList.Rows.Add("", Cfun.HtmlDecode(rec2("Title")), "New", rec2("ID"), Path)
                        Else
                            BookList.Rows.Add("", Cfun.HtmlDecode(rec2("Title")), "Old", rec2("ID"), Path)
                        End If
                    End While
                End If
                rec2.Close()
            End While
        End If
        rec1.Close()
        data.Close()
        ShowBookList()
    End Sub
    Private Sub ShowBookList()
        For i = 0 To BookList.Rows.Count - 1
            ' New chapters are shown in bold; volume headers get a larger font and a sky-blue
            ' background, which marks them as headers rather than chapters.
            If BookList.Rows(i).Cells("状态").Value = "New" Then
                BookList.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.0!, FontStyle.Bold)
            End If
            If BookList.Rows(i).Cells("状态").Value = "Vol" Then
                BookList.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, FontStyle.Regular)
                BookList.Rows(i).DefaultCellStyle.BackColor = Color.SkyBlue
            End If
        Next
        If BookList.Rows.Count > 0 Then
            ' Clears the selection on the first row so that nothing looks chosen after loading.
            BookList.Rows(0).Selected = False
        End If
    End Sub
    '--------------删除书籍-----------------
    Function DelBook(ByVal BookPath As String) As Boolean
        On Error Resume Next
        Cfil.DelFolder("Book/" & BookPath)
        ' With Resume Next in force, success means no error was raised by the folder delete; the
        ' shelf is rebuilt in either case.
        DelBook = Err.Number = 0
        If Not DelBook Then MsgBox("删除书籍失败：" & Err.Description)
        LoadBookShelf()
    End Function
    Private Sub BookList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BookList.Click
        ' On the shelf page the grid holds no chapters of an open book, so clicks are ignored.
        If Show_MainPage = "BookShelf" Then Exit Sub

        ' A volume header opens nothing; the selection moves to the next row, which is the
        ' volume's first chapter if it has any.
        If BookList.CurrentRow.Cells("状态").Value = "Vol" Then
            BookList.Rows(BookList.CurrentCell.RowIndex).Selected = False
            If BookList.CurrentCell.RowIndex + 1 < BookList.Rows.Count Then BookList.Rows(BookList.CurrentCell.RowIndex + 1).Selected = True
        Else
            Dim TempID As String
            Dim TempPath As String
            TempID = BookList.CurrentRow.Cells("ID").Value
            TempPath = BookList.CurrentRow.Cells("Path").Value
            内容.Navigate(Application.StartupPath & "/Book/" & TempPath & "/" & TempID & ".html")
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        OnLine.Navigate("http://www.bookreader.example/counts/cmscount.asp?soft=懒人读书")
    End Sub

    Private Sub 内容_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles 内容.PreviewKeyDown
        ' Strings compared with Nothing in VB treat Nothing as "", so an empty ID counts as
        ' missing; both neighbours must be known before the arrow keys work.
        If Show_BookUpID <> Nothing And Show_BookDownID <> Nothing Then

            If e.KeyCode = Keys.Left Then
                内容.Navigate(Application.StartupPath & "/Book/" & Show_BookPath & "/" & Show_BookUpID & ".html")
            End If
            If e.KeyCode = Keys.Right Then
                内容.Navigate(Application.StartupPath & "/Book/" & Show_BookPath & "/" & Show_BookDownID & ".html")
            End If
        End If
    End Sub

    Private Sub StatusStrip1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusStrip1.DoubleClick
        ' Shows or hides the download log that SetStatus appends to.
        If RichTextBox1.Visible Then
            RichTextBox1.Visible = False
        Else
            RichTextBox1.Visible = True
        End If
    End Sub

    Private Sub 导航_书签_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导航_书签.Click
        ' Dir returns an empty string when Bookmark.xml does not exist, so the dialog opens only
        ' when bookmarks have been saved.
        If Dir("Bookmark.xml") = "" Then
            MsgBox("目前没有书签")
        Else
            BookMark.ShowDialog()
        End If
    End Sub
#Region "菜单"
    Private Sub 搜索小说ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 搜索小说ToolStripMenuItem.Click
        SearchBooK.ShowDialog()
    End Sub

    Private Sub 更新全部小说ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新全部小说ToolStripMenuItem.Click
        UpBookAll()
    End Sub
    Private Sub 工具栏ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 工具栏ToolStripMenuItem.Click
        ' The check mark and the toolbar's visibility are switched together so they stay in
        ' agreement.
        If 工具栏ToolStripMenuItem.Checked Then
            Tools.Visible = False
            工具栏ToolStripMenuItem.Checked = False
        Else
            Tools.Visible = True
            工具栏ToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub 章节列表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 章节列表ToolStripMenuItem.Click
        ' Same pairing for the chapter grid and its menu check mark.
        If 章节列表ToolStripMenuItem.Checked Then
            BookList.Visible = False
            章节列表ToolStripMenuItem.Checked = False
        Else
            BookList.Visible = True
            章节列表ToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub 参数设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参数设置ToolStripMenuItem.Click
        SysConfig.ShowDialog()
    End Sub

    Private Sub 采集规则设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采集规则设置ToolStripMenuItem.Click
        ActList.ShowDialog()
    End Sub

    Private Sub 制作电子书ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 制作电子书ToolStripMenuItem.Click
        If Out_IsOff = "Start" Then
            MsgBox("上次制作电子书的任务还未完成，请耐心等待...")
        Else
            OutBook.ShowDialog()
        End If
    End Sub

    Private Sub 免责申明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 免责申明ToolStripMenuItem.Click
        内容.Navigate("http://www.bookreader.example/Other/index.asp?id=1")
    End Sub

    Private Sub 官方主页ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 官方主页ToolStripMenuItem.Click
        内容.Navigate("http://www.bookreader.example")
    End Sub

    Private Sub 最新版本ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最新版本ToolStripMenuItem.Click
        内容.Navigate("http://www.bookreader.example/bbs/Show.asp?bid=1&aid=2")
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        内容.Navigate("http://www.bookreader.example/bbs/Show.asp?bid=1&aid=2")
    End Sub

    Private Sub 官方论坛ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 官方论坛ToolStripMenuItem.Click
        内容.Navigate("http://www.bookreader.example/BBs/index.asp")
    End Sub

    Private Sub 皮肤设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 皮肤设置ToolStripMenuItem.Click
        SkinRead.ShowDialog()
    End Sub
#End Region

    Private Sub UpTools()
        ' Bookmarking needs a book and a real chapter page, which excludes the info page.
        If Show_BookPath <> Nothing And Show_BookID <> Nothing And Show_BookID <> "Bookinfo" Then
            ToolStripButton1.Enabled = True
        Else
            ToolStripButton1.Enabled = False
        End If
        If Show_BookPath = Nothing Then
            ToolStripButton3.Enabled = False
        Else
            ToolStripButton3.Enabled = True
        End If
        ' Previous and next need a known neighbour ID and are turned off on the info page even
        ' when one is set.
        If Show_BookUpID = Nothing Or Show_BookID = "Bookinfo" Then
            ToolStripButton2.Enabled = False
        Else
            ToolStripButton2.Enabled = True
        End If
        If Show_BookDownID = Nothing Or Show_BookID = "Bookinfo" Then
            ToolStripButton4.Enabled = False
        Else
            ToolStripButton4.Enabled = True
        End If
    End Sub

    Private Sub Main_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the 131-pixel-wide strip inside Panel1: a panel 331 pixels wide puts its left
        ' edge at 100.
        ToolStrip2.Left = (Panel1.Width - 131) / 2
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Enabled by UpTools only on a chapter page, so a book and chapter are open when this
        ' runs.
        SysFunction.GetBookmark()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        内容.Navigate(Application.StartupPath & "/Book/" & Show_BookPath & "/Bookinfo.html")
    End Sub

    ''' <summary>
    ''' Uses the previous-chapter ID saved by SetBookPage; the button is disabled when that ID is
    ''' missing.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        内容.Navigate(Application.StartupPath & "/Book/" & Show_BookPath & "/" & Show_BookUpID & ".html")
    End Sub

    ''' <summary>
    ''' Uses the next-chapter ID saved by SetBookPage; the button is disabled when that ID is
    ''' missing.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        内容.Navigate(Application.StartupPath & "/Book/" & Show_BookPath & "/" & Show_BookDownID & ".html")
    End Sub

End Class
