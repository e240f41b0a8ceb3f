Partial Public Class BaseTrainFormClass
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 开始按钮的初始状态（水平测试在载入时改为"开始测试"）
        m_ButtonText = "开始训练"
    End Sub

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
    Friend WithEvents stoptimer As System.Windows.Forms.Timer
    Friend WithEvents skiptimer As System.Windows.Forms.Timer
    Friend WithEvents GRBsetup As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BTok As System.Windows.Forms.Button
    Friend WithEvents BTcancel As System.Windows.Forms.Button
    Friend WithEvents BTdefaultset As System.Windows.Forms.Button
    Friend WithEvents PicBThelp As System.Windows.Forms.PictureBox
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
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UCiexplorer1 = New Training.UCiexplorer()
        Me.LBclass = New System.Windows.Forms.Label()
        Me.LBtitle = New System.Windows.Forms.Label()
        Me.PicBTstart = New System.Windows.Forms.PictureBox()
        Me.PicBTsetup = New System.Windows.Forms.PictureBox()
        Me.PicBTback = New System.Windows.Forms.PictureBox()
        Me.PicBTnext = New System.Windows.Forms.PictureBox()
        Me.GRBsetup = New System.Windows.Forms.GroupBox()
        Me.CBbgaudio = New System.Windows.Forms.CheckBox()
        Me.CBaudiolist = New System.Windows.Forms.ComboBox()
        Me.btnDecreaseVolume = New System.Windows.Forms.Button()
        Me.btnIncreaseVolume = New System.Windows.Forms.Button()
        Me.CBmyarticle = New System.Windows.Forms.CheckBox()
        Me.CBmyarticlelist = New System.Windows.Forms.ComboBox()
        Me.PicBTclass = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBfont = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBbgimg = New System.Windows.Forms.ComboBox()
        Me.LBback = New System.Windows.Forms.Label()
        Me.LBfore = New System.Windows.Forms.Label()
        Me.LBword = New System.Windows.Forms.Label()
        Me.CKaudio = New System.Windows.Forms.CheckBox()
        Me.CBauto = New System.Windows.Forms.CheckBox()
        Me.BTdefaultset = New System.Windows.Forms.Button()
        Me.BTok = New System.Windows.Forms.Button()
        Me.BTcancel = New System.Windows.Forms.Button()
        Me.LBstatus = New System.Windows.Forms.Label()
        Me.PicBThelp = New System.Windows.Forms.PictureBox()
        Me.PicBTmin = New System.Windows.Forms.PictureBox()
        Me.PicBTclose = New System.Windows.Forms.PictureBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.myColorDialog = New System.Windows.Forms.ColorDialog()
        Me.stoptimer = New System.Windows.Forms.Timer(Me.components)
        Me.skiptimer = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.MenuItem28 = New System.Windows.Forms.MenuItem()
        Me.MenuItem29 = New System.Windows.Forms.MenuItem()
        Me.Panel1.SuspendLayout()
        Me.GRBsetup.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(216, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 590)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(326, 281)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "示例文字"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Location = New System.Drawing.Point(216, 48)
        Me.UCiexplorer1.Name = "UCiexplorer1"
        Me.UCiexplorer1.Size = New System.Drawing.Size(792, 590)
        Me.UCiexplorer1.TabIndex = 1
        '
        'LBclass
        '
        Me.LBclass.AutoSize = True
        Me.LBclass.BackColor = System.Drawing.Color.Transparent
        Me.LBclass.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBclass.ForeColor = System.Drawing.Color.White
        Me.LBclass.Location = New System.Drawing.Point(16, 5)
        Me.LBclass.Name = "LBclass"
        Me.LBclass.Size = New System.Drawing.Size(249, 37)
        Me.LBclass.TabIndex = 2
        Me.LBclass.Text = "速读训练"
        '
        'LBtitle
        '
        Me.LBtitle.AutoSize = True
        Me.LBtitle.BackColor = System.Drawing.Color.Transparent
        Me.LBtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBtitle.ForeColor = System.Drawing.Color.White
        Me.LBtitle.Location = New System.Drawing.Point(296, 16)
        Me.LBtitle.Name = "LBtitle"
        Me.LBtitle.Size = New System.Drawing.Size(366, 19)
        Me.LBtitle.TabIndex = 3
        Me.LBtitle.Text = "速读记忆训练课堂"
        '
        'PicBTstart
        '
        Me.PicBTstart.BackColor = System.Drawing.Color.Transparent
        Me.PicBTstart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTstart.Location = New System.Drawing.Point(24, 64)
        Me.PicBTstart.Name = "PicBTstart"
        Me.PicBTstart.Size = New System.Drawing.Size(160, 44)
        Me.PicBTstart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTstart.TabIndex = 4
        Me.PicBTstart.TabStop = False
        '
        'PicBTsetup
        '
        Me.PicBTsetup.BackColor = System.Drawing.Color.Transparent
        Me.PicBTsetup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTsetup.Location = New System.Drawing.Point(24, 112)
        Me.PicBTsetup.Name = "PicBTsetup"
        Me.PicBTsetup.Size = New System.Drawing.Size(160, 44)
        Me.PicBTsetup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTsetup.TabIndex = 5
        Me.PicBTsetup.TabStop = False
        '
        'PicBTback
        '
        Me.PicBTback.BackColor = System.Drawing.Color.Transparent
        Me.PicBTback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTback.Location = New System.Drawing.Point(24, 160)
        Me.PicBTback.Name = "PicBTback"
        Me.PicBTback.Size = New System.Drawing.Size(78, 44)
        Me.PicBTback.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTback.TabIndex = 6
        Me.PicBTback.TabStop = False
        '
        'PicBTnext
        '
        Me.PicBTnext.BackColor = System.Drawing.Color.Transparent
        Me.PicBTnext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTnext.Location = New System.Drawing.Point(106, 160)
        Me.PicBTnext.Name = "PicBTnext"
        Me.PicBTnext.Size = New System.Drawing.Size(78, 44)
        Me.PicBTnext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTnext.TabIndex = 7
        Me.PicBTnext.TabStop = False
        '
        'GRBsetup
        '
        Me.GRBsetup.BackColor = System.Drawing.Color.Transparent
        Me.GRBsetup.Controls.Add(Me.CBbgaudio)
        Me.GRBsetup.Controls.Add(Me.CBaudiolist)
        Me.GRBsetup.Controls.Add(Me.btnDecreaseVolume)
        Me.GRBsetup.Controls.Add(Me.btnIncreaseVolume)
        Me.GRBsetup.Controls.Add(Me.CBmyarticle)
        Me.GRBsetup.Controls.Add(Me.CBmyarticlelist)
        Me.GRBsetup.ForeColor = System.Drawing.Color.White
        Me.GRBsetup.Location = New System.Drawing.Point(8, 212)
        Me.GRBsetup.Name = "GRBsetup"
        Me.GRBsetup.Size = New System.Drawing.Size(200, 168)
        Me.GRBsetup.TabIndex = 8
        Me.GRBsetup.TabStop = False
        Me.GRBsetup.Text = "训练选项"
        '
        'CBbgaudio
        '
        Me.CBbgaudio.Location = New System.Drawing.Point(10, 20)
        Me.CBbgaudio.Name = "CBbgaudio"
        Me.CBbgaudio.Size = New System.Drawing.Size(100, 22)
        Me.CBbgaudio.TabIndex = 0
        Me.CBbgaudio.Text = "背景音乐"
        '
        'CBaudiolist
        '
        Me.CBaudiolist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBaudiolist.Location = New System.Drawing.Point(10, 46)
        Me.CBaudiolist.Name = "CBaudiolist"
        Me.CBaudiolist.Size = New System.Drawing.Size(180, 20)
        Me.CBaudiolist.TabIndex = 1
        '
        'btnDecreaseVolume
        '
        Me.btnDecreaseVolume.ForeColor = System.Drawing.Color.Black
        Me.btnDecreaseVolume.Location = New System.Drawing.Point(10, 72)
        Me.btnDecreaseVolume.Name = "btnDecreaseVolume"
        Me.btnDecreaseVolume.Size = New System.Drawing.Size(86, 24)
        Me.btnDecreaseVolume.TabIndex = 2
        Me.btnDecreaseVolume.Text = "音量－"
        Me.ToolTip1.SetToolTip(Me.btnDecreaseVolume, "减小背景音乐音量")
        '
        'btnIncreaseVolume
        '
        Me.btnIncreaseVolume.ForeColor = System.Drawing.Color.Black
        Me.btnIncreaseVolume.Location = New System.Drawing.Point(104, 72)
        Me.btnIncreaseVolume.Name = "btnIncreaseVolume"
        Me.btnIncreaseVolume.Size = New System.Drawing.Size(86, 24)
        Me.btnIncreaseVolume.TabIndex = 3
        Me.btnIncreaseVolume.Text = "音量＋"
        Me.ToolTip1.SetToolTip(Me.btnIncreaseVolume, "增大背景音乐音量")
        '
        'CBmyarticle
        '
        Me.CBmyarticle.Location = New System.Drawing.Point(10, 110)
        Me.CBmyarticle.Name = "CBmyarticle"
        Me.CBmyarticle.Size = New System.Drawing.Size(180, 22)
        Me.CBmyarticle.TabIndex = 4
        Me.CBmyarticle.Text = "使用自备文章训练"
        '
        'CBmyarticlelist
        '
        Me.CBmyarticlelist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBmyarticlelist.Location = New System.Drawing.Point(10, 136)
        Me.CBmyarticlelist.Name = "CBmyarticlelist"
        Me.CBmyarticlelist.Size = New System.Drawing.Size(180, 20)
        Me.CBmyarticlelist.TabIndex = 5
        '
        'PicBTclass
        '
        Me.PicBTclass.BackColor = System.Drawing.Color.Transparent
        Me.PicBTclass.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTclass.Location = New System.Drawing.Point(24, 382)
        Me.PicBTclass.Name = "PicBTclass"
        Me.PicBTclass.Size = New System.Drawing.Size(160, 44)
        Me.PicBTclass.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTclass.TabIndex = 9
        Me.PicBTclass.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBfont)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBbgimg)
        Me.GroupBox1.Controls.Add(Me.LBback)
        Me.GroupBox1.Controls.Add(Me.LBfore)
        Me.GroupBox1.Controls.Add(Me.LBword)
        Me.GroupBox1.Controls.Add(Me.CKaudio)
        Me.GroupBox1.Controls.Add(Me.CBauto)
        Me.GroupBox1.Controls.Add(Me.BTdefaultset)
        Me.GroupBox1.Controls.Add(Me.BTok)
        Me.GroupBox1.Controls.Add(Me.BTcancel)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(8, 432)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 240)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "个性设置"
        Me.GroupBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "字体大小："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBfont
        '
        Me.CBfont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBfont.Location = New System.Drawing.Point(84, 22)
        Me.CBfont.Name = "CBfont"
        Me.CBfont.Size = New System.Drawing.Size(73, 20)
        Me.CBfont.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "界面颜色："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBbgimg
        '
        Me.CBbgimg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBbgimg.Items.AddRange(New Object() {"蓝色", "红色", "金色", "绿色", "紫色"})
        Me.CBbgimg.Location = New System.Drawing.Point(84, 48)
        Me.CBbgimg.Name = "CBbgimg"
        Me.CBbgimg.Size = New System.Drawing.Size(73, 20)
        Me.CBbgimg.TabIndex = 3
        '
        'LBback
        '
        Me.LBback.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBback.ForeColor = System.Drawing.Color.Black
        Me.LBback.Location = New System.Drawing.Point(10, 76)
        Me.LBback.Name = "LBback"
        Me.LBback.Size = New System.Drawing.Size(56, 24)
        Me.LBback.TabIndex = 4
        Me.LBback.Text = "背景色"
        Me.LBback.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LBback, "点击设置工作区背景色")
        '
        'LBfore
        '
        Me.LBfore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBfore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBfore.ForeColor = System.Drawing.Color.Black
        Me.LBfore.Location = New System.Drawing.Point(72, 76)
        Me.LBfore.Name = "LBfore"
        Me.LBfore.Size = New System.Drawing.Size(56, 24)
        Me.LBfore.TabIndex = 5
        Me.LBfore.Text = "提示条"
        Me.LBfore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LBfore, "点击设置提示条背景色")
        '
        'LBword
        '
        Me.LBword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBword.ForeColor = System.Drawing.Color.Gray
        Me.LBword.Location = New System.Drawing.Point(134, 76)
        Me.LBword.Name = "LBword"
        Me.LBword.Size = New System.Drawing.Size(56, 24)
        Me.LBword.TabIndex = 6
        Me.LBword.Text = "文字色"
        Me.LBword.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LBword, "点击设置文字颜色")
        '
        'CKaudio
        '
        Me.CKaudio.Location = New System.Drawing.Point(10, 108)
        Me.CKaudio.Name = "CKaudio"
        Me.CKaudio.Size = New System.Drawing.Size(180, 22)
        Me.CKaudio.TabIndex = 7
        Me.CKaudio.Text = "训练时播放提示音"
        '
        'CBauto
        '
        Me.CBauto.Location = New System.Drawing.Point(10, 134)
        Me.CBauto.Name = "CBauto"
        Me.CBauto.Size = New System.Drawing.Size(180, 22)
        Me.CBauto.TabIndex = 8
        Me.CBauto.Text = "自动训练方式"
        '
        'BTdefaultset
        '
        Me.BTdefaultset.ForeColor = System.Drawing.Color.Black
        Me.BTdefaultset.Location = New System.Drawing.Point(10, 166)
        Me.BTdefaultset.Name = "BTdefaultset"
        Me.BTdefaultset.Size = New System.Drawing.Size(180, 26)
        Me.BTdefaultset.TabIndex = 9
        Me.BTdefaultset.Text = "恢复默认设置"
        '
        'BTok
        '
        Me.BTok.ForeColor = System.Drawing.Color.Black
        Me.BTok.Location = New System.Drawing.Point(10, 200)
        Me.BTok.Name = "BTok"
        Me.BTok.Size = New System.Drawing.Size(86, 26)
        Me.BTok.TabIndex = 10
        Me.BTok.Text = "确  定"
        '
        'BTcancel
        '
        Me.BTcancel.ForeColor = System.Drawing.Color.Black
        Me.BTcancel.Location = New System.Drawing.Point(104, 200)
        Me.BTcancel.Name = "BTcancel"
        Me.BTcancel.Size = New System.Drawing.Size(86, 26)
        Me.BTcancel.TabIndex = 11
        Me.BTcancel.Text = "取  消"
        '
        'LBstatus
        '
        Me.LBstatus.BackColor = System.Drawing.Color.Transparent
        Me.LBstatus.Location = New System.Drawing.Point(228, 716)
        Me.LBstatus.Name = "LBstatus"
        Me.LBstatus.Size = New System.Drawing.Size(556, 23)
        Me.LBstatus.TabIndex = 11
        Me.LBstatus.Text = "帐号：DEMO  级别：第1级"
        Me.LBstatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PicBThelp
        '
        Me.PicBThelp.BackColor = System.Drawing.Color.Transparent
        Me.PicBThelp.Cursor = System.Windows.Forms.Cursors.Help
        Me.PicBThelp.Location = New System.Drawing.Point(950, 7)
        Me.PicBThelp.Name = "PicBThelp"
        Me.PicBThelp.Size = New System.Drawing.Size(20, 20)
        Me.PicBThelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBThelp.TabIndex = 12
        Me.PicBThelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBThelp, "训练介绍")
        '
        'PicBTmin
        '
        Me.PicBTmin.BackColor = System.Drawing.Color.Transparent
        Me.PicBTmin.Location = New System.Drawing.Point(974, 7)
        Me.PicBTmin.Name = "PicBTmin"
        Me.PicBTmin.Size = New System.Drawing.Size(20, 20)
        Me.PicBTmin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTmin.TabIndex = 13
        Me.PicBTmin.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBTmin, "最小化本窗口")
        '
        'PicBTclose
        '
        Me.PicBTclose.BackColor = System.Drawing.Color.Transparent
        Me.PicBTclose.Location = New System.Drawing.Point(998, 7)
        Me.PicBTclose.Name = "PicBTclose"
        Me.PicBTclose.Size = New System.Drawing.Size(20, 20)
        Me.PicBTclose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTclose.TabIndex = 14
        Me.PicBTclose.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicBTclose, "返回上一窗口")
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLogo.Location = New System.Drawing.Point(927, 647)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(69, 120)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 15
        Me.PicLogo.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem3, Me.MenuItem9, Me.MenuItem4, Me.MenuItem28, Me.MenuItem22, Me.MenuItem23, Me.MenuItem29, Me.MenuItem10, Me.MenuItem5, Me.MenuItem11})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "添加背景音乐"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "添加自备文章"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16})
        Me.MenuItem7.Text = "训练导航"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.Text = "训练系统主窗口"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "速读训练窗口"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "记忆训练窗口"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 4
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem19, Me.MenuItem18, Me.MenuItem17, Me.MenuItem20, Me.MenuItem21})
        Me.MenuItem16.Text = "速读课程"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 0
        Me.MenuItem19.Text = "焦点移动"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "视幅扩展"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 2
        Me.MenuItem17.Text = "-"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 3
        Me.MenuItem20.Text = "速读实战"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 4
        Me.MenuItem21.Text = "水平测试"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "重新登录"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        Me.MenuItem9.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "访问网站"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 8
        Me.MenuItem28.Text = "访问学员交流论坛"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 9
        Me.MenuItem22.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27})
        Me.MenuItem22.Text = "在线服务"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 0
        Me.MenuItem24.Text = "网页在线咨询"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 1
        Me.MenuItem25.Text = "QQ咨询1"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 2
        Me.MenuItem26.Text = "QQ咨询2"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 3
        Me.MenuItem27.Text = "MSN咨询"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 10
        Me.MenuItem23.Text = "-"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 11
        Me.MenuItem29.Text = "关于…"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 12
        Me.MenuItem10.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 13
        Me.MenuItem5.Text = "退出训练系统"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 14
        Me.MenuItem11.Text = "-"
        '
        'BaseTrainFormClass
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.UCiexplorer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LBclass)
        Me.Controls.Add(Me.LBtitle)
        Me.Controls.Add(Me.PicBTstart)
        Me.Controls.Add(Me.PicBTsetup)
        Me.Controls.Add(Me.PicBTback)
        Me.Controls.Add(Me.PicBTnext)
        Me.Controls.Add(Me.GRBsetup)
        Me.Controls.Add(Me.PicBTclass)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LBstatus)
        Me.Controls.Add(Me.PicBThelp)
        Me.Controls.Add(Me.PicBTmin)
        Me.Controls.Add(Me.PicBTclose)
        Me.Controls.Add(Me.PicLogo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "BaseTrainFormClass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "速读记忆训练系统"
        '
        '事件处理
        '
        AddHandler Me.DoubleClick, AddressOf BaseTrainFormClass_DoubleClick
        AddHandler Me.Activated, AddressOf Form_Activated
        AddHandler Me.Deactivate, AddressOf BaseTrainFormClass_Deactivate
        AddHandler Me.MouseDown, AddressOf BaseTrainFormClass_MouseDown
        AddHandler Me.MouseUp, AddressOf BaseTrainFormClass_MouseUp
        AddHandler Me.MouseMove, AddressOf BaseTrainFormClass_MouseMove
        AddHandler Me.VisibleChanged, AddressOf BaseTrainFormClass_VisibleChanged
        AddHandler Me.stoptimer.Tick, AddressOf stoptimer_Tick
        AddHandler Me.skiptimer.Tick, AddressOf skiptimer_Tick
        AddHandler Me.Timer1.Tick, AddressOf Timer1_Tick
        AddHandler Me.PicBTstart.MouseEnter, AddressOf PicBTstart_MouseEnter
        AddHandler Me.PicBTstart.MouseDown, AddressOf PicBTstart_MouseDown
        AddHandler Me.PicBTstart.MouseLeave, AddressOf PicBTstart_MouseLeave
        AddHandler Me.PicBTstart.Click, AddressOf PicBTstart_Click
        AddHandler Me.PicBTclass.MouseEnter, AddressOf PicBTclass_MouseEnter
        AddHandler Me.PicBTclass.MouseDown, AddressOf PicBTclass_MouseDown
        AddHandler Me.PicBTclass.MouseLeave, AddressOf PicBTclass_MouseLeave
        AddHandler Me.PicBTclass.Click, AddressOf PicBTclass_Click
        AddHandler Me.PicBTsetup.MouseEnter, AddressOf PicBTsetup_MouseEnter
        AddHandler Me.PicBTsetup.MouseDown, AddressOf PicBTsetup_MouseDown
        AddHandler Me.PicBTsetup.MouseLeave, AddressOf PicBTsetup_MouseLeave
        AddHandler Me.PicBTsetup.Click, AddressOf PicBTsetup_Click
        AddHandler Me.PicBTnext.MouseEnter, AddressOf PicBTnext_MouseEnter
        AddHandler Me.PicBTnext.MouseDown, AddressOf PicBTnext_MouseDown
        AddHandler Me.PicBTnext.MouseLeave, AddressOf PicBTnext_MouseLeave
        AddHandler Me.PicBTnext.Click, AddressOf PicBTnext_Click
        AddHandler Me.PicBTback.MouseEnter, AddressOf PicBTback_MouseEnter
        AddHandler Me.PicBTback.MouseDown, AddressOf PicBTback_MouseDown
        AddHandler Me.PicBTback.MouseLeave, AddressOf PicBTback_MouseLeave
        AddHandler Me.PicBTback.Click, AddressOf PicBTback_Click
        AddHandler Me.PicBThelp.Click, AddressOf PicBThelp_Click
        AddHandler Me.PicBTmin.MouseEnter, AddressOf PicBTmin_MouseEnter
        AddHandler Me.PicBTmin.MouseDown, AddressOf PicBTmin_MouseDown
        AddHandler Me.PicBTmin.MouseLeave, AddressOf PicBTmin_MouseLeave
        AddHandler Me.PicBTclose.MouseEnter, AddressOf PicBTclose_MouseEnter
        AddHandler Me.PicBTclose.MouseDown, AddressOf PicBTclose_MouseDown
        AddHandler Me.PicBTclose.MouseLeave, AddressOf PicBTclose_MouseLeave
        AddHandler Me.PicLogo.MouseEnter, AddressOf Piclogo_MouseEnter
        AddHandler Me.PicLogo.MouseLeave, AddressOf Piclogo_MouseLeave
        AddHandler Me.PicLogo.Click, AddressOf PicLogo_Click
        AddHandler Me.CBfont.SelectedIndexChanged, AddressOf CBfont_SelectedIndexChanged
        AddHandler Me.CBfont.Click, AddressOf CBfont_Click
        AddHandler Me.CBbgimg.SelectedIndexChanged, AddressOf CBbgimg_SelectedIndexChanged
        AddHandler Me.LBback.Click, AddressOf LBback_Click
        AddHandler Me.LBfore.Click, AddressOf LBfore_Click
        AddHandler Me.LBword.Click, AddressOf LBword_Click
        AddHandler Me.BTdefaultset.Click, AddressOf BTdefaultset_Click
        AddHandler Me.BTok.Click, AddressOf BTok_Click
        AddHandler Me.BTcancel.Click, AddressOf BTcancel_Click
        AddHandler Me.CBauto.Click, AddressOf CBauto_Click
        AddHandler Me.LBstatus.Click, AddressOf LBstatus_Click
        AddHandler Me.CBmyarticle.Click, AddressOf CBmyarticle_Click
        AddHandler Me.CBmyarticlelist.SelectedIndexChanged, AddressOf CBmyarticlelist_SelectedIndexChanged
        AddHandler Me.CBmyarticlelist.Click, AddressOf CBmyarticlelist_Click
        AddHandler Me.CBbgaudio.Click, AddressOf CBbgaudio_Click
        AddHandler Me.CBaudiolist.SelectedIndexChanged, AddressOf CBaudiolist_SelectedIndexChanged
        AddHandler Me.CBaudiolist.Click, AddressOf CBaudiolist_Click
        AddHandler Me.btnDecreaseVolume.Click, AddressOf btnDecreaseVolume_Click
        AddHandler Me.btnIncreaseVolume.Click, AddressOf btnIncreaseVolume_Click
        AddHandler Me.MenuItem1.Click, AddressOf MenuItem1_Click
        AddHandler Me.MenuItem2.Click, AddressOf MenuItem2_Click
        AddHandler Me.MenuItem3.Click, AddressOf MenuItem3_Click
        AddHandler Me.MenuItem4.Click, AddressOf MenuItem4_Click
        AddHandler Me.MenuItem5.Click, AddressOf MenuItem5_Click
        AddHandler Me.MenuItem12.Click, AddressOf MenuItem12_Click
        AddHandler Me.MenuItem13.Click, AddressOf MenuItem13_Click
        AddHandler Me.MenuItem14.Click, AddressOf MenuItem14_Click
        AddHandler Me.MenuItem18.Click, AddressOf MenuItem18_Click
        AddHandler Me.MenuItem19.Click, AddressOf MenuItem19_Click
        AddHandler Me.MenuItem20.Click, AddressOf MenuItem20_Click
        AddHandler Me.MenuItem21.Click, AddressOf MenuItem21_Click
        AddHandler Me.MenuItem24.Click, AddressOf MenuItem24_Click
        AddHandler Me.MenuItem25.Click, AddressOf MenuItem25_Click
        AddHandler Me.MenuItem26.Click, AddressOf MenuItem26_Click
        AddHandler Me.MenuItem27.Click, AddressOf MenuItem27_Click
        AddHandler Me.MenuItem28.Click, AddressOf MenuItem28_Click
        AddHandler Me.MenuItem29.Click, AddressOf MenuItem29_Click
        Me.Panel1.ResumeLayout(False)
        Me.GRBsetup.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

    ' 训练参数：停顿时间、跳跃时间（毫秒）、每行字数、行数，训练时长（分钟）
    Protected m_EyeStop As Integer
    Protected m_EyeJump As Integer
    Protected m_WordNum As Integer
    Protected m_RowNum As Integer
    Protected m_TrainCycle As Single
    Protected m_TotalLoopTimesForPerTrain As Integer
    Protected m_TotalTrainTimes As Integer
    ' 标签控件跳跃的次数、行数、间距，以及起点和当前位置
    Protected f_skiptimes As Integer
    Protected f_lines As Integer
    Protected f_interval As Integer
    Protected f_offsetX As Integer
    Protected f_offsetY As Integer
    Protected X0 As Integer
    Protected Y0 As Integer
    Protected curx As Integer
    Protected cury As Integer
    Protected m_CurrentSize As System.Drawing.Size

    ' CBfont 提供的字号；每种字号下 140x28 的标签能放下的字数和行数；每多一个字、一行增加的像素
    ' （按 TextRenderer 实测：单字宽约为字号的 4/3 像素，标签两侧共留约 9 像素，行高为字高）
    Protected m_fontsize() As Integer = {9, 10, 12, 14, 16}
    Protected m_maxwords() As Integer = {10, 10, 8, 6, 6}
    Protected m_maxrows() As Integer = {1, 1, 1, 1, 1}
    Protected m_deltawith() As Integer = {12, 13, 16, 19, 21}
    Protected m_deltaheight() As Integer = {15, 17, 19, 23, 26}

    ' 各课程练习的介绍页面
    Protected m_FocusMoveMht() As String = {"jdyd\01.html", "jdyd\02.html", "jdyd\03.html", "jdyd\04.html"}
    Protected m_EyeshotMht() As String = {"sfkz\01.html", "sfkz\02.html", "sfkz\03.html", "sfkz\04.html"}
    Protected m_WholeFeelMht() As String = {"sdsz\01.html", "sdsz\02.html", "sdsz\03.html", "sdsz\04.html"}
    Protected m_TestMht() As String = {"spcs\01.html", "spcs\02.html"}
End Class
