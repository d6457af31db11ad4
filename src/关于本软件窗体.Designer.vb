<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class 关于本软件窗体
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.软件信息 = New System.Windows.Forms.Label()
        Me.确定按钮 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '软件信息
        '
        Me.软件信息.Location = New System.Drawing.Point(12, 12)
        Me.软件信息.Name = "软件信息"
        Me.软件信息.Size = New System.Drawing.Size(376, 90)
        Me.软件信息.TabIndex = 1
        '
        '确定按钮
        '
        Me.确定按钮.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.确定按钮.Location = New System.Drawing.Point(278, 110)
        Me.确定按钮.Name = "确定按钮"
        Me.确定按钮.Size = New System.Drawing.Size(110, 45)
        Me.确定按钮.TabIndex = 0
        Me.确定按钮.Text = "确定"
        '
        '关于本软件窗体
        '
        Me.AcceptButton = Me.确定按钮
        Me.ClientSize = New System.Drawing.Size(400, 167)
        Me.Controls.Add(Me.确定按钮)
        Me.Controls.Add(Me.软件信息)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "关于本软件窗体"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于本软件"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 软件信息 As Label
    Friend WithEvents 确定按钮 As Button
End Class
