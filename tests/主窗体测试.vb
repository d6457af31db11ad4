''' <summary>
''' Checks main-form behaviour that needs no serial line: the menu and preset rates at start,
''' always-on-top and its effect on the about box, the font dialog, clearing, Enter handling, the
''' tray menu, the speed display and the status-message timeout. Each test makes a fresh form with
''' cleared settings and drives it through PerformClick or the protected On… handlers, ticking the
''' stopped timers itself.
''' </summary>
Public Class 主窗体测试
    <Fact>
    Sub 启动后显示菜单准备就绪和预置波特率()
        Using 窗体 = 新主窗体()
            ' The baud menu caption carries the current rate, 38400 by default.
            Assert.Equal({"串口号", "波特率：38400", "选项", "帮助"}, 窗体.菜单.Items.Cast(Of ToolStripItem).Select(Function(m) m.Text))
            Assert.Equal("准备就绪", 窗体.状态栏输出框.Text)
            Dim 预置 = 窗体.波特率.DropDownItems.OfType(Of ToolStripMenuItem).ToList
            ' Nineteen presets, with only the default checked.
            Assert.Equal(19, 预置.Count)
            Assert.Equal({"38400"}, 预置.Where(Function(m) m.Checked).Select(Function(m) m.Text))
        End Using
    End Sub

    <Fact>
    Sub 关于窗口模态打开且随主窗口置顶()
        Using 窗体 = 新主窗体()
            窗体.窗口置顶.PerformClick()
            ' The about form opens modally, so the helper must find and close it for the click to
            ' return.
            Dim 关于 = 关闭模态窗口(Sub() 窗体.关于菜单.PerformClick())
            Assert.IsType(Of 关于本软件窗体)(关于)
            ' Follows the main form's TopMost setting.
            Assert.True(关于.TopMost)
        End Using
    End Sub

    <Fact>
    Sub 窗口置顶开关()
        Using 窗体 = 新主窗体()
            窗体.窗口置顶.PerformClick()
            Assert.True(窗体.TopMost)
            Assert.Equal("窗口置顶显示", 窗体.状态栏输出框.Text)
            窗体.窗口置顶.PerformClick()
            Assert.False(窗体.TopMost)
            Assert.Equal("窗口取消置顶", 窗体.状态栏输出框.Text)
        End Using
    End Sub

    <Fact>
    Sub 字体对话框选的字体用于两个文本框()
        Using 窗体 = 新主窗体()
            Dim 选中 As New Font(FontFamily.GenericMonospace, 20, FontStyle.Bold)
            关闭模态窗口(Sub() 窗体.字体设置.PerformClick(), Sub(对话框) 窗体.字体设置对话框.Font = 选中)
            Assert.Equal(选中, 窗体.接收文本.Font)
            Assert.Equal(选中, 窗体.发送文本.Font)
        End Using
    End Sub

    <Fact>
    Sub 清空发送框与清空发送接收()
        Using 窗体 = 新主窗体()
            窗体.发送文本.Text = "发"
            窗体.接收文本.Text = "收"
            窗体.发送清空.PerformClick()
            Assert.Equal("", 窗体.发送文本.Text)
            Assert.Equal("收", 窗体.接收文本.Text)
            窗体.发送文本.Text = "发"
            窗体.清空发送接收ToolStripMenuItem.PerformClick()
            Assert.Equal("", 窗体.发送文本.Text & 窗体.接收文本.Text)
            Assert.Equal("已清空发送和接收框", 窗体.状态栏输出框.Text)
        End Using
    End Sub

    <Fact>
    Sub Enter键按设置发送或换行()
        Using 窗体 = 新主窗体()
            For Each Enter键发送 In {False, True}
                ' Enter-to-send is switched on only for the second pass.
                If Enter键发送 Then 窗体.Enter键发送.PerformClick()
                For Each 修饰键 In {Keys.None, Keys.Shift, Keys.Control}
                    窗体.状态栏输出框.Text = ""
                    引发(窗体.发送文本, "OnKeyDown", New KeyEventArgs(Keys.Enter Or 修饰键))
                    Dim 回车 As New KeyPressEventArgs(vbCr)
                    引发(窗体.发送文本, "OnKeyPress", 回车)
                    ' Sends when exactly one of "modifier held" and Enter-to-send holds: option
                    ' off with Shift sends, option on with Shift inserts a newline.
                    Dim 应发送 = (修饰键 <> Keys.None) Xor Enter键发送
                    Assert.Equal(应发送, 回车.Handled)
                    ' With no port open a send only shows its failure, which reveals whether a
                    ' send was tried.
                    Assert.Equal(If(应发送, "发送失败：串口未打开", ""), 窗体.状态栏输出框.Text)
                Next
            Next
            引发(窗体.发送文本, "OnKeyDown", New KeyEventArgs(Keys.A))
            Dim 字母 As New KeyPressEventArgs("a"c)
            引发(窗体.发送文本, "OnKeyPress", 字母)
            ' Ordinary letters are never swallowed.
            Assert.False(字母.Handled)
        End Using
    End Sub

    <Fact>
    Sub 托盘菜单最小化还原双击与退出()
        Using 窗体 = 新主窗体()
            ' Right button, one click, at 0,0, no wheel delta.
            Dim 右键 As New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)
            引发(窗体.托盘图标, "OnMouseDown", 右键)
            Assert.False(窗体.托盘菜单还原.Available)
            Assert.True(窗体.托盘菜单最小化.Available)
            窗体.托盘菜单最小化.PerformClick()
            等到(Function() 窗体.WindowState = FormWindowState.Minimized)
            引发(窗体.托盘图标, "OnMouseDown", 右键)
            Assert.True(窗体.托盘菜单还原.Available)
            Assert.False(窗体.托盘菜单最小化.Available)
            窗体.托盘菜单还原.PerformClick()
            等到(Function() 窗体.WindowState = FormWindowState.Normal)
            窗体.托盘菜单最小化.PerformClick()
            等到(Function() 窗体.WindowState = FormWindowState.Minimized)
            引发(窗体.托盘图标, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            等到(Function() 窗体.WindowState = FormWindowState.Normal)
            窗体.托盘菜单退出.PerformClick()
            ' Exit disposes the form; the Using block's Dispose then finds it already disposed.
            Assert.True(窗体.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub 速度按字节或千字节每秒显示()
        Using 窗体 = 新主窗体()
            引发(窗体.速度统计定时器, "OnTick", EventArgs.Empty)
            窗体.接收统计计数器 += 300
            窗体.发送统计计数器 += 200
            引发(窗体.速度统计定时器, "OnTick", EventArgs.Empty)
            Assert.Equal("速度：500 Bytes/s", 窗体.速度统计.Text)
            窗体.接收统计计数器 += 1000
            引发(窗体.速度统计定时器, "OnTick", EventArgs.Empty)
            ' Only the 1000 added since the last tick counts, shown as 1.00 KB, so a KB here is
            ' 1000 bytes with two decimals.
            Assert.Equal("速度：1.00 KB/s", 窗体.速度统计.Text)
        End Using
    End Sub

    <Fact>
    Sub 状态消息六格后回到准备就绪()
        Using 窗体 = 新主窗体()
            引发(窗体.定时器, "OnTick", EventArgs.Empty)
            窗体.窗口置顶.PerformClick()
            ' A message set after a tick survives five more ticks; the sixth puts back 准备就绪.
            For i = 1 To 5
                引发(窗体.定时器, "OnTick", EventArgs.Empty)
            Next
            Assert.Equal("窗口置顶显示", 窗体.状态栏输出框.Text)
            引发(窗体.定时器, "OnTick", EventArgs.Empty)
            Assert.Equal("准备就绪", 窗体.状态栏输出框.Text)
        End Using
    End Sub
End Class
