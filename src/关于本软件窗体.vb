''' <summary>
''' Shows the product name and, on a second line, its version when the form loads.
''' </summary>
Public Class 关于本软件窗体
    Private Sub 关于本软件窗体_Load(sender As Object, e As EventArgs) Handles Me.Load
        软件信息.Text = My.Application.Info.ProductName & vbCrLf & "版本：" & My.Application.Info.Version.ToString
    End Sub
End Class
