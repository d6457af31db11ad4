Imports System.IO
Imports System.IO.Ports
Imports System.Threading

' 测试用的串口线：socat 接起的一对 pty，程序端 /dev/ttyS90，远端 /dev/ttyS91 由测试读写。
Class 串口线
    Implements IDisposable
    ''' <summary>
    ''' Kept so Dispose can end the pair.
    ''' </summary>
    Private ReadOnly socat As Process
    ''' <summary>
    ''' The device side of the line: tests write to it and read from it directly.
    ''' </summary>
    Public ReadOnly 远端口 As SerialPort

    Sub New()
        ' Each pty is linked to a fixed path, so both paths exist only once the pair is set up.
        socat = Process.Start("socat", $"pty,raw,echo=0,link={程序端} pty,raw,echo=0,link={远端}")
        ' Opening before both links exist would fail; polls every 10 ms with no time limit.
        Do Until File.Exists(程序端) AndAlso File.Exists(远端)
            Thread.Sleep(10)
        Loop
        远端口 = New SerialPort(远端) With {.ReadTimeout = 2000}
        远端口.Open()
    End Sub

    ' 从远端写入，等字节到了程序端，再像 Windows 那样从另一个线程引发 DataReceived；UI 线程照常处理消息直到它返回，
    ' 再处理它排入的消息。给了「随后」时，它排在事件交给 UI 线程的处理之后。
    Sub 发给程序(窗体 As frmMain, 文本 As String, Optional 随后 As Action = Nothing)
        远端口.Write(文本)
        ' Waits until every byte is readable at the program end, so one event delivers the whole
        ' text.
        Do While 窗体.串口.BytesToRead < 文本.Length
            Thread.Sleep(5)
        Loop
        ' The event-args type has no public constructor, so it is created by reflection.
        Dim 参数 = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {SerialData.Chars}, Nothing)
        Dim 串口线程 As New Thread(Sub() 引发(窗体.串口, "OnDataReceived", 参数))
        串口线程.Start()
        If 随后 IsNot Nothing Then
            ' Gives the event time to reach the UI thread before 随后 is queued behind it.
            Thread.Sleep(200)
            窗体.BeginInvoke(随后)
        End If
        ' Pumping messages lets whatever the handler hands to the UI thread run, so the event
        ' thread can return.
        Do While 串口线程.IsAlive
            Application.DoEvents()
        Loop
        ' One more pass runs what was queued just before the thread ended.
        Application.DoEvents()
    End Sub

    ' 拔掉：socat 退出时删去两端的链接。
    Sub Dispose() Implements IDisposable.Dispose
        远端口.Close()
        ' Terminating socat makes it remove both links, which the port-loss test relies on.
        Process.Start("kill", socat.Id).WaitForExit()
        ' Waits for socat itself, so the links are gone when Dispose returns.
        socat.WaitForExit()
    End Sub
End Class
