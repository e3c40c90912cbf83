''' <summary>
''' Lists the collection rules, one row per subdirectory of ActConfig, and hands them to ActConfig
''' for adding, editing or deleting. ActConfig reads the public TempStr and TempID fields when it
''' loads, so each button sets them before ShowDialog. The list is rebuilt after every dialog or
''' delete, so added or removed folders show up.
''' </summary>
Public Class ActList
    Public TempID As String                      '规则名称
    Public TempStr As String                     '编辑/新增

    Private Sub ActList_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub ActList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置只读
        Me.DataGridView1.ReadOnly = True

        Call Load_List()
    End Sub
    '加载列表：每个规则一个目录
    Private Sub Load_List()
        Me.DataGridView1.Rows.Clear()
        Dim di_A As New IO.DirectoryInfo("ActConfig")
        For Each di_B As IO.DirectoryInfo In di_A.GetDirectories
            Me.DataGridView1.Rows.Add(di_B.Name)
        Next
        ' Edit and delete read CurrentRow, so they are disabled while the list is empty.
        If Me.DataGridView1.Rows.Count < 1 Then
            Me.Button2.Enabled = False
            Me.Button3.Enabled = False
        Else
            Me.Button2.Enabled = True
            Me.Button3.Enabled = True
        End If
    End Sub
    '添加
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TempStr = "新增"
        ActConfig.ShowDialog()
        Call Load_List()
    End Sub
    '编辑选中
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TempStr = "编辑"
        TempID = DataGridView1.CurrentRow.Cells("规则名称").Value
        ActConfig.ShowDialog()
        Call Load_List()
    End Sub
    '删除选中
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show("规则删除后，将不能恢复！", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' The whole rule folder goes, with its rule file and any filter files in it.
            Cfil.DelFolder("ActConfig/" & DataGridView1.CurrentRow.Cells("规则名称").Value)
            Call Load_List()
        End If
    End Sub
End Class
