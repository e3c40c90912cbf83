''' <summary>
''' Shows one grid row per subfolder of the relative Book directory, reading three decoded fields
''' from each folder's Config.xml, and lets the user pick folders to pass on. Loading selects the
''' combo box's first item and fills the grid. Button2 ticks or unticks every row, and its caption
''' records which action comes next. Button1 joins the folder names of the ticked rows and hands
''' them to Main.OutBookStart, then closes the form.
''' </summary>
Public Class OutBook

    Private Sub OutBook_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub OutBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0

        LoadList()
    End Sub

    Private Sub LoadList()
        DataGridView1.Rows.Clear()

        Dim di_A As New IO.DirectoryInfo("Book")
        Dim di_B As IO.DirectoryInfo
        Dim XmlObj As Clsxml

        For Each di_B In di_A.GetDirectories
            XmlObj = New Clsxml("Book/" & di_B.Name & "/Config.xml")
            ' Values follow the grid's column order: an unticked box, three fields, then the
            ' folder name, which Button1 reads back.
            DataGridView1.Rows.Add(False, SysFunction.Cfun.HtmlDecode(XmlObj.GetNodeXml("书籍信息", "书籍名称")), SysFunction.Cfun.HtmlDecode(XmlObj.GetNodeXml("书籍信息", "书籍作者")), SysFunction.Cfun.HtmlDecode(XmlObj.GetNodeXml("书籍信息", "书籍状态")), di_B.Name)
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim intI As Integer
        If Button2.Text = "全部选择" Then
            For intI = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows.Item(intI).Cells("选择").Value = True
            Next
            Button2.Text = "取消全选"
        Else
            For intI = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows.Item(intI).Cells("选择").Value = False
            Next
            Button2.Text = "全部选择"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intI As Integer
        ' For ticked folders A and C the result is "Start|A|C"; with nothing ticked it stays
        ' "Start".
        Dim strId As String = "Start"
        For intI = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows.Item(intI).Cells("选择").Value = True Then
                strId += "|" & DataGridView1.Rows.Item(intI).Cells("书籍地址").Value
            End If
        Next
        Main.OutBookStart(strId)
        Me.Close()
    End Sub

End Class
