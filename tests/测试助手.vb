Imports System.Reflection

''' <summary>
''' Shared by the test classes: the port paths, form creation and ways to drive the UI without a
''' user.
''' </summary>
Module 测试助手
    ''' <summary>
    ''' The path the form opens; 串口线 links it to one end of the pty pair.
    ''' </summary>
    Public Const 程序端 = "/dev/ttyS90"
    Public Const 远端 = "/dev/ttyS91"

    ' 像程序那样造出并显示主窗体。两个定时器停下，由测试自己让它们走一格。
    Function 新主窗体(Optional 清空设置 As Boolean = True) As frmMain
        If 清空设置 Then
            Try
                ' Throws ArgumentException while the section does not exist yet, which is ignored.
                DeleteSetting("串口助手") ' 程序的设置都在其产品名之下
            Catch 还没有设置 As ArgumentException
            End Try
        End If
        ' Timers are stopped right after Show, so ticks happen only when a test raises OnTick.
        Dim 窗体 As New frmMain
        窗体.Show()
        窗体.定时器.Enabled = False
        窗体.速度统计定时器.Enabled = False
        Return 窗体
    End Function

    ' 调用对象受保护或内部的 On… 方法，如同用户的操作或 Windows 引发事件。
    Sub 引发(对象 As Object, 方法 As String, 参数 As EventArgs)
        对象.GetType.GetMethod(方法, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {参数.GetType}, Nothing).Invoke(对象, {参数})
    End Sub

    ' 处理消息，直到条件成立（至多两秒）。
    Sub 等到(条件 As Func(Of Boolean))
        Dim 起 = Now
        ' Pumps messages for up to two seconds; the assertion after it fails the test if the
        ' condition never held.
        Do Until 条件() OrElse (Now - 起).TotalSeconds > 2
            Application.DoEvents()
        Loop
        Assert.True(条件())
    End Sub

    ' 动作打开模态窗口（消息框或对话框）后，先交给处理，再关上它；返回那个窗口。
    Function 关闭模态窗口(动作 As Action, Optional 处理 As Action(Of Form) = Nothing) As Form
        Dim 模态窗口 As Form = Nothing
        ' A WinForms timer ticks on the UI thread, so it still runs inside the modal loop that 动作
        ' enters.
        Dim 定时 As New Timer With {.Interval = 50}
        AddHandler 定时.Tick,
            Sub()
                模态窗口 = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                ' No modal window yet: check again on the next tick.
                If 模态窗口 Is Nothing Then Return
                定时.Stop()
                处理?.Invoke(模态窗口)
                模态窗口.Close()
            End Sub
        定时.Start()
        动作()
        定时.Dispose()
        ' Nothing when 动作 returned without opening a modal window.
        Return 模态窗口
    End Function
End Module
