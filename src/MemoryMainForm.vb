' Memory-training main menu form that shows an embedded page with image buttons around it. At load
' it picks a full or scaled background to fit the screen and fixes the window size, which
' Activated restores each time. The two training buttons open a new training form with a mode
' index of 0 or 1 and hide this one, but demo users only get a message. Several actions "minimize"
' by shrinking the window to 0x0 and sending it back. Dragging the background moves the window,
' and the position is shared through g_WindowLocation, which is reapplied whenever visibility
' changes.
Partial Public Class MemoryMainForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

#Region "定义变量"

    '设置背景图片大小
    Dim bgimg1024 As Image = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgMemoryMainForm(g_BgImgIndex)))
    ''' <summary>
    ''' Scaled copy of bgimg1024, created only when the primary screen is 800 pixels wide or less;
    ''' otherwise it stays Nothing.
    ''' </summary>
    Dim bgimg800 As Image

    ''' <summary>
    ''' Size captured at the end of Load; Activated restores it to undo the 0x0 shrink used in place
    ''' of minimizing.
    ''' </summary>
    Dim m_CurrentSize As System.Drawing.Size

    Dim m_BgCycleIndex As Integer = 0   '双击背景图片时使用
#End Region

    Private Sub MemoryMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The threshold is strict, so a screen exactly 800 wide takes the scaled 800x600 path.
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = bgimg1024
            Me.MinimumSize = New System.Drawing.Size(1024, 768)
            ' Setting MaximumSize equal to MinimumSize pins the window to one fixed size.
            MaximumSize = MinimumSize
        Else
            bgimg800 = New System.Drawing.Bitmap(800, 600)
            Dim g As Graphics = Graphics.FromImage(bgimg800)
            ' Draws the whole 1024-wide source stretched into 800x600, so the scaled image keeps
            ' the same layout at a smaller size.
            g.DrawImage(bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            Me.BackgroundImage = bgimg800
            Me.MinimumSize = New System.Drawing.Size(800, 600)
            MaximumSize = MinimumSize

            'VS2003/2005窗体自动适应分辨率变化
            Dim ctrl As Control
            ' Only direct children of the form are rescaled; controls nested inside them keep
            ' their own coordinates relative to their parent.
            For Each ctrl In Me.Controls()
                With ctrl
                    ' 0.78125 is 800/1024 and also 600/768, so one factor fits both axes. For
                    ' example, a control at Left 512 with Width 128 becomes Left 400 with Width
                    ' 100. The Double result is implicitly converted back to Integer.
                    .Width = .Width * 0.78125
                    .Height = .Height * 0.78125
                    .Left = .Left * 0.78125
                    .Top = .Top * 0.78125
                End With
            Next
        End If

        Me.Size = Me.MaximumSize
        ' Must run after the size is fixed, because Activated reads this value.
        m_CurrentSize = Me.Size

        ' The path is relative and is handed to the browser control, which resolves it.
        UCiexplorer1.UCieNavigateTo("memorymain\index.html")

        ToolTip1.SetToolTip(Me.PicLogo, "嘿！您好，我是精英特速读记忆精灵！" & vbCrLf & vbCrLf & "欢迎您进入精英特速读记忆训练课堂！" & vbCrLf & vbCrLf & "提示：点击我可以做一些高级操作哦！")

    End Sub

    Private Sub MemoryMainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activation follows the 0x0 shrink, so this is how the window reappears at full size.
        ' MinimumSize stays at 0,0 from the shrink, which the fixed size does not need.
        Me.Size = m_CurrentSize
        ' Paired with Deactivate, which clears TopMost, so the form stays on top only while it is
        ' active.
        Me.TopMost = True
    End Sub


#Region "导航菜单鼠标响应事件"
    Private Sub Piclogo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseEnter
        PlaySoundFile("notify.wav")
        PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("小海豚.gif"))
        ToolTip1.SetToolTip(Me.PicLogo, "嘿！您好，我是精英特速读记忆精灵！" & vbCrLf & vbCrLf & "欢迎您进入精英特速读记忆训练课堂！" & vbCrLf & vbCrLf & "提示：点击我可以做一些高级操作哦！")
    End Sub

    Private Sub Piclogo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseLeave
        PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("海豚精灵.png"))
    End Sub

    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        ' The menu opens at (10,60) in PicLogo's client coordinates, just below the logo.
        ContextMenu1.Show(PicLogo, New Point(10, 60))
    End Sub

    '双击换背景图片事件
    Private Sub Form_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        m_BgCycleIndex = m_BgCycleIndex + 1
        ' m_BgCycleIndex wraps back to 0 once it reaches g_BgMemoryMainForm.Length. It starts at 0
        ' whatever g_BgImgIndex is, so the first double-click always loads entry 1.
        If m_BgCycleIndex >= g_BgMemoryMainForm.Length Then
            m_BgCycleIndex = 0
        End If

        ' The cycle index is local to this form. g_BgImgIndex, which chose the image at load, is
        ' neither read nor updated here.
        bgimg1024 = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgMemoryMainForm(m_BgCycleIndex)))

        ' Same width test as Load, so the new image is sized like the first one. Controls are not
        ' rescaled again.
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = bgimg1024
        Else
            bgimg800 = New System.Drawing.Bitmap(800, 600)
            Dim g As Graphics = Graphics.FromImage(bgimg800)
            g.DrawImage(bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            Me.BackgroundImage = bgimg800
        End If
    End Sub

#End Region

#Region "训练系统主方法按键"


    Private Sub PicBTqx_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTqx.MouseEnter
        PlaySoundFile("button.wav")
        PicBTqx.Image = New System.Drawing.Bitmap(GetEmbeddedResource("奇像顺序法b.png"))
    End Sub

    Private Sub PicBTqx_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTqx.MouseDown
        PicBTqx.Image = New System.Drawing.Bitmap(GetEmbeddedResource("奇像顺序法a.png"))
    End Sub
    Private Sub PicBTqx_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTqx.MouseLeave
        PicBTqx.Image = New System.Drawing.Bitmap(GetEmbeddedResource("奇像顺序法a.png"))
    End Sub

    ''' <summary>
    ''' Demo users are stopped before any training form is created.
    ''' </summary>
    Private Sub PicBTqx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTqx.Click
        If IsDemo() Then
            DemoMsg()
            Return
        End If

        Dim memorymain As New supermain()    '添加并显示SuperMain窗体
        ' 0 selects the first training mode in the new form; PicBTswdt passes 1 for the second.
        memorymain.m_CurMemoryTrain = 0
        memorymain.Show()

        ' Hidden rather than closed, so the same instance can be shown again from other forms.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' OK opens the website and shrinks this window out of the way; Cancel leaves everything as it
    ''' is.
    ''' </summary>
    Private Sub DemoMsg()
        If MessageBox.Show("很抱歉，您现在是测试用户，无法使用本项功能！" & vbCrLf & vbCrLf & """超级记忆训练""属于加强效果赠送课程，正式学员可以享受该项训练。" & vbCrLf & vbCrLf & "您可以访问精英特网站（" & g_HttpWebSite & "）了解更多信息。", "功能受限", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
            OpenJintWeb()
            ' MinimumSize must be cleared first, or the 0x0 size would be clamped back up to the
            ' minimum.
            Me.MinimumSize = New System.Drawing.Size(0, 0)
            Me.Size = New System.Drawing.Size(0, 0)
            Me.SendToBack()
        End If
    End Sub

    Private Sub PicBTswdt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTswdt.MouseEnter
        PlaySoundFile("button.wav")
        PicBTswdt.Image = New System.Drawing.Bitmap(GetEmbeddedResource("思维导图法b.png"))
    End Sub
    Private Sub PicBTswdt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTswdt.MouseDown
        PicBTswdt.Image = New System.Drawing.Bitmap(GetEmbeddedResource("思维导图法a.png"))
    End Sub

    Private Sub PicBTswdt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTswdt.MouseLeave
        PicBTswdt.Image = New System.Drawing.Bitmap(GetEmbeddedResource("思维导图法a.png"))
    End Sub
    Private Sub PicBTswdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTswdt.Click
        If IsDemo() Then
            DemoMsg()
            Return
        End If

        Dim memorymain As New supermain()    '添加并显示SuperMain窗体
        memorymain.m_CurMemoryTrain = 1
        memorymain.Show()

        Me.Hide()
    End Sub

    Private Sub PicBTmin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmin.MouseEnter
        PicBTmin.Image = New System.Drawing.Bitmap(GetEmbeddedResource("最小化b.png"))
    End Sub
    Private Sub PicBTmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTmin.MouseDown
        ' The minimize acts on MouseDown, not Click, so it happens as soon as the button is
        ' pressed.
        PicBTmin.Image = New System.Drawing.Bitmap(GetEmbeddedResource("最小化a.png"))
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub PicBTmin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmin.MouseLeave
        PicBTmin.Image = New System.Drawing.Bitmap(GetEmbeddedResource("最小化a.png"))
    End Sub

    Private Sub PicBTclose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTclose.MouseEnter
        PicBTclose.Image = New System.Drawing.Bitmap(GetEmbeddedResource("退出b.png"))
    End Sub
    Private Sub PicBTclose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTclose.MouseDown
        PicBTclose.Image = New System.Drawing.Bitmap(GetEmbeddedResource("退出a.png"))
        ' Returns to the index form on press, without waiting for the mouse to be released.
        g_IndexForm.Show()
        Me.Hide()
    End Sub

    Private Sub PicBTclose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTclose.MouseLeave
        PicBTclose.Image = New System.Drawing.Bitmap(GetEmbeddedResource("退出a.png"))
    End Sub
#End Region


#Region "菜单事件"
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' One menu item toggles between pause and resume based on the player's current state.
        If g_MusicPlayer.IsPaused() Then
            g_MusicPlayer.ResumePlay()
        Else
            g_MusicPlayer.Pause()
        End If
    End Sub

    '重新登录
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The index form is shown before the login dialog so it can act as its owner.
        g_IndexForm.Show()
        Me.Hide()

        Dim fm As Form
        fm = New LoginForm()
        ' ShowDialog blocks this handler until the login form closes.
        fm.ShowDialog(g_IndexForm)
    End Sub

    '访问精英特网站
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        OpenJintWeb()
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    '退出系统
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ExitNow()
    End Sub

    '主菜单
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        g_IndexForm.Show()
        Me.Hide()
    End Sub

    '速读主菜单
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        g_ReadMainForm.Show()
        Me.Hide()
    End Sub

    '窗口移动
    Private windowBeginMove As Boolean
    Private mouseLastPoint As Point
    Private mouseDelta1 As Point
    Private mouseDelta2 As Point
    Private Sub MemoryMainForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        windowBeginMove = True
        ' Stored in client coordinates, the same space as later MouseMove positions.
        mouseLastPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub MemoryMainForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        windowBeginMove = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub MemoryMainForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If windowBeginMove = True Then
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            mouseDelta1 = New Point(e.X - mouseLastPoint.X, e.Y - mouseLastPoint.Y)
            ' The window moves only when this delta and the previous one are both nonzero with the
            ' same sign on X or on Y. A zero delta, or a reversal on both axes, skips the move,
            ' but the last point and delta are still updated below.
            If (mouseDelta1.X * mouseDelta2.X > 0) Or (mouseDelta1.Y * mouseDelta2.Y > 0) Then
                Me.Location = New Point(Me.Location.X + mouseDelta1.X, Me.Location.Y + mouseDelta1.Y)
                ' Saved globally so that other forms, and this one when shown again, reuse this
                ' position.
                g_WindowLocation = Me.Location
            End If
            mouseLastPoint = New Point(e.X, e.Y)
            mouseDelta2 = mouseDelta1
        End If
    End Sub

    Private Sub MemoryMainForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged fires on both show and hide, so the saved position is reapplied and the
        ' status line rebuilt either way.
        Me.Location = g_WindowLocation
        LBstatus.Text = "帐号：" & g_UserID & "  级别：第" & g_CurrentLevel.level.ToString() & _
        "级（" & g_CurrentLevel.speed.ToString() & "字/分钟）  训练课程： 超级记忆训练"
    End Sub

    Private Sub MemoryMainForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        '曾经被激活过但被用户将其它窗口置最上面脱离了Activate状态
        Me.TopMost = False
    End Sub

    '在线交流-打招呼
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ' Same 0x0 shrink as the minimize button, moving this window behind the page that was just
        ' opened.
        TalkWithPage()
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    '在线交流-QQ1
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        TalkWithQQ1()
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub
    '在线交流-QQ2
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        TalkWithQQ2()
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub
    '在线交流-MSN
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        TalkWithMsn()
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub
    '访问学员论坛
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        OpenBbs()
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub
    '显示程序关于信息
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        ' Unlike the other external actions, this one leaves the window size unchanged.
        showAbout()
    End Sub

#End Region

End Class
