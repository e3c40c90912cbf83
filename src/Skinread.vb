' Lists the subfolders of the "Skin" folder, resolved against the current working directory, in a
' grid, leaving out "Default"; the button then copies the chosen folder's contents over
' "Skin/Default".
Imports System.IO
Public Class SkinRead

    Private Sub SkinRead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DataGridView1.Rows.Clear()
        Dim DirInfo As DirectoryInfo = New DirectoryInfo("Skin")
        Dim SubDirInfo As DirectoryInfo
        For Each SubDirInfo In DirInfo.GetDirectories()
            If SubDirInfo.Name = "Default" Then
            Else
                Me.DataGridView1.Rows.Add(SubDirInfo.Name)
            End If
        Next
        ' With no templates listed, CurrentRow would be Nothing on click, so the button is
        ' disabled.
        If Me.DataGridView1.Rows.Count < 1 Then
            Me.Button1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Computer.FileSystem.CopyDirectory("Skin/" & Me.DataGridView1.CurrentRow.Cells("模版名称").Value, "Skin/Default", True)
        MsgBox("阅读模板设置成功！")
    End Sub
End Class
