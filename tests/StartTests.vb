''' <summary>
''' Starts Main over prepared books, settings files and skins, and checks what its form, shelf page
''' and files show. Gui.StartMain returns the form and fills P with its page, whose Html and Url the
''' tests check. Dialogs are handled through Gui.OnModal, whose handler is set up before the menu or
''' navigation click that shows the form. Each test removes what it created in a Finally block, so
''' later tests start from the defaults. This covers book folders, Config.ini, User.ini and the
''' Green skin, and the default Style.css is written back.
''' </summary>
Public Class StartTests
    Private Shared Sub Clean(ByVal ParamArray Books() As String)
        For Each B As String In Books
            ' Deletes only the named book folders that exist, then both ini files. File.Delete
            ' raises no error when a file is absent, so Clean() with no names just resets the
            ' settings.
            If IO.Directory.Exists("Book/" & B) Then IO.Directory.Delete("Book/" & B, True)
        Next
        IO.File.Delete("Config.ini")
        IO.File.Delete("User.ini")
    End Sub

    <Fact>
    Public Sub StartShowsTheShelfAndItsBooks()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Try
                        ' Made before StartMain, so the shelf is first built with this book on it.
                        Gui.MakeBook("ShelfA", "甲书", "甲作者", "连载中")
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        Assert.Equal("当前版本：V1.0", M.版本.Text)
                        Assert.Equal("目前正在浏览：藏书架", M.目前正在浏览.Text)
                        Assert.Contains("<div class=""Name"">甲书</div>", P.Html)
                        Assert.Contains("作者：甲作者", P.Html)
                        Assert.Contains("状态：连载中", P.Html)
                        ' The cover path starts at the book's folder and climbs two levels back to
                        ' the startup folder's Skin.
                        Assert.Contains(Application.StartupPath & "/Book/ShelfA/../../Skin/Frontc.jpg", P.Html)
                        Assert.Contains("window.external.ShowBookPage('ShelfA')", P.Html)
                        ' No text beginning with "[$" may be left in the page.
                        Assert.DoesNotContain("[$", P.Html)
                        ' A book made after the start shows up only once 导航_书架 rebuilds the shelf.
                        Gui.MakeBook("ShelfB", "乙书")
                        M.导航_书架.PerformClick()
                        Assert.Contains("乙书", P.Html)
                        Assert.Contains("window.external.DelBook('ShelfB')", P.Html)
                        M.Close()
                    Finally
                        Clean("ShelfA", "ShelfB")
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndShownAgain()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Try
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        Gui.OnModal(Of 懒人读书.SysConfig)(Sub(F)
                                                               ' The defaults before any change: 下载图片到本地 and
                                                               ' 显示上次阅读位置 are on, and 自动更新书籍 is off.
                                                               Assert.True(F.下载图片到本地.Checked And F.显示上次阅读位置.Checked)
                                                               Assert.False(F.自动更新书籍.Checked)
                                                               F.下载图片到本地.Checked = False
                                                               F.下载TXT到本地.Checked = False
                                                               F.自动更新书籍.Checked = True
                                                               F.自动更新缺图章节.Checked = False
                                                               F.显示上次阅读位置.Checked = False
                                                               ' A chosen interval, later checked against DownSleep
                                                               ' in the file and against "0" in the reopened
                                                               ' dialog.
                                                               F.章节下载间隔.SelectedIndex = 2
                                                               ' Set up before the save click, whose message the
                                                               ' test reads as "保存完毕".
                                                               Gui.AnswerMsgBox()
                                                               F.Button1.PerformClick()
                                                           End Sub)
                        M.参数设置ToolStripMenuItem.PerformClick()
                        Assert.Equal("保存完毕", Gui.Messages.Last())
                        Dim Ini As String = IO.File.ReadAllText("Config.ini")
                        ' Each box is saved as Yes or No under its own key in Config.ini.
                        For Each KeyValue As String In {"IsDownImg=No", "IsDownTxt=No", "AutoUpBook=Yes", "AutoDownImg=No", "ShowLastUrl=No"}
                            Assert.Contains(KeyValue, Ini)
                        Next
                        Dim Shown As String = ""
                        Gui.OnModal(Of 懒人读书.SysConfig)(Sub(F)
                                                               ' The five Booleans join to
                                                               ' "FalseFalseTrueFalseFalse", which is 5+5+4+5+5 =
                                                               ' 24 characters, so Substring(24) is the 章节下载间隔
                                                               ' text.
                                                               Shown = F.下载图片到本地.Checked & F.下载TXT到本地.Checked & F.自动更新书籍.Checked & F.自动更新缺图章节.Checked & F.显示上次阅读位置.Checked & F.章节下载间隔.Text
                                                               ' The interval shown on reopening must be the one
                                                               ' saved as DownSleep.
                                                               Assert.Contains("DownSleep=" & F.章节下载间隔.Text, Ini)
                                                               F.Close()
                                                           End Sub)
                        M.导航_设置.PerformClick()
                        Assert.StartsWith("FalseFalseTrueFalseFalse", Shown)
                        Assert.NotEqual("0", Shown.Substring(24))
                        IO.File.Delete("Config.ini")
                        M.Close()
                    Finally
                        Clean()
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub SkinIsCopiedOverDefault()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    ' The default Style.css is kept so the Finally can write it back, because
                    ' applying a skin overwrites it.
                    Dim Style As String = IO.File.ReadAllText("Skin/Default/Style.css")
                    Try
                        IO.Directory.CreateDirectory("Skin/Green")
                        IO.File.WriteAllText("Skin/Green/Style.css", "body { background: #cfc; }")
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        Dim Names As New List(Of String)
                        Gui.OnModal(Of 懒人读书.SkinRead)(Sub(F)
                                                              For Each R As DataGridViewRow In F.DataGridView1.Rows
                                                                  Names.Add(R.Cells("模版名称").Value)
                                                              Next
                                                              ' Green is selected by its position in the names
                                                              ' read just above.
                                                              F.DataGridView1.CurrentCell = F.DataGridView1.Rows(Names.IndexOf("Green")).Cells(0)
                                                              Gui.AnswerMsgBox()
                                                              F.Button1.PerformClick()
                                                              F.Close()
                                                          End Sub)
                        M.皮肤设置ToolStripMenuItem.PerformClick()
                        ' The list must not offer Default, the folder the chosen skin is copied
                        ' into.
                        Assert.DoesNotContain("Default", Names)
                        Assert.Equal("阅读模板设置成功！", Gui.Messages.Last())
                        ' Applying the skin leaves Default's Style.css with the Green file's exact
                        ' content.
                        Assert.Equal("body { background: #cfc; }", IO.File.ReadAllText("Skin/Default/Style.css"))
                        M.Close()
                    Finally
                        IO.File.WriteAllText("Skin/Default/Style.css", Style)
                        IO.Directory.Delete("Skin/Green", True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub ViewMenuAndLogToggle()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Dim M As 懒人读书.Main = Gui.StartMain(P)
                    M.工具栏ToolStripMenuItem.PerformClick()
                    Assert.False(M.Tools.Visible)
                    M.工具栏ToolStripMenuItem.PerformClick()
                    Assert.True(M.Tools.Visible)
                    M.章节列表ToolStripMenuItem.PerformClick()
                    Assert.False(M.BookList.Visible)
                    M.章节列表ToolStripMenuItem.PerformClick()
                    Assert.True(M.BookList.Visible)
                    ' OnDoubleClick is not public, so it is reached through reflection to raise
                    ' the status strip's DoubleClick without a mouse.
                    Dim DoubleClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Dim Before As Boolean = M.RichTextBox1.Visible
                    DoubleClick.Invoke(M.StatusStrip1, {EventArgs.Empty})
                    ' Each double-click flips the log box. The test compares against the starting
                    ' state, so it holds whichever way the box begins.
                    Assert.NotEqual(Before, M.RichTextBox1.Visible)
                    DoubleClick.Invoke(M.StatusStrip1, {EventArgs.Empty})
                    Assert.Equal(Before, M.RichTextBox1.Visible)
                    M.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub StartResumesTheLastBookAndUpdatesWhenAsked()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Try
                        Gui.MakeBook("Resume", "续读书")
                        Dim Db As New 懒人读书.ClsAccess
                        Db.Open("Book/Resume/Book.mdb")
                        ' One volume and one chapter are written into the book's database before
                        ' Main opens it.
                        Db.Written("Insert Into BookVol(Title,Sort) Values('第一卷',1)")
                        Db.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsVIP,IsNew) Values('第一章','第一卷',1,'','99','99','99','11')")
                        Db.Close()
                        ' Only ShowLastUrl=Yes is set. The first start opens the book so that the
                        ' second start has a last page to resume.
                        IO.File.WriteAllText("Config.ini", "[Config]" & vbCrLf & "ShowLastUrl=Yes" & vbCrLf)
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        ' The book is opened and Main is closed; the next StartMain must come back
                        ' to this book's Bookinfo.html.
                        M.ShowBookPage("Resume")
                        M.Close()
                        M = Gui.StartMain(P)
                        Assert.Equal(Application.StartupPath & "/Book/Resume/Bookinfo.html", P.Url)
                        Assert.Equal("目前正在浏览：书籍-续读书", M.目前正在浏览.Text)
                        ' The resumed book's chapter list must hold two rows.
                        Assert.Equal(2, M.BookList.Rows.Count)
                        M.Close()

                        ' With 自动更新书籍 on, the start updates every book; this one has no address, so it fails at once.
                        IO.File.WriteAllText("Config.ini", "[Config]" & vbCrLf & "AutoUpBook=Yes" & vbCrLf)
                        M = Gui.StartMain(P)
                        ' WaitFor returns whether its condition came true, so the assertion fails
                        ' if the update never reports its end.
                        Assert.True(Gui.WaitFor(Function() M.ToolStripStatusLabel3.Text = "书籍下载结束"))
                        ' The failure is written into the log box.
                        Assert.Contains("网站连接超时", M.RichTextBox1.Text)
                        M.Close()
                    Finally
                        ' Removes the book folder and both ini files, including the Config.ini
                        ' written above.
                        Clean("Resume")
                    End Try
                End Sub)
    End Sub
End Class
