<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.菜单 = New System.Windows.Forms.MenuStrip()
        Me.串口号 = New System.Windows.Forms.ToolStripMenuItem()
        Me.波特率 = New System.Windows.Forms.ToolStripMenuItem()
        Me.自定义波特率 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.选项ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.窗口置顶 = New System.Windows.Forms.ToolStripMenuItem()
        Me.清空发送接收ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.字体设置 = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于菜单 = New System.Windows.Forms.ToolStripMenuItem()
        Me.串口 = New System.IO.Ports.SerialPort(Me.components)
        Me.定时器 = New System.Windows.Forms.Timer(Me.components)
        Me.托盘图标 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.托盘菜单 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.托盘菜单还原 = New System.Windows.Forms.ToolStripMenuItem()
        Me.托盘菜单最小化 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.托盘菜单退出 = New System.Windows.Forms.ToolStripMenuItem()
        Me.状态栏 = New System.Windows.Forms.StatusStrip()
        Me.状态栏输出框 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.接收统计 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.发送统计 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.分隔条 = New System.Windows.Forms.SplitContainer()
        Me.接收文本 = New System.Windows.Forms.TextBox()
        Me.接收菜单 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.接收清空 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.接收字符串显示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.接收十六进制显示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.接收自动插入换行符 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.接收自动插入时间戳 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.暂停接收 = New System.Windows.Forms.ToolStripMenuItem()
        Me.发送文本 = New System.Windows.Forms.TextBox()
        Me.发送菜单 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.发送清空 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.立即发送 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.循环发送 = New System.Windows.Forms.ToolStripMenuItem()
        Me.循环发送间隔 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.循环发送次数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.发送自动插入换行符 = New System.Windows.Forms.ToolStripMenuItem()
        Me.发送完毕后清空 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Enter键发送 = New System.Windows.Forms.ToolStripMenuItem()
        Me.字体设置对话框 = New System.Windows.Forms.FontDialog()
        Me.速度统计 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.速度统计定时器 = New System.Windows.Forms.Timer(Me.components)
        Me.菜单.SuspendLayout()
        Me.托盘菜单.SuspendLayout()
        Me.状态栏.SuspendLayout()
        CType(Me.分隔条, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.分隔条.Panel1.SuspendLayout()
        Me.分隔条.Panel2.SuspendLayout()
        Me.分隔条.SuspendLayout()
        Me.接收菜单.SuspendLayout()
        Me.发送菜单.SuspendLayout()
        Me.SuspendLayout()
        '
        '菜单
        '
        Me.菜单.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.菜单.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.串口号, Me.波特率, Me.选项ToolStripMenuItem, Me.关于ToolStripMenuItem})
        Me.菜单.Location = New System.Drawing.Point(0, 0)
        Me.菜单.Name = "菜单"
        Me.菜单.Size = New System.Drawing.Size(967, 36)
        Me.菜单.TabIndex = 2
        Me.菜单.Text = "MenuStrip1"
        '
        '串口号
        '
        Me.串口号.Name = "串口号"
        Me.串口号.Size = New System.Drawing.Size(87, 32)
        Me.串口号.Text = "串口号"
        '
        '波特率
        '
        Me.波特率.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自定义波特率, Me.ToolStripSeparator1})
        Me.波特率.Name = "波特率"
        Me.波特率.Size = New System.Drawing.Size(87, 32)
        Me.波特率.Text = "波特率"
        '
        '自定义波特率
        '
        Me.自定义波特率.HideSelection = False
        Me.自定义波特率.MaxLength = 20
        Me.自定义波特率.Name = "自定义波特率"
        Me.自定义波特率.Size = New System.Drawing.Size(100, 34)
        Me.自定义波特率.Text = "38400"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        '选项ToolStripMenuItem
        '
        Me.选项ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.窗口置顶, Me.清空发送接收ToolStripMenuItem, Me.字体设置})
        Me.选项ToolStripMenuItem.Name = "选项ToolStripMenuItem"
        Me.选项ToolStripMenuItem.Size = New System.Drawing.Size(66, 32)
        Me.选项ToolStripMenuItem.Text = "选项"
        '
        '窗口置顶
        '
        Me.窗口置顶.CheckOnClick = True
        Me.窗口置顶.Name = "窗口置顶"
        Me.窗口置顶.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.窗口置顶.Size = New System.Drawing.Size(352, 34)
        Me.窗口置顶.Text = "窗口置顶"
        '
        '清空发送接收ToolStripMenuItem
        '
        Me.清空发送接收ToolStripMenuItem.Name = "清空发送接收ToolStripMenuItem"
        Me.清空发送接收ToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.清空发送接收ToolStripMenuItem.Size = New System.Drawing.Size(352, 34)
        Me.清空发送接收ToolStripMenuItem.Text = "清空发送接收"
        '
        '字体设置
        '
        Me.字体设置.Name = "字体设置"
        Me.字体设置.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.字体设置.Size = New System.Drawing.Size(352, 34)
        Me.字体设置.Text = "字体设置"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于菜单})
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(66, 32)
        Me.关于ToolStripMenuItem.Text = "帮助"
        '
        '关于菜单
        '
        Me.关于菜单.Name = "关于菜单"
        Me.关于菜单.Size = New System.Drawing.Size(145, 34)
        Me.关于菜单.Text = "关于"
        '
        '串口
        '
        Me.串口.BaudRate = 38400
        '
        '定时器
        '
        Me.定时器.Enabled = True
        '
        '托盘图标
        '
        Me.托盘图标.ContextMenuStrip = Me.托盘菜单
        Me.托盘图标.Icon = CType(resources.GetObject("托盘图标.Icon"), System.Drawing.Icon)
        Me.托盘图标.Text = "串口助手"
        Me.托盘图标.Visible = True
        '
        '托盘菜单
        '
        Me.托盘菜单.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.0!)
        Me.托盘菜单.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.托盘菜单.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.托盘菜单还原, Me.托盘菜单最小化, Me.ToolStripMenuItem1, Me.托盘菜单退出})
        Me.托盘菜单.Name = "状态栏右键菜单"
        Me.托盘菜单.Size = New System.Drawing.Size(217, 154)
        '
        '托盘菜单还原
        '
        Me.托盘菜单还原.Name = "托盘菜单还原"
        Me.托盘菜单还原.Size = New System.Drawing.Size(216, 48)
        Me.托盘菜单还原.Text = "还原"
        '
        '托盘菜单最小化
        '
        Me.托盘菜单最小化.Name = "托盘菜单最小化"
        Me.托盘菜单最小化.Size = New System.Drawing.Size(216, 48)
        Me.托盘菜单最小化.Text = "最小化"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 6)
        '
        '托盘菜单退出
        '
        Me.托盘菜单退出.Name = "托盘菜单退出"
        Me.托盘菜单退出.Size = New System.Drawing.Size(216, 48)
        Me.托盘菜单退出.Text = "退出"
        '
        '状态栏
        '
        Me.状态栏.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.0!)
        Me.状态栏.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.状态栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.状态栏输出框, Me.速度统计, Me.接收统计, Me.发送统计})
        Me.状态栏.Location = New System.Drawing.Point(0, 597)
        Me.状态栏.Name = "状态栏"
        Me.状态栏.Size = New System.Drawing.Size(967, 52)
        Me.状态栏.TabIndex = 0
        '
        '状态栏输出框
        '
        Me.状态栏输出框.AutoSize = False
        Me.状态栏输出框.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.状态栏输出框.Name = "状态栏输出框"
        Me.状态栏输出框.Size = New System.Drawing.Size(533, 47)
        Me.状态栏输出框.Spring = True
        Me.状态栏输出框.Text = "准备就绪"
        Me.状态栏输出框.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '接收统计
        '
        Me.接收统计.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.接收统计.Name = "接收统计"
        Me.接收统计.Size = New System.Drawing.Size(141, 47)
        Me.接收统计.Text = "接收：0"
        Me.接收统计.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        '发送统计
        '
        Me.发送统计.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.发送统计.Name = "发送统计"
        Me.发送统计.Size = New System.Drawing.Size(141, 47)
        Me.发送统计.Text = "发送：0"
        '
        '分隔条
        '
        Me.分隔条.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.分隔条.Dock = System.Windows.Forms.DockStyle.Fill
        Me.分隔条.Location = New System.Drawing.Point(0, 36)
        Me.分隔条.Name = "分隔条"
        Me.分隔条.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '分隔条.Panel1
        '
        Me.分隔条.Panel1.Controls.Add(Me.接收文本)
        Me.分隔条.Panel1MinSize = 60
        '
        '分隔条.Panel2
        '
        Me.分隔条.Panel2.Controls.Add(Me.发送文本)
        Me.分隔条.Panel2MinSize = 60
        Me.分隔条.Size = New System.Drawing.Size(967, 561)
        Me.分隔条.SplitterDistance = 396
        Me.分隔条.SplitterWidth = 10
        Me.分隔条.TabIndex = 9
        Me.分隔条.TabStop = False
        '
        '接收文本
        '
        Me.接收文本.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.接收文本.ContextMenuStrip = Me.接收菜单
        Me.接收文本.HideSelection = False
        Me.接收文本.Location = New System.Drawing.Point(11, 3)
        Me.接收文本.Multiline = True
        Me.接收文本.Name = "接收文本"
        Me.接收文本.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.接收文本.Size = New System.Drawing.Size(943, 388)
        Me.接收文本.TabIndex = 1
        '
        '接收菜单
        '
        Me.接收菜单.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.0!)
        Me.接收菜单.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.接收菜单.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.接收清空, Me.ToolStripSeparator2, Me.接收字符串显示, Me.接收十六进制显示, Me.ToolStripMenuItem3, Me.接收自动插入换行符, Me.ToolStripMenuItem4, Me.接收自动插入时间戳, Me.ToolStripMenuItem5, Me.暂停接收})
        Me.接收菜单.Name = "状态栏右键菜单"
        Me.接收菜单.Size = New System.Drawing.Size(458, 316)
        '
        '接收清空
        '
        Me.接收清空.Name = "接收清空"
        Me.接收清空.ShortcutKeyDisplayString = ""
        Me.接收清空.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.接收清空.Size = New System.Drawing.Size(457, 48)
        Me.接收清空.Text = "清空"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(454, 6)
        '
        '接收字符串显示
        '
        Me.接收字符串显示.Checked = True
        Me.接收字符串显示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.接收字符串显示.Name = "接收字符串显示"
        Me.接收字符串显示.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.接收字符串显示.Size = New System.Drawing.Size(457, 48)
        Me.接收字符串显示.Text = "字符串"
        '
        '接收十六进制显示
        '
        Me.接收十六进制显示.Name = "接收十六进制显示"
        Me.接收十六进制显示.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.接收十六进制显示.Size = New System.Drawing.Size(457, 48)
        Me.接收十六进制显示.Text = "十六进制"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(454, 6)
        '
        '接收自动插入换行符
        '
        Me.接收自动插入换行符.CheckOnClick = True
        Me.接收自动插入换行符.Name = "接收自动插入换行符"
        Me.接收自动插入换行符.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.接收自动插入换行符.Size = New System.Drawing.Size(457, 48)
        Me.接收自动插入换行符.Text = "自动插入换行符"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(454, 6)
        '
        '接收自动插入时间戳
        '
        Me.接收自动插入时间戳.CheckOnClick = True
        Me.接收自动插入时间戳.Name = "接收自动插入时间戳"
        Me.接收自动插入时间戳.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.接收自动插入时间戳.Size = New System.Drawing.Size(457, 48)
        Me.接收自动插入时间戳.Text = "自动插入时间戳"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(454, 6)
        '
        '暂停接收
        '
        Me.暂停接收.CheckOnClick = True
        Me.暂停接收.Name = "暂停接收"
        Me.暂停接收.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.暂停接收.Size = New System.Drawing.Size(457, 48)
        Me.暂停接收.Text = "暂停接收"
        '
        '发送文本
        '
        Me.发送文本.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.发送文本.ContextMenuStrip = Me.发送菜单
        Me.发送文本.HideSelection = False
        Me.发送文本.Location = New System.Drawing.Point(11, 3)
        Me.发送文本.Multiline = True
        Me.发送文本.Name = "发送文本"
        Me.发送文本.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.发送文本.Size = New System.Drawing.Size(943, 129)
        Me.发送文本.TabIndex = 0
        '
        '发送菜单
        '
        Me.发送菜单.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.0!)
        Me.发送菜单.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.发送菜单.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.发送清空, Me.ToolStripMenuItem6, Me.立即发送, Me.ToolStripSeparator3, Me.循环发送, Me.循环发送间隔, Me.循环发送次数, Me.ToolStripSeparator4, Me.发送自动插入换行符, Me.发送完毕后清空, Me.Enter键发送})
        Me.发送菜单.Name = "状态栏右键菜单"
        Me.发送菜单.Size = New System.Drawing.Size(561, 406)
        '
        '发送清空
        '
        Me.发送清空.Name = "发送清空"
        Me.发送清空.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.发送清空.Size = New System.Drawing.Size(560, 48)
        Me.发送清空.Text = "清空"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(557, 6)
        '
        '立即发送
        '
        Me.立即发送.Name = "立即发送"
        Me.立即发送.ShortcutKeyDisplayString = ""
        Me.立即发送.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.立即发送.Size = New System.Drawing.Size(560, 48)
        Me.立即发送.Text = "立即发送"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(557, 6)
        '
        '循环发送
        '
        Me.循环发送.CheckOnClick = True
        Me.循环发送.Name = "循环发送"
        Me.循环发送.Size = New System.Drawing.Size(560, 48)
        Me.循环发送.Text = "循环发送"
        '
        '循环发送间隔
        '
        Me.循环发送间隔.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox2})
        Me.循环发送间隔.Name = "循环发送间隔"
        Me.循环发送间隔.Size = New System.Drawing.Size(560, 48)
        Me.循环发送间隔.Text = "循环发送间隔"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(121, 36)
        '
        '循环发送次数
        '
        Me.循环发送次数.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox1})
        Me.循环发送次数.Name = "循环发送次数"
        Me.循环发送次数.Size = New System.Drawing.Size(560, 48)
        Me.循环发送次数.Text = "循环发送次数"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 36)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(557, 6)
        '
        '发送自动插入换行符
        '
        Me.发送自动插入换行符.CheckOnClick = True
        Me.发送自动插入换行符.Name = "发送自动插入换行符"
        Me.发送自动插入换行符.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.发送自动插入换行符.Size = New System.Drawing.Size(560, 48)
        Me.发送自动插入换行符.Text = "自动插入换行符"
        '
        '发送完毕后清空
        '
        Me.发送完毕后清空.CheckOnClick = True
        Me.发送完毕后清空.Name = "发送完毕后清空"
        Me.发送完毕后清空.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.发送完毕后清空.Size = New System.Drawing.Size(560, 48)
        Me.发送完毕后清空.Text = "发送完毕后清空"
        '
        'Enter键发送
        '
        Me.Enter键发送.CheckOnClick = True
        Me.Enter键发送.Name = "Enter键发送"
        Me.Enter键发送.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.Enter键发送.Size = New System.Drawing.Size(560, 48)
        Me.Enter键发送.Text = "Enter 键发送"
        '
        '速度统计
        '
        Me.速度统计.Name = "速度统计"
        Me.速度统计.Size = New System.Drawing.Size(137, 47)
        Me.速度统计.Text = "速度：0"
        '
        '速度统计定时器
        '
        Me.速度统计定时器.Enabled = True
        Me.速度统计定时器.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(20.0!, 43.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(967, 649)
        Me.Controls.Add(Me.分隔条)
        Me.Controls.Add(Me.状态栏)
        Me.Controls.Add(Me.菜单)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.MinimumSize = New System.Drawing.Size(500, 500)
        Me.Name = "frmMain"
        Me.Text = "串口助手 - Made by midator"
        Me.菜单.ResumeLayout(False)
        Me.菜单.PerformLayout()
        Me.托盘菜单.ResumeLayout(False)
        Me.状态栏.ResumeLayout(False)
        Me.状态栏.PerformLayout()
        Me.分隔条.Panel1.ResumeLayout(False)
        Me.分隔条.Panel1.PerformLayout()
        Me.分隔条.Panel2.ResumeLayout(False)
        Me.分隔条.Panel2.PerformLayout()
        CType(Me.分隔条, System.ComponentModel.ISupportInitialize).EndInit()
        Me.分隔条.ResumeLayout(False)
        Me.接收菜单.ResumeLayout(False)
        Me.发送菜单.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents 菜单 As MenuStrip
    Friend WithEvents 串口号 As ToolStripMenuItem
    Friend WithEvents 串口 As IO.Ports.SerialPort
    Friend WithEvents 定时器 As Timer
    Friend WithEvents 托盘图标 As NotifyIcon
    Friend WithEvents 托盘菜单 As ContextMenuStrip
    Friend WithEvents 托盘菜单退出 As ToolStripMenuItem
    Friend WithEvents 状态栏 As StatusStrip
    Friend WithEvents 分隔条 As SplitContainer
    Friend WithEvents 接收文本 As TextBox
    Friend WithEvents 状态栏输出框 As ToolStripStatusLabel
    Friend WithEvents 发送文本 As TextBox
    Friend WithEvents 发送菜单 As ContextMenuStrip
    Friend WithEvents 立即发送 As ToolStripMenuItem
    Friend WithEvents 接收菜单 As ContextMenuStrip
    Friend WithEvents 接收清空 As ToolStripMenuItem
    Friend WithEvents 波特率 As ToolStripMenuItem
    Friend WithEvents 自定义波特率 As ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents 接收字符串显示 As ToolStripMenuItem
    Friend WithEvents 接收十六进制显示 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents 接收自动插入换行符 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents 接收自动插入时间戳 As ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 关于菜单 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents 字体设置对话框 As FontDialog
    Friend WithEvents 接收统计 As ToolStripStatusLabel
    Friend WithEvents 选项ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 窗口置顶 As ToolStripMenuItem
    Friend WithEvents 发送统计 As ToolStripStatusLabel
    Friend WithEvents 发送自动插入换行符 As ToolStripMenuItem
    Friend WithEvents 发送清空 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents 清空发送接收ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 字体设置 As ToolStripMenuItem
    Friend WithEvents 暂停接收 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents 循环发送 As ToolStripMenuItem
    Friend WithEvents 循环发送次数 As ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents 循环发送间隔 As ToolStripMenuItem
    Friend WithEvents ToolStripComboBox2 As ToolStripComboBox
    Friend WithEvents 发送完毕后清空 As ToolStripMenuItem
    Friend WithEvents Enter键发送 As ToolStripMenuItem
    Friend WithEvents 托盘菜单最小化 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents 托盘菜单还原 As ToolStripMenuItem
    Friend WithEvents 速度统计 As ToolStripStatusLabel
    Friend WithEvents 速度统计定时器 As Timer
End Class
