Imports System.IO
''' <summary>
''' Each test builds its books straight on disk, then drives Main inside Gui.Run and checks the
''' pages that Page records.
''' </summary>
Public Class ReadingTests
    ' A downloaded book as ClsDownBook leaves it: two volumes, three chapters (IDs 1 to 3), their
    ' pages and their stored texts.
    Private Shared Sub MakeReadBook(ByVal Folder As String, ByVal Name As String)
        ' No address or rule is given, so nothing in these tests touches the network.
        Gui.MakeBook(Folder, Name, "作者", "完结")
        Dim Db As New 懒人读书.ClsAccess
        ' Rows go into the empty Book.mdb that MakeBook copied. VolID links a chapter to its
        ' volume by title, and every chapter gets the same flag strings, so all three start alike.
        Db.Open("Book/" & Folder & "/Book.mdb")
        Db.Written("Insert Into BookVol(Title,Sort) Values('上卷',1)")
        Db.Written("Insert Into BookVol(Title,Sort) Values('下卷',2)")
        Db.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsVIP,IsNew) Values('第一章','上卷',1,'u','99','11','99','11')")
        Db.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsVIP,IsNew) Values('第二章','上卷',2,'u','99','11','99','11')")
        Db.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsVIP,IsNew) Values('第三章','下卷',3,'u','99','11','99','11')")
        Db.Close()
        ' Each chapter gets an HTML page and a text in the stored document.write form.
        ' MakeTxtEbooks expects the escaped \' back as "它's".
        For ID As Integer = 1 To 3
            懒人读书.SysFunction.Cfil.SaveTxt("Book/" & Folder & "/" & ID & ".html", "<html></html>", "GB2312")
            懒人读书.SysFunction.Cfil.SaveTxt("Book/" & Folder & "/" & ID & ".txt", "document.write('正文" & ID & "<br>它\'s');", "GB2312")
        Next
    End Sub

    ''' <summary>
    ''' Absolute and under StartupPath, because that is the form of the addresses Main navigates to,
    ''' as P.Url records them.
    ''' </summary>
    Private Shared Function Path(ByVal Folder As String, ByVal Page As String) As String
        Return Application.StartupPath & "/Book/" & Folder & "/" & Page & ".html"
    End Function

    <Fact>
    Public Sub OpenAndReadABook()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Try
                        MakeReadBook("ReadA", "阅读书")
                        Dim Db As New 懒人读书.ClsAccess
                        Db.Open("Book/ReadA/Book.mdb")
                        ' A third volume with no chapters, to show that an empty volume still gets
                        ' a row.
                        Db.Written("Insert Into BookVol(Title,Sort) Values('空卷',3)")
                        Db.Close()
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        ' Opening a book navigates to its Bookinfo page, sets the 目前正在浏览 label and
                        ' fills BookList.
                        M.ShowBookPage("ReadA")
                        Assert.Equal(Path("ReadA", "Bookinfo"), P.Url)
                        Assert.Equal("目前正在浏览：书籍-阅读书", M.目前正在浏览.Text)
                        ' Three volumes and three chapters give six rows, in the order 上卷, 第一章,
                        ' 第二章, 下卷, 第三章, 空卷. Row 2 is therefore 第二章 and row 5 the empty volume.
                        Assert.Equal(6, M.BookList.Rows.Count)
                        ' Row 1, 第一章, is drawn bold while it is unread.
                        Assert.True(M.BookList.Rows(1).DefaultCellStyle.Font.Bold)

                        ' A click on the empty last volume selects nothing; one on 第二章 opens its
                        ' page, which then reports itself as the page does.
                        Dim Click As Reflection.MethodInfo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        ' OnClick is protected, so it is called through reflection after the
                        ' current cell is set.
                        M.BookList.CurrentCell = M.BookList.Rows(5).Cells(1)
                        Click.Invoke(M.BookList, {EventArgs.Empty})
                        M.BookList.CurrentCell = M.BookList.Rows(2).Cells(1)
                        Click.Invoke(M.BookList, {EventArgs.Empty})
                        Assert.Equal(Path("ReadA", "2"), P.Url)
                        ' A chapter page's script makes this call with the previous, current and
                        ' next page. Here it marks 第二章 as read: its state is "Old" and it is no
                        ' longer bold.
                        M.SetBookPage("1", "2", "3")
                        Assert.Equal("Old", M.BookList.Rows(2).Cells("状态").Value)
                        Assert.False(M.BookList.Rows(2).DefaultCellStyle.Font.Bold)
                        ' Reloading the list from the database keeps "Old", so the mark is stored
                        ' and not only drawn.
                        M.LoadBookList("ReadA")
                        Assert.Equal("Old", M.BookList.Rows(2).Cells("状态").Value)
                        ' Page runs no script, so no later navigation calls SetBookPage again. The
                        ' buttons and keys below all work from the pages it was last given: 1
                        ' before and 3 after.
                        M.ToolStripButton2.PerformClick()
                        Assert.Equal(Path("ReadA", "1"), P.Url)
                        M.ToolStripButton4.PerformClick()
                        Assert.Equal(Path("ReadA", "3"), P.Url)
                        ' After ToolStripButton3 returns to the catalog page, the Left and Right
                        ' keys on 内容 still lead to 1 and 3.
                        M.ToolStripButton3.PerformClick()
                        Assert.Equal(Path("ReadA", "Bookinfo"), P.Url)
                        ' OnPreviewKeyDown is protected as well and is invoked the same way.
                        Dim Key As Reflection.MethodInfo = GetType(Control).GetMethod("OnPreviewKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Key.Invoke(M.内容, {New PreviewKeyDownEventArgs(Keys.Left)})
                        Assert.Equal(Path("ReadA", "1"), P.Url)
                        Key.Invoke(M.内容, {New PreviewKeyDownEventArgs(Keys.Right)})
                        Assert.Equal(Path("ReadA", "3"), P.Url)
                        M.Close()
                    Finally
                        ' The folder is removed even when an assertion fails.
                        Directory.Delete("Book/ReadA", True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub BookmarksAddListOpenDelete()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Try
                        MakeReadBook("MarkA", "书签书")
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        ' The box is shown modally, and PerformClick returns only after it closes.
                        ' So the answer is set up first, and the timer answers the box from inside
                        ' the modal loop.
                        Gui.AnswerMsgBox()
                        M.导航_书签.PerformClick()
                        ' Bookmark.xml has no entries yet, so the click only reports that there
                        ' are none.
                        Assert.Equal("目前没有书签", Gui.Messages.Last())
                        ' A bookmark of a book that is gone and one of a chapter whose page is gone
                        ' are dropped, and those after them are still listed.
                        Call New 懒人读书.Clsxml("Bookmark.xml").AddAppNode("MarkGone", "M1", "1")
                        ' Opening the book first makes it the current one, so the bookmarks below
                        ' belong to 书签书.
                        M.ShowBookPage("MarkA")
                        For Each ID As String In {"2", "1", "3"}
                            ' Each call makes one chapter the current page. The next click on
                            ' ToolStripButton1 therefore bookmarks chapters 2, 1 and 3 in turn.
                            M.SetBookPage("Bookinfo", ID, "Bookinfo")
                            Gui.AnswerMsgBox()
                            M.ToolStripButton1.PerformClick()
                            Assert.Equal("书签添加成功", Gui.Messages.Last())
                        Next
                        M.LoadBookShelf()
                        ' Removing chapter 2's page makes its bookmark the one whose page is gone.
                        File.Delete("Book/MarkA/2.html")
                        Dim Rows As New List(Of String)
                        ' Set up before the click for the same reason as the message box: BookMark
                        ' is shown modally, and Act runs from its message loop.
                        Gui.OnModal(Of 懒人读书.BookMark)(Sub(F)
                                                              For Each R As DataGridViewRow In F.DataGridView1.Rows
                                                                  Rows.Add(R.Cells("书籍名称").Value & "/" & R.Cells("章节名称").Value)
                                                              Next
                                                              ' Once the two broken bookmarks are dropped, row 1
                                                              ' is 第三章, and Button3 opens it.
                                                              F.DataGridView1.CurrentCell = F.DataGridView1.Rows(1).Cells(0)
                                                              F.Button3.PerformClick()
                                                          End Sub)
                        M.导航_书签.PerformClick()
                        ' The list keeps the order in which bookmarks were added, with chapter 2
                        ' left out.
                        Assert.Equal({"书签书/第一章", "书签书/第三章"}, Rows)
                        ' The dropped bookmarks are also removed from the file itself.
                        Assert.DoesNotContain("MarkGone", File.ReadAllText("Bookmark.xml"))
                        Assert.DoesNotContain("M2", File.ReadAllText("Bookmark.xml"))
                        ' Opening from a bookmark switches both the page and the current book.
                        Assert.Equal(Path("MarkA", "3"), P.Url)
                        Assert.Equal("目前正在浏览：书籍-书签书", M.目前正在浏览.Text)
                        Gui.OnModal(Of 懒人读书.BookMark)(Sub(F)
                                                              ' Button2 asks for confirmation in a message box, so
                                                              ' its answer is set up inside Act, before the click.
                                                              Gui.AnswerMsgBox(DialogResult.OK)
                                                              F.Button2.PerformClick()
                                                              Rows.Clear()
                                                              For Each R As DataGridViewRow In F.DataGridView1.Rows
                                                                  Rows.Add(R.Cells("章节名称").Value)
                                                              Next
                                                              ' Act closes the dialog itself here, so the click on
                                                              ' 导航_书签 can return.
                                                              F.Close()
                                                          End Sub)
                        M.导航_书签.PerformClick()
                        ' After the confirmed delete, only 第三章 is left.
                        Assert.Equal({"第三章"}, Rows)

                        ' A bookmark file that cannot be read is not written over.
                        File.WriteAllText("Bookmark.xml", "<Root><MarkA>")
                        ' The file now holds broken XML. Any box this add shows is answered in
                        ' advance, and the file must keep its exact text.
                        M.SetBookPage("Bookinfo", "3", "Bookinfo")
                        Gui.AnswerMsgBox()
                        M.ToolStripButton1.PerformClick()
                        Assert.Equal("<Root><MarkA>", File.ReadAllText("Bookmark.xml"))
                        M.Close()
                    Finally
                        Directory.Delete("Book/MarkA", True)
                        ' Bookmark.xml sits in the shared working directory; deleting it lets
                        ' later tests start with no bookmarks.
                        File.Delete("Bookmark.xml")
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub DeleteABook()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    ' Two books, so the shelf left after the delete can be told apart from an
                    ' empty one.
                    Gui.MakeBook("DelA", "留下书")
                    Gui.MakeBook("DelB", "删除书")
                    Dim M As 懒人读书.Main = Gui.StartMain(P)
                    ' DelBook removes the folder and redraws the shelf, which now names only 留下书.
                    M.DelBook("DelB")
                    Assert.False(Directory.Exists("Book/DelB"))
                    Assert.Contains("留下书", P.Html)
                    Assert.DoesNotContain("删除书", P.Html)
                    M.Close()
                    Directory.Delete("Book/DelA", True)
                End Sub)
    End Sub

    <Fact>
    Public Sub MakeTxtEbooks()
        Gui.Run(Sub()
                    Dim P As Page = Nothing
                    Try
                        MakeReadBook("OutA", "电子书甲")
                        MakeReadBook("OutB", "电子书乙")
                        Dim M As 懒人读书.Main = Gui.StartMain(P)
                        Dim Names As New List(Of String)
                        ' OutBook is modal, so Act runs from its loop. After Button2, every row's
                        ' 选择 box is expected to be checked, and Button1 then starts the job.
                        Gui.OnModal(Of 懒人读书.OutBook)(Sub(F)
                                                             F.Button2.PerformClick()
                                                             For Each R As DataGridViewRow In F.DataGridView1.Rows
                                                                 If R.Cells("选择").Value Then Names.Add(R.Cells("书籍名称").Value)
                                                             Next
                                                             F.Button1.PerformClick()
                                                         End Sub)
                        M.生成电子书.PerformClick()
                        ' Both books were listed and selected.
                        Assert.Equal(2, Names.Count) : Assert.Contains("电子书乙", Names)
                        ' The job keeps running after the click returns, so the wait pumps
                        ' messages until the status label reports the end.
                        Assert.True(Gui.WaitFor(Function() M.ToolStripStatusLabel4.Text = "所有电子书制作完成"))
                        ' The file holds the book name, then each volume title followed by its
                        ' chapters, each chapter as its title and then its text. document.write is
                        ' stripped, <br> becomes a line break and \' becomes ', giving "正文1" and
                        ' "它's" on separate lines.
                        Assert.Equal("电子书甲" & vbCrLf & "上卷" & vbCrLf & "第一章" & vbCrLf & "正文1" & vbCrLf & "它's" & vbCrLf & "第二章" & vbCrLf & "正文2" & vbCrLf & "它's" & vbCrLf & "下卷" & vbCrLf & "第三章" & vbCrLf & "正文3" & vbCrLf & "它's" & vbCrLf, File.ReadAllText("Ebook/电子书甲.txt"))
                        Assert.True(File.Exists("Ebook/电子书乙.txt"))

                        懒人读书.SysFunction.Out_IsOff = "Start"
                        Gui.AnswerMsgBox()
                        M.生成电子书.PerformClick()
                        Assert.Equal("上次制作电子书的任务还未完成，请耐心等待...", Gui.Messages.Last())
                        M.Close()
                    Finally
                        懒人读书.SysFunction.Out_IsOff = "Stop"
                        Directory.Delete("Book/OutA", True)
                        Directory.Delete("Book/OutB", True)
                        File.Delete("Ebook/电子书甲.txt")
                        File.Delete("Ebook/电子书乙.txt")
                    End Try
                End Sub)
    End Sub
End Class
