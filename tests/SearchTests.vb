Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports 懒人读书.SysFunction
''' <summary>Searching the stand-in site through SearchBooK as Main opens it.</summary>
Public Class SearchTests
    Implements IClassFixture(Of SiteFixture)
    ''' <summary>
    ''' IClassFixture gives every test in the class the same running site, so its port and page
    ''' addresses are shared.
    ''' </summary>
    Private ReadOnly Web As SiteFixture

    Public Sub New(ByVal Web As SiteFixture)
        Me.Web = Web
    End Sub

    ''' <summary>Starts Main and opens the search dialog with 导航_搜书; Act runs on it and closes it.</summary>
    Private Shared Sub Open(ByVal Act As Action(Of 懒人读书.SearchBooK), Optional ByRef P As Page = Nothing)
        ' P receives Main's page. The search handler is set up before 导航_搜书 is clicked, and
        ' closing the dialog in the handler lets that click return.
        Dim M As 懒人读书.Main = Gui.StartMain(P)
        Gui.OnModal(Of 懒人读书.SearchBooK)(Sub(F)
                                              Act(F)
                                              F.Close()
                                          End Sub)
        M.导航_搜书.PerformClick()
    End Sub

    ''' <summary>Ticks only the named rules, types the keyword and clicks 搜索.</summary>
    Private Shared Sub Search(ByVal F As 懒人读书.SearchBooK, ByVal Key As String, ByVal ParamArray Rules() As String)
        For I As Integer = 0 To F.CheckedListBox1.Items.Count - 1
            ' Every item is set explicitly, so rules ticked by default are cleared and only the
            ' names in Rules stay ticked.
            F.CheckedListBox1.SetItemChecked(I, Rules.Contains(F.CheckedListBox1.Items(I)))
        Next
        F.TextBox1.Text = Key
        F.Button1.PerformClick()
    End Sub

    Private Shared Function Rows(ByVal F As 懒人读书.SearchBooK) As List(Of String)
        ' Each row becomes "name|rule|address" from cells 0 to 2, for example "星河归途|本地书站|"
        ' followed by the book's index address.
        Return F.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(0).Value & "|" & R.Cells(1).Value & "|" & R.Cells(2).Value)).ToList()
    End Function

    <Fact>
    Public Sub TwoRulesFindBothBooks()
        ' A second copy of the site's rule under another name, so one search runs two rules
        ' against the same site.
        SiteFixture.InstallRule("本地书站二", Web.Port)
        ' Values are copied out of the dialog into locals and asserted after Gui.Run, once the
        ' dialog is closed and the rule folder is gone.
        Dim Ticked As Boolean, Status As String = "", Found As New List(Of String)
        Try
            Gui.Run(Sub() Open(Sub(F)
                                   ' Search is not used here, so this checks the ticks as the
                                   ' dialog opens them: all items are ticked, including the new
                                   ' copy.
                                   Ticked = F.CheckedListBox1.Items.Count = F.CheckedListBox1.CheckedItems.Count And F.CheckedListBox1.Items.Contains("本地书站二")
                                   F.TextBox1.Text = "星河"
                                   F.Button1.PerformClick()
                                   Gui.WaitFor(Function() F.Label2.Text.StartsWith("搜索结束"))
                                   Status = F.Label2.Text
                                   Found = Rows(F)
                               End Sub))
        Finally
            ' Removes the copied rule even when the search failed; the fixture removes only its
            ' own rule.
            Directory.Delete("ActConfig/本地书站二", True)
        End Try
        Assert.True(Ticked)
        Assert.StartsWith("搜索结束", Status)
        ' Each book must appear once for each rule, with that rule in the middle column and the
        ' same site address.
        For Each R As String In {SiteFixture.Rule, "本地书站二"}
            Assert.Contains("星河归途|" & R & "|" & Web.Url("book/1/index.html"), Found)
            Assert.Contains("星河旧梦|" & R & "|" & Web.Url("book/2/index.html"), Found)
        Next
    End Sub

    <Fact>
    Public Sub EmptyKeywordIsRefused()
        Dim Refused As Boolean
        Gui.Run(Sub() Open(Sub(F)
                               Gui.AnswerMsgBox()
                               ' A keyword of only spaces must be refused as empty.
                               Search(F, "  ", SiteFixture.Rule)
                               ' A refusal must show the message and leave Search_IsOff at "Stop"
                               ' and Label2 blank.
                               Refused = Gui.Messages.Last() = "请输入搜索关键字" And Search_IsOff = "Stop" And F.Label2.Text = ""
                           End Sub))
        Assert.True(Refused)
    End Sub

    ''' <summary>
    ''' The rule's site answers only once 停止 has been clicked: the worker then finds the books but
    ''' adds none, and the status stays stopped.
    ''' </summary>
    <Fact>
    Public Sub StopASearch()
        ' Port 0 lets the system choose a free port. This listener never replies on its own, so
        ' the search stays waiting for the test.
        Dim Slow As New TcpListener(IPAddress.Loopback, 0)
        Slow.Start()
        SiteFixture.InstallRule("慢站", CType(Slow.LocalEndpoint, IPEndPoint).Port)
        Dim Status As String = "", Found As New List(Of String)
        Try
            Gui.Run(Sub() Open(Sub(F)
                                   ' Accepting starts before the search, so the rule's first
                                   ' request is caught.
                                   Dim Ask As Threading.Tasks.Task(Of TcpClient) = Slow.AcceptTcpClientAsync()
                                   Search(F, "星河", "慢站")
                                   ' Once the request has arrived, the search is waiting on this
                                   ' reply, and 停止 is clicked in the middle of it.
                                   Gui.WaitFor(Function() Ask.IsCompleted)
                                   F.Button2.PerformClick()
                                   Using C As TcpClient = Ask.Result
                                       ' The request line has the form "GET /path HTTP/1.x". Item
                                       ' 1 is the path, and its leading slash is dropped before
                                       ' the running site's address is built from it.
                                       Dim Page As String = Split(New StreamReader(C.GetStream()).ReadLine(), " ")(1)
                                       Dim Body() As Byte = New WebClient().DownloadData(Web.Url(Page.Substring(1)))
                                       ' A minimal HTTP/1.0 header whose Content-Length matches
                                       ' the body, so the worker gets a complete result page after
                                       ' the stop.
                                       Dim Head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & vbCrLf)
                                       C.GetStream().Write(Head.Concat(Body).ToArray(), 0, Head.Length + Body.Length)
                                   End Using
                                   ' This wait is expected to run out, because a stopped search
                                   ' must add no rows.
                                   Gui.WaitFor(Function() F.DataGridView1.Rows.Count > 0, 2)
                                   Status = F.Label2.Text
                                   Found = Rows(F)
                               End Sub))
        Finally
            ' Stops the listener and removes the copied rule, whatever the outcome.
            Slow.Stop()
            Directory.Delete("ActConfig/慢站", True)
        End Try
        Assert.Equal("搜索已停止", Status)
        Assert.Empty(Found)
        Assert.Equal("Stop", Search_IsOff)
    End Sub

    ''' <summary>
    ''' A site that is down and a page without the result list each end their part of the search,
    ''' so the search still ends.
    ''' </summary>
    <Fact>
    Public Sub FailedSitesStillEnd()
        ' FreePort returns a port that nothing listens on, so this rule's site cannot be reached.
        SiteFixture.InstallRule("停站", SiteFixture.FreePort())
        SiteFixture.InstallRule("错页", Web.Port)
        ' Gives this copy a 搜书地址 on a book index page, a page without the result list; {$Key$}
        ' goes into the query string.
        Call New 懒人读书.Clsxml("ActConfig/错页/采集规则.xml").AddAppNode("搜索规则", "搜书地址", Web.Url("book/1/index.html?{$Key$}"))
        Dim Status As String = ""
        Try
            Gui.Run(Sub() Open(Sub(F)
                                   Search(F, "星河", "停站", "错页")
                                   ' The longer limit of 15 leaves time for the unreachable site
                                   ' to fail.
                                   Gui.WaitFor(Function() F.Label2.Text.StartsWith("搜索结束"), 15)
                                   Status = F.Label2.Text
                               End Sub))
        Finally
            Directory.Delete("ActConfig/停站", True)
            Directory.Delete("ActConfig/错页", True)
        End Try
        Assert.Equal("搜索结束，共找到 0 本书籍", Status)
    End Sub

    <Fact>
    Public Sub AddFoundBookToShelf()
        ' The Book folders as they were before the add; the new folder is found afterwards by set
        ' difference.
        Dim Before() As String = Directory.GetDirectories("Book")
        Dim Started As String = "", Folder As String = "", Shelf As String = "", P As Page = Nothing
        Gui.Run(Sub()
                    Open(Sub(F)
                             Search(F, "归途", SiteFixture.Rule)
                             Gui.WaitFor(Function() F.Label2.Text.StartsWith("搜索结束"))
                             F.DataGridView1.CurrentCell = F.DataGridView1.Rows(0).Cells(0)
                             F.Button3.PerformClick()
                             ' Down_IsOff is read right after the add to show that a download
                             ' started. It is then set to "Stop" so the download thread ends.
                             Started = Down_IsOff
                             Down_IsOff = "Stop"
                             Shelf = P.Html
                         End Sub, P)
                    ' Waits for the download thread to finish, so its folder is complete before it
                    ' is inspected and deleted.
                    Gui.WaitFor(Function() Not DBookThr.IsAlive, 60)
                End Sub)
        Try
            ' Single fails unless the add created exactly one new folder.
            Folder = Directory.GetDirectories("Book").Except(Before).Single()
            Dim X As New 懒人读书.Clsxml(Folder & "/Config.xml")
            ' VerifyName throws unless the folder name is a valid XML name.
            Xml.XmlConvert.VerifyName(Path.GetFileName(Folder))
            Assert.NotEqual("Stop", Started)
            Assert.Equal(SiteFixture.Rule & "|" & Web.Url("book/1/index.html"), X.GetNodeXml("书籍信息", "采集规则") & "|" & X.GetNodeXml("书籍信息", "书籍地址"))
            Assert.StartsWith("星河归途", X.GetNodeXml("书籍信息", "书籍名称"))
            ' The shelf page, captured after the add, must open the new book by its folder name.
            Assert.Contains("ShowBookPage('" & Path.GetFileName(Folder) & "')", Shelf)
            Assert.True(File.Exists(Folder & "/Book.mdb"))
        Finally
            ' Folder stays "" when no single new folder was found, so there is nothing to delete.
            If Folder <> "" Then Directory.Delete(Folder, True)
        End Try
    End Sub
End Class
