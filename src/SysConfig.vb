''' <summary>
''' Shows and saves the reader's options in Config.ini in the application folder, through
''' SysFunction.Cini's Getini and Writeini, which take a section, a key, a value or fallback, and a
''' file path. Every option lives in the "Config" section. Check boxes map to "Yes" or "No" strings,
''' and the download interval is stored as the combo box's text. Loading fills the controls, and the
''' button writes every value back and closes the form.
''' </summary>
Public Class SysConfig

    Private Sub SysConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting index 0 first gives the list a selection before the stored interval is applied
        ' below.
        Me.章节下载间隔.SelectedIndex = 0
        Me.章节下载间隔.DropDownStyle = ComboBoxStyle.DropDownList
        If SysFunction.Cini.Getini("Config", "IsDownImg", "Yes", Application.StartupPath & "/Config.ini") = "Yes" Then
            Me.下载图片到本地.Checked = True
        End If
        If SysFunction.Cini.Getini("Config", "IsDownTxt", "Yes", Application.StartupPath & "/Config.ini") = "Yes" Then
            Me.下载TXT到本地.Checked = True
        End If

        ' Automatic book updates are passed "No" as the fallback, while the other switches get
        ' "Yes".
        If SysFunction.Cini.Getini("Config", "AutoUpBook", "No", Application.StartupPath & "/Config.ini") = "Yes" Then
            Me.自动更新书籍.Checked = True
        End If

        If SysFunction.Cini.Getini("Config", "AutoDownImg", "Yes", Application.StartupPath & "/Config.ini") = "Yes" Then
            Me.自动更新缺图章节.Checked = True
        End If

        If SysFunction.Cini.Getini("Config", "ShowLastUrl", "Yes", Application.StartupPath & "/Config.ini") = "Yes" Then
            Me.显示上次阅读位置.Checked = True
        End If
        Me.章节下载间隔.Text = SysFunction.Cini.Getini("Config", "DownSleep", "0", Application.StartupPath & "/Config.ini")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each box writes an explicit "Yes" or "No", since loading only ticks a box when it reads
        ' exactly "Yes".
        If Me.下载图片到本地.Checked = True Then
            SysFunction.Cini.Writeini("Config", "IsDownImg", "Yes", Application.StartupPath & "/Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "IsDownImg", "No", Application.StartupPath & "/Config.ini")
        End If
        If Me.下载TXT到本地.Checked = True Then
            SysFunction.Cini.Writeini("Config", "IsDownTxt", "Yes", Application.StartupPath & "/Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "IsDownTxt", "No", Application.StartupPath & "/Config.ini")
        End If
        If Me.自动更新书籍.Checked = True Then
            SysFunction.Cini.Writeini("Config", "AutoUpBook", "Yes", Application.StartupPath & "/Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "AutoUpBook", "No", Application.StartupPath & "/Config.ini")
        End If
        If Me.自动更新缺图章节.Checked = True Then
            SysFunction.Cini.Writeini("Config", "AutoDownImg", "Yes", Application.StartupPath & "/Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "AutoDownImg", "No", Application.StartupPath & "/Config.ini")
        End If
        If Me.显示上次阅读位置.Checked = True Then
            SysFunction.Cini.Writeini("Config", "ShowLastUrl", "Yes", Application.StartupPath & "/Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "ShowLastUrl", "No", Application.StartupPath & "/Config.ini")
        End If
        ' The interval is saved as the raw combo text without conversion, matching how the load
        ' handler assigns it straight back to Text.
        SysFunction.Cini.Writeini("Config", "DownSleep", Me.章节下载间隔.Text, Application.StartupPath & "/Config.ini")
        MsgBox("保存完毕")
        Me.Close()
    End Sub


End Class
