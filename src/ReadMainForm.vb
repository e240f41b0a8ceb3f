' Runs the reading-training menu window. On load it fixes its size to the screen: screens wider
' than 800 pixels get the 1024x768 background, and smaller ones get the background and every
' top-level control scaled down to 800x600. Several buttons and menu items "minimize" the window
' by clearing MinimumSize and shrinking it to 0x0, and Activated later restores m_CurrentSize. The
' training buttons go through OpenTrain, which asks DataOperator about article use before showing
' a course form and hiding this one. The window reads and writes the globals g_WindowLocation,
' g_IndexForm and g_SystemMsg, and SetStatus reads g_UserID and g_CurrentLevel.
Partial Public Class ReadMainForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

#Region "定义变量"

    '设置背景图片大小
    Dim bgimg1024 As Image = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgReadMainForm(g_BgImgIndex)))
    ''' <summary>
    ''' Built only on screens 800 pixels wide or narrower, as an 800x600 copy of bgimg1024; on wider
    ''' screens it stays Nothing.
    ''' </summary>
    Dim bgimg800 As Image

    ''' <summary>
    ''' The fixed size chosen in Load, reapplied on every Activated so the window comes back from
    ''' the 0x0 "minimized" state.
    ''' </summary>
    Dim m_CurrentSize As System.Drawing.Size

    Dim m_BgCycleIndex As Integer = 0   '双击背景图片时使用
