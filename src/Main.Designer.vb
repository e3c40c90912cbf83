<Global.System.Runtime.InteropServices.ComVisible(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.导航_采集 = New System.Windows.Forms.ToolStripButton
        Me.导航_设置 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.生成电子书 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.导航_书架 = New System.Windows.Forms.ToolStripButton
        Me.导航_书签 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.导航_更新 = New System.Windows.Forms.ToolStripButton
        Me.导航_停止 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.导航_搜书 = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.BookList = New System.Windows.Forms.DataGridView
        Me.Img = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.章节名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.状态 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Path = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip
        Me.小说ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.搜索小说ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.更新全部小说ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查看ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.工具栏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.章节列表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.选项ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.采集规则设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.皮肤设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.工具ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.制作电子书ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.官方主页ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.官方论坛ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.免责申明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.最新版本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HeadMenu = New System.Windows.Forms.Panel
        Me.版本 = New System.Windows.Forms.Label
        Me.Tools = New System.Windows.Forms.Panel
        Me.OnLine = New System.Windows.Forms.WebBrowser
        Me.内容 = New System.Windows.Forms.WebBrowser
        Me.Center = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.目前正在浏览 = New System.Windows.Forms.Label
        Me.ImageLists = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.BookList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.HeadMenu.SuspendLayout()
        Me.Tools.SuspendLayout()
        Me.Center.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导航_采集, Me.导航_设置, Me.ToolStripSeparator1, Me.生成电子书, Me.ToolStripSeparator4, Me.导航_书架, Me.导航_书签, Me.ToolStripSeparator2, Me.导航_更新, Me.导航_停止, Me.ToolStripSeparator3, Me.导航_搜书})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(437, 70)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        '导航_采集
        '
        Me.导航_采集.AutoSize = False
        Me.导航_采集.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.导航_采集.Image = CType(resources.GetObject("导航_采集.Image"), System.Drawing.Image)
        Me.导航_采集.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_采集.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_采集.Name = "导航_采集"
        Me.导航_采集.Size = New System.Drawing.Size(50, 67)
        Me.导航_采集.Text = "采集器"
        Me.导航_采集.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_采集.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '导航_设置
        '
        Me.导航_设置.AutoSize = False
        Me.导航_设置.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.导航_设置.Image = CType(resources.GetObject("导航_设置.Image"), System.Drawing.Image)
        Me.导航_设置.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_设置.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_设置.Name = "导航_设置"
        Me.导航_设置.Size = New System.Drawing.Size(50, 67)
        Me.导航_设置.Text = "设置"
        Me.导航_设置.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_设置.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        '生成电子书
        '
        Me.生成电子书.AutoSize = False
        Me.生成电子书.Image = CType(resources.GetObject("生成电子书.Image"), System.Drawing.Image)
        Me.生成电子书.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.生成电子书.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.生成电子书.Name = "生成电子书"
        Me.生成电子书.Size = New System.Drawing.Size(60, 67)
        Me.生成电子书.Text = "做电子书"
        Me.生成电子书.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        '
        '导航_书架
        '
        Me.导航_书架.AutoSize = False
        Me.导航_书架.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.导航_书架.Image = CType(resources.GetObject("导航_书架.Image"), System.Drawing.Image)
        Me.导航_书架.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_书架.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_书架.Name = "导航_书架"
        Me.导航_书架.Size = New System.Drawing.Size(50, 67)
        Me.导航_书架.Text = "藏书架"
        Me.导航_书架.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_书架.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '导航_书签
        '
        Me.导航_书签.AutoSize = False
        Me.导航_书签.Image = CType(resources.GetObject("导航_书签.Image"), System.Drawing.Image)
        Me.导航_书签.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_书签.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_书签.Name = "导航_书签"
        Me.导航_书签.Size = New System.Drawing.Size(50, 67)
        Me.导航_书签.Text = "书签"
        Me.导航_书签.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_书签.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        '导航_更新
        '
        Me.导航_更新.AutoSize = False
        Me.导航_更新.Image = CType(resources.GetObject("导航_更新.Image"), System.Drawing.Image)
        Me.导航_更新.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_更新.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_更新.Name = "导航_更新"
        Me.导航_更新.Size = New System.Drawing.Size(50, 67)
        Me.导航_更新.Text = "更新"
        Me.导航_更新.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '导航_停止
        '
        Me.导航_停止.AutoSize = False
        Me.导航_停止.Image = CType(resources.GetObject("导航_停止.Image"), System.Drawing.Image)
        Me.导航_停止.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_停止.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_停止.Name = "导航_停止"
        Me.导航_停止.Size = New System.Drawing.Size(50, 67)
        Me.导航_停止.Text = "停止"
        Me.导航_停止.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        '导航_搜书
        '
        Me.导航_搜书.AutoSize = False
        Me.导航_搜书.Image = CType(resources.GetObject("导航_搜书.Image"), System.Drawing.Image)
        Me.导航_搜书.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_搜书.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_搜书.Name = "导航_搜书"
        Me.导航_搜书.Size = New System.Drawing.Size(50, 67)
        Me.导航_搜书.Text = "搜书"
        Me.导航_搜书.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.BackgroundImage = CType(resources.GetObject("StatusStrip1.BackgroundImage"), System.Drawing.Image)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 528)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(983, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(100, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(100, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(300, 17)
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(150, 17)
        Me.ToolStripStatusLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BookList
        '
        Me.BookList.AllowUserToAddRows = False
        Me.BookList.AllowUserToDeleteRows = False
        Me.BookList.AllowUserToResizeColumns = False
        Me.BookList.AllowUserToResizeRows = False
        Me.BookList.BackgroundColor = System.Drawing.Color.White
        Me.BookList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BookList.CausesValidation = False
        Me.BookList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.BookList.ColumnHeadersHeight = 30
        Me.BookList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.BookList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Img, Me.章节名称, Me.状态, Me.ID, Me.Path})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BookList.DefaultCellStyle = DataGridViewCellStyle1
        Me.BookList.Dock = System.Windows.Forms.DockStyle.Right
        Me.BookList.GridColor = System.Drawing.SystemColors.ButtonFace
        Me.BookList.Location = New System.Drawing.Point(790, 94)
        Me.BookList.MultiSelect = False
        Me.BookList.Name = "BookList"
        Me.BookList.RowHeadersVisible = False
        Me.BookList.RowTemplate.Height = 23
        Me.BookList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BookList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BookList.ShowCellErrors = False
        Me.BookList.ShowCellToolTips = False
        Me.BookList.ShowEditingIcon = False
        Me.BookList.ShowRowErrors = False
        Me.BookList.Size = New System.Drawing.Size(193, 434)
        Me.BookList.TabIndex = 0
        Me.BookList.TabStop = False
        '
        'Img
        '
        Me.Img.HeaderText = ""
        Me.Img.Name = "Img"
        Me.Img.ReadOnly = True
        Me.Img.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Img.Width = 25
        '
        '章节名称
        '
        Me.章节名称.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.章节名称.HeaderText = "章节名称"
        Me.章节名称.Name = "章节名称"
        Me.章节名称.ReadOnly = True
        Me.章节名称.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        '状态
        '
        Me.状态.HeaderText = "状态"
        Me.状态.Name = "状态"
        Me.状态.ReadOnly = True
        Me.状态.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.状态.Visible = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        '
        'Path
        '
        Me.Path.HeaderText = "Path"
        Me.Path.Name = "Path"
        Me.Path.ReadOnly = True
        Me.Path.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Path.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.Honeydew
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 30)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RichTextBox1.Size = New System.Drawing.Size(790, 404)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'Timer1
        '
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.小说ToolStripMenuItem, Me.查看ToolStripMenuItem, Me.选项ToolStripMenuItem, Me.工具ToolStripMenuItem, Me.帮助ToolStripMenuItem})
        Me.MenuStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(228, 24)
        Me.MenuStrip2.TabIndex = 5
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        '小说ToolStripMenuItem
        '
        Me.小说ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.搜索小说ToolStripMenuItem, Me.更新全部小说ToolStripMenuItem})
        Me.小说ToolStripMenuItem.Name = "小说ToolStripMenuItem"
        Me.小说ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.小说ToolStripMenuItem.Text = "书籍"
        '
        '搜索小说ToolStripMenuItem
        '
        Me.搜索小说ToolStripMenuItem.Name = "搜索小说ToolStripMenuItem"
        Me.搜索小说ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.搜索小说ToolStripMenuItem.Text = "搜索书籍"
        '
        '更新全部小说ToolStripMenuItem
        '
        Me.更新全部小说ToolStripMenuItem.Name = "更新全部小说ToolStripMenuItem"
        Me.更新全部小说ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.更新全部小说ToolStripMenuItem.Text = "更新全部书籍"
        '
        '查看ToolStripMenuItem
        '
        Me.查看ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.工具栏ToolStripMenuItem, Me.章节列表ToolStripMenuItem})
        Me.查看ToolStripMenuItem.Name = "查看ToolStripMenuItem"
        Me.查看ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.查看ToolStripMenuItem.Text = "查看"
        '
        '工具栏ToolStripMenuItem
        '
        Me.工具栏ToolStripMenuItem.Checked = True
        Me.工具栏ToolStripMenuItem.Name = "工具栏ToolStripMenuItem"
        Me.工具栏ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.工具栏ToolStripMenuItem.Text = "工具栏"
        '
        '章节列表ToolStripMenuItem
        '
        Me.章节列表ToolStripMenuItem.Checked = True
        Me.章节列表ToolStripMenuItem.Name = "章节列表ToolStripMenuItem"
        Me.章节列表ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.章节列表ToolStripMenuItem.Text = "章节列表"
        '
        '选项ToolStripMenuItem
        '
        Me.选项ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.参数设置ToolStripMenuItem, Me.ToolStripSeparator5, Me.采集规则设置ToolStripMenuItem, Me.皮肤设置ToolStripMenuItem})
        Me.选项ToolStripMenuItem.Name = "选项ToolStripMenuItem"
        Me.选项ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.选项ToolStripMenuItem.Text = "选项"
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.参数设置ToolStripMenuItem.Text = "参数设置"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(145, 6)
        '
        '采集规则设置ToolStripMenuItem
        '
        Me.采集规则设置ToolStripMenuItem.Name = "采集规则设置ToolStripMenuItem"
        Me.采集规则设置ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.采集规则设置ToolStripMenuItem.Text = "采集规则设置"
        '
        '皮肤设置ToolStripMenuItem
        '
        Me.皮肤设置ToolStripMenuItem.Name = "皮肤设置ToolStripMenuItem"
        Me.皮肤设置ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.皮肤设置ToolStripMenuItem.Text = "阅读模板设置"
        '
        '工具ToolStripMenuItem
        '
        Me.工具ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.制作电子书ToolStripMenuItem})
        Me.工具ToolStripMenuItem.Name = "工具ToolStripMenuItem"
        Me.工具ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.工具ToolStripMenuItem.Text = "工具"
        '
        '制作电子书ToolStripMenuItem
        '
        Me.制作电子书ToolStripMenuItem.Name = "制作电子书ToolStripMenuItem"
        Me.制作电子书ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.制作电子书ToolStripMenuItem.Text = "制作电子书"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.官方主页ToolStripMenuItem, Me.官方论坛ToolStripMenuItem, Me.免责申明ToolStripMenuItem, Me.最新版本ToolStripMenuItem})
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        '官方主页ToolStripMenuItem
        '
        Me.官方主页ToolStripMenuItem.Name = "官方主页ToolStripMenuItem"
        Me.官方主页ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.官方主页ToolStripMenuItem.Text = "官方主页"
        '
        '官方论坛ToolStripMenuItem
        '
        Me.官方论坛ToolStripMenuItem.Name = "官方论坛ToolStripMenuItem"
        Me.官方论坛ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.官方论坛ToolStripMenuItem.Text = "官方论坛"
        '
        '免责申明ToolStripMenuItem
        '
        Me.免责申明ToolStripMenuItem.Name = "免责申明ToolStripMenuItem"
        Me.免责申明ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.免责申明ToolStripMenuItem.Text = "免责申明"
        '
        '最新版本ToolStripMenuItem
        '
        Me.最新版本ToolStripMenuItem.Name = "最新版本ToolStripMenuItem"
        Me.最新版本ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.最新版本ToolStripMenuItem.Text = "最新版本"
        '
        'HeadMenu
        '
        Me.HeadMenu.BackColor = System.Drawing.Color.Transparent
        Me.HeadMenu.Controls.Add(Me.版本)
        Me.HeadMenu.Controls.Add(Me.MenuStrip2)
        Me.HeadMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeadMenu.Location = New System.Drawing.Point(0, 0)
        Me.HeadMenu.Name = "HeadMenu"
        Me.HeadMenu.Size = New System.Drawing.Size(983, 24)
        Me.HeadMenu.TabIndex = 6
        '
        '版本
        '
        Me.版本.AutoSize = True
        Me.版本.Dock = System.Windows.Forms.DockStyle.Right
        Me.版本.Location = New System.Drawing.Point(932, 0)
        Me.版本.Name = "版本"
        Me.版本.Padding = New System.Windows.Forms.Padding(0, 5, 10, 0)
        Me.版本.Size = New System.Drawing.Size(51, 17)
        Me.版本.TabIndex = 6
        Me.版本.Text = "Label1"
        Me.版本.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tools
        '
        Me.Tools.BackColor = System.Drawing.Color.Transparent
        Me.Tools.Controls.Add(Me.OnLine)
        Me.Tools.Controls.Add(Me.ToolStrip1)
        Me.Tools.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tools.Location = New System.Drawing.Point(0, 24)
        Me.Tools.Name = "Tools"
        Me.Tools.Size = New System.Drawing.Size(983, 70)
        Me.Tools.TabIndex = 7
        '
        'OnLine
        '
        Me.OnLine.Dock = System.Windows.Forms.DockStyle.Right
        Me.OnLine.Location = New System.Drawing.Point(934, 0)
        Me.OnLine.MinimumSize = New System.Drawing.Size(20, 20)
        Me.OnLine.Name = "OnLine"
        Me.OnLine.ScrollBarsEnabled = False
        Me.OnLine.Size = New System.Drawing.Size(49, 70)
        Me.OnLine.TabIndex = 1
        Me.OnLine.Visible = False
        '
        '内容
        '
        Me.内容.AllowWebBrowserDrop = False
        Me.内容.CausesValidation = False
        Me.内容.Dock = System.Windows.Forms.DockStyle.Fill
        Me.内容.Location = New System.Drawing.Point(0, 30)
        Me.内容.Name = "内容"
        Me.内容.Size = New System.Drawing.Size(790, 404)
        Me.内容.TabIndex = 2
        Me.内容.TabStop = False
        Me.内容.WebBrowserShortcutsEnabled = False
        '
        'Center
        '
        Me.Center.BackColor = System.Drawing.Color.Transparent
        Me.Center.Controls.Add(Me.RichTextBox1)
        Me.Center.Controls.Add(Me.内容)
        Me.Center.Controls.Add(Me.Panel1)
        Me.Center.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Center.Location = New System.Drawing.Point(0, 94)
        Me.Center.Name = "Center"
        Me.Center.Size = New System.Drawing.Size(790, 434)
        Me.Center.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Controls.Add(Me.目前正在浏览)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(790, 30)
        Me.Panel1.TabIndex = 4
        '
        'ToolStrip2
        '
        Me.ToolStrip2.CanOverflow = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator8, Me.ToolStripButton1})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(292, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(100, 33)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton2.Text = "上一页"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton3.Text = "回目录"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton4.Text = "下一页"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton1.Text = "添加书签"
        '
        '目前正在浏览
        '
        Me.目前正在浏览.AutoSize = True
        Me.目前正在浏览.BackColor = System.Drawing.Color.Transparent
        Me.目前正在浏览.Dock = System.Windows.Forms.DockStyle.Left
        Me.目前正在浏览.Location = New System.Drawing.Point(0, 0)
        Me.目前正在浏览.Name = "目前正在浏览"
        Me.目前正在浏览.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.目前正在浏览.Size = New System.Drawing.Size(41, 20)
        Me.目前正在浏览.TabIndex = 0
        Me.目前正在浏览.Text = "Label1"
        '
        'ImageLists
        '
        Me.ImageLists.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageLists.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageLists.TransparentColor = System.Drawing.Color.Transparent
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(983, 550)
        Me.Controls.Add(Me.Center)
        Me.Controls.Add(Me.BookList)
        Me.Controls.Add(Me.Tools)
        Me.Controls.Add(Me.HeadMenu)
        Me.Controls.Add(Me.StatusStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip2
        Me.MinimumSize = New System.Drawing.Size(800, 550)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "懒人读书"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.BookList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.HeadMenu.ResumeLayout(False)
        Me.HeadMenu.PerformLayout()
        Me.Tools.ResumeLayout(False)
        Me.Tools.PerformLayout()
        Me.Center.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents 导航_采集 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_设置 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_书架 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_书签 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导航_搜书 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_更新 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BookList As System.Windows.Forms.DataGridView
    Friend WithEvents 导航_停止 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 生成电子书 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents 小说ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 搜索小说ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 更新全部小说ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具栏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 章节列表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选项ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 参数设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 采集规则设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 皮肤设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 制作电子书ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 免责申明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 官方主页ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 最新版本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeadMenu As System.Windows.Forms.Panel
    Friend WithEvents Tools As System.Windows.Forms.Panel
    Friend WithEvents 内容 As System.Windows.Forms.WebBrowser
    Friend WithEvents Center As System.Windows.Forms.Panel
    Friend WithEvents 版本 As System.Windows.Forms.Label
    Friend WithEvents OnLine As System.Windows.Forms.WebBrowser
    Friend WithEvents 官方论坛ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Img As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 章节名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 状态 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Path As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents 目前正在浏览 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageLists As System.Windows.Forms.ImageList
End Class
