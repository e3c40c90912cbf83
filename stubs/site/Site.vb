' Stand-in novel website (not part of the program): it stands in for the novel sites that collection
' rules are written for, none of which can be reached here. A console program on HttpListener bound to
' http://127.0.0.1:<port>/, the port given on its command line (mono Site.exe 8080). It serves the
' GB2312 pages of its folder www/ (two books: book page, chapter list, chapters), writing its port where
' a page says {PORT}, and /search?key=... lists the books under www/book/ whose name (the <title> of
' their page) holds the keyword, decoded from the URL as GB2312. Its rule is ActConfig/本地书站/.
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Imports Microsoft.VisualBasic

Module Site
    Dim Gb As Encoding = Encoding.GetEncoding("GB2312")
    Dim Root As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")

    Sub Main(ByVal Args() As String)
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Args(0) & "/")
        Listener.Start()
        Console.WriteLine("Stand-in novel site on http://127.0.0.1:" & Args(0) & "/")
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub()
                                                       Try
                                                           Answer(Context, Args(0))
                                                       Catch ex As Exception
                                                           Console.WriteLine(ex.Message)
                                                       End Try
                                                   End Sub)
        Loop
    End Sub

    Sub Answer(ByVal Context As HttpListenerContext, ByVal Port As String)
        Dim Page As String = Context.Request.Url.AbsolutePath
        Dim Body() As Byte
        If Page = "/search" Then
            Body = Gb.GetBytes(Search(HttpUtility.ParseQueryString(Context.Request.Url.Query, Gb)("key") & ""))
        ElseIf File.Exists(Root & Page) Then
            Body = File.ReadAllBytes(Root & Page)
            If Page.EndsWith(".html") Then Body = Gb.GetBytes(Gb.GetString(Body).Replace("{PORT}", Port))
        Else
            Context.Response.StatusCode = 404
            Body = New Byte() {}
        End If
        Context.Response.ContentType = If(Page.EndsWith(".jpg"), "image/jpeg", "text/html; charset=gb2312")
        Context.Response.OutputStream.Write(Body, 0, Body.Length)
        Context.Response.Close()
    End Sub

    Function Search(ByVal Key As String) As String
        Dim List As String = ""
        For Each Book As String In Directory.GetDirectories(Root & "/book")
            Dim Text As String = File.ReadAllText(Book & "/index.html", Gb)
            Dim Name As String = Split(Split(Text, "<title>")(1), "</title>")(0)
            If Name.Contains(Key) Then
                List &= "<li><a href=""/book/" & Path.GetFileName(Book) & "/index.html"">" & Name & "</a></li>" & vbCrLf
            End If
        Next
        Return "<html><head><title>搜索：" & HttpUtility.HtmlEncode(Key) & "</title></head><body>" & vbCrLf & "<ul class=""result"">" & vbCrLf & List & "</ul>" & vbCrLf & "</body></html>"
    End Function
End Module
