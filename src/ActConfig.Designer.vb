<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActConfig
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.规则名称 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.搜书地址 = New System.Windows.Forms.TextBox
        Me.搜索预加载 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.编码 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.超时时间 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.搜索列表开始 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.搜索列表结束 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.书籍分割 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.书名开始 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.书名结束 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.书页开始 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.书页结束 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.书页绝对地址 = New System.Windows.Forms.TextBox
        Me.书页预加载 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.书籍信息开始 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.书籍信息结束 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.书籍名称开始 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.书籍名称结束 = New System.Windows.Forms.TextBox
        Me.包含书名标签 = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.书籍作者开始 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.书籍作者结束 = New System.Windows.Forms.TextBox
        Me.包含作者标签 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.书籍封面开始 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.书籍封面结束 = New System.Windows.Forms.TextBox
        Me.包含封面标签 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.书籍状态开始 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.书籍状态结束 = New System.Windows.Forms.TextBox
        Me.包含状态标签 = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.书籍简介开始 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.书籍简介结束 = New System.Windows.Forms.TextBox
        Me.包含简介标签 = New System.Windows.Forms.CheckBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.书籍目录开始 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.书籍目录结束 = New System.Windows.Forms.TextBox
        Me.目录在同一页 = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label27 = New System.Windows.Forms.Label
        Me.目录绝对地址 = New System.Windows.Forms.TextBox
        Me.目录预加载 = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.目录开始 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.目录结束 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.分卷分割 = New System.Windows.Forms.TextBox
        Me.使用分卷 = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.卷名开始 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.卷名结束 = New System.Windows.Forms.TextBox
        Me.包含分卷标签 = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.章节分割 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.章节名称开始 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.章节名称结束 = New System.Windows.Forms.TextBox
        Me.包含章名标签 = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.章节地址开始 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.章节地址结束 = New System.Windows.Forms.TextBox
        Me.包含章链标签 = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label38 = New System.Windows.Forms.Label
        Me.正文绝对地址 = New System.Windows.Forms.TextBox
        Me.章节预加载 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.章节内容开始 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.章节内容结束 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.VIP章节标识 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TXT文件编码 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.TXT调用开始 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.TXT调用结束 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.书籍名称过滤 = New System.Windows.Forms.Button
        Me.书籍作者过滤 = New System.Windows.Forms.Button
        Me.书籍封面过滤 = New System.Windows.Forms.Button
        Me.书籍状态过滤 = New System.Windows.Forms.Button
        Me.书籍目录过滤 = New System.Windows.Forms.Button
        Me.书籍简介过滤 = New System.Windows.Forms.Button
        Me.书籍地址过滤 = New System.Windows.Forms.Button
        Me.分卷名称过滤 = New System.Windows.Forms.Button
        Me.章节名称过滤 = New System.Windows.Forms.Button
        Me.章节地址过滤 = New System.Windows.Forms.Button
        Me.章节内容过滤 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "规则名称"
        '
        '规则名称
        '
        Me.规则名称.Location = New System.Drawing.Point(71, 13)
        Me.规则名称.Name = "规则名称"
        Me.规则名称.Size = New System.Drawing.Size(200, 21)
        Me.规则名称.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(696, 280)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.书页结束)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.书页开始)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.书名结束)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.书名开始)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.书籍分割)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.搜索列表结束)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.搜索列表开始)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.超时时间)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.编码)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.搜索预加载)
        Me.TabPage1.Controls.Add(Me.搜书地址)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(688, 254)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "搜索规则"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "搜书地址"
        '
        '搜书地址
        '
        Me.搜书地址.Location = New System.Drawing.Point(90, 12)
        Me.搜书地址.Name = "搜书地址"
        Me.搜书地址.Size = New System.Drawing.Size(467, 21)
        Me.搜书地址.TabIndex = 1
        '
        '搜索预加载
        '
        Me.搜索预加载.AutoSize = True
        Me.搜索预加载.Location = New System.Drawing.Point(572, 15)
        Me.搜索预加载.Name = "搜索预加载"
        Me.搜索预加载.Size = New System.Drawing.Size(81, 16)
        Me.搜索预加载.TabIndex = 2
        Me.搜索预加载.Text = "搜索预加载"
        Me.搜索预加载.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "编码"
        '
        '编码
        '
        Me.编码.Location = New System.Drawing.Point(90, 42)
        Me.编码.Name = "编码"
        Me.编码.Size = New System.Drawing.Size(185, 21)
        Me.编码.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "超时时间"
        '
        '超时时间
        '
        Me.超时时间.Location = New System.Drawing.Point(372, 42)
        Me.超时时间.Name = "超时时间"
        Me.超时时间.Size = New System.Drawing.Size(185, 21)
        Me.超时时间.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "搜索列表开始"
        '
        '搜索列表开始
        '
        Me.搜索列表开始.Location = New System.Drawing.Point(90, 72)
        Me.搜索列表开始.Name = "搜索列表开始"
        Me.搜索列表开始.Size = New System.Drawing.Size(185, 21)
        Me.搜索列表开始.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(288, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "搜索列表结束"
        '
        '搜索列表结束
        '
        Me.搜索列表结束.Location = New System.Drawing.Point(372, 72)
        Me.搜索列表结束.Name = "搜索列表结束"
        Me.搜索列表结束.Size = New System.Drawing.Size(185, 21)
        Me.搜索列表结束.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "书籍分割"
        '
        '书籍分割
        '
        Me.书籍分割.Location = New System.Drawing.Point(90, 102)
        Me.书籍分割.Name = "书籍分割"
        Me.书籍分割.Size = New System.Drawing.Size(185, 21)
        Me.书籍分割.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "书名开始"
        '
        '书名开始
        '
        Me.书名开始.Location = New System.Drawing.Point(90, 132)
        Me.书名开始.Name = "书名开始"
        Me.书名开始.Size = New System.Drawing.Size(185, 21)
        Me.书名开始.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(288, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "书名结束"
        '
        '书名结束
        '
        Me.书名结束.Location = New System.Drawing.Point(372, 132)
        Me.书名结束.Name = "书名结束"
        Me.书名结束.Size = New System.Drawing.Size(185, 21)
        Me.书名结束.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 166)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "书页开始"
        '
        '书页开始
        '
        Me.书页开始.Location = New System.Drawing.Point(90, 162)
        Me.书页开始.Name = "书页开始"
        Me.书页开始.Size = New System.Drawing.Size(185, 21)
        Me.书页开始.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(288, 166)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "书页结束"
        '
        '书页结束
        '
        Me.书页结束.Location = New System.Drawing.Point(372, 162)
        Me.书页结束.Name = "书页结束"
        Me.书页结束.Size = New System.Drawing.Size(185, 21)
        Me.书页结束.TabIndex = 20
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.目录在同一页)
        Me.TabPage2.Controls.Add(Me.书籍目录结束)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.书籍目录开始)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.包含简介标签)
        Me.TabPage2.Controls.Add(Me.书籍简介结束)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.书籍简介开始)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.包含状态标签)
        Me.TabPage2.Controls.Add(Me.书籍状态结束)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.书籍状态开始)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.包含封面标签)
        Me.TabPage2.Controls.Add(Me.书籍封面结束)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.书籍封面开始)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.包含作者标签)
        Me.TabPage2.Controls.Add(Me.书籍作者结束)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.书籍作者开始)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.包含书名标签)
        Me.TabPage2.Controls.Add(Me.书籍名称结束)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.书籍名称开始)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.书籍信息结束)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.书籍信息开始)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.书页预加载)
        Me.TabPage2.Controls.Add(Me.书页绝对地址)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(688, 254)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "书页规则"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "书页绝对地址"
        '
        '书页绝对地址
        '
        Me.书页绝对地址.Location = New System.Drawing.Point(90, 12)
        Me.书页绝对地址.Name = "书页绝对地址"
        Me.书页绝对地址.Size = New System.Drawing.Size(185, 21)
        Me.书页绝对地址.TabIndex = 1
        '
        '书页预加载
        '
        Me.书页预加载.AutoSize = True
        Me.书页预加载.Location = New System.Drawing.Point(572, 15)
        Me.书页预加载.Name = "书页预加载"
        Me.书页预加载.Size = New System.Drawing.Size(81, 16)
        Me.书页预加载.TabIndex = 2
        Me.书页预加载.Text = "书页预加载"
        Me.书页预加载.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "书籍信息开始"
        '
        '书籍信息开始
        '
        Me.书籍信息开始.Location = New System.Drawing.Point(90, 42)
        Me.书籍信息开始.Name = "书籍信息开始"
        Me.书籍信息开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍信息开始.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(288, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "书籍信息结束"
        '
        '书籍信息结束
        '
        Me.书籍信息结束.Location = New System.Drawing.Point(372, 42)
        Me.书籍信息结束.Name = "书籍信息结束"
        Me.书籍信息结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍信息结束.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "书籍名称开始"
        '
        '书籍名称开始
        '
        Me.书籍名称开始.Location = New System.Drawing.Point(90, 72)
        Me.书籍名称开始.Name = "书籍名称开始"
        Me.书籍名称开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍名称开始.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(288, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "书籍名称结束"
        '
        '书籍名称结束
        '
        Me.书籍名称结束.Location = New System.Drawing.Point(372, 72)
        Me.书籍名称结束.Name = "书籍名称结束"
        Me.书籍名称结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍名称结束.TabIndex = 10
        '
        '包含书名标签
        '
        Me.包含书名标签.AutoSize = True
        Me.包含书名标签.Location = New System.Drawing.Point(572, 75)
        Me.包含书名标签.Name = "包含书名标签"
        Me.包含书名标签.Size = New System.Drawing.Size(93, 16)
        Me.包含书名标签.TabIndex = 11
        Me.包含书名标签.Text = "包含书名标签"
        Me.包含书名标签.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 106)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "书籍作者开始"
        '
        '书籍作者开始
        '
        Me.书籍作者开始.Location = New System.Drawing.Point(90, 102)
        Me.书籍作者开始.Name = "书籍作者开始"
        Me.书籍作者开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍作者开始.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(288, 106)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "书籍作者结束"
        '
        '书籍作者结束
        '
        Me.书籍作者结束.Location = New System.Drawing.Point(372, 102)
        Me.书籍作者结束.Name = "书籍作者结束"
        Me.书籍作者结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍作者结束.TabIndex = 15
        '
        '包含作者标签
        '
        Me.包含作者标签.AutoSize = True
        Me.包含作者标签.Location = New System.Drawing.Point(572, 105)
        Me.包含作者标签.Name = "包含作者标签"
        Me.包含作者标签.Size = New System.Drawing.Size(93, 16)
        Me.包含作者标签.TabIndex = 16
        Me.包含作者标签.Text = "包含作者标签"
        Me.包含作者标签.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 12)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "书籍封面开始"
        '
        '书籍封面开始
        '
        Me.书籍封面开始.Location = New System.Drawing.Point(90, 132)
        Me.书籍封面开始.Name = "书籍封面开始"
        Me.书籍封面开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍封面开始.TabIndex = 18
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(288, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "书籍封面结束"
        '
        '书籍封面结束
        '
        Me.书籍封面结束.Location = New System.Drawing.Point(372, 132)
        Me.书籍封面结束.Name = "书籍封面结束"
        Me.书籍封面结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍封面结束.TabIndex = 20
        '
        '包含封面标签
        '
        Me.包含封面标签.AutoSize = True
        Me.包含封面标签.Location = New System.Drawing.Point(572, 135)
        Me.包含封面标签.Name = "包含封面标签"
        Me.包含封面标签.Size = New System.Drawing.Size(93, 16)
        Me.包含封面标签.TabIndex = 21
        Me.包含封面标签.Text = "包含封面标签"
        Me.包含封面标签.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 166)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "书籍状态开始"
        '
        '书籍状态开始
        '
        Me.书籍状态开始.Location = New System.Drawing.Point(90, 162)
        Me.书籍状态开始.Name = "书籍状态开始"
        Me.书籍状态开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍状态开始.TabIndex = 23
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(288, 166)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "书籍状态结束"
        '
        '书籍状态结束
        '
        Me.书籍状态结束.Location = New System.Drawing.Point(372, 162)
        Me.书籍状态结束.Name = "书籍状态结束"
        Me.书籍状态结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍状态结束.TabIndex = 25
        '
        '包含状态标签
        '
        Me.包含状态标签.AutoSize = True
        Me.包含状态标签.Location = New System.Drawing.Point(572, 165)
        Me.包含状态标签.Name = "包含状态标签"
        Me.包含状态标签.Size = New System.Drawing.Size(93, 16)
        Me.包含状态标签.TabIndex = 26
        Me.包含状态标签.Text = "包含状态标签"
        Me.包含状态标签.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 196)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "书籍简介开始"
        '
        '书籍简介开始
        '
        Me.书籍简介开始.Location = New System.Drawing.Point(90, 192)
        Me.书籍简介开始.Name = "书籍简介开始"
        Me.书籍简介开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍简介开始.TabIndex = 28
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(288, 196)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 12)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "书籍简介结束"
        '
        '书籍简介结束
        '
        Me.书籍简介结束.Location = New System.Drawing.Point(372, 192)
        Me.书籍简介结束.Name = "书籍简介结束"
        Me.书籍简介结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍简介结束.TabIndex = 30
        '
        '包含简介标签
        '
        Me.包含简介标签.AutoSize = True
        Me.包含简介标签.Location = New System.Drawing.Point(572, 195)
        Me.包含简介标签.Name = "包含简介标签"
        Me.包含简介标签.Size = New System.Drawing.Size(93, 16)
        Me.包含简介标签.TabIndex = 31
        Me.包含简介标签.Text = "包含简介标签"
        Me.包含简介标签.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 226)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 12)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "书籍目录开始"
        '
        '书籍目录开始
        '
        Me.书籍目录开始.Location = New System.Drawing.Point(90, 222)
        Me.书籍目录开始.Name = "书籍目录开始"
        Me.书籍目录开始.Size = New System.Drawing.Size(185, 21)
        Me.书籍目录开始.TabIndex = 33
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(288, 226)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 12)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "书籍目录结束"
        '
        '书籍目录结束
        '
        Me.书籍目录结束.Location = New System.Drawing.Point(372, 222)
        Me.书籍目录结束.Name = "书籍目录结束"
        Me.书籍目录结束.Size = New System.Drawing.Size(185, 21)
        Me.书籍目录结束.TabIndex = 35
        '
        '目录在同一页
        '
        Me.目录在同一页.AutoSize = True
        Me.目录在同一页.Location = New System.Drawing.Point(572, 225)
        Me.目录在同一页.Name = "目录在同一页"
        Me.目录在同一页.Size = New System.Drawing.Size(93, 16)
        Me.目录在同一页.TabIndex = 36
        Me.目录在同一页.Text = "目录在同一页"
        Me.目录在同一页.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.包含章链标签)
        Me.TabPage3.Controls.Add(Me.章节地址结束)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.章节地址开始)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.包含章名标签)
        Me.TabPage3.Controls.Add(Me.章节名称结束)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.章节名称开始)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.章节分割)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.包含分卷标签)
        Me.TabPage3.Controls.Add(Me.卷名结束)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.卷名开始)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.使用分卷)
        Me.TabPage3.Controls.Add(Me.分卷分割)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.目录结束)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.目录开始)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.目录预加载)
        Me.TabPage3.Controls.Add(Me.目录绝对地址)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(688, 254)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "目录规则"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 12)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "目录绝对地址"
        '
        '目录绝对地址
        '
        Me.目录绝对地址.Location = New System.Drawing.Point(90, 12)
        Me.目录绝对地址.Name = "目录绝对地址"
        Me.目录绝对地址.Size = New System.Drawing.Size(185, 21)
        Me.目录绝对地址.TabIndex = 1
        '
        '目录预加载
        '
        Me.目录预加载.AutoSize = True
        Me.目录预加载.Location = New System.Drawing.Point(572, 15)
        Me.目录预加载.Name = "目录预加载"
        Me.目录预加载.Size = New System.Drawing.Size(81, 16)
        Me.目录预加载.TabIndex = 2
        Me.目录预加载.Text = "目录预加载"
        Me.目录预加载.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 46)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "目录开始"
        '
        '目录开始
        '
        Me.目录开始.Location = New System.Drawing.Point(90, 42)
        Me.目录开始.Name = "目录开始"
        Me.目录开始.Size = New System.Drawing.Size(185, 21)
        Me.目录开始.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(288, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "目录结束"
        '
        '目录结束
        '
        Me.目录结束.Location = New System.Drawing.Point(372, 42)
        Me.目录结束.Name = "目录结束"
        Me.目录结束.Size = New System.Drawing.Size(185, 21)
        Me.目录结束.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "分卷分割"
        '
        '分卷分割
        '
        Me.分卷分割.Location = New System.Drawing.Point(90, 72)
        Me.分卷分割.Name = "分卷分割"
        Me.分卷分割.Size = New System.Drawing.Size(185, 21)
        Me.分卷分割.TabIndex = 8
        '
        '使用分卷
        '
        Me.使用分卷.AutoSize = True
        Me.使用分卷.Location = New System.Drawing.Point(572, 75)
        Me.使用分卷.Name = "使用分卷"
        Me.使用分卷.Size = New System.Drawing.Size(69, 16)
        Me.使用分卷.TabIndex = 9
        Me.使用分卷.Text = "使用分卷"
        Me.使用分卷.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 106)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "卷名开始"
        '
        '卷名开始
        '
        Me.卷名开始.Location = New System.Drawing.Point(90, 102)
        Me.卷名开始.Name = "卷名开始"
        Me.卷名开始.Size = New System.Drawing.Size(185, 21)
        Me.卷名开始.TabIndex = 11
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(288, 106)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "卷名结束"
        '
        '卷名结束
        '
        Me.卷名结束.Location = New System.Drawing.Point(372, 102)
        Me.卷名结束.Name = "卷名结束"
        Me.卷名结束.Size = New System.Drawing.Size(185, 21)
        Me.卷名结束.TabIndex = 13
        '
        '包含分卷标签
        '
        Me.包含分卷标签.AutoSize = True
        Me.包含分卷标签.Location = New System.Drawing.Point(572, 105)
        Me.包含分卷标签.Name = "包含分卷标签"
        Me.包含分卷标签.Size = New System.Drawing.Size(93, 16)
        Me.包含分卷标签.TabIndex = 14
        Me.包含分卷标签.Text = "包含分卷标签"
        Me.包含分卷标签.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 136)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "章节分割"
        '
        '章节分割
        '
        Me.章节分割.Location = New System.Drawing.Point(90, 132)
        Me.章节分割.Name = "章节分割"
        Me.章节分割.Size = New System.Drawing.Size(185, 21)
        Me.章节分割.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 166)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 12)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "章节名称开始"
        '
        '章节名称开始
        '
        Me.章节名称开始.Location = New System.Drawing.Point(90, 162)
        Me.章节名称开始.Name = "章节名称开始"
        Me.章节名称开始.Size = New System.Drawing.Size(185, 21)
        Me.章节名称开始.TabIndex = 18
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(288, 166)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 12)
        Me.Label35.TabIndex = 19
        Me.Label35.Text = "章节名称结束"
        '
        '章节名称结束
        '
        Me.章节名称结束.Location = New System.Drawing.Point(372, 162)
        Me.章节名称结束.Name = "章节名称结束"
        Me.章节名称结束.Size = New System.Drawing.Size(185, 21)
        Me.章节名称结束.TabIndex = 20
        '
        '包含章名标签
        '
        Me.包含章名标签.AutoSize = True
        Me.包含章名标签.Location = New System.Drawing.Point(572, 165)
        Me.包含章名标签.Name = "包含章名标签"
        Me.包含章名标签.Size = New System.Drawing.Size(93, 16)
        Me.包含章名标签.TabIndex = 21
        Me.包含章名标签.Text = "包含章名标签"
        Me.包含章名标签.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 196)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 22
        Me.Label36.Text = "章节地址开始"
        '
        '章节地址开始
        '
        Me.章节地址开始.Location = New System.Drawing.Point(90, 192)
        Me.章节地址开始.Name = "章节地址开始"
        Me.章节地址开始.Size = New System.Drawing.Size(185, 21)
        Me.章节地址开始.TabIndex = 23
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(288, 196)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 12)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "章节地址结束"
        '
        '章节地址结束
        '
        Me.章节地址结束.Location = New System.Drawing.Point(372, 192)
        Me.章节地址结束.Name = "章节地址结束"
        Me.章节地址结束.Size = New System.Drawing.Size(185, 21)
        Me.章节地址结束.TabIndex = 25
        '
        '包含章链标签
        '
        Me.包含章链标签.AutoSize = True
        Me.包含章链标签.Location = New System.Drawing.Point(572, 195)
        Me.包含章链标签.Name = "包含章链标签"
        Me.包含章链标签.Size = New System.Drawing.Size(93, 16)
        Me.包含章链标签.TabIndex = 26
        Me.包含章链标签.Text = "包含章链标签"
        Me.包含章链标签.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TXT调用结束)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.TXT调用开始)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.TXT文件编码)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.VIP章节标识)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.章节内容结束)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.章节内容开始)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.章节预加载)
        Me.TabPage4.Controls.Add(Me.正文绝对地址)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(688, 254)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "正文规则"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 12)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "正文绝对地址"
        '
        '正文绝对地址
        '
        Me.正文绝对地址.Location = New System.Drawing.Point(90, 12)
        Me.正文绝对地址.Name = "正文绝对地址"
        Me.正文绝对地址.Size = New System.Drawing.Size(185, 21)
        Me.正文绝对地址.TabIndex = 1
        '
        '章节预加载
        '
        Me.章节预加载.AutoSize = True
        Me.章节预加载.Location = New System.Drawing.Point(572, 15)
        Me.章节预加载.Name = "章节预加载"
        Me.章节预加载.Size = New System.Drawing.Size(81, 16)
        Me.章节预加载.TabIndex = 2
        Me.章节预加载.Text = "章节预加载"
        Me.章节预加载.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 46)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 12)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "章节内容开始"
        '
        '章节内容开始
        '
        Me.章节内容开始.Location = New System.Drawing.Point(90, 42)
        Me.章节内容开始.Name = "章节内容开始"
        Me.章节内容开始.Size = New System.Drawing.Size(185, 21)
        Me.章节内容开始.TabIndex = 4
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(288, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 12)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "章节内容结束"
        '
        '章节内容结束
        '
        Me.章节内容结束.Location = New System.Drawing.Point(372, 42)
        Me.章节内容结束.Name = "章节内容结束"
        Me.章节内容结束.Size = New System.Drawing.Size(185, 21)
        Me.章节内容结束.TabIndex = 6
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 76)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(71, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "VIP章节标识"
        '
        'VIP章节标识
        '
        Me.VIP章节标识.Location = New System.Drawing.Point(90, 72)
        Me.VIP章节标识.Name = "VIP章节标识"
        Me.VIP章节标识.Size = New System.Drawing.Size(185, 21)
        Me.VIP章节标识.TabIndex = 8
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 106)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(71, 12)
        Me.Label42.TabIndex = 9
        Me.Label42.Text = "TXT文件编码"
        '
        'TXT文件编码
        '
        Me.TXT文件编码.Location = New System.Drawing.Point(90, 102)
        Me.TXT文件编码.Name = "TXT文件编码"
        Me.TXT文件编码.Size = New System.Drawing.Size(185, 21)
        Me.TXT文件编码.TabIndex = 10
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 136)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 12)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "TXT调用开始"
        '
        'TXT调用开始
        '
        Me.TXT调用开始.Location = New System.Drawing.Point(90, 132)
        Me.TXT调用开始.Name = "TXT调用开始"
        Me.TXT调用开始.Size = New System.Drawing.Size(185, 21)
        Me.TXT调用开始.TabIndex = 12
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(288, 136)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(71, 12)
        Me.Label44.TabIndex = 13
        Me.Label44.Text = "TXT调用结束"
        '
        'TXT调用结束
        '
        Me.TXT调用结束.Location = New System.Drawing.Point(372, 132)
        Me.TXT调用结束.Name = "TXT调用结束"
        Me.TXT调用结束.Size = New System.Drawing.Size(185, 21)
        Me.TXT调用结束.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.章节内容过滤)
        Me.GroupBox1.Controls.Add(Me.章节地址过滤)
        Me.GroupBox1.Controls.Add(Me.章节名称过滤)
        Me.GroupBox1.Controls.Add(Me.分卷名称过滤)
        Me.GroupBox1.Controls.Add(Me.书籍地址过滤)
        Me.GroupBox1.Controls.Add(Me.书籍简介过滤)
        Me.GroupBox1.Controls.Add(Me.书籍目录过滤)
        Me.GroupBox1.Controls.Add(Me.书籍状态过滤)
        Me.GroupBox1.Controls.Add(Me.书籍封面过滤)
        Me.GroupBox1.Controls.Add(Me.书籍作者过滤)
        Me.GroupBox1.Controls.Add(Me.书籍名称过滤)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 332)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(696, 82)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "过滤墙"
        '
        '书籍名称过滤
        '
        Me.书籍名称过滤.Location = New System.Drawing.Point(12, 20)
        Me.书籍名称过滤.Name = "书籍名称过滤"
        Me.书籍名称过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍名称过滤.TabIndex = 0
        Me.书籍名称过滤.Text = "书籍名称过滤"
        Me.书籍名称过滤.UseVisualStyleBackColor = True
        '
        '书籍作者过滤
        '
        Me.书籍作者过滤.Location = New System.Drawing.Point(124, 20)
        Me.书籍作者过滤.Name = "书籍作者过滤"
        Me.书籍作者过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍作者过滤.TabIndex = 1
        Me.书籍作者过滤.Text = "书籍作者过滤"
        Me.书籍作者过滤.UseVisualStyleBackColor = True
        '
        '书籍封面过滤
        '
        Me.书籍封面过滤.Location = New System.Drawing.Point(236, 20)
        Me.书籍封面过滤.Name = "书籍封面过滤"
        Me.书籍封面过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍封面过滤.TabIndex = 2
        Me.书籍封面过滤.Text = "书籍封面过滤"
        Me.书籍封面过滤.UseVisualStyleBackColor = True
        '
        '书籍状态过滤
        '
        Me.书籍状态过滤.Location = New System.Drawing.Point(348, 20)
        Me.书籍状态过滤.Name = "书籍状态过滤"
        Me.书籍状态过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍状态过滤.TabIndex = 3
        Me.书籍状态过滤.Text = "书籍状态过滤"
        Me.书籍状态过滤.UseVisualStyleBackColor = True
        '
        '书籍目录过滤
        '
        Me.书籍目录过滤.Location = New System.Drawing.Point(460, 20)
        Me.书籍目录过滤.Name = "书籍目录过滤"
        Me.书籍目录过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍目录过滤.TabIndex = 4
        Me.书籍目录过滤.Text = "书籍目录过滤"
        Me.书籍目录过滤.UseVisualStyleBackColor = True
        '
        '书籍简介过滤
        '
        Me.书籍简介过滤.Location = New System.Drawing.Point(572, 20)
        Me.书籍简介过滤.Name = "书籍简介过滤"
        Me.书籍简介过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍简介过滤.TabIndex = 5
        Me.书籍简介过滤.Text = "书籍简介过滤"
        Me.书籍简介过滤.UseVisualStyleBackColor = True
        '
        '书籍地址过滤
        '
        Me.书籍地址过滤.Location = New System.Drawing.Point(12, 50)
        Me.书籍地址过滤.Name = "书籍地址过滤"
        Me.书籍地址过滤.Size = New System.Drawing.Size(100, 23)
        Me.书籍地址过滤.TabIndex = 6
        Me.书籍地址过滤.Text = "书籍地址过滤"
        Me.书籍地址过滤.UseVisualStyleBackColor = True
        '
        '分卷名称过滤
        '
        Me.分卷名称过滤.Location = New System.Drawing.Point(124, 50)
        Me.分卷名称过滤.Name = "分卷名称过滤"
        Me.分卷名称过滤.Size = New System.Drawing.Size(100, 23)
        Me.分卷名称过滤.TabIndex = 7
        Me.分卷名称过滤.Text = "分卷名称过滤"
        Me.分卷名称过滤.UseVisualStyleBackColor = True
        '
        '章节名称过滤
        '
        Me.章节名称过滤.Location = New System.Drawing.Point(236, 50)
        Me.章节名称过滤.Name = "章节名称过滤"
        Me.章节名称过滤.Size = New System.Drawing.Size(100, 23)
        Me.章节名称过滤.TabIndex = 8
        Me.章节名称过滤.Text = "章节名称过滤"
        Me.章节名称过滤.UseVisualStyleBackColor = True
        '
        '章节地址过滤
        '
        Me.章节地址过滤.Location = New System.Drawing.Point(348, 50)
        Me.章节地址过滤.Name = "章节地址过滤"
        Me.章节地址过滤.Size = New System.Drawing.Size(100, 23)
        Me.章节地址过滤.TabIndex = 9
        Me.章节地址过滤.Text = "章节地址过滤"
        Me.章节地址过滤.UseVisualStyleBackColor = True
        '
        '章节内容过滤
        '
        Me.章节内容过滤.Location = New System.Drawing.Point(460, 50)
        Me.章节内容过滤.Name = "章节内容过滤"
        Me.章节内容过滤.Size = New System.Drawing.Size(100, 23)
        Me.章节内容过滤.TabIndex = 10
        Me.章节内容过滤.Text = "章节内容过滤"
        Me.章节内容过滤.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(612, 424)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 30)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "保 存"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ActConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 466)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.规则名称)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "采集规则设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 规则名称 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 搜书地址 As System.Windows.Forms.TextBox
    Friend WithEvents 搜索预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 编码 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 超时时间 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 搜索列表开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 搜索列表结束 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 书籍分割 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 书名开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 书名结束 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 书页开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 书页结束 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 书页绝对地址 As System.Windows.Forms.TextBox
    Friend WithEvents 书页预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 书籍信息开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 书籍信息结束 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents 书籍名称开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 书籍名称结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含书名标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents 书籍作者开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents 书籍作者结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含作者标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents 书籍封面开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents 书籍封面结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含封面标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents 书籍状态开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents 书籍状态结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含状态标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents 书籍简介开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents 书籍简介结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含简介标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents 书籍目录开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents 书籍目录结束 As System.Windows.Forms.TextBox
    Friend WithEvents 目录在同一页 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents 目录绝对地址 As System.Windows.Forms.TextBox
    Friend WithEvents 目录预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents 目录开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents 目录结束 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents 分卷分割 As System.Windows.Forms.TextBox
    Friend WithEvents 使用分卷 As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents 卷名开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents 卷名结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含分卷标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents 章节分割 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents 章节名称开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents 章节名称结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含章名标签 As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents 章节地址开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents 章节地址结束 As System.Windows.Forms.TextBox
    Friend WithEvents 包含章链标签 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents 正文绝对地址 As System.Windows.Forms.TextBox
    Friend WithEvents 章节预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents 章节内容开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents 章节内容结束 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents VIP章节标识 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TXT文件编码 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TXT调用开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TXT调用结束 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 书籍名称过滤 As System.Windows.Forms.Button
    Friend WithEvents 书籍作者过滤 As System.Windows.Forms.Button
    Friend WithEvents 书籍封面过滤 As System.Windows.Forms.Button
    Friend WithEvents 书籍状态过滤 As System.Windows.Forms.Button
    Friend WithEvents 书籍目录过滤 As System.Windows.Forms.Button
    Friend WithEvents 书籍简介过滤 As System.Windows.Forms.Button
    Friend WithEvents 书籍地址过滤 As System.Windows.Forms.Button
    Friend WithEvents 分卷名称过滤 As System.Windows.Forms.Button
    Friend WithEvents 章节名称过滤 As System.Windows.Forms.Button
    Friend WithEvents 章节地址过滤 As System.Windows.Forms.Button
    Friend WithEvents 章节内容过滤 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
