Imports System.IO

Public Class 串口测试
    Private Shared Function 打开程序端(窗体 As frmMain) As ToolStripItem
        引发(窗体.定时器, "OnTick", EventArgs.Empty)
        Dim 项 = 窗体.串口号.DropDownItems.Cast(Of ToolStripItem).Single(Function(m) m.Text = 程序端)
        项.PerformClick()
        Return 项
    End Function

    <Fact>
    Sub 串口列表列出串口并在串口丢失时关闭()
        Using 窗体 = 新主窗体()
            Dim 线 As New 串口线
            引发(窗体.定时器, "OnTick", EventArgs.Empty)
            Assert.Contains(程序端, 窗体.串口号.DropDownItems.Cast(Of ToolStripItem).Select(Function(m) m.Text))
            Assert.Equal("串口列表已更新", 窗体.状态栏输出框.Text)
            打开程序端(窗体)
            线.Dispose()
            引发(窗体.定时器, "OnTick", EventArgs.Empty)
            Assert.Equal("串口丢失：" & 程序端, 窗体.状态栏输出框.Text)
            Assert.Equal("串口号：", 窗体.串口号.Text)
            Assert.False(窗体.串口.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub 点击串口打开再点关闭()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            Dim 项 As ToolStripMenuItem = 打开程序端(窗体)
            Assert.True(窗体.串口.IsOpen)
            Assert.True(项.Checked)
            Assert.Equal("打开：" & 程序端, 窗体.状态栏输出框.Text)
            Assert.Equal("串口号：" & 程序端, 窗体.串口号.Text)
            项.PerformClick()
            Assert.False(窗体.串口.IsOpen)
            Assert.Equal("关闭：" & 程序端, 窗体.状态栏输出框.Text)
        End Using
    End Sub

    <Fact>
    Sub 打不开的串口报错()
        Using 窗体 = 新主窗体()
            Using 线 As New 串口线
                引发(窗体.定时器, "OnTick", EventArgs.Empty)
            End Using
            Dim 项 = 窗体.串口号.DropDownItems.Cast(Of ToolStripItem).Single(Function(m) m.Text = 程序端)
            Dim 消息框 = 关闭模态窗口(Sub() 项.PerformClick())
            Assert.NotNull(消息框)
            Assert.False(窗体.串口.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub 立即发送写到远端()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            窗体.立即发送.PerformClick()
            Assert.Equal("发送失败：串口未打开", 窗体.状态栏输出框.Text)
            打开程序端(窗体)
            窗体.发送文本.Text = "abc"
            窗体.发送自动插入换行符.PerformClick()
            窗体.发送完毕后清空.PerformClick()
            窗体.立即发送.PerformClick()
            Dim 收到(4) As Byte
            For i = 0 To 4
                收到(i) = 线.远端口.ReadByte()
            Next
            Assert.Equal("abc" & vbCrLf, Text.Encoding.ASCII.GetString(收到))
            Assert.Equal("发送：5", 窗体.发送统计.Text)
            Assert.Equal("成功发送：5 字节", 窗体.状态栏输出框.Text)
            Assert.Equal("", 窗体.发送文本.Text)
        End Using
    End Sub

    <Fact>
    Sub 收到的字节显示计数并写入文件()
        Using 窗体 = 新主窗体(), 线 As New 串口线
            窗体.fileName = Path.GetTempFileName()
            打开程序端(窗体)
            线.发给程序(窗体, "hi")
            Assert.Equal("hi", 窗体.接收文本.Text)
            Assert.Equal("接收：2", 窗体.接收统计.Text)
            Assert.Equal("hi", File.ReadAllText(窗体.fileName))
        End Using
    End Sub
End Class
