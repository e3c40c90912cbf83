Imports System.IO
Imports 懒人读书.SysFunction
''' <summary>Updating books from the stand-in site through Main and ClsDownBook.</summary>
Public Class DownloadTests
    Implements IClassFixture(Of SiteFixture)
    ''' <summary>
    ''' The one SiteFixture that xUnit builds for this class and passes to every test. Its Url turns
    ''' a path into an address on the site it serves.
    ''' </summary>
    Private ReadOnly Web As SiteFixture
    ''' <summary>
    ''' Each Update call sets this afresh through StartMain's ByRef parameter. After Update it holds
    ''' what the last Main window rendered.
    ''' </summary>
    Private P As Page

    Public Sub New(ByVal Web As SiteFixture)
        Me.Web = Web
    End Sub

    ''' <summary>A book as 加入书架 puts it on the shelf.</summary>
    Private Shared Sub NewBook(ByVal Folder As String, ByVal Url As String, Optional ByVal Rule As String = SiteFixture.Rule)
        ' Author and state stay empty and the cover stays the skin default until an update fetches
        ' them. UpdateOne checks this as "星河|||../../Skin/Frontc.jpg".
        Gui.MakeBook(Folder, "星河", , , Url, Rule)
    End Sub

    ''' <summary>
    ''' Shows Main, runs Start on it and pumps messages until the status bar tells the end; the shelf
    ''' is drawn on the window's own thread.
    ''' </summary>
    Private Function Update(ByVal Start As Action(Of 懒人读书.Main)) As 懒人读书.Main
        Dim M As 懒人读书.Main = Gui.StartMain(P)
        ' Cleared first because StopMidway calls Update twice inside one Gui.Run. Otherwise the
        ' label would still show the end text from the first run, and the wait would pass at once.
        M.ToolStripStatusLabel3.Text = ""
        Start(M)
        ' Waits up to 90 seconds. If the wait fails, the log in RichTextBox1 becomes the assertion
        ' message and shows how far the download got.
        Assert.True(Gui.WaitFor(Function() M.ToolStripStatusLabel3.Text = "书籍下载结束", 90), M.RichTextBox1.Text)
        Assert.True(M.导航_更新.Visible)
        Assert.False(M.导航_停止.Visible)
        ' The last write to the browser's HTML came from the test's own thread, which created
        ' Main, and not from a download thread.
        Assert.Same(Threading.Thread.CurrentThread, P.HtmlThread)
        Return M
    End Function

    ''' <summary>
    ''' Reads four 书籍信息 nodes and joins them with "|", so one Equal checks name, author, state and
    ''' cover together.
    ''' </summary>
    Private Shared Function Info(ByVal Folder As String) As String
        Dim X As New Clsxml("Book/" & Folder & "/Config.xml")
        Return String.Join("|", {"书籍名称", "书籍作者", "书籍状态", "书籍封面"}.Select(Function(K) X.GetNodeXml("书籍信息", K)))
    End Function

    ''' <summary>
    ''' Downloaded pages and texts are stored as GB2312, so they are decoded that way before any
    ''' text comparison.
    ''' </summary>
    Private Shared Function Gb(ByVal Folder As String, ByVal Name As String) As String
        Return File.ReadAllText("Book/" & Folder & "/" & Name, Text.Encoding.GetEncoding("GB2312"))
    End Function

    <Fact>
    Public Sub UpdateAll()
        Gui.Run(Sub()
                    NewBook("下载甲", Web.Url("book/1/index.html"))
                    NewBook("下载乙", Web.Url("book/2/index.html"))
                    Try
                        ' Clicking 导航_更新 updates every book on the shelf, and both folders are
                        ' checked below.
                        Dim M As 懒人读书.Main = Update(Sub(F) F.导航_更新.PerformClick())
                        Assert.Contains("书籍作者：林远", M.RichTextBox1.Text)
                        Assert.Contains("星河归途", P.Html)
                        Assert.Contains("更新章节：第四章 会员", M.RichTextBox1.Text)
                        ' After an update, the cover entry is the local file name Frontc.jpg
                        ' instead of the skin path.
                        Assert.Equal("星河归途|林远|连载中|Frontc.jpg", Info("下载甲"))
                        Assert.Equal("星河旧梦|苏晚|已完结|Frontc.jpg", Info("下载乙"))
                        Assert.Equal(File.ReadAllBytes("www/book/1/cover.jpg"), File.ReadAllBytes("Book/下载甲/Frontc.jpg"))
                        Dim Page As String = Gb("下载甲", "Bookinfo.html")
                        ' The catalog page carries the fetched title and author and an empty
                        ' previous and next in its SetBookPage call. Each volume heading is
                        ' followed by its chapter links.
                        For Each S As String In {"<div class=""Title"">星河归途</div>", "作者：林远", "SetBookPage('', 'Bookinfo', '')", "<div class=Vol>第二卷 归途</div><a class=""Pg"" href=""3.html"">第三章 信号</a>"}
                            Assert.Contains(S, Page)
                        Next
                        Page = Gb("下载甲", "2.html")
                        ' Chapter 2 names 1 and 3 as its neighbours and pulls its text from 2.txt
                        ' by a script tag.
                        Assert.Contains("SetBookPage('1', '2', '3')", Page)
                        Assert.Contains("<script src='2.txt'></script>", Page)
                        Assert.Contains("星图上标着回家的航线。", Gb("下载甲", "2.txt"))
                        Assert.DoesNotContain("script", Gb("下载甲", "2.txt"))
                        ' No file is left in Temp/TempTXT once the run ends.
                        Assert.Empty(Directory.GetFiles("Temp/TempTXT"))
                        Assert.Equal("document.write('远方传来微弱的信号。<br>船员们屏住了呼吸。');", Gb("下载甲", "3.txt"))
                        Assert.Contains("此章为VIP章节", Gb("下载甲", "4.txt"))
                        ' Each pair is a book folder and the site image its chapter 1 shows. The
                        ' regex takes the first src="name.jpg" in 1.txt, and that local file must
                        ' equal the site's image byte for byte.
                        For Each B As String() In {({"下载甲", "1/map.jpg"}), ({"下载乙", "2/pic.jpg"})}
                            Dim Img As String = Text.RegularExpressions.Regex.Match(Gb(B(0), "1.txt"), "src=""(\w+\.jpg)""").Groups(1).Value
                            Assert.Equal(File.ReadAllBytes("www/book/" & B(1)), File.ReadAllBytes("Book/" & B(0) & "/" & Img))
                        Next
                        Assert.Contains("第二章 别离", Gb("下载乙", "Bookinfo.html"))
                    Finally
                        ' Removed even when an assertion fails, so later tests find no leftover
                        ' books on the shelf.
                        Directory.Delete("Book/下载甲", True)
                        Directory.Delete("Book/下载乙", True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub UpdateOne()
        Gui.Run(Sub()
                    ' An empty name, as a failed name fetch leaves it, still lets the catalog in.
                    Gui.MakeBook("下载丙", "", , , Web.Url("book/2/index.html"), SiteFixture.Rule)
                    NewBook("下载丁", Web.Url("book/1/index.html"))
                    Try
                        ' UpBookOne updates just the named folder; 下载丁 is checked below to be
                        ' untouched.
                        Update(Sub(F) F.UpBookOne("下载丙"))
                        Assert.Equal("星河旧梦|苏晚|已完结|Frontc.jpg", Info("下载丙"))
                        Assert.Contains("火车开走了", Gb("下载丙", "2.txt"))
                        Assert.Equal("星河|||../../Skin/Frontc.jpg", Info("下载丁"))
                        Assert.False(File.Exists("Book/下载丁/Bookinfo.html"))
                    Finally
                        Directory.Delete("Book/下载丙", True)
                        Directory.Delete("Book/下载丁", True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub StopMidway()
        Gui.Run(Sub()
                    ' Nothing here records that Config.ini did not exist, so the Finally block
                    ' deletes it instead of writing it back.
                    Dim Old As Byte() = If(File.Exists("Config.ini"), File.ReadAllBytes("Config.ini"), Nothing)
                    Cini.Writeini("Config", "DownSleep", "1", "Config.ini")
                    NewBook("下载戊", Web.Url("book/1/index.html"))
                    Try
                        Update(Sub(F)
                                   F.UpBookOne("下载戊")
                                   ' The stop is clicked only once the log shows "更新章节", so
                                   ' chapter work has begun.
                                   Assert.True(Gui.WaitFor(Function() F.RichTextBox1.Text.Contains("更新章节")))
                                   F.导航_停止.PerformClick()
                               End Sub)
                        ' Chapter 4 was not fetched, so its text holds the "没有下载" notice.
                        Assert.Contains("没有下载", Gb("下载戊", "4.txt"))
                        ' An update started before the stopped one has ended runs to its end.
                        Update(Sub(F)
                                   F.UpBookOne("下载戊")
                                   Assert.True(Gui.WaitFor(Function() F.RichTextBox1.Text.Contains("更新章节")))
                                   F.导航_停止.PerformClick()
                                   F.UpBookOne("下载戊")
                               End Sub)
                        ' Chapter 4 now holds the VIP notice, so the second run reached it.
                        Assert.Contains("此章为VIP章节", Gb("下载戊", "4.txt"))
                    Finally
                        If Old Is Nothing Then File.Delete("Config.ini") Else File.WriteAllBytes("Config.ini", Old)
                        Directory.Delete("Book/下载戊", True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub SiteDown()
        Gui.Run(Sub()
                    ' Nothing in this test serves on this port, so rule 停站 points the book at a
                    ' site that never replies.
                    Dim Port As Integer = SiteFixture.FreePort()
                    SiteFixture.InstallRule("停站", Port)
                    NewBook("下载己", "http://127.0.0.1:" & Port & "/book/1/index.html", "停站")
                    Try
                        Dim M As 懒人读书.Main = Update(Sub(F) F.UpBookOne("下载己"))
                        ' The failure is reported in the log, the wait in Update still ends on the
                        ' status text, and no catalog page is written.
                        Assert.Contains("网站连接超时", M.RichTextBox1.Text)
                        Assert.False(File.Exists("Book/下载己/Bookinfo.html"))
                    Finally
                        Directory.Delete("Book/下载己", True)
                        ' InstallRule created this rule folder, and it is removed along with the
                        ' book.
                        Directory.Delete("ActConfig/停站", True)
                    End Try
                End Sub)
    End Sub
End Class
