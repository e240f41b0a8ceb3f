Partial Public Class MemoryMainForm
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MemoryMainForm))
        Me.LBstatus = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UCiexplorer1 = New UCiexplorer()
        Me.PicPopup = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicBTclose = New System.Windows.Forms.PictureBox()
        Me.PicBTmin = New System.Windows.Forms.PictureBox()
        Me.PicBTqx = New System.Windows.Forms.PictureBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.PicBTswdt = New System.Windows.Forms.PictureBox()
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
        Me.Panel1.Controls.Add(Me.PicPopup)
        Me.Panel1.Location = New System.Drawing.Point(252, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(750, 447)
        Me.Panel1.TabIndex = 34
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UCiexplorer1.BackColor = System.Drawing.SystemColors.Control
        Me.UCiexplorer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCiexplorer1.Location = New System.Drawing.Point(16, 32)
        Me.UCiexplorer1.Name = "UCiexplorer1"
        Me.UCiexplorer1.Size = New System.Drawing.Size(720, 384)
        Me.UCiexplorer1.TabIndex = 26
        '
        'PicPopup
        '
        Me.PicPopup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PicPopup.BackColor = System.Drawing.Color.Transparent
        Me.PicPopup.Image = CType(resources.GetObject("PicPopup.Image"), System.Drawing.Image)
        Me.PicPopup.Location = New System.Drawing.Point(1, 0)
        Me.PicPopup.Name = "PicPopup"
        Me.PicPopup.Size = New System.Drawing.Size(750, 445)
        Me.PicPopup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPopup.TabIndex = 25
        Me.PicPopup.TabStop = False
        '
        'PicBTclose
        '
        Me.PicBTclose.BackColor = System.Drawing.Color.Transparent
        Me.PicBTclose.Image = CType(resources.GetObject("PicBTclose.Image"), System.Drawing.Image)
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
        Me.PicBTmin.Image = CType(resources.GetObject("PicBTmin.Image"), System.Drawing.Image)
        Me.PicBTmin.Location = New System.Drawing.Point(974, 7)
        Me.PicBTmin.Name = "PicBTmin"
        Me.PicBTmin.Size = New System.Drawing.Size(20, 20)
        Me.PicBTmin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTmin.TabIndex = 42
        Me.PicBTmin.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBTmin, "最小化本窗口")
        '
        'PicBTqx
        '
        Me.PicBTqx.BackColor = System.Drawing.Color.Transparent
        Me.PicBTqx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTqx.Image = CType(resources.GetObject("PicBTqx.Image"), System.Drawing.Image)
        Me.PicBTqx.Location = New System.Drawing.Point(41, 331)
        Me.PicBTqx.Name = "PicBTqx"
        Me.PicBTqx.Size = New System.Drawing.Size(89, 89)
        Me.PicBTqx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTqx.TabIndex = 38
        Me.PicBTqx.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(927, 647)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(69, 120)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'PicBTswdt
        '
        Me.PicBTswdt.BackColor = System.Drawing.Color.Transparent
        Me.PicBTswdt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTswdt.Image = CType(resources.GetObject("PicBTswdt.Image"), System.Drawing.Image)
        Me.PicBTswdt.Location = New System.Drawing.Point(153, 443)
        Me.PicBTswdt.Name = "PicBTswdt"
        Me.PicBTswdt.Size = New System.Drawing.Size(89, 89)
        Me.PicBTswdt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTswdt.TabIndex = 44
        Me.PicBTswdt.TabStop = False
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
        Me.MenuItem11.Text = "速读训练窗口"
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
        Me.MenuItem4.Text = "访问精英特网站"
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
        'MemoryMainForm
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.PicBTswdt)
        Me.Controls.Add(Me.PicBTclose)
        Me.Controls.Add(Me.PicBTmin)
        Me.Controls.Add(Me.PicBTqx)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LBstatus)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "MemoryMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "精英特速读记忆训练系统－记忆训练"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PicPopup As System.Windows.Forms.PictureBox
    Friend WithEvents UCiexplorer1 As UCiexplorer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTqx As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTclose As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTmin As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTswdt As System.Windows.Forms.PictureBox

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
