Partial Public Class ReadMainForm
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
        Me.UCiexplorer1 = New UCiexplorer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicBTclose = New System.Windows.Forms.PictureBox()
        Me.PicBTmin = New System.Windows.Forms.PictureBox()
        Me.PicBTfocus = New System.Windows.Forms.PictureBox()
        Me.PicBTeyeshot = New System.Windows.Forms.PictureBox()
        Me.PicBTwhole = New System.Windows.Forms.PictureBox()
        Me.PicBTtest = New System.Windows.Forms.PictureBox()
        Me.PicBTupload = New System.Windows.Forms.PictureBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'LBstatus
        '
        Me.LBstatus.BackColor = System.Drawing.Color.Transparent
        Me.LBstatus.Location = New System.Drawing.Point(228, 716)
        Me.LBstatus.Name = "LBstatus"
        Me.LBstatus.Size = New System.Drawing.Size(556, 23)
        Me.LBstatus.TabIndex = 33
        Me.LBstatus.Text = "帐号：DEMO    当前速度级别：第10级（1000字/分钟）   当前训练课程： 超级速读训练"
        Me.LBstatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.BackColor = System.Drawing.SystemColors.Control
        Me.UCiexplorer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCiexplorer1.Location = New System.Drawing.Point(268, 72)
        Me.UCiexplorer1.Name = "UCiexplorer1"
        Me.UCiexplorer1.Size = New System.Drawing.Size(720, 384)
        Me.UCiexplorer1.TabIndex = 34
        '
        'PicBTclose
        '
        Me.PicBTclose.BackColor = System.Drawing.Color.Transparent
        Me.PicBTclose.Image = New System.Drawing.Bitmap(GetEmbeddedResource("退出a.png"))
        Me.PicBTclose.Location = New System.Drawing.Point(998, 7)
        Me.PicBTclose.Name = "PicBTclose"
        Me.PicBTclose.Tag = "退出"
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
        Me.PicBTmin.Tag = "最小化"
        Me.PicBTmin.Size = New System.Drawing.Size(20, 20)
        Me.PicBTmin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTmin.TabIndex = 42
        Me.PicBTmin.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBTmin, "最小化本窗口")
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("海豚精灵.png"))
        Me.PicLogo.Location = New System.Drawing.Point(927, 647)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(69, 120)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'PicBTfocus
        '
        Me.PicBTfocus.BackColor = System.Drawing.Color.Transparent
        Me.PicBTfocus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTfocus.Image = New System.Drawing.Bitmap(GetEmbeddedResource("焦点移动a.png"))
        Me.PicBTfocus.Location = New System.Drawing.Point(41, 219)
        Me.PicBTfocus.Name = "PicBTfocus"
        Me.PicBTfocus.Size = New System.Drawing.Size(89, 89)
        Me.PicBTfocus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTfocus.TabIndex = 44
        Me.PicBTfocus.TabStop = False
        Me.PicBTfocus.Tag = "焦点移动"
        Me.ToolTip1.SetToolTip(Me.PicBTfocus, "焦点移动")
        '
        'PicBTeyeshot
        '
        Me.PicBTeyeshot.BackColor = System.Drawing.Color.Transparent
        Me.PicBTeyeshot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTeyeshot.Image = New System.Drawing.Bitmap(GetEmbeddedResource("视幅扩展a.png"))
        Me.PicBTeyeshot.Location = New System.Drawing.Point(153, 331)
        Me.PicBTeyeshot.Name = "PicBTeyeshot"
        Me.PicBTeyeshot.Size = New System.Drawing.Size(89, 89)
        Me.PicBTeyeshot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTeyeshot.TabIndex = 45
        Me.PicBTeyeshot.TabStop = False
        Me.PicBTeyeshot.Tag = "视幅扩展"
        Me.ToolTip1.SetToolTip(Me.PicBTeyeshot, "视幅扩展")
        '
        'PicBTwhole
        '
        Me.PicBTwhole.BackColor = System.Drawing.Color.Transparent
        Me.PicBTwhole.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTwhole.Image = New System.Drawing.Bitmap(GetEmbeddedResource("速读实战a.png"))
        Me.PicBTwhole.Location = New System.Drawing.Point(41, 443)
        Me.PicBTwhole.Name = "PicBTwhole"
        Me.PicBTwhole.Size = New System.Drawing.Size(89, 89)
        Me.PicBTwhole.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTwhole.TabIndex = 46
        Me.PicBTwhole.TabStop = False
        Me.PicBTwhole.Tag = "速读实战"
        Me.ToolTip1.SetToolTip(Me.PicBTwhole, "速读实战")
        '
        'PicBTtest
        '
        Me.PicBTtest.BackColor = System.Drawing.Color.Transparent
        Me.PicBTtest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTtest.Image = New System.Drawing.Bitmap(GetEmbeddedResource("水平测试a.png"))
        Me.PicBTtest.Location = New System.Drawing.Point(153, 555)
        Me.PicBTtest.Name = "PicBTtest"
        Me.PicBTtest.Size = New System.Drawing.Size(89, 89)
        Me.PicBTtest.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTtest.TabIndex = 47
        Me.PicBTtest.TabStop = False
        Me.PicBTtest.Tag = "水平测试"
        Me.ToolTip1.SetToolTip(Me.PicBTtest, "水平测试")
        '
        'PicBTupload
        '
        Me.PicBTupload.BackColor = System.Drawing.Color.Transparent
        Me.PicBTupload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTupload.Image = New System.Drawing.Bitmap(GetEmbeddedResource("上传更新a.png"))
        Me.PicBTupload.Location = New System.Drawing.Point(41, 667)
        Me.PicBTupload.Name = "PicBTupload"
        Me.PicBTupload.Size = New System.Drawing.Size(89, 89)
        Me.PicBTupload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTupload.TabIndex = 48
        Me.PicBTupload.TabStop = False
        Me.PicBTupload.Tag = "上传更新"
        Me.ToolTip1.SetToolTip(Me.PicBTupload, "上传更新")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem7, Me.MenuItem1, Me.MenuItem12, Me.MenuItem3, Me.MenuItem8, Me.MenuItem4, Me.MenuItem20, Me.MenuItem15, Me.MenuItem21, Me.MenuItem9, Me.MenuItem5, Me.MenuItem10})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "背景音乐开关"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem6, Me.MenuItem11, Me.MenuItem14})
        Me.MenuItem1.Text = "训练导航"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "训练系统主窗口"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "记忆训练窗口"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "重新登录"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "访问网站"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 7
        Me.MenuItem20.Text = "访问学员交流论坛"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 8
        Me.MenuItem15.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
        Me.MenuItem15.Text = "在线服务"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 0
        Me.MenuItem16.Text = "网页在线咨询"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 1
        Me.MenuItem17.Text = "QQ咨询1"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "QQ咨询2"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 3
        Me.MenuItem19.Text = "MSN咨询"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 9
        Me.MenuItem21.Text = "关于…"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 10
        Me.MenuItem9.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 11
        Me.MenuItem5.Text = "退出训练系统"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 12
        Me.MenuItem10.Text = "-"
        '
        'ReadMainForm
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.PicBTupload)
        Me.Controls.Add(Me.PicBTtest)
        Me.Controls.Add(Me.PicBTwhole)
        Me.Controls.Add(Me.PicBTeyeshot)
        Me.Controls.Add(Me.PicBTfocus)
        Me.Controls.Add(Me.PicBTclose)
        Me.Controls.Add(Me.PicBTmin)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.UCiexplorer1)
        Me.Controls.Add(Me.LBstatus)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "ReadMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "速读记忆训练系统－速读训练"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UCiexplorer1 As UCiexplorer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTfocus As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTeyeshot As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTwhole As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTtest As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTupload As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTclose As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTmin As System.Windows.Forms.PictureBox

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem

#End Region

End Class
