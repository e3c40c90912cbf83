Imports System.Net
Imports System.Text
Imports System.Threading
Imports 懒人读书.SysFunction

''' <summary>
''' These tests call the helpers directly on xUnit's thread, without Gui.Run, since they open no
''' form.
''' </summary>
Public Class HelperTests
    <Fact>
    Public Sub ExtractAndReplaceSame()
        Dim Html As String = "<b>a</b><i>书名</i><i>b</i>"
        ' The first <i>…</i> pair is taken, so the result is "书名" and not "b". "True" keeps the
        ' markers in the result.
        Assert.Equal("书名", Cfun.Extract(Html, "<i>", "</i>", "False"))
        Assert.Equal("<i>书名</i>", Cfun.Extract(Html, "<i>", "</i>", "True"))
        ' A start marker or an end marker that does not occur gives "Errr" rather than an empty
        ' string.
        Assert.Equal("Errr", Cfun.Extract(Html, "<u>", "</i>", "True"))
        Assert.Equal("Errr", Cfun.Extract(Html, "<i>", "Errr", "False"))
        ' Runs of the given unit collapse to one: three spaces become one and two become one,
        ' giving " a b ".
        Assert.Equal(" a b ", Cfun.ReplaceSame("   a  b ", " "))
        ' The unit may be several characters long; runs of two and of three "&nbsp;" each collapse
        ' to one.
        Assert.Equal("&nbsp;作者&nbsp;", Cfun.ReplaceSame("&nbsp;&nbsp;作者&nbsp;&nbsp;&nbsp;", "&nbsp;"))
    End Sub

    <Fact>
    Public Sub FormatNameDiffersInARow()
        Dim Names As New List(Of String)
        For i As Integer = 1 To 20
            Names.Add(Cfun.FormatName)
        Next
        Assert.Equal(20, Names.Distinct.Count)
        Assert.All(Names, Sub(N) Assert.True(N.IndexOfAny(IO.Path.GetInvalidFileNameChars) < 0))
    End Sub

    <Fact>
    Public Sub IniDefaultsAndWriteKeepsTheRest()
        Dim File As String = Application.StartupPath & "/" & Cfun.FormatName & ".ini"
        ' The file does not exist yet, so the default comes back.
        Assert.Equal("D", Cini.Getini("Config", "A", "D", File))
        IO.File.WriteAllLines(File, {"[Other]", "A=1", "", "[Config]", "; note", "A = 2", "B=3", ""})
        ' Section and key match regardless of case, and spaces around "=" are dropped, so "A = 2"
        ' under [Config] reads as "2". The A in [Other] is not taken.
        Assert.Equal("2", Cini.Getini("config", "a", "D", File))
        Assert.Equal("D", Cini.Getini("Config", "C", "D", File))
        Assert.Equal("D", Cini.Getini("None", "A", "D", File))
        ' These writes overwrite a key, add a key to an existing section and add a new section.
        ' The reads below show that every other value and the comment line are kept.
        Cini.Writeini("Config", "A", "新", File)
        Cini.Writeini("Config", "C", "4", File)
        Cini.Writeini("New", "A", "5", File)
        Assert.Equal("1", Cini.Getini("Other", "A", "D", File))
        Assert.Equal("新", Cini.Getini("Config", "A", "D", File))
        Assert.Equal("3", Cini.Getini("Config", "B", "D", File))
        Assert.Equal("4", Cini.Getini("Config", "C", "D", File))
        Assert.Equal("5", Cini.Getini("New", "A", "D", File))
        Assert.Contains("; note", IO.File.ReadAllLines(File))
        IO.File.Delete(File)
    End Sub

    <Fact>
    Public Sub Gb2312RoundTrip()
        Dim File As String = Cfun.FormatName & ".txt"
        ' A missing file reads as "".
        Assert.Equal("", Cfil.ReadTxt(File, "GB2312"))
        Cfil.SaveTxt(File, "懒人读书，第一章", "GB2312")
        ' The file holds exactly the GB2312 bytes, with nothing before them.
        Assert.Equal(Encoding.GetEncoding("GB2312").GetBytes("懒人读书，第一章"), IO.File.ReadAllBytes(File))
        Assert.Equal("懒人读书，第一章", Cfil.ReadTxt(File, "GB2312"))
        Cfil.DelFile(File)
        Assert.False(IO.File.Exists(File))
    End Sub

    <Fact>
    Public Sub StoredChapterBackToText()
        ' Built the way a chapter is stored: unhtmllist output wrapped in document.write('…');.
        ' The stored form has no line feed, quotes become \' and a backslash is doubled.
        Dim Stored As String = "document.write('" & Cfun.unhtmllist("他说'好'\n<br />第二段" & vbCrLf & "<p>x &amp; y</p>") & "');"
        Assert.DoesNotContain(vbLf, Stored)
        Assert.Contains("\'好\'\\n", Stored)
        ' Traced back: <br /> becomes a line break and the raw line break is gone. "&amp;" becomes
        ' "&", the paragraph ends in two line breaks, and the literal \n stays as two characters.
        Assert.Equal("他说'好'\n" & vbCrLf & "第二段x & y" & vbCrLf & vbCrLf, Cfun.OutBookReplace(Stored))
    End Sub

    <Fact>
    Public Sub WebPageFileErrorAndTimeout()
        Dim Port As Integer
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port, which is released and then used for the
        ' listener.
        Probe.Start() : Port = CType(Probe.LocalEndpoint, IPEndPoint).Port : Probe.Stop()
        Dim Server As New HttpListener
        Server.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Server.Start()
        Dim Serve As New Thread(Sub()
                                    Try
                                        Do
                                            Dim C As HttpListenerContext = Server.GetContext()
                                            ' Each request runs on the thread pool, so the slow
                                            ' one does not hold up the others. Every reply has the
                                            ' same GB2312 body, with status 404 for /404 and a
                                            ' three-second delay for /slow.
                                            ThreadPool.QueueUserWorkItem(Sub()
                                                                             Try
                                                                                 If C.Request.Url.AbsolutePath = "/slow" Then Thread.Sleep(3000)
                                                                                 If C.Request.Url.AbsolutePath = "/404" Then C.Response.StatusCode = 404
                                                                                 Dim Body As Byte() = Encoding.GetEncoding("GB2312").GetBytes("<p>中文页</p>")
                                                                                 C.Response.OutputStream.Write(Body, 0, Body.Length)
                                                                                 C.Response.Close()
                                                                             Catch
                                                                             End Try
                                                                         End Sub)
                                        Loop
                                    Catch
                                    End Try
                                End Sub)
        ' Closing the listener makes GetContext throw, and the outer Catch then ends this thread.
        Serve.IsBackground = True
        Serve.Start()
        Try
            Dim Url As String = "http://127.0.0.1:" & Port & "/"
            ' Created first so the folder can be listed below.
            Cfil.AddFolder(Application.StartupPath & "/Temp/HtmlCode")
            ' Both values of the last argument return the decoded page and leave no file in
            ' Temp/HtmlCode.
            Assert.Equal("<p>中文页</p>", CCod.GetCode(Url & "page", "GB2312", "5", "False"))
            Assert.Equal("<p>中文页</p>", CCod.GetCode(Url & "page", "GB2312", "5", "True"))
            Assert.Empty(IO.Directory.GetFiles(Application.StartupPath & "/Temp/HtmlCode"))
            ' A 404 gives "Errr" even though a body came with it.
            Assert.Equal("Errr", CCod.GetCode(Url & "404", "GB2312", "5", "False"))
            Dim Start As Date = Now
            ' With a one-second limit against a three-second reply, GetCode gives "Errr" well
            ' before the reply would arrive.
            Assert.Equal("Errr", New ClsGetWebCode().GetCode(Url & "slow", "GB2312", "1", "False"))
            Assert.True((Now - Start).TotalSeconds < 2.5)
            Dim File As String = "Temp/" & Cfun.FormatName & ".jpg"
            ' DownWebFile saves the response bytes as they came, without decoding them.
            Assert.True(Cfil.DownWebFile(Url & "a.jpg", File))
            Assert.Equal(Encoding.GetEncoding("GB2312").GetBytes("<p>中文页</p>"), IO.File.ReadAllBytes(File))
            Cfil.DelFile(File)
            ' On a 404 it returns False and leaves no file behind.
            Assert.False(Cfil.DownWebFile(Url & "404", File))
            Assert.False(IO.File.Exists(File))
        Finally
            Server.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilterRulesInOrder()
        Dim Folder As String = "ActConfig/" & Cfun.FormatName
        Cfil.AddFolder(Folder)
        Dim Filter As New Clsxml(Folder & "/章节内容过滤.xml")
        ' F1 replaces 坏 with 好, F2 deletes everything from "<a" to "</a>", and F3 replaces 好 with
        ' nothing.
        Filter.AddAppNode("F1", "过滤方式", "替换") : Filter.AddAppNode("F1", "字符标识1", "坏") : Filter.AddAppNode("F1", "字符标识2", "好")
        Filter.AddAppNode("F2", "过滤方式", "删除") : Filter.AddAppNode("F2", "字符标识1", "<a") : Filter.AddAppNode("F2", "字符标识2", "</a>")
        Filter.AddAppNode("F3", "过滤方式", "替换") : Filter.AddAppNode("F3", "字符标识1", "好") : Filter.AddAppNode("F3", "字符标识2", "")
        ' Rules apply in node order. F1 gives "好人<a href=x>广告</a>留<a>b</a>尾<a 尾". F2 removes both
        ' closed links, leaving "好人留尾<a 尾". F3 then removes the 好 that F1 made. The final "<a" has
        ' no "</a>" and stays.
        Assert.Equal("人留尾<a 尾", Cfun.BadWordReplace("坏人<a href=x>广告</a>留<a>b</a>尾<a 尾", Folder & "/章节内容过滤.xml"))
        ' "Errr" passes through unchanged.
        Assert.Equal("Errr", Cfun.BadWordReplace("Errr", Folder & "/章节内容过滤.xml"))
        ' A filter file that does not exist leaves the text as it was.
        Assert.Equal("坏人", Cfun.BadWordReplace("坏人", Folder & "/书籍名称过滤.xml"))
        Cfil.DelFolder(Folder)
    End Sub
End Class
