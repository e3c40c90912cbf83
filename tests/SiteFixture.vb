Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
''' <summary>
''' Starts the stand-in novel site (stubs/site, built beside the tests as Site.exe) on a free port of
''' 127.0.0.1 and installs its rule as ActConfig/本地书站 with that port; Dispose stops the site and
''' removes the rule. Use it as IClassFixture(Of SiteFixture).
''' </summary>
Public Class SiteFixture
    Implements IDisposable
    Public Const Rule As String = "本地书站"
    Public ReadOnly Port As Integer = FreePort()
    Private ReadOnly Proc As Process

    Public Sub New()
        InstallRule(Rule, Port)
        Proc = Process.Start(New ProcessStartInfo("mono", "Site.exe " & Port) With {.UseShellExecute = False})
        Dim Until As Date = Now.AddSeconds(20)
        Do
            Try
                Using Client As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > Until Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>A port of 127.0.0.1 that nothing listens on.</summary>
    Public Shared Function FreePort() As Integer
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        FreePort = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
    End Function

    ''' <summary>Installs the site's rule as ActConfig/Name with the port, as the README tells.</summary>
    Public Shared Sub InstallRule(ByVal Name As String, ByVal Port As Integer)
        Directory.CreateDirectory("ActConfig/" & Name)
        For Each F As String In Directory.GetFiles("SiteRule/" & Rule)
            File.WriteAllText("ActConfig/" & Name & "/" & Path.GetFileName(F), File.ReadAllText(F).Replace("{PORT}", Port))
        Next
    End Sub

    ''' <summary>The address of a page of the site, e.g. Url("book/1/index.html").</summary>
    Public Function Url(ByVal Page As String) As String
        Return "http://127.0.0.1:" & Port & "/" & Page
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
        Directory.Delete("ActConfig/" & Rule, True)
    End Sub
End Class
