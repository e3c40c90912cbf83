Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
''' <summary>
''' Mono's WebBrowser has no engine here (its host is Mono.NullBrowser, which drops every page), so
''' a test puts this recorder in as the browser's host: it keeps the HTML that DocumentText is set to
''' and the addresses that Navigate goes to, and answers every other call with an empty value.
''' </summary>
Public Class Page
    Inherits RealProxy
    Implements System.Runtime.Remoting.IRemotingTypeInfo
    Public Html As String = ""
    ''' <summary>The thread that set Html last.</summary>
    Public HtmlThread As Threading.Thread
    Public Urls As New List(Of String)

    Public Sub New(ByVal Browser As WebBrowser)
        MyBase.New(GetType(Mono.WebBrowser.IWebBrowser))
        GetType(WebBrowserBase).GetField("webHost", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Browser, GetTransparentProxy())
    End Sub

    ''' <summary>The last address navigated to, "" when none.</summary>
    Public ReadOnly Property Url As String
        Get
            Return If(Urls.Count = 0, "", Urls(Urls.Count - 1))
        End Get
    End Property

    Public Overrides Function Invoke(ByVal Msg As IMessage) As IMessage
        Dim Call1 As IMethodCallMessage = DirectCast(Msg, IMethodCallMessage)
        Dim Method As Reflection.MethodInfo = DirectCast(Call1.MethodBase, Reflection.MethodInfo)
        Dim Result As Object = Nothing
        Select Case Method.Name
            Case "set_OuterHTML" : Html = CStr(Call1.Args(0)) : HtmlThread = Threading.Thread.CurrentThread
            Case "get_OuterHTML" : Result = Html
            Case "Go" : Urls.Add(CStr(Call1.Args(0)))
            Case "get_Url" : Result = Url
            Case Else
                If Method.ReturnType.IsInterface Then
                    Result = GetTransparentProxy()
                ElseIf Method.ReturnType.IsValueType AndAlso Method.ReturnType IsNot GetType(Void) Then
                    Result = Activator.CreateInstance(Method.ReturnType)
                End If
        End Select
        Return New ReturnMessage(Result, Nothing, 0, Call1.LogicalCallContext, Call1)
    End Function

    Public Function CanCastTo(ByVal FromType As Type, ByVal O As Object) As Boolean Implements System.Runtime.Remoting.IRemotingTypeInfo.CanCastTo
        Return True
    End Function

    Public Property TypeName As String Implements System.Runtime.Remoting.IRemotingTypeInfo.TypeName
End Class
