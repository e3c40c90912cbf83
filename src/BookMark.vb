''' <summary>
''' Shows the saved bookmarks from Bookmark.xml in a grid and prunes entries whose book or chapter
''' page is gone from disk. Each child of Root is named after a book folder, and its children hold
''' chapter IDs. For each chapter that remains, the title comes from the BookList table in that
''' book's Book.mdb. Delete removes the selected entry through Clsxml and rebuilds the grid with
''' LoadList. Open passes the book path and name to SysFunction, points Main's browser at the
''' chapter page and closes the form.
''' </summary>
Public Class BookMark

    Private Sub BookMark_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub BookMark_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadList()
    End Sub

    Private Sub LoadList()
        DataGridView1.Rows.Clear()
        Dim xmldoc As New Xml.XmlDocument
        xmldoc.Load("Bookmark.xml")
        Dim xmlnode As Xml.XmlNodeList = xmldoc.SelectSingleNode("Root").ChildNodes
        ' The loops walk copies of the lists, so a removed entry does not end them.
        For Each n As Xml.XmlNode In xmlnode.Cast(Of Xml.XmlNode).ToList()
            Dim BookID As String = n.Name
            ' A book entry is dropped only when both Config.xml and Book.mdb are missing, and the
            ' file is saved at once.
            If Dir("Book/" + BookID + "/Config.xml", FileAttribute.Normal) = "" And Dir("Book/" + BookID + "/Book.mdb", FileAttribute.Normal) = "" Then xmldoc.SelectSingleNode("Root").RemoveChild(n) : xmldoc.Save("Bookmark.xml") : Continue For
            Dim cxml As New Clsxml("Book/" + BookID + "/Config.xml")
            Dim BookName As String = Cfun.HtmlDecode(cxml.GetNodeXml("书籍信息", "书籍名称"))
            Dim ChildNode As Xml.XmlNodeList = n.ChildNodes
            For Each an As Xml.XmlNode In ChildNode.Cast(Of Xml.XmlNode).ToList()
                ' Dir returns an empty string when the chapter's html page is missing, so that
                ' bookmark is removed.
                Select Case Dir("Book/" + BookID + "/" + an.InnerText + ".html", FileAttribute.Normal)
                    Case ""
                        n.RemoveChild(an)
                        xmldoc.Save("Bookmark.xml")
                    Case Else
                        Dim ca As New ClsAccess
                        ca.Open(Application.StartupPath + "/Book/" + BookID + "/Book.mdb")
                        ' The CInt conversion puts only a whole number into the query text, and a
                        ' non-numeric bookmark value throws here.
                        Dim DR As System.Data.OleDb.OleDbDataReader = ca.Read("Select * From BookList where ID=" + CStr(CInt(an.InnerText)))
                        If DR.HasRows Then
                            DR.Read()
                            Me.DataGridView1.Rows.Add(BookName, Cfun.HtmlDecode(DR.Item("Title")), an.InnerText, BookID, an.Name)
                        Else
                            ' The page exists but the database has no matching row, so a
                            ' placeholder title is shown.
                            Me.DataGridView1.Rows.Add(BookName, "章节不存在", an.InnerText, BookID, an.Name)
                        End If
                        DR.Close()
                        ca.Close()
                End Select
            Next
        Next

        ' Both buttons read CurrentRow, so they are disabled when the grid is empty.
        If DataGridView1.Rows.Count < 1 Then Me.Button2.Enabled = False : Me.Button3.Enabled = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("书签删除后，将不能恢复！", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            Dim cxml As New Clsxml("Bookmark.xml")
            cxml.DelAppXml(DataGridView1.CurrentRow.Cells("Path").Value, DataGridView1.CurrentRow.Cells("AppName").Value)

            LoadList()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SysFunction.Show_BookPath = DataGridView1.CurrentRow.Cells("Path").Value
        SysFunction.Show_BookName = DataGridView1.CurrentRow.Cells("书籍名称").Value

        Main.目前正在浏览.Text = "目前正在浏览：书籍-" + Show_BookName
        ' The page path is Book/folder/ID.html, the same file LoadList checks before listing a
        ' bookmark.
        Main.内容.Navigate(Application.StartupPath + "/Book/" + Show_BookPath + "/" & Me.DataGridView1.CurrentRow.Cells("ID").Value & ".html")
        Main.LoadBookList(Show_BookPath)
        Me.Close()
    End Sub

End Class
