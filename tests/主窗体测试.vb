Public Class 主窗体测试
    <Fact>
    Sub 启动后显示菜单准备就绪和预置波特率()
        Using 窗体 = 新主窗体()
            Assert.Equal({"串口号", "波特率：38400", "选项", "帮助"}, 窗体.菜单.Items.Cast(Of ToolStripItem).Select(Function(m) m.Text))
            Assert.Equal("准备就绪", 窗体.状态栏输出框.Text)
            Dim 预置 = 窗体.波特率.DropDownItems.OfType(Of ToolStripMenuItem).ToList
            Assert.Equal(19, 预置.Count)
            Assert.Equal({"38400"}, 预置.Where(Function(m) m.Checked).Select(Function(m) m.Text))
        End Using
    End Sub

    <Fact>
    Sub 关于窗口模态打开且随主窗口置顶()
        Using 窗体 = 新主窗体()
            窗体.窗口置顶.PerformClick()
            Dim 关于 = 关闭模态窗口(Sub() 窗体.关于菜单.PerformClick())
            Assert.IsType(Of 关于本软件窗体)(关于)
            Assert.True(关于.TopMost)
        End Using
    End Sub
End Class
