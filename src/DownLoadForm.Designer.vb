Partial Class DownLoadForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTtest As System.Windows.Forms.Button
    Friend WithEvents TBresult As System.Windows.Forms.TextBox
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BTtest = New System.Windows.Forms.Button
        Me.TBresult = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'BTtest
        '
        Me.BTtest.Location = New System.Drawing.Point(12, 12)
        Me.BTtest.Name = "BTtest"
        Me.BTtest.Size = New System.Drawing.Size(120, 26)
        Me.BTtest.TabIndex = 0
        Me.BTtest.Text = "测试服务器连接"
        '
        'TBresult
        '
        Me.TBresult.Location = New System.Drawing.Point(12, 48)
        Me.TBresult.Multiline = True
        Me.TBresult.Name = "TBresult"
        Me.TBresult.ReadOnly = True
        Me.TBresult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBresult.Size = New System.Drawing.Size(400, 120)
        Me.TBresult.TabIndex = 1
        '
        'DownLoadForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(424, 180)
        Me.Controls.Add(Me.BTtest)
        Me.Controls.Add(Me.TBresult)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DownLoadForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "服务器连接测试"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
