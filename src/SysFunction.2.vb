Imports System.Threading
Module SysFunction
    Public Cfun As New ClsFunction
    Public Cfil As New ClsFile
    Public CCod As New ClsGetWebCode

    Public Cini As New Clsini

    ''' <summary>
    ''' Holds "Run", "Stop" or "Close".
    ''' </summary>
    Public Search_IsOff As String = "Stop" 'Run  Stop Close
    Public Search_Thri As Integer = 0
    Public Search_Taski As Integer = 0

    Public Down_IsOff As String = "Stop" 'Run  Stop Close
    Public DBookThr As Thread

    Public Out_IsOff As String = "Stop"

    Public Show_MainPage As String
    Public Show_MainList As String
    Public Show_BookName As String
    Public Show_BookUpID As String
    Public Show_BookPath As String
    Public Show_BookID As String
    Public Show_BookDownID As String

    Public Sub SysClose() '系统关闭
        ' Options are read from Config.ini but the last page and book are written to User.ini.
        If Cini.Getini("Config", "ShowLastUrl", "No", Application.StartupPath & "/Config.ini") = "Yes" Then
            Cini.Writeini("Config", "LastUrl", Show_MainPage, Application.StartupPath & "/User.ini")
            Cini.Writeini("Config", "LastBookPath", Show_BookPath, Application.StartupPath & "/User.ini")
            Cini.Writeini("Config", "LastBookName", Show_BookName, Application.StartupPath & "/User.ini")
        End If
    End Sub
    Public Sub SelectTXT(ByVal TxtBox As RichTextBox, ByVal Str As String, ByVal Colors As System.Drawing.Color, ByVal IsOne As Boolean) '文本特殊处理
        Dim intSearchPos As Long
        Do
            ' InStr is 1-based and case-insensitive; restarting one past the last match start also
            ' colours overlapping matches.
            intSearchPos = InStr(intSearchPos + 1, TxtBox.Text, Str, CompareMethod.Text)
            If intSearchPos = 0 Then
                Exit Do
            End If
            ' SelectionStart is 0-based, hence the -1.
            TxtBox.SelectionStart = intSearchPos - 1
            TxtBox.SelectionLength = Len(Str)
            TxtBox.SelectionColor = Colors

            If IsOne = True Then Exit Do

        Loop
    End Sub

    Public Sub GetBookmark()
        ' Relative path, so the file follows the working directory, unlike the ini files under
        ' StartupPath.
        Dim Cxml As New Clsxml("Bookmark.xml")
        ' The "M" prefix keeps the element name valid when the ID starts with a digit.
        If Cxml.AddAppNode(Show_BookPath, "M" & Show_BookID, Show_BookID) Then
            MsgBox("书签添加成功")
        Else
            MsgBox("书签添加失败")
        End If
    End Sub

End Module
