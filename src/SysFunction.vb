' Shared helper objects, status flags and the current book's display values live here, and the two
' classes read and reset them. ClsOutBook turns each stored book into one text file: it walks the
' book's volumes and their chapters from its database, and it reports progress through its
' ReturnMsg event. ClsSearch takes site/keyword pairs one at a time from a temporary XML queue and
' scrapes each site's search results using that site's rule file. It raises one event per book
' found. A search keeps going only while Search_IsOff still equals the token that was passed to
' start.
Imports System.Threading
Imports System.Web
Module SysFunction
    Public Cfun As New ClsFunction
    Public Cfil As New ClsFile
    Public CCod As New ClsGetWebCode

    Public Cini As New Clsini

    ''' <summary>
    ''' Holds "Stop", or the token (Cfun.FormatName) of the search that is running.
    ''' </summary>
    Public Search_IsOff As String = "Stop" 'Run  Stop Close
    Public Search_Thri As Integer = 0
    Public Search_Taski As Integer = 0

    Public Down_IsOff As String = "Stop" 'Run  Stop Close
    Public DBookThr As Thread

    Public Out_IsOff As String = "Stop"

    Public Show_MainPage As String
    Public Show_MainList As String
    Public Show_BookName As String
    Public Show_BookUpID As String
    Public Show_BookPath As String
    Public Show_BookID As String
    Public Show_BookDownID As String

    Public Sub SysClose() '系统关闭
        ' The last page and book are saved to User.ini only when Config.ini sets ShowLastUrl to
        ' exactly "Yes"; a missing key reads as "No", so nothing is saved.
        If Cini.Getini("Config", "ShowLastUrl", "No", Application.StartupPath & "/Config.ini") = "Yes" Then
            Cini.Writeini("Config", "LastUrl", Show_MainPage, Application.StartupPath & "/User.ini")
            Cini.Writeini("Config", "LastBookPath", Show_BookPath, Application.StartupPath & "/User.ini")
            Cini.Writeini("Config", "LastBookName", Show_BookName, Application.StartupPath & "/User.ini")
        End If
    End Sub
    Public Sub SelectTXT(ByVal TxtBox As RichTextBox, ByVal Str As String, ByVal Colors As System.Drawing.Color, ByVal IsOne As Boolean) '文本特殊处理
        Dim intSearchPos As Long
        Do
            ' InStr is 1-based and case-insensitive here. Each new search starts one character
            ' after the previous match start, so overlapping matches are colored too: "aa" in
            ' "aaa" matches at 1 and 2.
            intSearchPos = InStr(intSearchPos + 1, TxtBox.Text, Str, CompareMethod.Text)
            If intSearchPos = 0 Then
                Exit Do
            End If
            ' The RichTextBox selection is 0-based, hence the minus one.
            TxtBox.SelectionStart = intSearchPos - 1
            TxtBox.SelectionLength = Len(Str)
            TxtBox.SelectionColor = Colors

            ' With IsOne set, only the first occurrence is colored.
            If IsOne = True Then Exit Do

        Loop
    End Sub

    Public Sub GetBookmark()
        Dim Cxml As New Clsxml("Bookmark.xml")
        If Cxml.AddAppNode(Show_BookPath, "M" & Show_BookID, Show_BookID) Then
            MsgBox("书签添加成功")
        Else
            MsgBox("书签添加失败")
        End If
    End Sub

End Module

Public Class ClsOutBook
    Public Event ReturnMsg(ByVal nReturn As String)

    Sub Start(ByVal OutList As String)
        Dim MyAccess As ClsAccess = Nothing
        Try
            RaiseEvent ReturnMsg("开始制作电子书")
            ' Index 0 is skipped, so the list is expected to start with a separator: "|A|B" splits
            ' to "", "A", "B", and only A and B are exported.
            Dim TempArray() As String : TempArray = Split(OutList, "|")
            For I As Integer = 1 To UBound(TempArray)
                Dim MyXmlFile As Clsxml = New Clsxml("Book/" & TempArray(I) & "/Config.xml")
                Dim TempBookName As String = Cfun.HtmlDecode(MyXmlFile.GetNodeXml("书籍信息", "书籍名称"))
                RaiseEvent ReturnMsg("0%←" & TempBookName)
                Dim TempPath As String = "Ebook/" & ToFileName(TempBookName) & ".txt"
                ' Any old output is deleted first, because every later write appends to the file.
                If Not Dir(TempPath) = "" Then Call Cfil.DelFile(TempPath)
                My.Computer.FileSystem.WriteAllText(TempPath, TempBookName & vbCrLf, True)
                MyAccess = New ClsAccess : Call MyAccess.Open("Book/" & TempArray(I) & "/Book.mdb")
                ' The total counts every chapter row, but only chapters whose VolID matches a
                ' volume title are written. The percentage can therefore stop short of 100%.
                Dim TempCount As Integer = MyAccess.Count("Select * From BookList Order by Sort Asc")
                Dim TempIndex As Integer = 0
                Dim MyBookVol As OleDb.OleDbDataReader : MyBookVol = MyAccess.Read("Select * From BookVol Order by Sort Asc")
                If MyBookVol.HasRows Then
                    Do While MyBookVol.Read
                        My.Computer.FileSystem.WriteAllText(TempPath, Cfun.HtmlDecode(MyBookVol.Item("Title")) & vbCrLf, True)
                        ' Single quotes in the volume title are doubled so the title can sit
                        ' inside the SQL string literal.
                        Dim MyBookList As OleDb.OleDbDataReader : MyBookList = MyAccess.Read("Select * From BookList Where VolID='" & MyBookVol.Item("Title").ToString.Replace("'", "''") & "' Order by Sort Asc")
                        If MyBookList.HasRows Then
                            Do While MyBookList.Read
                                My.Computer.FileSystem.WriteAllText(TempPath, Cfun.HtmlDecode(MyBookList.Item("Title")) & vbCrLf, True)
                                ' The chapter text file is read as GB2312 and passed through
                                ' OutBookReplace before it is appended.
                                My.Computer.FileSystem.WriteAllText(TempPath, Cfun.OutBookReplace(Cfil.ReadTxt("Book/" & TempArray(I) & "/" & MyBookList.Item("ID") & ".txt", "GB2312")), True)
                                TempIndex += 1
                                ' Progress is chapters written over the total, with no decimals:
                                ' for example, 10 of 40 is reported as "25%".
                                RaiseEvent ReturnMsg(FormatPercent(TempIndex / TempCount, 0, TriState.True) & "←" & TempBookName)
                            Loop
                        End If : MyBookList.Close()
                    Loop
                End If : MyBookVol.Close()
                MyAccess.Close()
                FileClose()
                RaiseEvent ReturnMsg("电子书：" & TempBookName & " 制作完成")
            Next
            RaiseEvent ReturnMsg("所有电子书制作完成")
            ' This is set once every book finishes, or on an exception below.
            Out_IsOff = "Stop"
        Catch ex As Exception
            ' A failed book lets its database go, and the next e-book may still be made.
            If MyAccess IsNot Nothing Then MyAccess.Close()
            Out_IsOff = "Stop"
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each character that is invalid in a file name becomes "_", so "A:B?" becomes "A_B_". A
    ''' Nothing name is returned unchanged.
    ''' </summary>
    Private Shared Function ToFileName(ByVal Name As String) As String
        If Name Is Nothing Then Return Name
        For Each C As Char In IO.Path.GetInvalidFileNameChars()
            Name = Name.Replace(C, "_"c)
        Next
        Return Name
    End Function
End Class

Public Class ClsSearch
    Private IsStop As String
    Public Structure OutMsg
        Dim BookName As String
        Dim BookAct As String
        Dim BookUrl As String
    End Structure : Public OutStr As OutMsg
    Public Event ReturnMsg(ByVal nReturn As OutMsg)
    Sub start(ByVal TempStop As String)
        IsStop = TempStop
        ' The call returns at once if another run changed or stopped the shared token.
        If Not Search_IsOff = IsStop Then Exit Sub
        If Dir("Temp/TempSearchBook.xml") = "" Then Exit Sub
        Dim MyXmlDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument
        Dim TempActName As String
        Dim TempSearchKey As String
        ' Locking this instance keeps the load, remove-first-child and save steps together for
        ' callers that share the object, so each queued entry is taken once.
        SyncLock Me
            Call MyXmlDoc.Load("Temp/TempSearchBook.xml")
            Dim MyRoot As Xml.XmlNode : MyRoot = MyXmlDoc.SelectSingleNode("Root")
            Dim MyParentNode As Xml.XmlNode : MyParentNode = MyRoot.SelectSingleNode("Search")
            Dim MyChildNode As Xml.XmlNode : MyChildNode = MyParentNode.FirstChild
            ' The queue is empty, so the run ends here and the lock is released on exit.
            If MyChildNode Is Nothing Then Exit Sub
            TempActName = MyChildNode.Name
            TempSearchKey = MyChildNode.InnerText
            Call MyParentNode.RemoveChild(MyChildNode)
            Call MyXmlDoc.Save("Temp/TempSearchBook.xml")
        End SyncLock
        ' The site is searched after the lock is released. The call then recurses to take the next
        ' entry until the queue is empty or the token changes.
        Call SearchBookOne(TempActName, TempSearchKey)
        Call start(IsStop)
    End Sub

    Private Sub SearchBookOne(ByVal ActName As String, ByVal SearchKey As String)
        Dim XmlFile As Clsxml
        XmlFile = New Clsxml("ActConfig/" & ActName & "/采集规则.xml")
        If Not Search_IsOff = IsStop Then Exit Sub
        ' The {$Key$} placeholder is replaced with the trimmed keyword, URL-encoded in the
        ' encoding named by the site's rule file.
        Dim SearchUrl As String = XmlFile.GetNodeXml("搜索规则", "搜书地址").Replace("{$Key$}", HttpUtility.UrlEncode(Trim(SearchKey), System.Text.Encoding.GetEncoding(XmlFile.GetNodeXml("搜索规则", "编码"))))
        Dim SearchListHtmlCode As String = CCod.GetCode(SearchUrl, XmlFile.GetNodeXml("搜索规则", "编码"), XmlFile.GetNodeXml("搜索规则", "超时时间"), XmlFile.GetNodeXml("搜索规则", "搜索预加载"))
        ' "Errr" is the failure value that the fetch and extract helpers return.
        If SearchListHtmlCode = "Errr" Then Search_Thri -= 1 : Exit Sub
        SearchListHtmlCode = Cfun.Extract(SearchListHtmlCode, XmlFile.GetNodeXml("搜索规则", "搜索列表开始"), XmlFile.GetNodeXml("搜索规则", "搜索列表结束"), "False")
        If SearchListHtmlCode = "Errr" Then Search_Thri -= 1 : Exit Sub
        ' The result block is split into one piece per book, using the site's separator.
        Dim Arr() As String : Arr = Split(SearchListHtmlCode, XmlFile.GetNodeXml("搜索规则", "书籍分割"))
        For I As Integer = 0 To UBound(Arr)
            If Not Search_IsOff = IsStop Then Exit Sub
            Dim TempBookName As String = Cfun.BadWordReplace(Cfun.Extract(Arr(I), XmlFile.GetNodeXml("搜索规则", "书名开始"), XmlFile.GetNodeXml("搜索规则", "书名结束"), "False"), "ActConfig/" & ActName & "/书籍名称过滤.xml")
            ' A piece with no extractable or filtered name is skipped, and the loop moves on.
            If TempBookName = "Errr" Or TempBookName = "" Then Continue For
            Dim TempBookUrl As String = Cfun.BadWordReplace(Cfun.Extract(Trim(Arr(I)), XmlFile.GetNodeXml("搜索规则", "书页开始"), XmlFile.GetNodeXml("搜索规则", "书页结束"), "False"), "ActConfig/" & ActName & "/书籍地址过滤.xml")
            If TempBookUrl = "Errr" Or TempBookUrl = "" Then Continue For
            ' A relative link is joined onto the site's absolute base from the book page rules.
            ' For example, "book/12" becomes that base followed by "book/12".
            If Not TempBookUrl.ToLower.StartsWith("http://") And Not TempBookUrl.ToLower.StartsWith("https://") Then TempBookUrl = XmlFile.GetNodeXml("书页规则", "书页绝对地址") & TempBookUrl
            Call SetStatus(TempBookName, ActName, TempBookUrl)
        Next
        ' A failed fetch or extract also takes one off; only a stopped search leaves without it.
        Search_Thri -= 1
    End Sub
    ''' <summary>
    ''' The shared OutStr field is overwritten for each book. Because it is a structure, each raised
    ''' event receives its own copy of the current values.
    ''' </summary>
    Private Sub SetStatus(ByVal TempBookName As String, ByVal TempBookAct As String, ByVal TempBookUrl As String)
        OutStr.BookName = TempBookName
        OutStr.BookAct = TempBookAct
        OutStr.BookUrl = TempBookUrl
        RaiseEvent ReturnMsg(OutStr)
    End Sub
End Class
