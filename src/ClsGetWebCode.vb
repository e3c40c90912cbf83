Imports System.Net
Imports System.Text

Public Class ClsGetWebCode
    '获取网页源码，任何失败返回"Errr"；PreLoad为"True"时先存入Temp/HtmlCode再读回
    Public Function GetCode(ByVal Url As String, ByVal Code As String, ByVal TimeOut As String, ByVal PreLoad As String) As String
        Try
            Dim Request As HttpWebRequest = WebRequest.Create(Url)
            ' TimeOut is a number of seconds given as text; a non-number makes CInt throw, which
            ' returns "Errr".
            Request.Timeout = CInt(TimeOut) * 1000
            Request.ReadWriteTimeout = CInt(TimeOut) * 1000
            Dim Data As New IO.MemoryStream
            Using Response As WebResponse = Request.GetResponse()
                ' The body is buffered whole, so it can be decoded in one piece or written out to
                ' a file.
                Response.GetResponseStream().CopyTo(Data)
            End Using
            If PreLoad = "True" Then
                ' FormatName keeps the file name unique per call. The Temp/HtmlCode folder must
                ' already exist, or the write throws and the result is "Errr".
                Dim TempFile As String = Application.StartupPath & "/Temp/HtmlCode/" & SysFunction.Cfun.FormatName & ".html"
                IO.File.WriteAllBytes(TempFile, Data.ToArray)
                Dim HtmlCode As String = SysFunction.Cfil.ReadTxt(TempFile, Code)
                SysFunction.Cfil.DelFile(TempFile)
                Return HtmlCode
            End If
            Return Encoding.GetEncoding(Code).GetString(Data.ToArray)
        Catch ex As Exception
            Return "Errr"
        End Try
    End Function
End Class
