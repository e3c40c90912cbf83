''' <summary>
''' Edits one filter rule in ActConfig/&lt;FilterList.EName&gt;/&lt;FilterList.Etemp&gt;.xml, stored
''' as a section named by its ID with the keys 过滤方式, 字符标识1 and 字符标识2. FilterList.TempStr chooses
''' between loading an existing ID and making a new one. On OK the three keys are written,
''' FilterList reloads its list, and the form closes.
''' </summary>
Public Class FilterConfig

    Private Sub FilterConfig_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub FilterConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first way is the default; editing then overwrites it with the stored text.
        Me.过滤方式.SelectedIndex = 0
        If FilterList.TempStr = "编辑" Then
            Dim Xmlclass As New Clsxml("ActConfig/" & FilterList.EName & "/" & FilterList.Etemp & ".xml")
            Me.过滤方式.Text = Xmlclass.GetNodeXml(FilterList.TempID, "过滤方式")
            Me.字符标识1.Text = Xmlclass.GetNodeXml(FilterList.TempID, "字符标识1")
            Me.字符标识2.Text = Xmlclass.GetNodeXml(FilterList.TempID, "字符标识2")
        End If
    End Sub
    '确定
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.字符标识1.Text = "" Then
            MsgBox("字符标识1不能为空！")
            Exit Sub
        End If
        Dim TempID As String = FilterList.TempID
        ' The ID is an element name, so a new one starts with letters.
        If FilterList.TempStr = "新增" Then TempID = "ID" & Now.Ticks
        Dim Xmlclass As New Clsxml("ActConfig/" & FilterList.EName & "/" & FilterList.Etemp & ".xml")
        Xmlclass.AddAppNode(TempID, "过滤方式", Me.过滤方式.Text)
        Xmlclass.AddAppNode(TempID, "字符标识1", Me.字符标识1.Text)
        Xmlclass.AddAppNode(TempID, "字符标识2", Me.字符标识2.Text)
        FilterList.Load_List()
        Me.Close()
    End Sub
End Class
