' Runs the start screen: it fixes its size to the screen, starts looping background music from the
' songs folder, and fills a tree of article titles whose selected leaf passes a page path to
' UCiexplorer1. Seven side buttons rebuild that tree from one of the title|path arrays, and two
' large buttons go through ShowLogin to open the reading or the memory window and hide this form.
' State shared with other forms travels through globals: g_WindowLocation holds the last position
' and is reapplied whenever visibility changes, and g_MusicPlayer is polled by Timer1 to chain
' tracks. Several handlers shrink the form to zero size and send it back instead of minimizing it,
' and the Activated handler restores the saved m_CurrentSize.
Imports System.Media
Imports System.Runtime.InteropServices

Public Class IndexForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' WinExec starts a program from a command line; it is used only to launch the relax program,
    ''' with 1 as the mode for a normally shown window.
    ''' </summary>
    Private Declare Function WinExec Lib "kernel32" (ByVal lpCmdLine As String, ByVal nCmdShow As Integer) As Integer

    '声明背景图片
    Dim bgimg1024 As Image = New Bitmap(GetEmbeddedResource(g_BgIndexForm(g_BgImgIndex)))
    ''' <summary>
    ''' Built only on screens 800 pixels wide or less, by scaling the full-size background (loaded
    ''' at construction from g_BgIndexForm at g_BgImgIndex) down to 800×600 rather than cropping it.
    ''' </summary>
    Dim bgimg800 As Image
    ''' <summary>
    ''' Set once in Load; the Activated handler reapplies it, which is how the form regains its size
    ''' after being shrunk to 0×0.
    ''' </summary>
    Dim m_CurrentSize As Size
    ''' <summary>
    ''' Starts at 0 whatever g_BgImgIndex was, so the first double-click shows entry 1 of
    ''' g_BgIndexForm even if startup used another entry.
    ''' </summary>
    Dim m_BgCycleIndex As Integer = 0
    ''' <summary>
    ''' The leaf currently painted blue; it is turned back to black when another leaf is selected.
    ''' </summary>
    Dim m_lastnode As TreeNode

    ''' <summary>
    ''' Each entry is "title|relative page path". CreateTreeView splits it at the bar, uses the
    ''' title as node text and the path as the node Tag, which is handed to UCiexplorer1 when the
    ''' node is selected.
    ''' </summary>
    Dim m_CZQJmht() As String = { _
      "快速阅读 势在必行|czqj\01.html", _
      "激活潜能 人人能行|czqj\02.html", _
      "掌握速读 成功你行|czqj\03.html"}

    Dim m_SDYLmht() As String = { _
      "生理基础，人人具备|sdyl\01.html", _
      "眼脑直映，阅读提速|sdyl\02.html", _
      "扩展视幅，一目十行|sdyl\03.html", _
      "消除回跳，效率倍增|sdyl\04.html", _
      "α脑电波，轻松学习|sdyl\05.html", _
      "左脑右脑，充分协作|sdyl\06.html", _
      "汉字特点，直观达意|sdyl\07.html", _
      "与传统阅读比较的优势|sdyl\08.html", _
      "速读在国外的发展|sdyl\09.html", _
      "速读在国内的发展与现状|sdyl\10.html", _
      "卓越人士与速读记忆|sdyl\11.html", _
      "速读的级别与段位标准|sdyl\12.html"}

    Dim m_JYYLmht() As String = { _
      "超级记忆的原理|jyyl\01.html", _
      "思维导图的由来|jyyl\02.html", _
      "思维导图概要|jyyl\03.html", _
      "思维导图对速读的巨大作用|jyyl\04.html", _
      "思维导图的优势与作用|jyyl\05.html", _
      "奇像顺序记忆法原理|jyyl\06.html", _
      "让我们共同开发记忆的宝库吧|jyyl\07.html", _
      "什么是人的记忆|jyyl\08.html", _
      "记忆的起源、研究及发展|jyyl\09.html", _
      "记忆的分类|jyyl\10.html", _
      "什么是人的记忆品质|jyyl\11.html"}

    Dim m_YSmht() As String = { _
    "精英特速读记忆训练系统简介|xtys\01.html", _
    "一、真正融合速读与记忆的训练软件|xtys\02.html", _
    "二、国内外效果最佳的速读训练系统|xtys\03.html", _
    "三、国内唯一的思维导图记忆学习软件|xtys\04.html", _
    "四、具有特色的精英特专家分析配课系统|xtys\05.html", _
    "五、采用最先进的'软件+网络交互'教学法|xtys\06.html", _
    "六、国内独有超大容量的速读记忆训练素材|xtys\07.html", _
    "七、独特的α脑电波助记背景音乐|xtys\08.html", _
    "八、本训练系统物超所值助您成功|xtys\09.html"}

    Dim m_GSJJmht() As String = { _
      "走进精英特|gsjj\01.html", _
      "企业文化|gsjj\02.html", _
      "公司简介|gsjj\03.html", _
      "联系方式|gsjj\04.html"}

    Dim m_LYmht() As String = { _
    "常见问题解答|ly\01.html"}

    Dim m_SYZNmht() As String = { _
      "软件简介|syzn\01.html", _
      "软件安装|syzn\02.html", _
      "使用指南|syzn\03.html", _
      "用户服务|syzn\04.html"}
    ''' <summary>
    ''' Full paths of the matching music files in the order GetFiles returned them, or Nothing when
    ''' none matched; Timer1 indexes into it and is only started when it is not Nothing.
    ''' </summary>
    Public songs() As String
    ''' <summary>
    ''' Position of the current track, wrapped back to 0 by Timer1 after the last one.
    ''' </summary>
    Public songindex As Integer = 0

    '获得存放于songs目录下面的所有音乐文件
    Public Sub GetSongFileNames()
        ' Reset so a second run drops earlier entries; if nothing matches it stays Nothing, which
        ' Load takes to mean no music. GetFiles throws when the folder is missing, and Load's
        ' Catch absorbs that.
        songs = Nothing
        Dim files() As String = IO.Directory.GetFiles(Application.StartupPath & "\songs")
        Dim filename As String
        Dim index As Integer
        For Each filename In files
            ' A name counts as music if it ends with one of these extensions, in any case.
            If filename.ToUpper.EndsWith(".MP3") Or filename.ToUpper.EndsWith(".WMA") Or filename.ToUpper.EndsWith(".WAV") Or filename.ToUpper.EndsWith(".MID") Then
                ' index starts at 0 by default and the array grows one slot per match, so three
                ' matches fill indexes 0 to 2 and give Length 3.
                ReDim Preserve songs(index)
                songs(index) = filename
                index += 1
            End If
        Next
    End Sub

    Private Sub indexForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '根据屏幕大小改变窗体大小
        Dim myGraphic As Graphics
        ' The warning tests width or height, but the layout choice below tests width only; a
        ' 1024×600 screen gets the warning yet still the full-size layout.
        If Screen.PrimaryScreen.Bounds.Width <= 800 Or Screen.PrimaryScreen.Bounds.Height <= 600 Then
            MessageBox.Show("要达到最佳显示效果，我们建议您使用不小于800×600的显示分辨率，推荐的最佳分辨率为：1024×768或以上。" & _
                vbNewLine & vbNewLine & "您目前的分辨率是：" & Screen.PrimaryScreen.Bounds.Width.ToString & "×" & Screen.PrimaryScreen.Bounds.Height.ToString _
                 & "，在此分辨率下，训练软件可以正常运行，但是某些显示可能会出现异常。" & vbNewLine & vbNewLine & _
                "请根据您的显示器情况调整分辨率，调整后再点击[确定]进入训练系统！" & vbNewLine & vbNewLine & _
                 "调整显示分辨率方法：" & vbNewLine + "1、XP系统：在桌面空白处点击右键，依次选择[属性]、[设置]，在[屏幕分辨率]处进行调整；" & vbNewLine + "2、Windows7系统：在桌面空白处点击右键，选择[屏幕分辨率]，在[分辨率]处进行调整。" _
            , "显示分辨率达不到要求", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = bgimg1024
            ' Equal minimum and maximum pin the form at exactly 1024×768 so it cannot be resized.
            Me.MinimumSize = New Size(1024, 768)
            Me.MaximumSize = Me.MinimumSize
        Else
            bgimg800 = New Bitmap(800, 600)
            myGraphic = Graphics.FromImage(bgimg800)
            myGraphic.DrawImage(bgimg1024, 0, 0, 800, 600)
            myGraphic.Dispose()
            Me.BackgroundImage = bgimg800
            Me.MinimumSize = New Size(800, 600)
            Me.MaximumSize = Me.MinimumSize
            Dim cont As Control
            For Each cont In Me.Controls
                With cont
                    ' 0.78125 is both 800/1024 and 600/768, so one factor fits both axes. A
                    ' control at Left 512 with Width 200 moves to Left 400 and shrinks to 156.25,
                    ' which CInt rounds to 156. Only the form's direct children are walked;
                    ' controls inside them keep their own sizes.
                    .Width = CInt(.Width * 0.78125)
                    .Height = CInt(.Height * 0.78125)
                    .Left = CInt(.Left * 0.78125)
                    .Top = CInt(.Top * 0.78125)
                End With
            Next
        End If
        ' The fixed size is stored in m_CurrentSize so Activated can put it back after the
        ' zero-size shrink.
        Me.Size = Me.MaximumSize
        m_CurrentSize = Me.Size
        ' The location recorded next is what VisibleChanged reapplies on every show or hide, and
        ' the drag handler keeps it current.
        Me.Activate()
        '记录窗体的位置，在显示登录窗体或者使用窗体时，提供使用
        g_WindowLocation = Me.Location
        ' Everything in Finally runs even when reading the songs folder throws. The tree and the
        ' hint timer come up with or without music, and the player exists either way.
        Try
            '先实例化
            g_MusicPlayer = New MusicPlayer(Me.Handle)
            '再查找歌曲文件
            GetSongFileNames()
            ' Playback and Timer1 start only with at least one track, and the first track is
            ' always songs(0).
            If songs IsNot Nothing Then
                '音乐文件存在时
                g_MusicPlayer.Play(songs(0))
                g_MusicPlayer.SetVolume(300)

                ' Timer1 polls the player so the next track starts when one finishes.
                Timer1.Enabled = True
                Timer1.Start()
            End If
        Catch ex As Exception
            '测试音乐文件是否存在
        Finally
            CreateTreeView("创造人生奇迹", m_CZQJmht)
            ToolTip1.SetToolTip(PicLogo, _
            "嘿！您好，我是精英特速读记忆精灵！" & vbNewLine & vbNewLine & _
            "欢迎您进入精英特速读记忆训练课堂！" & vbNewLine & vbNewLine & _
            "提示：点击我可以做一些高级操作哦！" _
           )
            Timer2.Start()
        End Try
    End Sub


    Private Sub IndexForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        '设置窗体高度
        Me.Size = m_CurrentSize
        ' TopMost is set on activation and cleared in Deactivate, so the form stays above other
        ' windows only while it is active.
        Me.TopMost = True
    End Sub

    '显示登录窗体
    Private Sub ShowLogin(ByVal valForm As Integer)
        If g_UserID = "" Then
            Dim frmLogin As New LoginForm
            frmLogin.ShowDialog(Me)
            ' When the dialog reports IsOpenJintWeb, UserInfoModule.OpenJintWeb is called and the
            ' form is shrunk and sent back, the same as the minimize button; Activated restores
            ' the size later.
            If frmLogin.IsOpenJintWeb = True Then
                UserInfoModule.OpenJintWeb()
                Me.MinimumSize = New Size(0, 0)
                Me.Size = New Size(0, 0)
                Me.SendToBack()
            End If
            ' Disposed only after IsOpenJintWeb has been read from the closed dialog.
            frmLogin.Dispose()
        Else
            g_CheckUserFlag = True
        End If
        ' After the dialog the flag holds whatever value it had when the dialog closed; when it is
        ' False no window opens and this form stays shown.
        If g_CheckUserFlag = True Then
            If valForm = 0 Then
                g_ReadMainForm.Show()
            Else
                ' The information box appears before the memory window only, and only when IsDemo
                ' is true.
                If IsDemo() Then
                    MessageBox.Show("普通的逐字方式阅读后只能记住30-40%，甚至状态不理想时，看过文章又觉得没看过似的，效率非常低。而用全脑速读法，能记住60-70%，可以获得更好的理解记忆率。重点文章，可用""超级记忆训练""中的思维导图法记忆，可记住80-90%，达到不但看得快，而且记得住的效果！" _
                     & vbNewLine & vbNewLine & """超级速读训练""和""超级记忆训练""两大模块相对独立，又相互促进。超级速读训练同时就顺带训练提升了理解记忆能力。而超级记忆训练部分的""思维导图""对全面阅读文章后，抓出文章脉络和重点有良好的作用。" _
                    , "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
                g_MemoryMainForm.Show()
            End If
            ' Hidden, not closed, so its timers and fields stay alive and it can be shown again;
            ' VisibleChanged then restores its position.
            Me.Hide()
        End If
    End Sub

    '显示登录窗体
    Private Sub ShowLogin00(ByVal valForm As Integer)
        ' Same branching as ShowLogin, but success is decided by the dialog returning
        ' DialogResult.Yes rather than by a global flag, and no demo message is shown.
        Dim loggedIn As Boolean
        If g_UserID = "" Then
            loggedIn = False
            Dim frmLogin As New LoginForm
            If frmLogin.ShowDialog() = DialogResult.Yes Then
                loggedIn = True
                frmLogin.Hide()
                frmLogin.Dispose()
            End If
        Else
            loggedIn = True
        End If
        If loggedIn = True Then
            If valForm = 0 Then
                g_ReadMainForm.Show()
            Else
                g_MemoryMainForm.Show()
            End If
            Me.Hide()
        End If
    End Sub

    '点击快速阅读
    Private Sub PicBTread_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTread.MouseEnter
        ' All hover handlers follow one pattern: entering plays a sound and shows the "b" image,
        ' while pressing and leaving show the "a" image. Each call builds a new Bitmap from the
        ' embedded resource.
        PlaySoundFile("button.wav")
        PicBTread.Image = New Bitmap(GetEmbeddedResource("超级速读训练按钮b.png"))
    End Sub

    Private Sub PicBTread_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTread.MouseDown
        PicBTread.Image = New Bitmap(GetEmbeddedResource("超级速读训练按钮a.png"))

    End Sub

    Private Sub PicBTread_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTread.MouseLeave
        PicBTread.Image = New Bitmap(GetEmbeddedResource("超级速读训练按钮a.png"))
    End Sub

    Private Sub PicBTread_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTread.Click
        ' Goes through ShowLogin, where 0 selects the reading window.
        ShowLogin(0)
    End Sub

    '点击记忆训练
    Private Sub PicBTmemory_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmemory.MouseEnter
        PlaySoundFile("button.wav")
        PicBTmemory.Image = New Bitmap(GetEmbeddedResource("超级记忆训练按钮b.png"))
    End Sub

    Private Sub PicBTmemory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTmemory.MouseDown
        PicBTmemory.Image = New Bitmap(GetEmbeddedResource("超级记忆训练按钮a.png"))
    End Sub

    Private Sub PicBTmemory_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmemory.MouseLeave
        PicBTmemory.Image = New Bitmap(GetEmbeddedResource("超级记忆训练按钮a.png"))
    End Sub

    Private Sub PicBTmemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmemory.Click
        ' 1 selects the memory window in ShowLogin.
        ShowLogin(1)
    End Sub

    ''控制logo图片
    Private Sub Piclogo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseEnter
        ' Hides the hint label from Timer2 early once the pointer reaches the logo, and resets the
        ' tooltip to the same greeting Load sets.
        Label1.Visible = False
        PlaySoundFile("notify.wav")
        PicLogo.Image = New Bitmap(GetEmbeddedResource("小海豚.gif"))
        ToolTip1.SetToolTip(PicLogo, _
            "嘿！您好，我是精英特速读记忆精灵！" & vbNewLine & vbNewLine & _
            "欢迎您进入精英特速读记忆训练课堂！" & vbNewLine & vbNewLine & _
            "提示：点击我可以做一些高级操作哦！" _
           )
    End Sub

    Private Sub Piclogo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseLeave
        PicLogo.Image = New Bitmap(GetEmbeddedResource("海豚精灵.png"))
    End Sub

    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        ' The menu opens at offset (10, 60) in the logo's coordinates; its items are handled by
        ' the MenuItem handlers below.
        ContextMenu1.Show(PicLogo, New Point(10, 60))
    End Sub


    '左边1菜单
    Private Sub PicBT1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT1.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT1.Image = New Bitmap(GetEmbeddedResource("1b.png"))
    End Sub

    Private Sub PicBT1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT1.MouseDown
        PicBT1.Image = New Bitmap(GetEmbeddedResource("1a.png"))
        ' Pressing a side button also swaps the PicBoard image: buttons 1, 4 and 7 share one
        ' image, 2 and 5 another, 3 and 6 a third.
        PicBoard.Image = New Bitmap(GetEmbeddedResource("金.jpg"))
    End Sub

    Private Sub PicBT1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT1.MouseLeave
        PicBT1.Image = New Bitmap(GetEmbeddedResource("1a.png"))
    End Sub

    '左边2菜单
    Private Sub PicBT2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT2.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT2.Image = New Bitmap(GetEmbeddedResource("2b.png"))

    End Sub

    Private Sub PicBT2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT2.MouseDown
        PicBT2.Image = New Bitmap(GetEmbeddedResource("2a.png"))
        PicBoard.Image = New Bitmap(GetEmbeddedResource("绿.jpg"))
    End Sub

    Private Sub PicBT2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT2.MouseLeave
        PicBT2.Image = New Bitmap(GetEmbeddedResource("2a.png"))
    End Sub


    '左边3菜单
    Private Sub PicBT3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT3.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT3.Image = New Bitmap(GetEmbeddedResource("3b.png"))
    End Sub

    Private Sub PicBT3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT3.MouseDown
        PicBT3.Image = New Bitmap(GetEmbeddedResource("3a.png"))
        PicBoard.Image = New Bitmap(GetEmbeddedResource("青.jpg"))
    End Sub

    Private Sub PicBT3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT3.MouseLeave
        PicBT3.Image = New Bitmap(GetEmbeddedResource("3a.png"))
    End Sub

    '左边4菜单
    Private Sub PicBT4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT4.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT4.Image = New Bitmap(GetEmbeddedResource("4b.png"))
    End Sub

    Private Sub PicBT4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT4.MouseDown
        PicBT4.Image = New Bitmap(GetEmbeddedResource("4a.png"))
        PicBoard.Image = New Bitmap(GetEmbeddedResource("金.jpg"))
    End Sub

    Private Sub PicBT4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT4.MouseLeave
        PicBT4.Image = New Bitmap(GetEmbeddedResource("4a.png"))
    End Sub

    '左边5菜单
    Private Sub PicBT5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT5.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT5.Image = New Bitmap(GetEmbeddedResource("5b.png"))
    End Sub

    Private Sub PicBT5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT5.MouseDown
        PicBT5.Image = New Bitmap(GetEmbeddedResource("5a.png"))
        PicBoard.Image = New Bitmap(GetEmbeddedResource("绿.jpg"))
    End Sub

    Private Sub PicBT5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT5.MouseLeave
        PicBT5.Image = New Bitmap(GetEmbeddedResource("5a.png"))
    End Sub


    '左边6菜单
    Private Sub PicBT6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT6.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT6.Image = New Bitmap(GetEmbeddedResource("6b.png"))
    End Sub

    Private Sub PicBT6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT6.MouseDown
        PicBT6.Image = New Bitmap(GetEmbeddedResource("6a.png"))
        PicBoard.Image = New Bitmap(GetEmbeddedResource("青.jpg"))
    End Sub

    Private Sub PicBT6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT6.MouseLeave
        PicBT6.Image = New Bitmap(GetEmbeddedResource("6a.png"))
    End Sub

    '左边7菜单
    Private Sub PicBT7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT7.MouseEnter
        PlaySoundFile("tab.wav")
        PicBT7.Image = New Bitmap(GetEmbeddedResource("7b.png"))
    End Sub

    Private Sub PicBT7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBT7.MouseDown
        PicBT7.Image = New Bitmap(GetEmbeddedResource("7a.png"))
        PicBoard.Image = New Bitmap(GetEmbeddedResource("金.jpg"))
    End Sub

    Private Sub PicBT7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT7.MouseLeave
        PicBT7.Image = New Bitmap(GetEmbeddedResource("7a.png"))
    End Sub

    Private Sub PicBTmin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmin.MouseEnter
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化b.png"))
    End Sub

    '点击最小化按钮
    Private Sub PicBTmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTmin.MouseDown
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化a.png"))
        ' MinimumSize is zeroed first because Size cannot go below it. The form then becomes 0×0
        ' and moves behind other windows instead of changing WindowState, and Activated restores
        ' m_CurrentSize.
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub PicBTmin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmin.MouseLeave
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化a.png"))
    End Sub

    Private Sub PicBTclose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTclose.MouseEnter
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出b.png"))
    End Sub

    '点击关闭按钮
    Private Sub PicBTclose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTclose.MouseDown
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出a.png"))

        ' Exits on press rather than click, so the release is never handled.
        ExitNow()
    End Sub

    Private Sub PicBTclose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTclose.MouseLeave
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出a.png"))
    End Sub

    '双击背景换背景
    Private Sub IndexForm_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ' m_BgCycleIndex cycles the background on each double-click and restarts at 0 when it
        ' reaches the limit.
        m_BgCycleIndex = m_BgCycleIndex + 1
        ' Wraps back to the start; with four background names, index 3 + 1 = 4 resets to 0.
        If m_BgCycleIndex >= g_BgIndexForm.Length Then
            m_BgCycleIndex = 0
        End If
        bgimg1024 = New Bitmap(GetEmbeddedResource(g_BgIndexForm(m_BgCycleIndex)))
        Dim myGraphic As Graphics
        ' Uses the same width test as Load so the new image matches the layout chosen at startup.
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = bgimg1024
        Else
            bgimg800 = New Bitmap(800, 600)
            myGraphic = Graphics.FromImage(bgimg800)
            myGraphic.DrawImage(bgimg1024, 0, 0, 800, 600)
            myGraphic.Dispose()
            Me.BackgroundImage = bgimg800
        End If
    End Sub

    Private Sub PicBT1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT1.Click
        CreateTreeView("创造人生奇迹", m_CZQJmht)
    End Sub

    Private Sub PicBT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT2.Click
        CreateTreeView("超级速读原理", m_SDYLmht)

    End Sub

    Private Sub PicBT3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT3.Click
        CreateTreeView("超级记忆原理", m_JYYLmht)
    End Sub

    Private Sub PicBT4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT4.Click
        CreateTreeView("本软件的优势", m_YSmht)
    End Sub

    Private Sub PicBT5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT5.Click
        CreateTreeView("关于精英特科技", m_GSJJmht)
    End Sub

    Private Sub PicBT6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT6.Click
        CreateTreeView("使用指南", m_SYZNmht)
    End Sub

    Private Sub PicBT7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBT7.Click
        CreateTreeView("常见问题解答", m_LYmht)
    End Sub

    ''' <summary>
    ''' Replaces the whole tree with one root (Tag "0", images 0 and 1) and one leaf per entry
    ''' (image 2), expands it, selects the root and loads the first leaf's page. valTitle needs at
    ''' least one entry because Nodes(0) is read at the end.
    ''' </summary>
    Public Sub CreateTreeView(ByVal valRoot As String, ByVal valTitle() As String)
        TreeView1.Nodes.Clear()

        Dim tn As TreeNode = TreeView1.Nodes.Add(valRoot)
        With tn
            .Tag = "0"
            .ImageIndex = 0
            .SelectedImageIndex = 1
        End With

        Dim i As Integer
        For i = 0 To UBound(valTitle)
            ' "A|x\01.html" gives parts(0) = "A" as the node text and parts(1) = "x\01.html" as
            ' the Tag; anything after a second bar is ignored.
            Dim parts() As String = valTitle(i).Split("|")
            Dim x As TreeNode = tn.Nodes.Add(parts(0))
            If parts.Length > 1 Then
                x.Tag = parts(1)
            Else
                x.Tag = ""
            End If
            x.ImageIndex = 2
            x.SelectedImageIndex = 2
        Next

        TreeView1.ExpandAll()
        ' Selecting the root raises AfterSelect, which skips Tag "0", so the first page is loaded
        ' explicitly on the next line.
        TreeView1.SelectedNode = tn
        UCiexplorer1.UCieNavigateTo(CStr(tn.Nodes(0).Tag))
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Tag "0" marks only the root; every leaf, even one with an empty Tag, moves the highlight
        ' and navigates.
        If e.Node.Tag <> "0" Then
            If m_lastnode IsNot Nothing Then m_lastnode.ForeColor = Color.Black
            e.Node.ForeColor = Color.Blue
            m_lastnode = e.Node
            UCiexplorer1.UCieNavigateTo(CStr(e.Node.Tag))
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' When the player reports a finished track, the index advances. With 3 songs, index 2
        ' becomes 3, and 3 Mod 3 = 0 resets it to 0, so playback loops from the first track.
        If g_MusicPlayer.IsFinished = True Then
            songindex = songindex + 1
            If songindex Mod songs.Length = 0 Then
                songindex = 0
            End If
            g_MusicPlayer.Play(songs(songindex))
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' The same menu item toggles between pausing and resuming, based on the player's current
        ' state.
        If g_MusicPlayer.IsPaused Then
            g_MusicPlayer.ResumePlay()
        Else
            g_MusicPlayer.Pause()
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frmLogin As New LoginForm
        ' Opens the login dialog owned by g_IndexForm outside ShowLogin, so no training window
        ' follows it.
        frmLogin.ShowDialog(g_IndexForm)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' After the external call the form is shrunk to 0×0 and sent back as the minimize button
        ' does, and Activated restores it.
        UserInfoModule.OpenJintWeb()
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExitNow()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        With Label1
            ' Two phases. On the first tick the label still reads "info", so it gets the greeting,
            ' is placed left of the logo at the logo's top, is shown, and the next tick is set
            ' 15000 ms away. On any later tick the text is no longer "info", so the label is
            ' hidden and the timer stops.
            If .Text = "info" Then
                .Text = "嘿！您好，我是精英特速读记忆精灵！"
                .Text &= vbNewLine & vbNewLine & "欢迎您进入精英特速读记忆训练课堂！"
                .Text &= vbNewLine & vbNewLine & "在不同的窗口点击我可以做一些不同的操作！"
                .Top = PicLogo.Top
                .Left = PicLogo.Left - .Width
                .Visible = True
                Timer2.Interval = 15000
            Else
                .Visible = False
                Timer2.Stop()
                Timer2.Enabled = False
            End If
        End With

    End Sub

    '控制窗体的移动
    Private windowBeginMove As Boolean
    ''' <summary>
    ''' mouseLastPoint is the previous pointer position in form coordinates; mouseDelta1 is the
    ''' current step and mouseDelta2 the previous one, which persists between drags.
    ''' </summary>
    Private mouseLastPoint, mouseDelta1, mouseDelta2 As Point
    Private Sub IndexForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        windowBeginMove = True
        mouseLastPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub IndexForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        windowBeginMove = False
        Cursor = Cursors.Default
    End Sub

    Private Sub IndexForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If windowBeginMove Then
            Cursor = Cursors.SizeAll
            mouseDelta1 = New Point(e.X - mouseLastPoint.X, e.Y - mouseLastPoint.Y)
            ' The form moves only when this step and the previous one share direction on at least
            ' one axis. With previous (3,0) and current (2,-1), 3×2 = 6 > 0 moves it; with current
            ' (-2,0) both products are not positive, so the step is skipped but still stored as
            ' the new previous one.
            If mouseDelta1.X * mouseDelta2.X > 0 Or mouseDelta1.Y * mouseDelta2.Y > 0 Then
                Me.Location = New Point(Me.Location.X + mouseDelta1.X, Me.Location.Y + mouseDelta1.Y)
                '记录窗体的位置，在显示登录窗体或者使用窗体时，提供使用
                g_WindowLocation = Me.Location
            End If
            mouseLastPoint = New Point(e.X, e.Y)
            mouseDelta2 = mouseDelta1
        End If
    End Sub

    Private Sub IndexForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Every show and hide puts the form back at g_WindowLocation, which Load and the drag
        ' handler keep up to date.
        Me.Location = g_WindowLocation
    End Sub

    Private Sub PicBTrelax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTrelax.Click
        ' Music is paused and the form hidden while the launched program runs; Timer3 polls for it
        ' to exit.
        WinExec("Relax.exe", 1)
        g_MusicPlayer.Pause()
        Me.Hide()
        Timer3.Enabled = True
        Timer3.Start()
    End Sub

    Private Sub PicBTrelax_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTrelax.MouseEnter
        PlaySoundFile("button.wav")
        PicBTrelax.Image = New Bitmap(GetEmbeddedResource("静心按钮b.png"))
    End Sub

    Private Sub PicBTrelax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTrelax.MouseDown
        PicBTrelax.Image = New Bitmap(GetEmbeddedResource("静心按钮a.png"))
    End Sub

    Private Sub PicBTrelax_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTrelax.MouseLeave
        PicBTrelax.Image = New Bitmap(GetEmbeddedResource("静心按钮a.png"))
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Try
            ' Zero processes named Relax means the program has ended, so music resumes, the form
            ' returns and the timer stops. Any exception in this check ends the whole application
            ' through End.
            If System.Diagnostics.Process.GetProcessesByName("Relax").Length = 0 Then
                g_MusicPlayer.ResumePlay()
                Me.Show()
                Me.Activate()
                Me.Focus()
                Timer3.Stop()
                Timer3.Enabled = False
            End If
        Catch ex As Exception
            End
        End Try
    End Sub

    Private Sub IndexForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Pairs with the Activated handler, which sets TopMost again on return.
        Me.TopMost = False
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Each contact menu item calls UserInfoModule and then shrinks the form and sends it back,
        ' as the minimize button does.
        UserInfoModule.TalkWithQQ1()
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        UserInfoModule.TalkWithPage()
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        UserInfoModule.TalkWithQQ2()
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        UserInfoModule.TalkWithMsn()
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        UserInfoModule.OpenBbs()
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        UserInfoModule.showAbout()
    End Sub
End Class
