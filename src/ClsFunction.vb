Imports System.Web
Imports System.Xml
Imports System.Text.RegularExpressions

Public Class ClsFunction
    ''' <summary>
    ''' These are shared by every instance: the last timestamp FormatName handed out, and how many
    ''' names it has already given within that timestamp. NameLock serializes access, so threads
    ''' calling at once get distinct names.
    ''' </summary>
    Private Shared LastTime As String = ""
    Private Shared SameCount As Integer = 0
    Private Shared ReadOnly NameLock As New Object

    '替换全部（查找串或文本为空时原样返回）
    Public Function ReplaceStr(ByVal Text As String, ByVal Find As String, ByVal Rep As String) As String
        If Text = "" Or Find = "" Then Return Text
        Return Replace(Text, Find, Rep)
    End Function
    Public Function HtmlEncode(ByVal Text As String) As String
        Return HttpUtility.HtmlEncode(Text)
    End Function
    Public Function HtmlDecode(ByVal Text As String) As String
        Return HttpUtility.HtmlDecode(Text)
    End Function
    '截取：第一个开始标记与其后第一个结束标记之间的文本，IsIn为"True"时包含标记，找不到返回"Errr"
    Public Function Extract(ByVal Text As String, ByVal StartStr As String, ByVal EndStr As String, ByVal IsIn As String) As String
        ' InStr is 1-based and returns 0 when the text is absent; the search for the end mark
        ' starts just past the start mark. For example, with Text "a<b>x</b>" and marks "<b>" and
        ' "</b>", StartPos is 2 and EndPos is 6, so IsIn "True" gives "<b>x</b>" and any other
        ' value gives Mid(Text, 5, 1), which is "x".
        Dim StartPos As Integer = InStr(Text, StartStr)
        If StartPos = 0 Then Return "Errr"
        Dim EndPos As Integer = InStr(StartPos + Len(StartStr), Text, EndStr)
        If EndPos = 0 Then Return "Errr"
        If IsIn = "True" Then
            Return Mid(Text, StartPos, EndPos + Len(EndStr) - StartPos)
        Else
            Return Mid(Text, StartPos + Len(StartStr), EndPos - StartPos - Len(StartStr))
        End If
    End Function
    '连续重复的Str只留一个
    Public Function ReplaceSame(ByVal Text As String, ByVal Str As String) As String
        ' A single Replace pass is not enough: "aaa" with Str "a" becomes "aa", so the loop runs
        ' until no pair is left.
        Do While InStr(Text, Str & Str) > 0
            Text = Replace(Text, Str & Str, Str)
        Loop
        Return Text
    End Function
    '按当前时间生成名称，同一毫秒内再加序号区分
    Public Function FormatName() As String
        SyncLock NameLock
            Dim TimeStr As String = Now.ToString("yyyyMMddHHmmssfff")
            If TimeStr = LastTime Then
                SameCount += 1
            Else
                LastTime = TimeStr
                SameCount = 0
            End If
            ' Two calls in the same millisecond get the timestamp followed by 0 and then 1; a new
            ' millisecond restarts the count at 0.
            Return TimeStr & SameCount
        End SyncLock
    End Function
    '取地址最后一段的扩展名（不含点）
    Public Function ExtractionFileFormat(ByVal Url As String) As String
        ' InStrRev gives 0 when there is no slash, so then the whole URL is used. "x/a.tar.gz"
        ' gives "gz", and a last segment without a dot gives "".
        Dim FileName As String = Mid(Url, InStrRev(Url, "/") + 1)
        If InStr(FileName, ".") = 0 Then Return ""
        Return Mid(FileName, InStrRev(FileName, ".") + 1)
    End Function
    '章节内容放进 document.write('…'); 的单引号字符串
    Public Function unhtmllist(ByVal Html As String) As String
        ' Backslashes are doubled first, so the backslashes added before quotes are not doubled
        ' again.
        Html = Replace(Html, "\", "\\")
        Html = Replace(Html, "'", "\'")
        Html = Replace(Html, vbCr, "")
        Html = Replace(Html, vbLf, "")
        Return Html
    End Function
    '章节文件还原为TXT文本
    Public Function OutBookReplace(ByVal Text As String) As String
        Text = Trim(Text)
        If Text.StartsWith("document.write('") Then Text = Mid(Text, Len("document.write('") + 1)
        If Text.EndsWith("');") Then Text = Left(Text, Len(Text) - Len("');"))
        ' This undoes unhtmllist's escaping (\\ to \, \' to '). Tags are turned into line breaks
        ' or dropped before entities are decoded, so a decoded &lt; is not taken for a tag.
        Text = Regex.Replace(Text, "\\(.)", "$1")
        Text = Regex.Replace(Text, "(?i)<br\s*/?>|</p\s*>", vbCrLf)
        Text = Regex.Replace(Text, "<[^>]*>", "")
        Return HtmlDecode(Text) & vbCrLf
    End Function
    '过滤墙：按文件中的顺序执行每条规则
    Public Function BadWordReplace(ByVal Text As String, ByVal FilterFile As String) As String
        If Text = "Errr" Then Return Text
        Try
            Dim xmlDoc As New XmlDocument
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(FilterFile)
            ' Each child of Root is one rule, applied to the text left by the rules before it.
            For Each node As XmlNode In xmlDoc.SelectSingleNode("Root").ChildNodes
                Dim Way As String = ""
                Dim Str1 As String = ""
                Dim Str2 As String = ""
                For Each childnode As XmlNode In node.ChildNodes
                    If childnode.Name = "过滤方式" Then Way = childnode.InnerText
                    If childnode.Name = "字符标识1" Then Str1 = childnode.InnerText
                    If childnode.Name = "字符标识2" Then Str2 = childnode.InnerText
                Next
                If Str1 = "" Then Continue For
                If Way = "替换" Then
                    Text = ReplaceStr(Text, Str1, Str2)
                ElseIf Way = "删除" Then
                    Dim StartPos As Integer = InStr(Text, Str1)
                    Do While StartPos > 0
                        Dim EndPos As Integer = InStr(StartPos + Len(Str1), Text, Str2)
                        If EndPos = 0 Then Exit Do
                        ' Cuts from the start mark through the end mark inclusive, then searches
                        ' again from the same position. For example, "a[x]b[y]c" with "[" and "]"
                        ' becomes "ab[y]c" and then "abc"; a start mark with no end mark after it
                        ' stops the loop.
                        Text = Left(Text, StartPos - 1) & Mid(Text, EndPos + Len(Str2))
                        StartPos = InStr(StartPos, Text, Str1)
                    Loop
                End If
            Next
            Return Text
        Catch ex As Exception
            ' No file or no Root: the text comes back unchanged.
            Return Text
        End Try
    End Function
End Class
