Imports System.Data.OleDb
Imports System.Text.RegularExpressions
''' <summary>
''' Downloads queued books one at a time: it refreshes each book's details, merges its volume and
''' chapter list into the book's Access database, and writes HTML pages. It then fetches the body of
''' every chapter marked pending. Progress goes out through ReturnMsg.
''' </summary>
Public Class ClsDownBook
    ''' <summary>
    ''' One database wrapper is shared by every method. DownBookOne opens the book's Book.mdb before
    ''' DownBookVol, DownBookList, HtmlBookPage, OutHtml and DownBookBody run, and closes it
    ''' afterwards, so those methods depend on it already being open.
    ''' </summary>
    Dim DownDs As New ClsAccess
    ''' <summary>
    ''' Running volume order. DownBookVol resets it to 1 for each book and adds 1 for each volume it
    ''' stores.
    ''' </summary>
    Dim VolSort As Integer = 1
    ''' <summary>
    ''' Running chapter order for the whole book. It is reset only in DownBookVol, not per volume.
    ''' If volume one keeps 3 chapters, they get sorts 1 to 3 and the next volume starts at 4.
    ''' </summary>
    Dim SSort As Integer = 1
    ''' <summary>
    ''' Folder name under Book/ of the book being processed. Start sets it from the queue element's
    ''' name, and every file path below is built from it.
    ''' </summary>
    Dim Path As String
    ''' <summary>
    ''' Number of tasks still waiting after the current one was taken. It is the first field of
    ''' every status message.
    ''' </summary>
    Dim loadlist As Integer
    ''' <summary>
    ''' Status text is mostly "waiting|progress|message", with "-" when there is no percentage. The
    ''' bare value "UpBookShelf" is sent once the index page has been written.
    ''' </summary>
    Event ReturnMsg(ByVal nReturn As String)
    '开始任务

    Public Sub Start(ByVal IsStop As String)
        ' Work proceeds only while the global switch equals the value given by the caller. The
        ' chapter loop makes the same check, so changing the switch stops the run between
        ' chapters.
        If SysFunction.Down_IsOff <> IsStop Then
            Exit Sub
        End If
        Try

            '判断下载任务
            If Dir("Temp/TempDownBook.xml") = "" Then
                ' A missing queue file means there is nothing to download.
                Exit Sub
            Else
                '获取下载任务信息
                Dim TempxmlDoc As New Xml.XmlDocument
                ' The lock covers load, remove and save of the queue file, so two calls on this
                ' same instance cannot take the same task. Separate instances do not share this
                ' lock.
                SyncLock Me
                    TempxmlDoc.Load("Temp/TempDownBook.xml")
                    Dim RootNode As Xml.XmlNode = TempxmlDoc.SelectSingleNode("Root")
                    Dim down As Xml.XmlNode = RootNode.SelectSingleNode("down")
                    ' The first child of the down element is the next task, and its element name
                    ' is the book folder.
                    Dim NowDown As Xml.XmlNode = down.FirstChild
                    If NowDown Is Nothing Then
                        Exit Sub
                    Else
                        ' One is subtracted because the task taken here is removed below.
                        loadlist = down.ChildNodes.Count - 1
                        RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "正在获取任务...")
                        Path = NowDown.Name
                        ' The task is removed and saved before any download starts, so a book that
                        ' fails is not put back in the queue.
                        down.RemoveChild(NowDown)
                        TempxmlDoc.Save("Temp/TempDownBook.xml")

                    End If
                End SyncLock
                ' The download runs outside the lock, so the queue file is only held while a task
                ' is being taken.
                DownBookOne(IsStop)
                ' Recurses to take the next task. The chain ends when the file is gone, the down
                ' element is empty, or the switch no longer matches.
                Start(IsStop)

            End If

        Catch ex As Exception
            ' Path is appended so the message shows which book failed.
            MsgBox(ex.ToString & Path)
        End Try

    End Sub

    '开始下载一本书
    Private Sub DownBookOne(ByVal IsStop As String)
        Try
            ' A book without a Config.xml is skipped silently.
            If Dir("Book/" & Path & "/Config.xml") = "" Then
                Exit Sub
            End If
            ' The book config names the rule set. Its folder ActConfig/<name> holds 采集规则.xml with
            ' every extraction marker, plus the per-field filter files.
            Dim xmlBook As New Clsxml("Book/" & Path & "/Config.xml")
            Dim ActName As String = xmlBook.GetNodeXml("书籍信息", "采集规则")
            Dim XmlAct As New Clsxml("ActConfig/" & ActName & "/采集规则.xml")
            Dim BookName As String = xmlBook.GetNodeXml("书籍信息", "书籍名称")
            Dim BookUrl As String
            Dim BookListUrl As String
            Dim Isok As Boolean
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "开始下载书籍：" & BookName)
            BookUrl = xmlBook.GetNodeXml("书籍信息", "书籍地址")
            ' Refreshes the book details in Config.xml and returns the chapter list URL, or
            ' "Errr".
            BookListUrl = DownBookInfo(ActName, BookUrl, xmlBook, XmlAct)
            If BookListUrl = "Errr" Then
                Exit Sub
            End If

            '更新书籍目录
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "正在更新书籍目录")
            ' The database stays open from here on. Each early exit below closes it before
            ' leaving.
            DownDs.Open("Book/" & Path & "/Book.mdb")
            Isok = DownBookVol(BookName, BookListUrl, ActName, XmlAct)
            If Isok = False Then
                DownDs.Close()
                Exit Sub
            End If

            '生成书籍目录页
            Isok = HtmlBookPage(Path)
            If Isok = False Then
                DownDs.Close()
                Exit Sub
            End If
            RaiseEvent ReturnMsg("UpBookShelf")

            '预约下载
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "正在预约下载任务")
            ' Writes a page and a placeholder script for every pending chapter before any body is
            ' downloaded.
            OutHtml()

            '开始下载书籍内容
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "开始下载章节内容")

            Dim BookList As OleDbDataReader
            ' IsDown=99 marks a chapter as pending. The count drives the percentage; for example,
            ' i=3 with sum=12 shows FormatPercent(0.25,0), which is 25%.
            Dim sum As Integer = DownDs.Count("Select * From Booklist Where IsDown=99 Order by Sort Asc")
            Dim i As Integer
            BookList = DownDs.Read("Select * From Booklist Where IsDown=99 Order By Sort Asc")
            If BookList.HasRows Then
                i = 0
                Do While BookList.Read()
                    ' Checked before each chapter, so a stop takes effect after the chapter in
                    ' progress finishes.
                    If SysFunction.Down_IsOff <> IsStop Then
                        Exit Do
                    End If
                    i = i + 1
                    RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & FormatPercent(i / sum, 0) & "|" & "更新章节：" & SysFunction.Cfun.HtmlDecode(BookList("Title")))
                    DownBookBody(BookList("ID"), BookList("Url"), ActName, XmlAct)
                Loop
            End If
            ' The reader is closed before the database, including when the loop ends early.
            BookList.Close()
            DownDs.Close()

        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Sub

    '通过Code获取书籍信息
    Private Function DownBookInfo(ByVal ActName As String, ByVal Url As String, ByVal Xmlbook As Clsxml, ByVal XmlAct As Clsxml) As String
        Try
            Dim TempCode As String
            ' Fetches the book page using the encoding, timeout and preload settings from the rule
            ' file. "Errr" is the failure value returned by the fetch and extract helpers
            ' throughout.
            TempCode = SysFunction.CCod.GetCode(Url, XmlAct.GetNodeXml("搜索规则", "编码"), XmlAct.GetNodeXml("搜索规则", "超时时间"), XmlAct.GetNodeXml("书页规则", "书页预加载"))
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "网站连接超时！！")
                Return "Errr"
            End If
            ' Later fields are all extracted from this narrowed info block, not from the whole
            ' page.
            TempCode = SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍信息开始"), XmlAct.GetNodeXml("书页规则", "书籍信息结束"), "False")
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "源码截取出错")
                Return "Errr"
            End If
            ' Slots used: 0 name, 1 chapter list URL, 3 intro, 4 author, 5 cover, 6 status.
            Dim BookInfo(8) As String
            ' Each field goes through the same steps. First the text between the start and end
            ' markers is extracted, and the rule's include-tag flag is passed along. Then the
            ' field's own filter file is applied, and finally the result is HTML-encoded.
            BookInfo(0) = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍名称开始"), XmlAct.GetNodeXml("书页规则", "书籍名称结束"), XmlAct.GetNodeXml("书页规则", "包含书名标签")), "ActConfig/" & ActName & "/书籍名称过滤.xml"))
            ' A failure is only reported. The value, even "Errr" or empty, is still written to
            ' Config.xml further down.
            If BookInfo(0) = "Errr" Or BookInfo(0) = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍名称：" & "获取出错")
            Else
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍名称：" & BookInfo(0))
            End If
            BookInfo(4) = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍作者开始"), XmlAct.GetNodeXml("书页规则", "书籍作者结束"), XmlAct.GetNodeXml("书页规则", "包含作者标签")), "ActConfig/" & ActName & "/书籍作者过滤.xml"))
            If BookInfo(4) = "Errr" Or BookInfo(4) = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍作者：" & "获取出错")
            Else

                ' Runs of spaces and of &nbsp; are collapsed before trimming.
                BookInfo(4) = Trim(SysFunction.Cfun.ReplaceSame(BookInfo(4), " "))
                BookInfo(4) = Trim(SysFunction.Cfun.ReplaceSame(BookInfo(4), "&nbsp;"))
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍作者：" & BookInfo(4))
            End If
            BookInfo(5) = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍封面开始"), XmlAct.GetNodeXml("书页规则", "书籍封面结束"), XmlAct.GetNodeXml("书页规则", "包含封面标签")), "ActConfig/" & ActName & "/书籍封面过滤.xml"))
            If BookInfo(5) = "Errr" Or BookInfo(5) = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍封面：" & "获取出错")
            Else
                ' A cover link without a scheme gets the rule's absolute page prefix. For example,
                ' "/img/1.jpg" becomes that prefix followed by "/img/1.jpg".
                If BookInfo(5).ToLower.StartsWith("http://") = False And BookInfo(5).ToLower.StartsWith("https://") = False Then
                    BookInfo(5) = XmlAct.GetNodeXml("书页规则", "书页绝对地址") & BookInfo(5)
                End If
                Dim Imgexp As String = SysFunction.Cfun.ExtractionFileFormat(BookInfo(5))
                Dim IsDownOk As Boolean
                ' The pipes force a whole-extension match, so "JPG" is accepted after lowering
                ' while "jp" is not. Only jpg, bmp and gif are downloaded.
                If InStr("|jpg|bmp|gif|", "|" & Imgexp.ToLower & "|") Then
                    IsDownOk = SysFunction.Cfil.DownWebFile(BookInfo(5), "Book/" & Path & "/Frontc." & Imgexp)
                    If IsDownOk = True Then
                        ' The stored value is relative to the book folder. The fallback points two
                        ' levels up to the shared skin image.
                        BookInfo(5) = "Frontc." & Imgexp
                    Else
                        BookInfo(5) = "../../Skin/Frontc.jpg"
                        RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍封面：" & "下载失败")
                    End If
                Else
                    BookInfo(5) = "../../Skin/Frontc.jpg"
                    RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍封面：" & "文件格式错误")
                End If
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍封面：" & BookInfo(5))
            End If
            BookInfo(6) = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍状态开始"), XmlAct.GetNodeXml("书页规则", "书籍状态结束"), XmlAct.GetNodeXml("书页规则", "包含状态标签")), "ActConfig/" & ActName & "/书籍状态过滤.xml"))
            If BookInfo(6) = "Errr" Or BookInfo(6) = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍状态：" & "获取出错")
            Else

                BookInfo(6) = Trim(SysFunction.Cfun.ReplaceSame(BookInfo(6), " "))
                BookInfo(6) = Trim(SysFunction.Cfun.ReplaceSame(BookInfo(6), "&nbsp;"))
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍状态：" & BookInfo(6))
            End If
            ' When the chapter list is on its own page, that page's link is extracted. Otherwise
            ' the book page itself serves as the list.
            If XmlAct.GetNodeXml("书页规则", "目录在同一页") = "False" Then
                BookInfo(1) = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍目录开始"), XmlAct.GetNodeXml("书页规则", "书籍目录结束"), "False"), "ActConfig/" & ActName & "/书籍目录过滤.xml"))
            Else
                BookInfo(1) = Url
            End If
            If BookInfo(1) = "Errr" Or BookInfo(1) = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍列表地址：" & "获取出错")
            Else
                If BookInfo(1).ToLower.StartsWith("http://") = False And BookInfo(1).ToLower.StartsWith("https://") = False Then
                    ' A list link without a scheme gets the directory absolute prefix.
                    BookInfo(1) = XmlAct.GetNodeXml("目录规则", "目录绝对地址") & BookInfo(1)
                End If
                ' Trimmed first, then every &nbsp; is removed from the URL.
                BookInfo(1) = SysFunction.Cfun.ReplaceStr(Trim(BookInfo(1)), "&nbsp;", "")
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍列表地址：" & BookInfo(1))
            End If
            BookInfo(3) = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("书页规则", "书籍简介开始"), XmlAct.GetNodeXml("书页规则", "书籍简介结束"), XmlAct.GetNodeXml("书页规则", "包含简介标签")), "ActConfig/" & ActName & "/书籍简介过滤.xml"))
            If BookInfo(3) = "Errr" Or BookInfo(3) = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍简介：" & "获取出错")
            Else

                BookInfo(3) = Trim(SysFunction.Cfun.ReplaceSame(BookInfo(3), " "))
                BookInfo(3) = Trim(SysFunction.Cfun.ReplaceSame(BookInfo(3), "&nbsp;"))
                ' The stored intro stays encoded; only the status message decodes it.
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书书籍简介：" & SysFunction.Cfun.HtmlDecode(BookInfo(3)))
            End If
            ' The refreshed details are written back through AddAppNode, which the index page
            ' later reads.
            Xmlbook.AddAppNode("书籍信息", "书籍名称", BookInfo(0))
            Xmlbook.AddAppNode("书籍信息", "书籍状态", BookInfo(6))
            Xmlbook.AddAppNode("书籍信息", "书籍作者", BookInfo(4))
            Xmlbook.AddAppNode("书籍信息", "书籍简介", BookInfo(3))
            Xmlbook.AddAppNode("书籍信息", "书籍封面", BookInfo(5))
            Xmlbook.AddAppNode("书籍信息", "目录地址", BookInfo(1))
            ' The caller checks only for "Errr". An empty URL is rejected at the start of
            ' DownBookVol.
            Return BookInfo(1)
        Catch ex As Exception
            ' Any exception turns into "Errr", which makes DownBookOne stop this book.
            Return "Errr"
        End Try
    End Function

    '下载目录
    Private Function DownBookVol(ByVal BookName As String, ByVal BookListUrl As String, ByVal ActName As String, ByVal XmlAct As Clsxml) As Boolean
        Try
            ' Rejects an empty URL, and also a URL equal to the bare directory prefix, which means
            ' nothing was appended to it.
            If BookListUrl = "" Or BookListUrl = Nothing Or BookListUrl = XmlAct.GetNodeXml("目录规则", "目录绝对地址") Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍目录地址异常，无法采集！")
                Return False
            End If
            Dim TempCode As String
            TempCode = SysFunction.CCod.GetCode(BookListUrl, XmlAct.GetNodeXml("搜索规则", "编码"), XmlAct.GetNodeXml("搜索规则", "超时时间"), XmlAct.GetNodeXml("目录规则", "目录预加载"))
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "网站连接超时！！")
                Return False
            End If
            ' Only the list section between the directory markers is split into volumes and
            ' chapters.
            TempCode = SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("目录规则", "目录开始"), XmlAct.GetNodeXml("目录规则", "目录结束"), "False")
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "源码截取出错")
                Return False
            End If
            '计数归零
            SSort = 1
            ' Both counters restart for each book. SSort is then carried across all volumes.
            VolSort = 1
            '分卷处理
            If XmlAct.GetNodeXml("目录规则", "使用分卷") = "True" Then
                Dim TempVol() As String
                Dim VolName As String
                ' Element 0 is the text before the first separator and is skipped, because the
                ' loop starts at 1. If no separator is found, UBound is 0 and no volume is
                ' processed.
                TempVol = Split(TempCode, XmlAct.GetNodeXml("目录规则", "分卷分割"))
                Dim i As Integer
                For i = 1 To UBound(TempVol)
                    VolName = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempVol(i), XmlAct.GetNodeXml("目录规则", "卷名开始"), XmlAct.GetNodeXml("目录规则", "卷名结束"), XmlAct.GetNodeXml("目录规则", "包含分卷标签")), "ActConfig/" & ActName & "/分卷名称过滤.xml"))
                    ' The book name is removed from volume titles so that titles stay short.
                    If BookName <> "" And InStr(VolName, BookName) Then
                        VolName = VolName.Replace(BookName, "")
                    End If
                    VolName = Trim(SysFunction.Cfun.ReplaceSame(VolName, " "))
                    ' An empty title is skipped without using up a VolSort number.
                    If VolName = "" Then
                        Continue For
                    End If
                    ' The volume title acts as the key, so an existing row only gets its Sort
                    ' refreshed. Quotes are doubled so the text fits in the SQL literal.
                    If VolName = "Errr" Then
                        RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "获取分卷名称失败！！")
                    Else
                        '判断卷名是否已存在
                        If DownDs.Isrepeated("Select * From BookVol Where Title='" & VolName.Replace("'", "''") & "'") = True Then
                            '存在就更新
                            DownDs.Written("Update BookVol Set Sort=" & VolSort & " where Title='" & VolName.Replace("'", "''") & "'")
                        Else
                            '不存在就插入
                            DownDs.Written("Insert Into BookVol(Title,Sort) Values('" & VolName.Replace("'", "''") & "'," & VolSort & ")")
                        End If
                        ' This volume's chunk is parsed for chapters. The volume title is stored
                        ' as each chapter's VolID, which HtmlBookPage matches on.
                        DownBookList(TempVol(i), VolName, BookListUrl, BookName, ActName, XmlAct)
                        VolSort = VolSort + 1
                    End If
                Next
            Else
                ' Without volume splitting, every chapter goes into a single volume titled 正文.
                If DownDs.Isrepeated("Select * From BookVol Where Title='正文'") = True Then
                    '存在就更新
                    DownDs.Written("Update BookVol Set Sort=" & VolSort & " where Title='正文'")
                Else
                    '不存在就插入
                    DownDs.Written("Insert Into BookVol(Title,Sort) Values('正文'," & VolSort & ")")
                End If
                ' The whole list section is treated as that one volume's chunk.
                DownBookList(TempCode, "正文", BookListUrl, BookName, ActName, XmlAct)

            End If
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→√")
            Return True
        Catch ex As Exception
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "书籍目录更新出错：" & ex.Message)
            ' The caller closes the database and stops this book when False comes back.
            Return False
        End Try

    End Function

    '下载章节列表
    Public Sub DownBookList(ByVal TempCode As String, ByVal VolName As String, ByVal BookListUrl As String, ByVal BookName As String, ByVal ActName As String, ByVal XmlAct As Clsxml)
        Dim TempList() As String
        Dim ListSQL As OleDbDataReader
        Dim ListName As String
        Dim ListUrl As String
        Dim TempUrl As String
        ' Element 0, the text before the first chapter separator, is skipped by the loop starting
        ' at 1.
        TempList = Split(TempCode, XmlAct.GetNodeXml("目录规则", "章节分割"))

        Dim i As Integer

        For i = 1 To UBound(TempList)

            ListName = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempList(i), XmlAct.GetNodeXml("目录规则", "章节名称开始"), XmlAct.GetNodeXml("目录规则", "章节名称结束"), XmlAct.GetNodeXml("目录规则", "包含章名标签")), "ActConfig/" & ActName & "/章节名称过滤.xml"))
            ' Volume and book names are removed from the chapter title. For example, "Vol 1
            ' Chapter 3" under volume "Vol 1" becomes "Chapter 3" after trimming.
            If InStr(ListName, VolName) Then
                ListName = ListName.Replace(VolName, "")
            End If
            If BookName <> "" And InStr(ListName, BookName) Then
                ListName = ListName.Replace(BookName, "")
            End If
            ListName = Trim(SysFunction.Cfun.ReplaceSame(ListName, " "))
            ListName = Trim(SysFunction.Cfun.ReplaceSame(ListName, "&nbsp;"))
            ' Empty or failed titles are skipped without using up an SSort number.
            If ListName = "" Then
                Continue For
            End If
            If ListName = "Errr" Then
                Continue For
            End If

            TempUrl = SysFunction.Cfun.HtmlEncode(SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempList(i), XmlAct.GetNodeXml("目录规则", "章节地址开始"), XmlAct.GetNodeXml("目录规则", "章节地址结束"), XmlAct.GetNodeXml("目录规则", "包含章链标签")), "ActConfig/" & ActName & "/章节地址过滤.xml"))
            ' A chapter without a usable link is skipped and gets no sort number.
            If TempUrl = "Errr" Or TempUrl = "" Then
                Continue For
            End If
            ' A link containing a slash but no scheme gets the body absolute prefix. A bare file
            ' name resolves against the list page's folder: a list URL ending in
            ' .../book/index.html with the name 12.html gives .../book/12.html.
            If InStr(TempUrl, "/") Then
                '提取绝对地址
                If TempUrl.ToLower.StartsWith("http://") = False And TempUrl.ToLower.StartsWith("https://") = False Then
                    TempUrl = XmlAct.GetNodeXml("正文规则", "正文绝对地址") & TempUrl
                End If
            Else


                TempUrl = Left(BookListUrl, InStrRev(BookListUrl, "/") - 1) & "/" & TempUrl
            End If
            ListUrl = TempUrl
            ' Chapters are matched by title alone, so repeated titles in a list land on one row.
            ListSQL = DownDs.Read("Select * From BookList Where Title='" & ListName.Replace("'", "''") & "'")
            '判断章节是否重复
            If ListSQL.HasRows Then
                '存在的情况下判断顺序是否一致
                ListSQL.Read()
                ' A row is rewritten only when its position changed. It is then marked pending
                ' again with the new URL, while unchanged chapters keep their download state.
                If ListSQL("Sort") <> SSort Then
                    '更新排序与地址
                    DownDs.Written("Update BookList Set Sort='" & SSort & "',Url='" & ListUrl.Replace("'", "''") & "',IsDown=99 where Title='" & ListName.Replace("'", "''") & "'")
                End If
            Else
                ' New rows start as pending. Here 99 means not yet done and 11 means yes, the same
                ' codes DownBookBody writes.
                DownDs.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsVIP,IsNew) Values('" & ListName.Replace("'", "''") & "','" & VolName.Replace("'", "''") & "'," & SSort & ",'" & ListUrl.Replace("'", "''") & "','99','99','99','11')")
            End If
            ListSQL.Close()
            ' The counter moves only for kept chapters, so Sort stays a gapless position across
            ' the whole book.
            SSort = SSort + 1
        Next
    End Sub

    '下载前更新HTML
    Private Sub OutHtml()
        Dim ListSQL As OleDbDataReader
        Dim NextID As OleDbDataReader
        Dim UpID As OleDbDataReader
        ' The pending set is the same one DownBookOne walks afterwards, so each chapter about to
        ' be fetched already has a page.
        ListSQL = DownDs.Read("Select * From Booklist Where IsDown=99 Order By Sort Asc")

        If ListSQL.HasRows Then
            Dim ContentHtml As String
            ' The template is read once and copied for each chapter.
            ContentHtml = SysFunction.Cfil.ReadTxt("Mode/Content.html", "GB2312")
            Dim TempContent As String
            Do While ListSQL.Read()
                ' This loop compares the switch with the literal "Stop" rather than with a value
                ' passed in by the caller.
                If SysFunction.Down_IsOff = "Stop" Then
                    Exit Do
                End If
                TempContent = ContentHtml
                If Not ListSQL("Title") Is DBNull.Value Then
                    ' Titles are stored encoded and are decoded for display.
                    TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$章节名称$]", SysFunction.Cfun.HtmlDecode(ListSQL("Title")))
                End If
                '取得正文
                TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$章节内容$]", "<script src='" & ListSQL("ID") & ".txt'></script>")
                ' The body slot loads <ID>.txt as a script, so later downloads only need to
                ' rewrite that file and not the page.
                TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$当前ID$]", ListSQL("ID"))

                '上一章
                UpID = DownDs.Read("Select * From BookList Where Sort<" & ListSQL("Sort") & " Order By Sort Desc")
                If UpID.HasRows Then
                    UpID.Read()
                    TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$上章ID$]", UpID("ID"))
                Else
                    TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$上章ID$]", "Bookinfo")
                End If
                UpID.Close()
                '下一章
                NextID = DownDs.Read("Select * From BookList Where Sort>" & ListSQL("Sort") & " Order By Sort Asc")
                If NextID.HasRows Then
                    NextID.Read()
                    TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$下章ID$]", NextID("ID"))
                Else
                    TempContent = SysFunction.Cfun.ReplaceStr(TempContent, "[$下章ID$]", "Bookinfo")
                End If
                NextID.Close()


                SysFunction.Cfil.SaveTxt("Book/" & Path & "/" & ListSQL("ID") & ".html", TempContent, "GB2312")

                '生成预约下载TXT
                SysFunction.Cfil.SaveTxt("Book/" & Path & "/" & ListSQL("ID") & ".txt", "document.write('对不起！你查看的章节没有下载');", "GB2312")
            Loop
        End If
        ListSQL.Close()
        ' Reports completion even when the loop stopped early or found no rows.
        RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→√")
    End Sub

    '下载章节
    Public Sub DownBookBody(ByVal BodyID As Integer, ByVal BodyUrl As String, ByVal ActName As String, ByVal XmlAct As Clsxml)
        Try
            ' Status flags use 99 for no and 11 for yes. They are only upgraded when the matching
            ' step succeeds.
            Dim IsImg As Integer = 99
            Dim IsTxt As Integer = 99
            Dim IsVip As Integer = 99
            Dim IsDown As Integer = 99
            Dim xmlcontent As String
            Dim Content As String
            Dim contentcode As String
            Dim TempCode As String
            ' Stored URLs are HTML-encoded and are decoded before the fetch.
            TempCode = SysFunction.CCod.GetCode(SysFunction.Cfun.HtmlDecode(BodyUrl), XmlAct.GetNodeXml("搜索规则", "编码"), XmlAct.GetNodeXml("搜索规则", "超时时间"), XmlAct.GetNodeXml("正文规则", "章节预加载"))
            ' Leaving early skips the database update, so the chapter stays pending for a later
            ' run.
            If TempCode = "Errr" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→×")
                Exit Sub
            End If
            ' The body filter is applied now and again after the embedded files are inlined.
            Content = SysFunction.Cfun.BadWordReplace(SysFunction.Cfun.Extract(TempCode, XmlAct.GetNodeXml("正文规则", "章节内容开始"), XmlAct.GetNodeXml("正文规则", "章节内容结束"), "False"), "ActConfig/" & ActName & "/章节内容过滤.xml")
            If Content = "Errr" Or Content = "" Then
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→×")
                Exit Sub
            End If
            '下载文本与图片
            Try
                ' Both options are read from Config.ini in the startup folder and default to Yes.
                If SysFunction.Cini.Getini("Config", "IsDownTxt", "Yes", Application.StartupPath & "/Config.ini") = "Yes" Then
                    ' External text is inlined before images are handled, so images inside that
                    ' text are downloaded as well.
                    xmlcontent = DownTXTContent(Content, ActName)
                    If xmlcontent = "Errr" Then
                        RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→▲" & "TXT章节下载失败")
                    Else
                        IsTxt = 11
                        Content = xmlcontent
                    End If

                End If
                If SysFunction.Cini.Getini("Config", "IsDownImg", "Yes", Application.StartupPath & "/Config.ini") = "Yes" Then
                    ' On failure, Content keeps its remote image links and IsImg stays 99.
                    contentcode = DownImgContent(Content, BodyUrl, XmlAct)
                    If contentcode = "Errr" Then
                        RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→▲" & "图片下载失败")
                    Else
                        IsImg = 11
                        Content = contentcode
                    End If

                End If
            Catch ex As Exception
                ' Because of this inner catch, a failure in either step still lets the chapter
                ' text be saved.
                RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→▲" & "图文识别出错")
            End Try

            Content = SysFunction.Cfun.BadWordReplace(Content, "ActConfig/" & ActName & "/章节内容过滤.xml")
            '后期检测章节是否符合标准从而判断是否为VIP章节
            If (XmlAct.GetNodeXml("正文规则", "VIP章节标识") <> Nothing And XmlAct.GetNodeXml("正文规则", "VIP章节标识") <> "") And InStr(Content, XmlAct.GetNodeXml("正文规则", "VIP章节标识")) Then
                Content = "对不起！此章为VIP章节，无法下载。"
                IsVip = 11
            Else
                IsDown = 11
            End If
            ' The body is wrapped in document.write so the script tag on the chapter page renders
            ' it.
            SysFunction.Cfil.SaveTxt("Book/" & Path & "/" & BodyID & ".txt", "document.write('" & SysFunction.Cfun.unhtmllist(Content) & "');", "GB2312")
            '更新数据库
            DownDs.Written("Update BookList Set IsDown=" & IsDown & ",IsImg=" & IsImg & ",IsTxt=" & IsTxt & " Where ID=" & BodyID)
            RaiseEvent ReturnMsg("等待中任务：" & loadlist & "|" & "-" & "|" & "→√")


            Dim downsleep As String
            ' Sets a pause in seconds after each chapter, read from Config.ini by a relative path.
            ' A value CInt cannot convert goes to the message box after the chapter was already
            ' saved.
            downsleep = SysFunction.Cini.Getini("Config", "DownSleep", "0", "Config.ini")
            If downsleep <> "0" Then
                System.Threading.Thread.Sleep(CInt(downsleep) * 1000)
            End If
        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Sub

    '下载章节TXT文本实体
    Public Function DownTXTContent(ByVal TempCode As String, ByVal ActName As String) As String

        Try
            ' Matches script tags whose src ends in .txt, quoted or bare. Group 1 holds the quote,
            ' group 2 the URL, and \1 requires the same closing quote.
            Dim r As New Regex("(?is)<script.*?src=(['""]?)([^\s'"">]+\.(?:txt))\1[^>]*>")
            ' NextMatch keeps scanning the original text, so the replacements below do not shift
            ' later matches.
            Dim m As Match = r.Match(TempCode)
            Do While m.Success
                ' The rule file is reloaded for each match to get the file encoding and call
                ' markers.
                Dim XmlActT As New Clsxml("ActConfig/" & ActName & "/采集规则.xml")
                Dim TxtUrl As String = m.Groups(2).Value
                Dim TxtName As String = SysFunction.Cfun.FormatName
                If SysFunction.Cfil.DownWebFile(TxtUrl, "Temp/TempTXT/" & TxtName & ".txt") = True Then
                    Dim TxtContent As String = SysFunction.Cfil.ReadTxt("Temp/TempTXT/" & TxtName & ".txt", XmlActT.GetNodeXml("正文规则", "TXT文件编码"))
                    ' The document.write wrapper is stripped so only the inner text is inlined.
                    TxtContent = SysFunction.Cfun.ReplaceStr(TxtContent, "document.write('", "")
                    TxtContent = SysFunction.Cfun.ReplaceStr(TxtContent, "');", "")
                    SysFunction.Cfil.DelFile("Temp/TempTXT/" & TxtName & ".txt")
                    ' The URL text is replaced by the file's content, and then every configured
                    ' call start and end marker is removed.
                    TempCode = TempCode.Replace(TxtUrl, TxtContent)
                    TempCode = SysFunction.Cfun.ReplaceStr(TempCode, XmlActT.GetNodeXml("正文规则", "TXT调用开始"), "")
                    TempCode = SysFunction.Cfun.ReplaceStr(TempCode, XmlActT.GetNodeXml("正文规则", "TXT调用结束"), "")
                Else
                    ' One failed file download makes the whole result "Errr", and the caller then
                    ' keeps its original content.
                    Return "Errr"
                End If
                m = m.NextMatch()
            Loop
            Return TempCode
        Catch ex As Exception
            ' On an exception, the text built so far is returned instead of "Errr", so the caller
            ' counts it as success.
            Return TempCode
        End Try
    End Function

    '下载章节图片实体
    Public Function DownImgContent(ByVal TempCode As String, ByVal BodyUrl As String, ByVal XmlAct As Clsxml) As String
        '开始为下载图片
        Try
            Dim matchString As String
            ' Matches every img tag and captures the src value, quoted or bare, in group 2.
            Dim r As New Regex("(?is)<img.*?src=(['""]?)([^\s'"">]+)\1[^>]*>")
            Dim m As Match = r.Match(TempCode)
            Do While m.Success
                matchString = m.Groups(2).Value
                Dim FormatNames As String = SysFunction.Cfun.FormatName
                Dim SaveImg As String = matchString
                ' Links are resolved the same way as chapter links, but against the chapter page's
                ' folder.
                If InStr(SaveImg, "/") Then
                    '提取绝对地址
                    If SaveImg.ToLower.StartsWith("http://") = False And SaveImg.ToLower.StartsWith("https://") = False Then
                        SaveImg = XmlAct.GetNodeXml("正文规则", "正文绝对地址") & SaveImg
                    End If
                Else
                    SaveImg = Left(BodyUrl, InStrRev(BodyUrl, "/") - 1) & "/" & SaveImg
                End If
                Dim Imgexp As String = SysFunction.Cfun.ExtractionFileFormat(SaveImg)
                ' Any image that is not jpg, bmp or gif fails the whole chapter's image step, even
                ' if earlier images were already saved.
                If InStr("|jpg|bmp|gif|", "|" & Imgexp.ToLower & "|") Then
                    If SysFunction.Cfil.DownWebFile(SaveImg, "Book/" & Path & "/" & FormatNames & "." & Imgexp) = True Then
                        ' A single-quoted src is first swapped for the double-quoted local name,
                        ' then every remaining occurrence is replaced. For example, 'pic/a.gif'
                        ' becomes "N.gif", where N is the FormatName value.
                        TempCode = TempCode.Replace("'" & matchString & "'", """" & FormatNames & "." & Imgexp & """")
                        TempCode = TempCode.Replace(matchString, FormatNames & "." & Imgexp)
                    Else
                        Return "Errr"
                    End If
                Else
                    Return "Errr"
                End If

                m = m.NextMatch()
            Loop
            Return TempCode
        Catch ex As Exception
            Return "Errr"
        End Try
    End Function

    '书籍目录页面
    Public Function HtmlBookPage(ByVal Path As String) As Boolean
        Try
            Dim HtmlCode As String
            HtmlCode = SysFunction.Cfil.ReadTxt("Mode/Bookinfo.html", "GB2312")
            ' The parameter shadows the Path field. DownBookOne passes that same field in.
            Dim xmlconfig As New Clsxml("Book/" & Path & "/Config.xml")
            HtmlCode = SysFunction.Cfun.ReplaceStr(HtmlCode, "[$书籍名称$]", SysFunction.Cfun.HtmlDecode(xmlconfig.GetNodeXml("书籍信息", "书籍名称")))
            HtmlCode = SysFunction.Cfun.ReplaceStr(HtmlCode, "[$作者$]", SysFunction.Cfun.HtmlDecode(xmlconfig.GetNodeXml("书籍信息", "书籍作者")))
            HtmlCode = SysFunction.Cfun.ReplaceStr(HtmlCode, "[$内容简介$]", SysFunction.Cfun.HtmlDecode(xmlconfig.GetNodeXml("书籍信息", "书籍简介")))
            HtmlCode = SysFunction.Cfun.ReplaceStr(HtmlCode, "[$状态$]", SysFunction.Cfun.HtmlDecode(xmlconfig.GetNodeXml("书籍信息", "书籍状态")))
            HtmlCode = SysFunction.Cfun.ReplaceStr(HtmlCode, "[$封面$]", SysFunction.Cfun.HtmlDecode(xmlconfig.GetNodeXml("书籍信息", "书籍封面")))

            ' Volumes are listed in Sort order, each followed by its chapters, matched by VolID to
            ' the volume title.
            Dim Vol As OleDbDataReader = DownDs.Read("Select * From BookVol Order by Sort Asc")
            Dim BookList As OleDbDataReader
            Dim Content As String = "<div class=BookList>"
            If Vol.HasRows Then
                Do While Vol.Read
                    Content = Content & "<div class=Vol>" & SysFunction.Cfun.HtmlDecode(Vol("Title")) & "</div>"
                    '遍历书籍目录
                    BookList = DownDs.Read("Select * From BookList Where VolID='" & Replace(Vol("Title"), "'", "''") & "' Order by Sort Asc")
                    If BookList.HasRows Then
                        Do While BookList.Read
                            Content = Content & "<a class=""Pg"" href=""" & BookList("ID") & ".html"">" & SysFunction.Cfun.HtmlDecode(BookList("Title")) & "</a>"
                        Loop
                    Else
                        ' A volume without chapters gets a notice line instead of links.
                        Content = Content & "<div class=Vol>没有章节！</div>"
                    End If
                    BookList.Close()
                Loop
            End If
            Content = Content & "</div>"
            HtmlCode = SysFunction.Cfun.ReplaceStr(HtmlCode, "[$书籍目录$]", Content)
            Vol.Close()

            ' The page is written into the book folder, next to the chapter pages it links to.
            SysFunction.Cfil.SaveTxt("Book/" & Path & "/Bookinfo.html", HtmlCode, "GB2312")
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' False makes DownBookOne close the database and stop before any chapter bodies are
            ' fetched.
            Return False
        End Try
    End Function
End Class
