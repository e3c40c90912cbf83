' Shows the filter rules stored in an XML file whose path is built from ActConfig's rule name and
' template, one grid row per child of Root. Load_List rebuilds the grid and enables edit and
' delete only when rows exist. Delete removes the selected node through Clsxml and reloads the
' list. Edit and add set the public fields before opening FilterConfig modally.
Imports System.Xml

Public Class FilterList
    ''' <summary>
    ''' Button1 sets only TempStr, so TempID keeps whatever value the last edit left.
    ''' </summary>
    Public TempID As String                      'ID
    Public TempStr As String                     '编辑/新增
    Public Etemp As String                       '模板
    Public EName As String                       '可用于目录的规则名称

    Private Sub FilterList_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub FilterList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captured once at load, so Load_List and delete keep using this path even if ActConfig
        ' changes later.
        Etemp = ActConfig.ETemp
        EName = ActConfig.规则名称.Text
        '设置只读
        Me.DataGridView1.ReadOnly = True

        Call Load_List()
    End Sub
    '加载列表
    Public Sub Load_List()
        ' Any failure, such as a missing file or Root element, moves on to the next statement, so
        ' the grid stays empty and the button check still runs.
        On Error Resume Next
        Me.DataGridView1.Rows.Clear()               '清空
        Dim node As XmlNode
        Dim xmlDoc As New XmlDocument
        Dim nodes As XmlNodeList
        Dim listID As String
        Dim listJLGZ As String
        Dim listBS1 As String
        Dim listBS2 As String

        Dim childnodes As XmlNodeList
        Dim childnode As XmlNode
        xmlDoc.Load("ActConfig/" & EName & "/" & Etemp & ".xml")

        nodes = xmlDoc.SelectSingleNode("Root").ChildNodes

        '生成列表
        For Each node In nodes
            ' A rule that lacks one of these child elements shows an empty value in that column.
            listJLGZ = ""
            listBS1 = ""
            listBS2 = ""
            ' The rule's ID is the element name itself, so <R1> becomes ID "R1".
            listID = node.Name
            childnodes = node.ChildNodes
            For Each childnode In childnodes
                ' If a child element repeats, its last occurrence wins.
                If childnode.Name = "字符标识1" Then
                    listBS1 = childnode.InnerText
                End If
                If childnode.Name = "字符标识2" Then
                    listBS2 = childnode.InnerText
                End If
                If childnode.Name = "过滤方式" Then
                    listJLGZ = childnode.InnerText
                End If
            Next
            Me.DataGridView1.Rows.Add(listID, listJLGZ, listBS1, listBS2)
        Next
        ' An empty grid disables edit and delete, so neither handler reads CurrentRow when there
        ' are no rows.
        If Me.DataGridView1.Rows.Count < 1 Then
            Me.Button2.Enabled = False
            Me.Button3.Enabled = False
        Else
            Me.Button2.Enabled = True
            Me.Button3.Enabled = True
        End If
    End Sub

    '删除选中
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show("记录删除后，将不能恢复！", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' This local shadows the TempID field, so deleting never changes the value the edit
            ' path uses.
            Dim TempID As String = DataGridView1.CurrentRow.Cells("ID").Value
            Dim Xmlclass As New Clsxml("ActConfig/" & EName & "/" & Etemp & ".xml")
            Xmlclass.DelNodeXml(TempID)
            Call Load_List()
        End If
    End Sub
    '编辑选中
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TempStr = "编辑"                                            '默认为编辑
        TempID = DataGridView1.CurrentRow.Cells("ID").Value
        ' In VB, comparing a string with Nothing is also true for an empty string.
        If TempID = Nothing Then
            MsgBox("没有选中记录")
            Exit Sub
        Else
            FilterConfig.ShowDialog()
        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TempStr = "新增"
        FilterConfig.ShowDialog()
    End Sub

End Class
