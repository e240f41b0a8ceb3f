Partial Public Class supermain
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    '窗体重写 Dispose，以清理组件列表。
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    Friend WithEvents LBstatus As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LBstatus = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UCiexplorer1 = New UCiexplorer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicBTclose = New System.Windows.Forms.PictureBox()
        Me.PicBTmin = New System.Windows.Forms.PictureBox()
        Me.BTanswer = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBstatus
        '
        Me.LBstatus.BackColor = System.Drawing.Color.Transparent
        Me.LBstatus.Location = New System.Drawing.Point(228, 716)
        Me.LBstatus.Name = "LBstatus"
        Me.LBstatus.Size = New System.Drawing.Size(556, 23)
        Me.LBstatus.TabIndex = 33
        Me.LBstatus.Text = "帐号：DEMO    当前速度级别：第10级（1000字/分钟）   当前训练课程： 超级记忆训练"
        Me.LBstatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.UCiexplorer1)
        Me.Panel1.Location = New System.Drawing.Point(40, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(944, 640)
        Me.Panel1.TabIndex = 34
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UCiexplorer1.BackColor = System.Drawing.SystemColors.Control
        Me.UCiexplorer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCiexplorer1.Location = New System.Drawing.Point(0, 0)
        Me.UCiexplorer1.Name = "UCiexplorer1"
        Me.UCiexplorer1.Size = New System.Drawing.Size(944, 640)
        Me.UCiexplorer1.TabIndex = 26
        '
        'PicBTclose
        '
        Me.PicBTclose.BackColor = System.Drawing.Color.Transparent
        Me.PicBTclose.Image = New System.Drawing.Bitmap(GetEmbeddedResource("退出a.png"))
        Me.PicBTclose.Location = New System.Drawing.Point(998, 7)
        Me.PicBTclose.Name = "PicBTclose"
        Me.PicBTclose.Size = New System.Drawing.Size(20, 20)
        Me.PicBTclose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTclose.TabIndex = 43
        Me.PicBTclose.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBTclose, "返回上一窗口")
        '
        'PicBTmin
        '
        Me.PicBTmin.BackColor = System.Drawing.Color.Transparent
        Me.PicBTmin.Image = New System.Drawing.Bitmap(GetEmbeddedResource("最小化a.png"))
        Me.PicBTmin.Location = New System.Drawing.Point(974, 7)
        Me.PicBTmin.Name = "PicBTmin"
        Me.PicBTmin.Size = New System.Drawing.Size(20, 20)
        Me.PicBTmin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTmin.TabIndex = 42
        Me.PicBTmin.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBTmin, "最小化本窗口")
        '
        'BTanswer
        '
        Me.BTanswer.Location = New System.Drawing.Point(872, 700)
        Me.BTanswer.Name = "BTanswer"
        Me.BTanswer.Size = New System.Drawing.Size(112, 28)
        Me.BTanswer.TabIndex = 44
        Me.BTanswer.Text = "查看参考答案"
        Me.BTanswer.Visible = False
        '
        'supermain
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.BTanswer)
        Me.Controls.Add(Me.PicBTclose)
        Me.Controls.Add(Me.PicBTmin)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LBstatus)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "supermain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "速读记忆训练系统－超级记忆训练"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UCiexplorer1 As UCiexplorer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicBTclose As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTmin As System.Windows.Forms.PictureBox
    Friend WithEvents BTanswer As System.Windows.Forms.Button

#End Region

End Class
