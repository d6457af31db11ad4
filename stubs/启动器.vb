' Stand-in for what Windows does and Mono does not, around part.exe, which it runs in this process:
' - Mono never raises SerialPort.DataReceived. While a form's SerialPort is open with bytes waiting, this
'   raises its DataReceived through Mono's internal OnDataReceived from its own thread, as Windows does.
' - Mono's TextBox shows its own right-click menu instead of its ContextMenuStrip, and leaves the shortcut
'   keys of a ContextMenuStrip laid out by the designer unregistered. Once a form is open, this lets its
'   text boxes' ContextMenuStrip show on right-click and registers their shortcut keys, as on Windows.
' - Mono still runs calls queued by BeginInvoke after their form is gone, which Windows drops, and a DoEvents
'   among them after the quit never returns, so the program could keep running with no window. When the
'   main form has closed and no other form is open, this ends the process, as the program ends on Windows.
' It touches nothing else.
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Module 启动器
    Private Const 非公开 As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly 已接上的窗体 As New List(Of Form)

    Sub Main(args As String())
        Dim 线程 As New Thread(AddressOf 引发串口事件) With {.IsBackground = True}
        线程.Start()
        AddHandler Application.Idle, AddressOf 接上右键菜单
        AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "part.exe"), args)
    End Sub

    Private Sub 引发串口事件()
        Dim 引发 = GetType(SerialPort).GetMethod("OnDataReceived", 非公开, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim 参数 = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), 非公开, Nothing, {SerialData.Chars}, Nothing)
        Do
            Thread.Sleep(10)
            Try
                For Each 窗体 As Form In Application.OpenForms
                    For Each 字段 In 窗体.GetType.GetFields(非公开)
                        Dim 串口 = TryCast(字段.GetValue(窗体), SerialPort)
                        If 串口 IsNot Nothing AndAlso 串口.IsOpen AndAlso 串口.BytesToRead > 0 Then 引发.Invoke(串口, {参数})
                    Next
                Next
            Catch ex As Exception ' 窗体或串口正在关闭，下一轮再看
            End Try
        Loop
    End Sub

    Private Sub 主窗体关闭后结束(sender As Object, e As FormClosedEventArgs)
        If Application.OpenForms.Cast(Of Form).All(Function(f) f Is sender) Then Environment.Exit(0)
    End Sub

    Private Sub 接上右键菜单(sender As Object, e As EventArgs)
        Dim 登记快捷键 = GetType(ToolStripManager).GetMethod("AddToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Static)
        For Each 窗体 As Form In Application.OpenForms
            If 已接上的窗体.Contains(窗体) Then Continue For
            已接上的窗体.Add(窗体)
            If Not 窗体.Modal Then AddHandler 窗体.FormClosed, AddressOf 主窗体关闭后结束
            For Each 字段 In 窗体.GetType.GetFields(非公开)
                Dim 文本框 = TryCast(字段.GetValue(窗体), TextBox)
                If 文本框 Is Nothing OrElse 文本框.ContextMenuStrip Is Nothing Then Continue For
                文本框.ContextMenu = Nothing
                For Each 项 In 文本框.ContextMenuStrip.Items.OfType(Of ToolStripMenuItem)
                    If 项.ShortcutKeys <> Keys.None Then 登记快捷键.Invoke(Nothing, {项})
                Next
            Next
        Next
    End Sub
End Module
