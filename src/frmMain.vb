' A serial-port terminal window that streams received bytes to a file and a text box, sends typed
' text and keeps its settings between runs. The port's DataReceived event queues SerialDeal onto
' the UI thread, which reads the bytes, appends them to a file, updates the counters and formats
' them for display. A timer polls the system port list, rebuilds the port menu when it changes and
' closes the open port if it vanishes. Port switching, receive handling and shutdown share the
' flag 可以关闭串口了 so that closing waits for the receive handler. Settings are restored on Load and
' saved on Closed under a section built from the executable path.
Imports System.IO
Imports System.IO.Ports
Imports System.Text

Public Class frmMain
    ''' <summary>
    ''' Milliseconds since system start from kernel32. It is used only for the millisecond part and
    ''' the interval in receive timestamps.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" Alias "GetTickCount" () As UInteger
    ''' <summary>
    ''' Has no parameters and returns nothing, matching SerialDeal so BeginInvoke can queue it.
    ''' </summary>
    Delegate Sub ds_Serial() ' 声明委托
    Public strLastOpenPort As String
    Public itmLastBaudRate As New ToolStripMenuItem
    ''' <summary>
    ''' Untyped, so it holds an Object. Each received chunk is appended raw to this path.
    ''' </summary>
    Public fileName = "D:\audio.pcm"
    ''' <summary>
    ''' Starts empty so the first timer tick rebuilds the port menu whenever any port exists.
    ''' Emptying it again forces a rebuild on the next tick.
    ''' </summary>
    Public 上次串口列表(-1) As String
    Public 可以关闭串口了 As Boolean = True
    Public 接收区显示方式 As Boolean = True
    Public 接收区是否插入时间戳 As Boolean = False
    Public 接收区是否插入换行 As Boolean = False
    Public 接收区是否暂停 As Boolean = False
    Public 接收统计计数器 As Long = 0
    Public 发送统计计数器 As Long = 0
    Public 发送文本的按键事件已处理 As Boolean = False
    ''' <summary>
    ''' Counted in ticks of 定时器, not seconds.
    ''' </summary>
    Public Const 状态栏消息停留时间 As Integer = 6
    ''' <summary>
    ''' Starts at the limit so the status text is not reset until a message has been shown.
    ''' </summary>
    Public 状态栏消息显示次数 As Integer = 状态栏消息停留时间

    Private Sub SerialDeal()
        ' Keeps the previous tick count across calls. On the first call it is 0, so the first
        ' interval equals the whole tick count.
        Static lastCount As Long = 0
        Dim iCount As Integer
        Dim lstr As String
        ' cmToDel holds one default Char, ChrW(0), so TrimEnd below strips trailing NUL characters
        ' from text-mode output.
        Dim lNowTime As Long = 0, cmToDel(0) As Char, lByteArray() As Byte
        Application.DoEvents() ' 这句用来显示状态栏
        ' The port may have been closed, or its bytes read by an earlier queued call, meanwhile.
        If Not 串口.IsOpen OrElse 串口.BytesToRead = 0 Then Exit Sub
        iCount = 串口.BytesToRead
        ' At least one byte is waiting here, so the upper bound is never -1.
        ReDim lByteArray(iCount - 1)
        串口.Read(lByteArray, 0, iCount)
        '写文件
        ' Every chunk is appended to the file and counted before the pause check, so pausing only
        ' stops the display. A file that cannot be written stops neither the count nor the display.
        Try
            Dim bw As New BinaryWriter(New FileStream(fileName, FileMode.Append))
            bw.Write(lByteArray, 0, iCount)
            bw.Flush()
            bw.Close()
        Catch ex As Exception
            状态栏显示一条消息("写文件失败：" & ex.Message)
        End Try
        接收统计计数器 += iCount
        接收统计.Text = "接收：" & 接收统计计数器
        '先组成简单的字符串
        lstr = IIf(接收区显示方式,
            Encoding.Default.GetString(lByteArray).TrimEnd(cmToDel), String.Concat(BitConverter.ToString(lByteArray).Replace("-", " "), " "))
        '再添加时间戳
        lNowTime = GetTickCount()
        If 接收区是否插入时间戳 Then
            ' Example: at 12:00:01 with a tick count of 98765 and a previous count of 98730, the
            ' prefix is "12:00:01.765[+35ms]:". The milliseconds come from the tick count, not
            ' from the clock.
            lstr = String.Concat(
                Format(Now, "HH:mm:ss."), Format(lNowTime Mod 1000, "000"), Format(lNowTime - lastCount, "[+0ms]:"), lstr)
        End If
        ' Updated even when timestamps are off, so the first stamped chunk after turning them on
        ' measures from the last chunk received.
        lastCount = lNowTime '记录时间戳
        '再添加换行符
        If 接收区是否插入换行 Then lstr &= vbCrLf
        '填充到接收区
        If Not 接收区是否暂停 Then
            接收文本.AppendText(lstr)
        End If
    End Sub

    ''' <summary>
    ''' Resetting the counter to 0 restarts the countdown in 定时器_Tick, which puts back the ready
    ''' text after 状态栏消息停留时间 ticks.
    ''' </summary>
    Private Sub 状态栏显示一条消息(str As String)
        状态栏输出框.Text = str
        状态栏消息显示次数 = 0 '用于显示一定次数后将输出框内容变回准备就绪
    End Sub

    Private Sub 安全关闭串口()
        '加上这句话的主要目的是防止出现跨线程访问错误
        '为了解决此问题的思路就是，在看到串口接收事件己发生时就不关闭串口
        '等到串口接收事件处理完以后，才将串口关闭
        '这样，既没有跨线程问题，就不报什么错，也不用加上Try Catch那么麻烦了
        Do
            ' The receive handler only queues SerialDeal with BeginInvoke and never waits for this
            ' thread, so the flag goes back to True soon, even when this runs inside SerialDeal.
            If 可以关闭串口了 Then Exit Do
            ' Lets queued UI messages, including a pending SerialDeal, run while waiting.
            Application.DoEvents()
        Loop
        串口.Close()
    End Sub

    ''' <summary>
    ''' Clicking the port that is already open closes it and leaves none selected. Clicking another
    ''' port closes the current one and opens the new one. Any failure is reported in a message box
    ''' and the rest of the method is skipped.
    ''' </summary>
    Private Sub 某个串口按下(sender As Object, e As EventArgs)
        On Error GoTo L0
        ' Emptying the saved list makes the next timer tick rebuild the menu, which re-marks the
        ' open port.
        ReDim 上次串口列表(-1)
        For Each m In 串口号.DropDownItems
            m.Checked = False
        Next
        ' Late bound. On the first call strLastOpenPort is Nothing, which VB compares equal to "",
        ' so a named port is never taken as a repeat click.
        If sender.text = strLastOpenPort Then
            strLastOpenPort = ""
        Else
            sender.Checked = True
            strLastOpenPort = sender.text
        End If
        安全关闭串口()
        状态栏显示一条消息("关闭：" & 串口.PortName)
        ' An empty name means the open port was just deselected, so nothing is opened.
        If Len(strLastOpenPort) >= 3 Then
            串口.PortName = strLastOpenPort
            串口.Open()
            状态栏显示一条消息("打开：" & 串口.PortName)
        End If
        串口号.Text = "串口号：" + strLastOpenPort
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical)
    End Sub

    Private Sub 定时器_Tick(sender As Object, e As EventArgs) Handles 定时器.Tick
        ' True when no port is open. Otherwise it stays False unless the open port is found in the
        ' new list.
        Dim lastPortNotLost As Boolean = (strLastOpenPort = "")
        If 状态栏消息显示次数 < 状态栏消息停留时间 Then
            状态栏消息显示次数 += 1
            If 状态栏消息显示次数 = 状态栏消息停留时间 Then 状态栏输出框.Text = "准备就绪"
        End If
        '通过检查上次串口列表和本次串口列表是否一致，来检查串口是否丢失
        Dim sp() As String = IO.Ports.SerialPort.GetPortNames()
        ' A rebuild happens only when the list of ports changes.
        If sp.SequenceEqual(上次串口列表) Then Exit Sub
        上次串口列表 = sp
        串口号.DropDownItems.Clear()
        '检查串口是否丢失
        For Each s In sp
            ' Names of three or fewer characters get no menu item. If the open port has such a
            ' name it is treated as lost.
            If s.Length <= 3 Then Continue For
            Dim m As New ToolStripMenuItem
            AddHandler m.Click, AddressOf 某个串口按下
            m.Text = s
            If s = strLastOpenPort Then
                ' lastPortNotLost ends True when nothing was open or the open port is still listed.
                ' When it is False the port is closed below.
                lastPortNotLost = True
                m.Checked = True
            End If
            串口号.DropDownItems.Add(m)
        Next
        ' Closing a port that has already disappeared goes through 安全关闭串口, which waits for any
        ' receive handling in progress first.
        If lastPortNotLost Then
            状态栏显示一条消息("串口列表已更新")
        Else
            状态栏显示一条消息("串口丢失：" & 串口.PortName)
            strLastOpenPort = ""
            串口号.Text = "串口号："
            安全关闭串口()
        End If
    End Sub

    Private Sub 接收清空_Click(sender As Object, e As EventArgs) Handles 接收清空.Click
        接收文本.Clear()
    End Sub

    ''' <summary>
    ''' Only digits and Backspace reach the text box. Enter applies the typed rate, and Load calls
    ''' this with an Enter key to apply the saved rate.
    ''' </summary>
    Private Sub 自定义波特率_KeyPress(sender As Object, e As KeyPressEventArgs) Handles 自定义波特率.KeyPress
        On Error GoTo L0
        Dim bd As Integer
        If e.KeyChar = vbCr Then
            ' Val reads the leading digits, so an empty box gives 0. The BaudRate setter rejects
            ' 0, and the error goes to the message box.
            bd = Int(Val(自定义波特率.Text))
            串口.BaudRate = bd
            ' A custom rate may match no menu entry, so the previous check is cleared.
            itmLastBaudRate.Checked = False
            波特率.Text = "波特率：" & 串口.BaudRate
            自定义波特率.Text = 串口.BaudRate
            自定义波特率.SelectAll()
        ElseIf e.KeyChar = vbBack Then
        ElseIf Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, vbOKOnly + vbCritical)
    End Sub

    ''' <summary>
    ''' Shared Click handler for the baud menu items built in Load. The item's text is its rate.
    ''' </summary>
    Private Sub 选择波特率菜单(sender As Object, e As EventArgs)
        itmLastBaudRate.Checked = False
        ' Later selections uncheck this item.
        itmLastBaudRate = DirectCast(sender, ToolStripMenuItem)
        串口.BaudRate = CInt(itmLastBaudRate.Text)
        itmLastBaudRate.Checked = True
        波特率.Text = "波特率：" & 串口.BaudRate
        自定义波特率.Text = 串口.BaudRate
        自定义波特率.SelectAll()
    End Sub

    ''' <summary>
    ''' The two items act as a radio pair. The display mode follows the string item's check state.
    ''' </summary>
    Private Sub 接收格式设置_Click(sender As Object, e As EventArgs) Handles 接收十六进制显示.Click, 接收字符串显示.Click
        Dim itm = DirectCast(sender, ToolStripMenuItem)
        itm.Checked = True
        If itm.Text = "字符串" Then
            接收十六进制显示.Checked = False
        Else
            接收字符串显示.Checked = False
        End If
        接收区显示方式 = 接收字符串显示.Checked
    End Sub

    Private Sub 接收自动插入时间戳_Click(sender As Object, e As EventArgs) Handles 接收自动插入时间戳.Click
        接收区是否插入时间戳 = 接收自动插入时间戳.Checked
    End Sub

    Private Sub 接收自动插入换行符_Click(sender As Object, e As EventArgs) Handles 接收自动插入换行符.Click
        接收区是否插入换行 = 接收自动插入换行符.Checked
    End Sub

    Private Sub 暂停接收_Click(sender As Object, e As EventArgs) Handles 暂停接收.Click
        接收区是否暂停 = 暂停接收.Checked
        状态栏显示一条消息(IIf(暂停接收.Checked, "暂停接收", "正常接收"))
    End Sub

    Private Sub 托盘菜单退出_Click(sender As Object, e As EventArgs) Handles 托盘菜单退出.Click
        Me.Close()
    End Sub

    Private Sub 关于菜单_Click(sender As Object, e As EventArgs) Handles 关于菜单.Click
        关于本软件窗体.TopMost = Me.TopMost
        关于本软件窗体.ShowDialog()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Backslashes are replaced so the full path can serve as one settings section. Copies of
        ' the program in different folders keep separate settings.
        Dim strSection As String = Application.ExecutablePath.Replace("\", "-")
        Dim ftPoint As New Point
        Dim ftSize As New Size
        Dim baudRates As Long() = {600, 1200, 2400, 4800, 9600, 14400, 19200, 28800, 38400, 43000, 57600, 76800, 115200,
              128000, 230400, 256000, 460800, 921600, 1382400}
        ' A missing or unconvertible setting skips only its own line, and that control keeps its
        ' designer value.
        On Error Resume Next
        发送文本.Text = GetSetting(Application.ProductName, strSection, "发送文本", 发送文本.Text)
        发送文本.SelectionStart = GetSetting(Application.ProductName, strSection, "发送文本光标位置", 发送文本.SelectionStart)
        接收文本.Text = GetSetting(Application.ProductName, strSection, "接收文本", 接收文本.Text)
        接收文本.SelectionStart = GetSetting(Application.ProductName, strSection, "接收文本光标位置", 接收文本.SelectionStart)
        ftPoint.X = GetSetting(Application.ProductName, strSection, "窗体位置x", Me.Location.X)
        ftPoint.Y = GetSetting(Application.ProductName, strSection, "窗体位置y", Me.Location.Y)
        Me.Location = ftPoint
        ftSize.Width = GetSetting(Application.ProductName, strSection, "窗体宽度", Me.Size.Width)
        ftSize.Height = GetSetting(Application.ProductName, strSection, "窗体高度", Me.Size.Height)
        Me.Size = ftSize
        分隔条.SplitterDistance = GetSetting(Application.ProductName, strSection, "分隔条位置", 分隔条.SplitterDistance)
        自定义波特率.Text = GetSetting(Application.ProductName, strSection, "自定义波特率", 自定义波特率.Text)
        自定义波特率_KeyPress(Me, New KeyPressEventArgs(ChrW(Keys.Enter)))
        串口.PortName = GetSetting(Application.ProductName, strSection, "最后串口号", 串口.PortName)
        ' A stand-alone item used only as the sender, so 某个串口按下 opens the saved port by name.
        Dim itmPort = New ToolStripMenuItem With {.Text = 串口.PortName}
        If CBool(GetSetting(Application.ProductName, strSection, "串口是否打开", False)) Then
            某个串口按下(itmPort, New System.EventArgs())
        End If
        接收自动插入换行符.Checked = CBool(GetSetting(Application.ProductName, strSection, "接收自动插入换行符", 接收自动插入换行符.Checked))
        接收区是否插入换行 = 接收自动插入换行符.Checked
        接收自动插入时间戳.Checked = CBool(GetSetting(Application.ProductName, strSection, "接收自动插入时间戳", 接收自动插入时间戳.Checked))
        接收区是否插入时间戳 = 接收自动插入时间戳.Checked
        暂停接收.Checked = CBool(GetSetting(Application.ProductName, strSection, "暂停接收", 暂停接收.Checked))
        接收区是否暂停 = 暂停接收.Checked
        接收字符串显示.Checked = CBool(GetSetting(Application.ProductName, strSection, "接收字符串显示", 接收字符串显示.Checked))
        接收区显示方式 = 接收字符串显示.Checked
        接收十六进制显示.Checked = CBool(GetSetting(Application.ProductName, strSection, "接收十六进制显示", 接收十六进制显示.Checked))
        发送自动插入换行符.Checked = CBool(GetSetting(Application.ProductName, strSection, "发送自动插入换行符", 发送自动插入换行符.Checked))
        发送完毕后清空.Checked = CBool(GetSetting(Application.ProductName, strSection, "发送完毕后清空", 发送完毕后清空.Checked))
        ' Settings come back as strings, so flags go through CBool.
        Enter键发送.Checked = CBool(GetSetting(Application.ProductName, strSection, "Enter键发送", Enter键发送.Checked))
        窗口置顶.Checked = CBool(GetSetting(Application.ProductName, strSection, "窗口置顶", 窗口置顶.Checked))
        Me.TopMost = 窗口置顶.Checked
        Dim 接收文本字体名 As String = GetSetting(Application.ProductName, strSection, "接收框字体名", 接收文本.Font.Name)
        Dim 接收文本字体大小 As Single = CSng(GetSetting(Application.ProductName, strSection, "接收框字体大小", 接收文本.Font.Size))
        ' The style is stored as its integer value and cast back to FontStyle.
        Dim 接收文本字体样式 As FontStyle = CInt(GetSetting(Application.ProductName, strSection, "接收框字体样式", CInt(接收文本.Font.Style)))
        接收文本.Font = New Font(接收文本字体名, 接收文本字体大小, 接收文本字体样式)
        发送文本.Font = 接收文本.Font
        For Each baudRate In baudRates
            Dim itmRate = New ToolStripMenuItem With {.Text = baudRate}
            AddHandler itmRate.Click, AddressOf 选择波特率菜单
            ' Runs after the saved custom rate has been applied, so the matching preset item
            ' starts checked and becomes the one the menu handler unchecks later.
            If 串口.BaudRate = itmRate.Text Then
                itmRate.Checked = True
                itmLastBaudRate = itmRate
            End If
            波特率.DropDownItems.Add(itmRate)
        Next
    End Sub

    Private Sub frmMain_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Set before the position and size are read, so the saved values are not taken from a
        ' minimized or maximized window.
        Me.WindowState = FormWindowState.Normal
        ' The String array converts every number and flag to text. Load converts them back.
        Dim settings(,) As String = {
            {"发送文本", 发送文本.Text},
            {"发送文本光标位置", 发送文本.SelectionStart},
            {"接收文本", 接收文本.Text},
            {"接收文本光标位置", 接收文本.SelectionStart},
            {"窗体位置x", Me.Location.X},
            {"窗体位置y", Me.Location.Y},
            {"窗体宽度", Me.Size.Width},
            {"窗体高度", Me.Size.Height},
            {"分隔条位置", 分隔条.SplitterDistance},
            {"自定义波特率", 自定义波特率.Text},
            {"最后串口号", 串口.PortName},
            {"串口是否打开", 串口.IsOpen},
            {"接收自动插入换行符", 接收自动插入换行符.Checked},
            {"接收自动插入时间戳", 接收自动插入时间戳.Checked},
            {"暂停接收", 暂停接收.Checked},
            {"接收字符串显示", 接收字符串显示.Checked},
            {"接收十六进制显示", 接收十六进制显示.Checked},
            {"发送自动插入换行符", 发送自动插入换行符.Checked},
            {"发送完毕后清空", 发送完毕后清空.Checked},
            {"Enter键发送", Enter键发送.Checked},
            {"窗口置顶", 窗口置顶.Checked},
            {"接收框字体名", 接收文本.Font.Name},
            {"接收框字体大小", 接收文本.Font.Size},
            {"接收框字体样式", CInt(接收文本.Font.Style)},
            {"text", "test"},
            {"text-", "test-"}
            }
        ' Each row is a key and its value. The port is closed only after its open state has been
        ' saved.
        For r = 0 To settings.GetLength(0) - 1
            SaveSetting(
                Application.ProductName, Application.ExecutablePath.Replace("\", "-"), settings(r, 0), settings(r, 1))
        Next
        安全关闭串口()
    End Sub

    ''' <summary>
    ''' The dialog's result is not checked. Cancelling leaves its Font as set just above, so the
    ''' fonts stay the same.
    ''' </summary>
    Private Sub 字体设置_Click(sender As Object, e As EventArgs) Handles 字体设置.Click
        字体设置对话框.Font = 接收文本.Font
        字体设置对话框.ShowDialog()
        接收文本.Font = 字体设置对话框.Font
        发送文本.Font = 接收文本.Font
    End Sub

    Private Sub 窗口置顶_Click(sender As Object, e As EventArgs) Handles 窗口置顶.Click
        Me.TopMost = 窗口置顶.Checked
        状态栏显示一条消息(IIf(窗口置顶.Checked, "窗口置顶显示", "窗口取消置顶"))
    End Sub

    Private Sub 串口_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles 串口.DataReceived
        On Error Resume Next
        可以关闭串口了 = False
        ' DataReceived runs on a worker thread, so SerialDeal is queued to the UI thread with
        ' BeginInvoke. Waiting for it with Invoke would block against closing the port on the UI thread.
        BeginInvoke(New ds_Serial(AddressOf SerialDeal))
        可以关闭串口了 = True
    End Sub

    Private Sub 波特率_DropDownOpened(sender As Object, e As EventArgs) Handles 波特率.DropDownOpened
        自定义波特率.Focus()
    End Sub

    Private Sub 发送清空_Click(sender As Object, e As EventArgs) Handles 发送清空.Click
        发送文本.Clear()
    End Sub

    Private Sub 清空发送接收ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 清空发送接收ToolStripMenuItem.Click
        发送文本.Clear()
        接收文本.Clear()
        状态栏显示一条消息("已清空发送和接收框")
    End Sub

    Private Sub 立即发送_Click(sender As Object, e As EventArgs) Handles 立即发送.Click
        If 串口.IsOpen Then
            ' Encoding.Default gives the system ANSI code page. The byte count, not the character
            ' count, goes to the statistics.
            Dim lByteArray As Byte() = Encoding.Default.GetBytes(
                发送文本.Text & IIf(发送自动插入换行符.Checked, vbCrLf, ""))
            串口.Write(lByteArray, 0, lByteArray.Count)
            发送统计计数器 += lByteArray.Count
            发送统计.Text = "发送：" & 发送统计计数器
            If 发送完毕后清空.Checked Then
                发送文本.Clear()
            End If
            状态栏显示一条消息("成功发送：" & lByteArray.Count & " 字节")
        Else
            状态栏显示一条消息("发送失败：串口未打开")
        End If
    End Sub

    Private Sub 发送文本_KeyDown(sender As Object, e As KeyEventArgs) Handles 发送文本.KeyDown
        ' With Enter键发送 checked, a plain Enter sends and Shift or Ctrl+Enter does not. With it
        ' unchecked, only Shift or Ctrl+Enter sends.
        If e.KeyCode = Keys.Enter Then
            发送文本的按键事件已处理 = (e.Shift Or e.Control) Xor Enter键发送.Checked
        Else
            发送文本的按键事件已处理 = False
        End If
        If 发送文本的按键事件已处理 Then
            立即发送.PerformClick()
        End If
    End Sub

    Private Sub 发送文本_KeyPress(sender As Object, e As KeyPressEventArgs) Handles 发送文本.KeyPress
        ' Stops the Enter character that KeyDown already used to send from also being typed into
        ' the box.
        e.Handled = 发送文本的按键事件已处理
    End Sub

    Private Sub 托盘图标_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles 托盘图标.MouseDoubleClick
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Focus()
    End Sub

    Private Sub 托盘菜单最小化_Click(sender As Object, e As EventArgs) Handles 托盘菜单最小化.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub 托盘菜单还原_Click(sender As Object, e As EventArgs) Handles 托盘菜单还原.Click
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub 托盘图标_MouseDown(sender As Object, e As MouseEventArgs) Handles 托盘图标.MouseDown
        ' Before the tray menu opens on a right click, only the entry that fits the current window
        ' state is shown.
        If e.Button = MouseButtons.Right Then
            If Me.WindowState = FormWindowState.Minimized Then
                托盘菜单还原.Visible = True
                托盘菜单最小化.Visible = False
            Else
                托盘菜单还原.Visible = False
                托盘菜单最小化.Visible = True
            End If
        End If
    End Sub

    Private Sub 接收文本_TextChanged(sender As Object, e As EventArgs) Handles 接收文本.TextChanged

    End Sub

    Private Sub 速度统计定时器_Tick(sender As Object, e As EventArgs) Handles 速度统计定时器.Tick
        ' Static initializers run once, on the first tick, so the first reading is 0.
        Static lastRcv As Long = 接收统计计数器
        Static lastSnd As Long = 发送统计计数器
        ' Bytes received plus sent since the previous tick. Example: 2500 gives "2.50 KB/s", using
        ' 1000 per K.
        Dim 速度 As Double = 接收统计计数器 + 发送统计计数器 - lastRcv - lastSnd
        If 速度 < 1000 Then
            速度统计.Text = "速度：" & 速度 & " Bytes/s"
        Else
            速度统计.Text = "速度：" & Format(速度 / 1000, "0.00") & " KB/s"
        End If
        lastRcv = 接收统计计数器
        lastSnd = 发送统计计数器
    End Sub
End Class
