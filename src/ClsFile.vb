Imports System.Net
Imports System.Text

Public Class ClsFile
    Public Sub AddFolder(ByVal Path As String)
        If Not IO.Directory.Exists(Path) Then IO.Directory.CreateDirectory(Path)
    End Sub
    Public Sub DelFile(ByVal Path As String)
        If IO.File.Exists(Path) Then IO.File.Delete(Path)
    End Sub
    Public Sub DelFolder(ByVal Path As String)
        ' Deletes recursively, contents included; a missing folder is ignored.
        If IO.Directory.Exists(Path) Then IO.Directory.Delete(Path, True)
    End Sub
    '按编码读取文本，文件不存在返回""
    Public Function ReadTxt(ByVal Path As String, ByVal Code As String) As String
        If Not IO.File.Exists(Path) Then Return ""
        ' Code is an encoding name for Encoding.GetEncoding, so an unknown name throws here.
        Return IO.File.ReadAllText(Path, Encoding.GetEncoding(Code))
    End Function
    Public Sub SaveTxt(ByVal Path As String, ByVal Text As String, ByVal Code As String)
        IO.File.WriteAllText(Path, Text, Encoding.GetEncoding(Code))
    End Sub
    '下载文件，失败返回False且不留下文件
    Public Function DownWebFile(ByVal Url As String, ByVal SavePath As String) As Boolean
        Try
            Dim Client As New WebClient
            ' The whole body is downloaded into memory first, so the file is written only once the
            ' download has succeeded.
            Dim Data As Byte() = Client.DownloadData(New Uri(Url))
            IO.File.WriteAllBytes(SavePath, Data)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
