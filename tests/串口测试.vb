Imports System.IO

''' <summary>
''' Each test builds a fresh main form through 新主窗体 and, where a port is needed, a 串口线 whose remote
''' end plays the device; the form's timers are ticked by hand, so each step's status text can be
''' checked exactly.
''' </summary>
Public Class 串口测试
    ' 列出串口并点开程序端；收到的字节写到临时文件。
    Private Shared Function 打开程序端(窗体 As frmMain) As ToolStripItem
        窗体.fileName = Path.GetTempFileName()
        引发(窗体.定时器, "OnTick", EventArgs.Empty)
        ' Single fails the test unless the program end is listed exactly once, so the tick above
        ' must have refreshed the port list.
        Dim 项 = 窗体.串口号.DropDownItems.Cast(Of ToolStripItem).Single(Function(m) m.Text = 程序端)
        项.PerformClick()
        ' Returned so a caller can click the same item again to close the port.
        Return 项
    End Function

    <Fact>
    Sub 串口列表列出串口并在串口丢失时关闭()
        ' The form exists before the line is plugged in, so the first tick finds a new port, and
        ' the later Dispose removes it for the next tick to report as lost.
        Using 窗体 = 新主窗体()
            Dim 线 As New 串口线
            引发(窗体.定时器, "OnTick", EventArgs.Empty)
            ' Menu items carry the full device path, the same string the port uses as its
            ' PortName.
            Assert.Contains(程序端, 窗体.串口号.DropDownItems.Cast(Of ToolStripItem).Select(Function(m) m.Text))
            Assert.Equal("串口列表已更新", 窗体.状态栏输出框.Text)
            打开程序端(窗体)
            线.Dispose()
            引发(窗体.定时器, "OnTick", EventArgs.Empty)
            ' Losing the open port closes it, and the menu caption falls back to the bare label.
            Assert.Equal("串口丢失：" & 程序端, 窗体.状态栏输出框.Text)
            Assert.Equal("串口号：", 窗体.串口号.Text)
            Assert.False(窗体.串口.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub 点击串口打开再点关闭()
        ' Using disposes in reverse order, so the line is unplugged before the form is disposed.
        Using 窗体 = 新主窗体(), 线 As New 串口线
            ' Narrowed to ToolStripMenuItem so Checked can be read; the cast fails if the item is
            ' of another kind.
            Dim 项 As ToolStripMenuItem = 打开程序端(窗体)
            Assert.True(窗体.串口.IsOpen)
            Assert.True(项.Checked)
            Assert.Equal("打开：" & 程序端, 窗体.状态栏输出框.Text)
            Assert.Equal("串口号：" & 程序端, 窗体.串口号.Text)
            项.PerformClick()
            Assert.False(窗体.串口.IsOpen)
            Assert.Equal("关闭：" & 程序端, 窗体.状态栏输出框.Text)
            ' 数据到来时点它关闭：关闭在 SerialDeal 的 DoEvents 里运行，不能一直等下去（三秒后放开）。
            项.PerformClick()
            ' Set only if the watchdog fires, that is, if closing during a receive waited the full
            ' three seconds.
            Dim 卡住 = False
            ' The watchdog sets 可以关闭串口了 so a stuck close can finish, turning a hang into a failed
            ' assertion; End Using disposes it, so it never fires once delivery has returned.
            Using 看门狗 As New Threading.Timer(Sub()
                                                 卡住 = True
                                                 窗体.可以关闭串口了 = True
                                             End Sub, Nothing, 3000, Threading.Timeout.Infinite)
                线.发给程序(窗体, "a", Sub() 项.PerformClick())
            End Using
            ' False means the close finished inside the delivery of "a" without help from the
            ' watchdog.
            Assert.False(卡住)
            Assert.False(窗体.串口.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub 打不开的串口报错()
        Using 窗体 = 新主窗体()
            ' The line exists only while the tick lists the port; afterwards the item stays in the
            ' menu, but opening its path fails.
            Using 线 As New 串口线
                引发(窗体.定时器, "OnTick", EventArgs.Empty)
            End Using
            Dim 项 = 窗体.串口号.DropDownItems.Cast(Of ToolStripItem).Single(Function(m) m.Text = 程序端)
            ' The click opens a modal message box, which the helper closes and returns; without
            ' the helper PerformClick would not return.
            Dim 消息框 = 关闭模态窗口(Sub() 项.PerformClick())
            Assert.NotNull(消息框)
            Assert.False(窗体.串口.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub 立即发送写到远端()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            窗体.立即发送.PerformClick()
            ' Sending before a port is open only reports the failure on the status bar.
            Assert.Equal("发送失败：串口未打开", 窗体.状态栏输出框.Text)
            打开程序端(窗体)
            窗体.发送文本.Text = "abc"
            窗体.发送自动插入换行符.PerformClick()
            窗体.发送完毕后清空.PerformClick()
            窗体.立即发送.PerformClick()
            ' Five bytes: "abc" plus the CR LF added because 发送自动插入换行符 was switched on.
            Dim 收到(4) As Byte
            ' Each read waits at most the remote port's two-second timeout, so a short send fails
            ' the test instead of hanging.
            For i = 0 To 4
                收到(i) = 线.远端口.ReadByte()
            Next
            Assert.Equal("abc" & vbCrLf, Text.Encoding.ASCII.GetString(收到))
            ' The counter includes the line break: 3 letters + 2 = 5.
            Assert.Equal("发送：5", 窗体.发送统计.Text)
            Assert.Equal("成功发送：5 字节", 窗体.状态栏输出框.Text)
            ' Emptied because 发送完毕后清空 was switched on.
            Assert.Equal("", 窗体.发送文本.Text)
        End Using
    End Sub

    <Fact>
    Sub 收到的字节显示计数并写入文件()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            打开程序端(窗体)
            线.发给程序(窗体, "hi")
            Assert.Equal("hi", 窗体.接收文本.Text)
            Assert.Equal("接收：2", 窗体.接收统计.Text)
            ' Received bytes also go to the temporary file chosen in 打开程序端.
            Assert.Equal("hi", File.ReadAllText(窗体.fileName))
            ' 文件写不了（没有那个目录）时照样显示和计数
            窗体.fileName = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "audio.pcm")
            线.发给程序(窗体, "!")
            ' Display and counter still advance, 2 earlier bytes + 1 = 3, while the status bar
            ' reports the write error.
            Assert.Equal("hi!", 窗体.接收文本.Text)
            Assert.Equal("接收：3", 窗体.接收统计.Text)
            Assert.StartsWith("写文件失败：", 窗体.状态栏输出框.Text)
        End Using
    End Sub

    <Fact>
    Sub 波特率预置与自定义()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            打开程序端(窗体)
            Dim 预置 = 窗体.波特率.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(m) m.Text = "115200")
            预置.PerformClick()
            Assert.True(预置.Checked)
            Assert.Equal("波特率：115200", 窗体.波特率.Text)
            Assert.Equal(115200, 窗体.串口.BaudRate)
            ' Digits and backspace pass into the custom box; only the letter is marked Handled,
            ' that is, rejected.
            For Each 键 In {"1"c, "a"c, vbBack}
                Dim 按键 As New KeyPressEventArgs(键)
                引发(窗体.自定义波特率, "OnKeyPress", 按键)
                Assert.Equal(键 = "a"c, 按键.Handled)
            Next
            窗体.自定义波特率.Text = "14400"
            引发(窗体.自定义波特率, "OnKeyPress", New KeyPressEventArgs(vbCr))
            Assert.Equal(14400, 窗体.串口.BaudRate)
            ' Applying a custom rate unchecks the preset that was checked before.
            Assert.False(预置.Checked)
            Assert.Equal("波特率：14400", 窗体.波特率.Text)
            窗体.自定义波特率.Text = "0"
            ' Zero is refused with a modal message box, and the previous rate, 14400, stays.
            Assert.NotNull(关闭模态窗口(Sub() 引发(窗体.自定义波特率, "OnKeyPress", New KeyPressEventArgs(vbCr))))
            Assert.Equal(14400, 窗体.串口.BaudRate)
        End Using
    End Sub

    <Fact>
    Sub 接收选项十六进制换行与时间戳()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            打开程序端(窗体)
            窗体.接收十六进制显示.PerformClick()
            窗体.接收自动插入换行符.PerformClick()
            线.发给程序(窗体, "hi")
            ' In hex mode each byte shows as two hex digits and a space ("h" = 68, "i" = 69), and
            ' the line break follows the whole chunk.
            Assert.Equal("68 69 " & vbCrLf, 窗体.接收文本.Text)
            窗体.接收字符串显示.PerformClick()
            窗体.接收自动插入换行符.PerformClick()
            窗体.接收清空.PerformClick()
            Assert.Equal("", 窗体.接收文本.Text)
            窗体.接收自动插入时间戳.PerformClick()
            线.发给程序(窗体, "a")
            ' Puts at least 150 ms between the two arrivals, which the second stamp's gap must
            ' show.
            Threading.Thread.Sleep(150)
            线.发给程序(窗体, "b")
            ' Matches HH:mm:ss.fff[+Nms]: written before each chunk; the group captures the gap in
            ' milliseconds.
            Dim 时间戳 = "\d\d:\d\d:\d\d\.\d{3}\[\+(\d+)ms\]:"
            ' Anchored at both ends, so nothing but the two stamped chunks may appear, with no
            ' line break between them.
            Dim 结果 = Text.RegularExpressions.Regex.Match(窗体.接收文本.Text, "^" & 时间戳 & "a" & 时间戳 & "b$")
            Assert.True(结果.Success, 窗体.接收文本.Text)
            ' Group 2 is the gap before "b", which must lie between 150 and 1000 ms.
            Assert.InRange(CInt(结果.Groups(2).Value), 150, 1000)
        End Using
    End Sub

    <Fact>
    Sub 暂停接收只停显示()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            打开程序端(窗体)
            线.发给程序(窗体, "a")
            窗体.暂停接收.PerformClick()
            Assert.Equal("暂停接收", 窗体.状态栏输出框.Text)
            线.发给程序(窗体, "b")
            ' While paused only the display stops: the counter counts both bytes and the file
            ' receives both.
            Assert.Equal("a", 窗体.接收文本.Text)
            Assert.Equal("接收：2", 窗体.接收统计.Text)
            Assert.Equal("ab", File.ReadAllText(窗体.fileName))
            窗体.暂停接收.PerformClick()
            Assert.Equal("正常接收", 窗体.状态栏输出框.Text)
        End Using
    End Sub

    <Fact>
    Sub 关闭时保存设置下次启动时恢复()
        Using 线 As New 串口线
            ' Builds the same eight toggles for whichever form it is given, so the saved and the
            ' restored form are checked alike.
            Dim 选项 = Function(窗体 As frmMain) {窗体.接收十六进制显示, 窗体.接收自动插入时间戳, 窗体.接收自动插入换行符, 窗体.暂停接收,
                窗体.发送自动插入换行符, 窗体.发送完毕后清空, 窗体.Enter键发送, 窗体.窗口置顶}
            Dim 字体 As New Font(FontFamily.GenericMonospace, 20, FontStyle.Bold)
            ' Not in a Using block: Close below must run the form's own closing path, where the
            ' settings are stored.
            Dim 上次 = 新主窗体()
            上次.发送文本.Text = "发送"
            上次.发送文本.SelectionStart = 1
            上次.接收文本.Text = "接收"
            上次.自定义波特率.Text = "14400"
            上次.接收文本.Font = 字体
            上次.Bounds = New Rectangle(40, 30, 700, 600)
            上次.分隔条.SplitterDistance = 200
            ' Read back after setting, since the control may adjust the requested 200; the
            ' restored form is compared with this value.
            Dim 分隔条位置 = 上次.分隔条.SplitterDistance
            ' One click each turns every toggle on from the cleared defaults.
            For Each 项 In 选项(上次)
                项.PerformClick()
            Next
            打开程序端(上次)
            上次.Close()
            ' 清空设置:=False keeps what the closed form stored, so this form starts from it.
            Using 窗体 = 新主窗体(清空设置:=False)
                Assert.Equal("发送", 窗体.发送文本.Text)
                Assert.Equal(1, 窗体.发送文本.SelectionStart)
                Assert.Equal("接收", 窗体.接收文本.Text)
                Assert.Equal(New Rectangle(40, 30, 700, 600), 窗体.Bounds)
                Assert.Equal(分隔条位置, 窗体.分隔条.SplitterDistance)
                Assert.Equal(14400, 窗体.串口.BaudRate)
                ' The port that was open at close is opened again on start.
                Assert.True(窗体.串口.IsOpen)
                Assert.Equal(程序端, 窗体.串口.PortName)
                Assert.All(选项(窗体), Sub(项) Assert.True(项.Checked, 项.Text))
                ' Hex and string display exclude each other, so turning hex on left string off.
                Assert.False(窗体.接收字符串显示.Checked)
                Assert.True(窗体.TopMost)
                ' The font set on the receive box was stored and is applied to both text boxes.
                Assert.Equal(字体, 窗体.接收文本.Font)
                Assert.Equal(字体, 窗体.发送文本.Font)
            End Using
        End Using
    End Sub
End Class