#End Region

    Private Sub ReadMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only widths strictly above 800 use the full image, so a screen exactly 800 wide takes
        ' the scaled branch.
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = bgimg1024
            Me.MinimumSize = New System.Drawing.Size(1024, 768)
            MaximumSize = MinimumSize
        Else
            ' The full background is redrawn scaled into a new 800x600 bitmap rather than being
            ' cropped.
            bgimg800 = New System.Drawing.Bitmap(800, 600)
            Dim g As Graphics = Graphics.FromImage(bgimg800)
            g.DrawImage(bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            Me.BackgroundImage = bgimg800
            Me.MinimumSize = New System.Drawing.Size(800, 600)
            MaximumSize = MinimumSize

            'VS2003/2005窗体自动适应分辨率变化
            Dim ctrl As Control
            For Each ctrl In Me.Controls()
                With ctrl
                    ' 0.78125 is 800/1024 and also 600/768, so width and height shrink by the same
                    ' factor. For example, a control with Left 512 and Width 128 becomes Left 400
                    ' and Width 100. The Double result is rounded when assigned back to the
                    ' Integer property, and only the form's direct children are resized this way.
                    .Width = .Width * 0.78125
                    .Height = .Height * 0.78125
                    .Left = .Left * 0.78125
                    .Top = .Top * 0.78125
                End With
            Next
        End If

        Me.Size = Me.MaximumSize
        m_CurrentSize = Me.Size

        UCiexplorer1.UCieNavigateTo("sdzjm\index.html")

        ' The same tooltip is set again on every MouseEnter of the logo.
        ToolTip1.SetToolTip(Me.PicLogo, "嘿！您好，我是速读记忆精灵！" & vbCrLf & vbCrLf & "欢迎您进入速读记忆训练课堂！" & vbCrLf & vbCrLf & "提示：点击我可以做一些高级操作哦！")

    End Sub

    Private Sub ReadMainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Undoes the 0x0 size set by the minimize-style handlers. MinimumSize is not set back
        ' here.
        Me.Size = m_CurrentSize
        ' Keeps the window on top while active; Deactivate clears TopMost again.
        Me.TopMost = True
    End Sub


#Region "导航菜单鼠标响应事件"
    Private Sub Piclogo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseEnter
        PlaySoundFile("notify.wav")
        ' Each hover decodes a new bitmap from the embedded resource; MouseLeave swaps it back to
        ' the still picture.
        PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("小海豚.gif"))
        ToolTip1.SetToolTip(Me.PicLogo, "嘿！您好，我是速读记忆精灵！" & vbCrLf & vbCrLf & "欢迎您进入速读记忆训练课堂！" & vbCrLf & vbCrLf & "提示：点击我可以做一些高级操作哦！")
    End Sub

    Private Sub Piclogo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseLeave
        PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("海豚精灵.png"))
    End Sub

    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        ' The point is relative to the logo control, so the menu opens just below and inside its
        ' left edge.
        ContextMenu1.Show(PicLogo, New Point(10, 60))
    End Sub

    '双击换背景图片事件
    Private Sub Form_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        m_BgCycleIndex = m_BgCycleIndex + 1
        ' m_BgCycleIndex wraps back to 0 once it reaches g_BgReadMainForm.Length. It starts at 0
        ' whatever g_BgImgIndex is, so the first double-click always loads entry 1.
        If m_BgCycleIndex >= g_BgReadMainForm.Length Then
            m_BgCycleIndex = 0
        End If

        ' Only the first image in Load comes from g_BgImgIndex; double-clicks then index the list
        ' through m_BgCycleIndex alone.
        bgimg1024 = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgReadMainForm(m_BgCycleIndex)))

        ' The same width test as in Load, so the replacement image is scaled in the same way.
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


    '按钮图片：悬停时为b图，按下或离开时为a图（图片名取自按钮的Tag）
    Private Sub PicBT_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTfocus.MouseEnter, PicBTeyeshot.MouseEnter, PicBTwhole.MouseEnter, PicBTtest.MouseEnter, PicBTupload.MouseEnter, PicBTmin.MouseEnter, PicBTclose.MouseEnter
        ' The minimize and close buttons stay silent; the comparisons are by reference against
        ' those two controls.
        If sender IsNot PicBTmin And sender IsNot PicBTclose Then PlaySoundFile("button.wav")
        ' sender is Object, so Image and Tag are reached late-bound. For example, a Tag of "x"
        ' loads the resource "xb.png".
        sender.Image = New System.Drawing.Bitmap(GetEmbeddedResource(sender.Tag & "b.png"))
    End Sub

    ''' <summary>
    ''' This also handles MouseDown, so pressing a button shows its "a" image again before Click
    ''' runs.
    ''' </summary>
    Private Sub PicBT_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTfocus.MouseLeave, PicBTeyeshot.MouseLeave, PicBTwhole.MouseLeave, PicBTtest.MouseLeave, PicBTupload.MouseLeave, PicBTmin.MouseLeave, PicBTclose.MouseLeave, _
        PicBTfocus.MouseDown, PicBTeyeshot.MouseDown, PicBTwhole.MouseDown, PicBTtest.MouseDown, PicBTupload.MouseDown, PicBTmin.MouseDown, PicBTclose.MouseDown
        sender.Image = New System.Drawing.Bitmap(GetEmbeddedResource(sender.Tag & "a.png"))
    End Sub

    '打开训练课程：文章未用完（或用户选择继续）时显示课程窗体并隐藏本窗体
    Private Sub OpenTrain(ByVal trainname As String, ByVal classtype As String, ByVal newform As Func(Of Form))
        ' The global is set before the check, so it changes even when no course form opens.
        g_CurrentTrainName = trainname
        Dim ObjDO As New DataOperator
        ' Only a return value of 1 opens the course. Because newform is a factory, the form is
        ' created only on that path, and any other value leaves this window showing.
        If ObjDO.CheckArticleUesedTimes(classtype) = 1 Then
            newform().Show()
            Me.Hide()
        End If
    End Sub

    Private Sub PicBTfocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTfocus.Click
        OpenTrain(g_FOCUSMOVE, "短篇类", Function() New TrainForFocusMove)
    End Sub

    Private Sub PicBTeyeshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTeyeshot.Click
        OpenTrain(g_EYESHOT, "短篇类", Function() New TrainForEyeShot)
    End Sub

    Private Sub PicBTwhole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTwhole.Click
        OpenTrain(g_WHOLEFEELING, "阅读类", Function() New TrainForWholeFeeling)
    End Sub

    Private Sub PicBTtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTtest.Click
        OpenTrain(g_READTEST, "测试类", Function() New TrainForTest)
    End Sub

    '上传更新：上传测试结果和训练成果，下载新的训练课件
    Private Sub PicBTupload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTupload.Click
        Dim frmNet As New NetForm
        ' Any result other than OK from the network dialog returns before any server call.
        If frmNet.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim newlevel As Integer, newversion As String = "", sysmessage As String = "", fbturl As String = ""
        Dim dictid As Integer = 0, dictname As String = ""
        Dim ObjDO As New DataOperator
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim ws As New WebServiceHost.SpeedReadService160
            ws.Url = g_WebServiceURL
            ws.Proxy = g_ProxyInfo.ieProxy
            ' The password is passed through DataEncryptor before it is sent. With no rows
            ' returned, dictid stays 0 and dictname stays empty for the exchange below.
            Dim rows As DataRowCollection = ws.CheckAndGetDictInfo(g_UserID, DataProtection.DataEncryptor(g_UserPwd)).Tables(0).Rows
            If rows.Count > 0 Then
                dictid = rows(0).Item("DictID")
                dictname = rows(0).Item("DictName").ToString
            End If
            Dim ds As DataSet = ObjDO.ExchangeDataWithServer(newlevel, newversion, sysmessage, dictid, fbturl)
            ' Local data is updated only when the returned set exists and contains a TestArticle
            ' table.
            If ds IsNot Nothing AndAlso ds.Tables.Contains("TestArticle") Then
                If ObjDO.UpdateClientDataByServerData(ds, newlevel, False, dictname) Then
                    '新级别按本地保存的方式加密后写回服务器，下次核对帐号时客户端和服务器端一致
                    Dim row As DataRow = g_SpeedLevelTabel.Select("LevelID=" & newlevel.ToString)(0)
                    ' Select(...)(0) on the line above throws if newlevel has no row in
                    ' g_SpeedLevelTabel. That throw, like any server error, lands in the Catch and
                    ' is reported as a failed exchange. Each field is encrypted separately before
                    ' it is sent.
                    ws.UpdateServerLevel(g_UserID, DataProtection.DataEncryptor(row("LevelID").ToString), DataProtection.DataEncryptor(row("EyeStop").ToString), _
                        DataProtection.DataEncryptor(row("EyeJump").ToString), DataProtection.DataEncryptor(row("RowsNum").ToString), _
                        DataProtection.DataEncryptor(row("WordsNum").ToString), DataProtection.DataEncryptor(row("Speed").ToString))
                    ' Self-written articles upload on a background thread so the dialog below is
                    ' not held up. IsBackground lets the process exit without waiting for it.
                    Dim tmpThread As New System.Threading.Thread(AddressOf ObjDO.UploadSelfArticle)
                    tmpThread.IsBackground = True
                    tmpThread.Start()
                End If
            End If
        Catch ex As Exception
            ' On failure the message is replaced entirely. On success the dialog shows g_SystemMsg
            ' as the calls above left it.
            g_SystemMsg = "与服务器交换数据失败！" & vbLf & vbLf & "请检查您的电脑是否已经联网，或重新上传！" & "(" & ex.Message & ")"
        End Try
        ' Placed after the Try block, so the cursor is reset on both the success and failure
        ' paths.
        Me.Cursor = Cursors.Default

        ' A server-supplied message is appended after a blank line.
        If sysmessage <> "" Then g_SystemMsg = g_SystemMsg & vbCrLf & vbCrLf & sysmessage
        MessageBox.Show(g_SystemMsg, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The level shown in the status bar may have changed after the update.
        SetStatus()
    End Sub

    Private Sub PicBTmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTmin.MouseDown
        ' MinimumSize must be cleared first, because otherwise the 0x0 size would be clamped up to
        ' the fixed minimum. Together with SendToBack this acts as minimizing, and Activated
        ' restores the size.
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Size = New System.Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub PicBTclose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTclose.MouseDown
        ' The window is hidden, not closed, so the same instance can be shown again later with its
        ' state.
        g_IndexForm.Show()
        Me.Hide()
    End Sub
#End Region


#Region "菜单事件"
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' A single menu item toggles between pausing and resuming the shared music player.
        If g_MusicPlayer.IsPaused() Then
            g_MusicPlayer.ResumePlay()
        Else
            g_MusicPlayer.Pause()
        End If
    End Sub

    '重新登录
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The index window is shown first so that it can own the modal login dialog opened below.
        g_IndexForm.Show()
        Me.Hide()

        Dim fm As Form
        fm = New LoginForm()
        fm.ShowDialog(g_IndexForm)
    End Sub

    '访问网站
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' After opening the site, the window collapses in the same way as the minimize button.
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

    '记忆主菜单
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        g_MemoryMainForm.Show()
        Me.Hide()
    End Sub

    '窗口移动
    Private windowBeginMove As Boolean
    ''' <summary>
    ''' Cursor position in client coordinates at the last mouse event while dragging.
    ''' </summary>
    Private mouseLastPoint As Point
    ''' <summary>
    ''' Movement since the previous event in the current mouse event.
    ''' </summary>
    Private mouseDelta1 As Point
    ''' <summary>
    ''' Movement from the previous event. It is not reset on MouseDown, so it starts at (0,0) only
    ''' for the very first drag.
    ''' </summary>
    Private mouseDelta2 As Point
    Private Sub ReadMainForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        windowBeginMove = True
        ' Client coordinates, which shift whenever the form itself moves.
        mouseLastPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub ReadMainForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        windowBeginMove = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ReadMainForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If windowBeginMove = True Then
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            mouseDelta1 = New Point(e.X - mouseLastPoint.X, e.Y - mouseLastPoint.Y)
            ' The form moves only when the current and previous deltas agree in sign on at least
            ' one axis. For example, (3,0) after (2,1) gives 3*2=6>0, so it moves. (-3,0) after
            ' (3,0) gives -9 and 0, so it does not. With a previous delta of (0,0), the first move
            ' never shifts the form.
            If (mouseDelta1.X * mouseDelta2.X > 0) Or (mouseDelta1.Y * mouseDelta2.Y > 0) Then
                Me.Location = New Point(Me.Location.X + mouseDelta1.X, Me.Location.Y + mouseDelta1.Y)
                ' Stored globally; VisibleChanged reapplies it each time this window is shown or
                ' hidden.
                g_WindowLocation = Me.Location
            End If
            ' The reference point and previous delta are updated whether or not the form moved.
            mouseLastPoint = New Point(e.X, e.Y)
            mouseDelta2 = mouseDelta1
        End If
    End Sub

    Private Sub ReadMainForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' This runs on both showing and hiding, so the position and status bar are refreshed every
        ' time.
        Me.Location = g_WindowLocation
        SetStatus()
    End Sub

    '状态栏：帐号和当前级别（重新登录或上传更新后也要刷新）
    Private Sub SetStatus()
        ' The text is built from globals; the course name at the end is fixed text.
        LBstatus.Text = "帐号：" & g_UserID & "  级别：第" & g_CurrentLevel.level.ToString() & _
        "级（" & g_CurrentLevel.speed.ToString() & "字/分钟）  训练课程： 超级速读训练"
    End Sub

    Private Sub ReadMainForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        '曾经被激活过但被用户将其它窗口置最上面脱离了Activate状态
        Me.TopMost = False
    End Sub

    '在线交流-打招呼
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ' Each contact item below opens its target and then collapses the window in the same way
        ' as the minimize button.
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
        showAbout()
    End Sub

#End Region

End Class
