Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.串口助手.frmMain
        End Sub
    End Class
End Namespace
