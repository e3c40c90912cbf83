''' <summary>
''' Edits one collection rule, stored as ActConfig/&lt;rule name&gt;/采集规则.xml. Every TextBox and
''' CheckBox on the tab pages maps to one key, with the page's text as the section and the control's
''' name as the key, both when loading and in SaveRule. Loading fills the controls only when
''' ActList.TempStr is "编辑", taking the rule name from ActList.TempID, so ActList must set both
''' before showing this form. The OK button and every filter button save first, and the filter
''' buttons then open FilterList modally.
''' </summary>
Public Class ActConfig
    Public ETemp As String                       '过滤文件名

    Private Sub ActConfig_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub ActConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ActList.TempStr = "编辑" Then
            Me.规则名称.Text = ActList.TempID
            ' Each tab page is a section of the file, each input is named after its key.
            Dim XmlAct As New Clsxml("ActConfig/" & Me.规则名称.Text & "/采集规则.xml")
            For Each Page As TabPage In Me.TabControl1.TabPages
                For Each Ctrl As Control In Page.Controls
                    If TypeOf Ctrl Is TextBox Then Ctrl.Text = XmlAct.GetNodeXml(Page.Text, Ctrl.Name)
                    ' Only the exact text "True" ticks the box; any other stored value leaves it
                    ' unticked.
                    If TypeOf Ctrl Is CheckBox Then CType(Ctrl, CheckBox).Checked = (XmlAct.GetNodeXml(Page.Text, Ctrl.Name) = "True")
                Next
            Next
        End If
    End Sub
    '保存规则
    Private Function SaveRule() As Boolean
        If Me.规则名称.Text = "" Then
            MsgBox("规则名称不能为空！")
            Return False
        End If
        ' The folder is made before the XML is opened on a path inside it.
        Cfil.AddFolder("ActConfig/" & Me.规则名称.Text)
        Dim XmlAct As New Clsxml("ActConfig/" & Me.规则名称.Text & "/采集规则.xml")
        For Each Page As TabPage In Me.TabControl1.TabPages
            For Each Ctrl As Control In Page.Controls
                If TypeOf Ctrl Is TextBox Then XmlAct.AddAppNode(Page.Text, Ctrl.Name, Ctrl.Text)
                ' The T/F keys are written as "True" / "False".
                If TypeOf Ctrl Is CheckBox Then XmlAct.AddAppNode(Page.Text, Ctrl.Name, CType(Ctrl, CheckBox).Checked.ToString)
            Next
        Next
        Return True
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveRule() Then Me.Close()
    End Sub
    '过滤墙：先保存规则，规则目录才存在
    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 书籍名称过滤.Click, 书籍作者过滤.Click, 书籍封面过滤.Click, 书籍状态过滤.Click, 书籍目录过滤.Click, 书籍简介过滤.Click, 书籍地址过滤.Click, 分卷名称过滤.Click, 章节名称过滤.Click, 章节地址过滤.Click, 章节内容过滤.Click
        If SaveRule() Then
            ETemp = CType(sender, Button).Name
            FilterList.ShowDialog()
        End If
    End Sub
End Class
