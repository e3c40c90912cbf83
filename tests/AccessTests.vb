Imports System.IO
Public Class AccessTests
    ' A book in Book/<unique folder>/ made from a copy of the empty Mode/Book.mdb, open in Db.
    Private Function NewBook(ByVal Db As ClsAccess) As String
        ' A GUID in "N" form has no dashes, so each test gets its own folder name, and the name
        ' begins with a letter.
        Dim Folder As String = "T" & Guid.NewGuid().ToString("N")
        Gui.MakeBook(Folder, "")
        Db.Open("Book/" & Folder & "/Book.mdb")
        Return Folder
    End Function

    ' The chapter insert of ClsDownBook.DownBookList, with IsNew given ('11' new, '99' read).
    Private Sub AddChapter(ByVal Db As ClsAccess, ByVal Title As String, ByVal Vol As String, ByVal Sort As Integer, ByVal IsNew As String)
        ' Only Vol has its quotes doubled, so titles used here must contain none; the other flags
        ' are fixed at '99'.
        Db.Written("Insert Into BookList(Title,VolID,Sort,Url,IsImg,IsDown,IsVIP,IsNew) Values('" & Title & "','" & Vol.Replace("'", "''") & "'," & Sort & ",'u','99','99','99','" & IsNew & "')")
    End Sub

    ''' <summary>
    ''' Renders each grid row as name|status|ID|bold, joined with ";", so a whole list can be
    ''' checked in one comparison; a row with no font of its own counts as not bold.
    ''' </summary>
    Private Function Shown(ByVal M As 懒人读书.Main) As String
        Dim Lines As New List(Of String)
        For Each R As DataGridViewRow In M.BookList.Rows
            Dim F As Drawing.Font = R.DefaultCellStyle.Font
            Lines.Add(R.Cells("章节名称").Value & "|" & R.Cells("状态").Value & "|" & R.Cells("ID").Value & "|" & (F IsNot Nothing AndAlso F.Bold))
        Next
        Return Join(Lines.ToArray(), ";")
    End Function

    <Fact>
    Public Sub ChapterListShowsVolumesThenChaptersWithNewInBold()
        Gui.Run(Sub()
                    Dim Db As New ClsAccess
                    Dim Folder As String = NewBook(Db)
                    Dim M As 懒人读书.Main = 懒人读书.My.MyProject.Forms.Main
                    Try
                        ' Volumes and chapters go in out of order. The list must sort volumes and
                        ' chapters by Sort, put each volume row before its chapters, and bold the
                        ' chapters with IsNew '11'. IDs follow insert order, so 第一章 has ID 2.
                        Db.Written("Insert Into BookVol(Title,Sort) Values('Tom''s 卷',2)")
                        Db.Written("Insert Into BookVol(Title,Sort) Values('第一卷',1)")
                        AddChapter(Db, "第二章", "第一卷", 2, "99")
                        AddChapter(Db, "第一章", "第一卷", 1, "11")
                        AddChapter(Db, "第三章", "Tom's 卷", 3, "11")
                        Db.Close()
                        M.Show()
                        M.LoadBookList(Folder)
                        Assert.Equal("第一卷|Vol||False;第一章|New|2|True;第二章|Old|1|False;Tom's 卷|Vol||False;第三章|New|3|True", Shown(M))
                        ' Row 3 is the "Tom's 卷" volume row.
                        Assert.Equal(Drawing.Color.SkyBlue, M.BookList.Rows(3).DefaultCellStyle.BackColor)
                        Assert.Equal(Folder, M.BookList.Rows(1).Cells("Path").Value)
                    Finally
                        M.Close()
                        Directory.Delete("Book/" & Folder, True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAChapterMarksItRead()
        Gui.Run(Sub()
                    Dim Db As New ClsAccess
                    Dim Folder As String = NewBook(Db)
                    Dim M As 懒人读书.Main = 懒人读书.My.MyProject.Forms.Main
                    Try
                        Db.Written("Insert Into BookVol(Title,Sort) Values('正文',1)")
                        AddChapter(Db, "第一章", "正文", 1, "11")
                        AddChapter(Db, "第二章", "正文", 2, "11")
                        M.Show()
                        懒人读书.SysFunction.Show_BookPath = Folder
                        M.LoadBookList(Folder)
                        ' After chapter ID 2 is opened, its row shows Old and is selected, and
                        ' exactly one database row has IsNew=99.
                        M.SetBookPage("1", "2", "Bookinfo")
                        Assert.Equal("正文|Vol||False;第一章|New|1|True;第二章|Old|2|False", Shown(M))
                        Assert.True(M.BookList.Rows(2).Selected)
                        Assert.Equal(1, Db.Count("Select * From BookList Where IsNew=99"))
                        Assert.True(Db.Isrepeated("Select * From BookList Where ID=2 And IsNew=99"))
                        ' Reloading from the database gives the same list, so the change was
                        ' stored and not just drawn.
                        M.LoadBookList(Folder)
                        Assert.Equal("正文|Vol||False;第一章|New|1|True;第二章|Old|2|False", Shown(M))
                    Finally
                        ' The connection is closed before the folder is deleted, so the book file
                        ' is not held open.
                        Db.Close()
                        M.Close()
                        Directory.Delete("Book/" & Folder, True)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub CountAndIsrepeatedOnEmptyAndFilledTables()
        Dim Db As New ClsAccess
        Dim Folder As String = NewBook(Db)
        Try
            ' An empty table gives 0 and False; the same queries give 2 and True once rows exist.
            Assert.Equal(0, Db.Count("Select * From BookList Order by Sort Asc"))
            Assert.False(Db.Isrepeated("Select * From BookVol Where Title='正文'"))
            Db.Written("Insert Into BookVol(Title,Sort) Values('正文',1)")
            AddChapter(Db, "第一章", "正文", 1, "11")
            AddChapter(Db, "第二章", "正文", 2, "11")
            Assert.Equal(2, Db.Count("Select * From BookList Order by Sort Asc"))
            Assert.True(Db.Isrepeated("Select * From BookVol Where Title='正文'"))
            ' As ClsDownBook does: it writes with its reader open over the download, and meanwhile
            ' the reading window (another connection) marks a chapter read.
            Dim Rs As System.Data.OleDb.OleDbDataReader = Db.Read("Select * From Booklist Where IsDown=99 Order By Sort Asc")
            Rs.Read()
            Db.Written("Update BookList Set IsDown=11,IsImg=99,IsTxt=99 Where ID=" & Rs("ID"))
            Dim Other As New ClsAccess
            Other.Open("Book/" & Folder & "/Book.mdb")
            ' Other sees the write made through Db while Rs is still open, so only ID 2 is left
            ' undownloaded.
            Other.Written("Update BookList Set IsNew='99' where ID=2")
            Assert.Equal(1, Other.Count("Select * From Booklist Where IsDown=99 Order by Sort Asc"))
            Other.Close()
            ' Db in turn sees Other's update.
            Assert.True(Db.Isrepeated("Select * From BookList Where ID=2 And IsNew=99"))
            ' Rs still yields the second row it held, then ends.
            Assert.True(Rs.Read())
            Assert.False(Rs.Read())
            Rs.Close()
        Finally
            Db.Close()
            Directory.Delete("Book/" & Folder, True)
        End Try
    End Sub
End Class
