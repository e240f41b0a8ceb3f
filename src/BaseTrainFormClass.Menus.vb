' Handles the menu, background, article, music, volume and window-drag events shared by the
' training screens. Choosing a background loads embedded images for this form and three global
' forms, and scales them down to 800x600 on narrow screens. Article and music choices are written
' into globals such as g_UseMyArticleFlag, g_UseMyArticleID and g_IndexForm.songindex. The
' m_SetMyArticleFlag and m_SetAudioFlag flags make the next list change get skipped once.
' Navigation handlers show another form and then dispose this one, and the drag handlers store the
' window position in g_WindowLocation, which VisibleChanged applies again.
Imports System
Imports Microsoft.VisualBasic


Partial Public Class BaseTrainFormClass
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' This form's own timer is separate from g_IndexForm.Timer1. Its Tick only sets CBaudiolist to
    ''' g_IndexForm.songindex. Mouse moves switch it on, and clicks on the list toggle it.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

#End Region

    ''' <summary>
    ''' The selected index picks one resource name from each of four arrays, so every array needs an
    ''' entry at each index the combo box offers. m_bgimg1024 and m_bgimg800 are reused for each
    ''' form, so after this runs they hold the memory main form's images.
    ''' </summary>
    Private Sub CBbgimg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        g_BgImgIndex = CBbgimg.SelectedIndex
        m_bgimg1024 = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgTrainForm(g_BgImgIndex)))
        Dim g As System.Drawing.Graphics
        ' Only a primary screen wider than 800 pixels gets the image as loaded. A screen exactly
        ' 800 wide, or narrower, gets a new 800x600 bitmap with the image drawn scaled into it.
        ' Only the width is tested.
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = m_bgimg1024
        Else
            m_bgimg800 = New System.Drawing.Bitmap(800, 600)
            g = System.Drawing.Graphics.FromImage(m_bgimg800)
            g.DrawImage(m_bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            Me.BackgroundImage = m_bgimg800
        End If
        '修改训练首页背景
        m_bgimg1024 = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgIndexForm(g_BgImgIndex)))
        ' The same width test and scaling apply to the index form. The bitmap assigned here stays
        ' on that form after the fields move on to the next image.
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width > 800 Then
            g_IndexForm.BackgroundImage = m_bgimg1024
        Else
            m_bgimg800 = New System.Drawing.Bitmap(800, 600)
            g = System.Drawing.Graphics.FromImage(m_bgimg800)
            g.DrawImage(m_bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            g_IndexForm.BackgroundImage = m_bgimg800
        End If

        '修改非训练页面背景
        m_bgimg1024 = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgReadMainForm(g_BgImgIndex)))
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width > 800 Then
            g_ReadMainForm.BackgroundImage = m_bgimg1024
        Else
            m_bgimg800 = New System.Drawing.Bitmap(800, 600)
            g = System.Drawing.Graphics.FromImage(m_bgimg800)
            g.DrawImage(m_bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            g_ReadMainForm.BackgroundImage = m_bgimg800
        End If
        'g_MemoryMainForm
        m_bgimg1024 = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgMemoryMainForm(g_BgImgIndex)))
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width > 800 Then
            g_MemoryMainForm.BackgroundImage = m_bgimg1024
        Else
            m_bgimg800 = New System.Drawing.Bitmap(800, 600)
            g = System.Drawing.Graphics.FromImage(m_bgimg800)
            g.DrawImage(m_bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            g_MemoryMainForm.BackgroundImage = m_bgimg800
        End If
    End Sub

    ''' <summary>
    ''' The old picture is disposed only after the new one is assigned, so the PictureBox never
    ''' holds a disposed image. MouseLeave swaps back in the same order.
    ''' </summary>
    Private Sub Piclogo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaySoundFile("notify.wav")
        Dim oldimg As System.Drawing.Image = Me.PicLogo.Image
        Me.PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("小海豚.gif"))
        If oldimg IsNot Nothing Then oldimg.Dispose()
        ToolTip1.SetToolTip(Me.PicLogo, "嘿！您好，我是明睿速读记忆精灵！" & vbCrLf & _
        vbCrLf & _
        "欢迎您进入明睿速读记忆训练课堂！" & vbCrLf & vbCrLf & _
        "提示：点击我可以做一些高级操作哦！")
    End Sub

    Private Sub Piclogo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oldimg As System.Drawing.Image = Me.PicLogo.Image
        Me.PicLogo.Image = New System.Drawing.Bitmap(GetEmbeddedResource("海豚精灵.png"))
        If oldimg IsNot Nothing Then oldimg.Dispose()
    End Sub

    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The point (10, 60) is relative to PicLogo, not to the form.
        Me.ContextMenu1.Show(Me.PicLogo, New Point(10, 60))
    End Sub

    '添加自备文章
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog runs modally, so SetMyArticle is called only after it has closed and been
        ' disposed.
        Dim addarticleform As New AddArticleForm
        addarticleform.ShowDialog(Me)
        addarticleform.Dispose()
        SetMyArticle()
    End Sub

    Private Sub CBmyarticle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objDO As New DataOperator
        ' With no user articles the check box is forced off before its state is copied. The list
        ' then stays disabled and g_UseMyArticleFlag becomes False.
        If objDO.GetAllUserArticle.Rows.Count = 0 Then
            MessageBox.Show("你没有可用的自备训练文章，请点击右下角海豚精灵，按提示添加自备文章！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            CBmyarticle.Checked = False
        End If
        CBmyarticlelist.Enabled = CBmyarticle.Checked
        g_UseMyArticleFlag = CBmyarticle.Checked
        ' A two-space string with m_IndexPo set to 2 puts the position at the string's end.
        ' CBmyarticlelist_Click sets the same state.
        m_ArticleString = "  "
        m_IndexPo = 2
    End Sub

    '选择自备文章
    Private Sub CBmyarticlelist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A set m_SetMyArticleFlag marks a change made by code, so that one change is ignored and
        ' the flag is cleared. A user change stores the chosen article ID and moves m_IndexPo to
        ' the end of m_ArticleString, for example 2 right after a reset to two spaces.
        If Not m_SetMyArticleFlag Then
            g_UseMyArticleID = CBmyarticlelist.SelectedValue
            m_IndexPo = m_ArticleString.Length
        End If
        m_SetMyArticleFlag = False
    End Sub

    '添加背景音乐
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim addaudioform As New AddAudioForm
        Try
            ' The index form's timer and the player are stopped before the modal dialog opens, and
            ' are only restarted if songs exist afterwards.
            g_IndexForm.Timer1.Stop()
            g_IndexForm.Timer1.Enabled = False
            g_MusicPlayer.StopPlayer()
            addaudioform.ShowDialog(Me)
            g_IndexForm.GetSongFileNames()
            CBaudiolist.Items.Clear()
            ' If songs is still Nothing after reloading, music is turned off. Otherwise the list
            ' is rebuilt, the first song is selected and played from index 0, and the index form's
            ' timer restarts.
            If g_IndexForm.songs Is Nothing Then
                CBbgaudio.Checked = False
                CBaudiolist.Enabled = False
            Else
                For Each s As String In g_IndexForm.songs
                    ' Keeps only the text after the last backslash or slash, so "C:\music\a.wma"
                    ' becomes "a.wma". A name with neither stays whole, since LastIndexOfAny gives -1.
                    CBaudiolist.Items.Add(s.Remove(0, s.LastIndexOfAny("\/") + 1))
                Next
                Me.CBaudiolist.SelectedIndex = 0
                CBbgaudio.Checked = True
                CBaudiolist.Enabled = True
                g_IndexForm.songindex = 0
                g_MusicPlayer.Play(g_IndexForm.songs(g_IndexForm.songindex))
                g_IndexForm.Timer1.Enabled = True
                g_IndexForm.Timer1.Start()
            End If
            ' The volume buttons follow the check box: their range rules apply when music is on,
            ' and both are disabled when it is off.
            If CBbgaudio.Checked Then
                SetVolumeBtnStatus()
            Else
                btnDecreaseVolume.Enabled = False
                btnIncreaseVolume.Enabled = False
            End If
        Catch ex As Exception
            ' An exception from the dialog, the reload or the player is only shown as a message.
            ' Finally still disposes the dialog.
            MsgBox(ex.Message)
        Finally
            addaudioform.Dispose()
        End Try
    End Sub


    Private Sub CBbgaudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With no song list, the check box is switched back off and the index form's timer stops.
        ' Otherwise, checking the box resumes a paused player or starts the current song, and
        ' unchecking it pauses. The index form's timer is enabled in both of those branches.
        If g_IndexForm.songs Is Nothing Then
            MessageBox.Show("你没有可用的背景音乐，请点击右下角海豚精灵，按提示添加背景音乐！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            CBbgaudio.Checked = False
            btnIncreaseVolume.Enabled = False
            btnDecreaseVolume.Enabled = False
            g_IndexForm.Timer1.Enabled = False
            g_IndexForm.Timer1.Stop()
        Else
            If CBbgaudio.Checked Then
                If g_MusicPlayer.IsPaused() Then
                    g_MusicPlayer.ResumePlay()
                Else
                    g_MusicPlayer.Play(g_IndexForm.songs(g_IndexForm.songindex))
                End If
                SetVolumeBtnStatus()
                g_IndexForm.Timer1.Enabled = True
                g_IndexForm.Timer1.Start()
            Else
                g_MusicPlayer.Pause()
                btnIncreaseVolume.Enabled = False
                btnDecreaseVolume.Enabled = False
                g_IndexForm.Timer1.Enabled = True
                g_IndexForm.Timer1.Start()
            End If
        End If
        ' The song list can be used only while music is on.
        CBaudiolist.Enabled = CBbgaudio.Checked
    End Sub

    Private Sub CBaudiolist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' m_SetAudioFlag skips one change made by code. A song is replayed only when the index
        ' really differs. So when Timer1_Tick sets SelectedIndex equal to songindex, the current
        ' song does not restart.
        If Not m_SetAudioFlag Then
            If g_IndexForm.songindex <> CBaudiolist.SelectedIndex Then
                g_IndexForm.songindex = CBaudiolist.SelectedIndex
                g_MusicPlayer.Play(g_IndexForm.songs(g_IndexForm.songindex))
            End If
        End If
        m_SetAudioFlag = False
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The index form is shown before this form is disposed. The login dialog then opens
        ' modally, owned by the index form.
        g_IndexForm.Show()
        Me.Dispose()

        Dim loginform As New LoginForm

        loginform.ShowDialog(g_IndexForm)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' After the call the form is shrunk to zero size and sent behind other windows rather than
        ' closed. The handlers from MenuItem24 to MenuItem28 repeat these three steps.
        OpenJintWeb()
        Me.MinimumSize = New Drawing.Size(0, 0)
        Me.Size = New Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ExitNow()
    End Sub

    ''' <summary>
    ''' Clicking the list resets the read position the same way CBmyarticle_Click does.
    ''' </summary>
    Private Sub CBmyarticlelist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_ArticleString = "  "
        m_IndexPo = 2
    End Sub

    '在训练的时候，切换到训练首页
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ClickOk runs before the switch. Then the target global form is shown and this one is
        ' disposed, in the same order as the read and memory page handlers.
        ClickOk()

        g_IndexForm.Show()

        Me.Dispose()
    End Sub

    '在训练的时候，切换到速读首页
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickOk()

        g_ReadMainForm.Show()

        Me.Dispose()
    End Sub

    '在训练的时候，切换到记忆首页
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickOk()

        g_MemoryMainForm.Show()

        Me.Dispose()
    End Sub

    '视幅训练
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The training name is set before the check, so it changes even when
        ' CheckArticleUesedTimes returns something other than 1 and no form opens. MenuItem21 sets
        ' its name only after the check passes.
        g_CurrentTrainName = g_EYESHOT
        Dim ObjDo As New DataOperator
        If ObjDo.CheckArticleUesedTimes("短篇类") = 1 Then

            Dim trainforeyeshot As New TrainForEyeShot

            trainforeyeshot.Show()
            Me.Dispose()
        End If
    End Sub

    '焦点移动
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        g_CurrentTrainName = g_FOCUSMOVE
        Dim ObjDO As New DataOperator
        If ObjDO.CheckArticleUesedTimes("短篇类") = 1 Then
            Dim trainforfocusmove As New TrainForFocusMove

            trainforfocusmove.Show()

            Me.Dispose()
        End If
    End Sub

    '速度实战
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        g_CurrentTrainName = g_WHOLEFEELING
        Dim ObjDo As New DataOperator
        If ObjDo.CheckArticleUesedTimes("阅读类") = 1 Then
            Dim TrainForWholefeeling As New TrainForWholeFeeling
            TrainForWholefeeling.Show()

            Me.Dispose()
        End If
    End Sub

    '水平测试
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ObjDO As New DataOperator
        If ObjDO.CheckArticleUesedTimes("测试类") = 1 Then
            Dim trainfortest As New TrainForTest
            g_CurrentTrainName = g_READTEST
            trainfortest.Show()

            Me.Dispose()
        End If
    End Sub

    Private Sub btnDecreaseVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Each click moves the volume by 100. SetVolumeBtnStatus then disables the button at the
        ' end of the range.
        g_MusicPlayer.SetVolume(g_MusicPlayer.GetVolume - 100)
        SetVolumeBtnStatus()
    End Sub

    Private Sub SetVolumeBtnStatus()
        Dim iCurrentVolumeValue As Object
        iCurrentVolumeValue = g_MusicPlayer.GetVolume
        ' Both buttons are on strictly between 100 and 1000. At 100 or below only
        ' btnIncreaseVolume stays on, and at 1000 or above only btnDecreaseVolume does. With steps of
        ' 100, nine steps take 1000 down to 100.
        If iCurrentVolumeValue <= 100 Then
            Me.btnDecreaseVolume.Enabled = False
            Me.btnIncreaseVolume.Enabled = True
        Else
            If iCurrentVolumeValue >= 1000 Then
                Me.btnDecreaseVolume.Enabled = True
                Me.btnIncreaseVolume.Enabled = False
            Else
                Me.btnDecreaseVolume.Enabled = True
                Me.btnIncreaseVolume.Enabled = True
            End If
        End If
        ' Focus moves to whichever button is still enabled, so focus does not stay on a button
        ' that a step has just disabled.
        If Me.btnDecreaseVolume.Enabled = False Then
            Me.btnIncreaseVolume.Focus()
        End If
        If Me.btnIncreaseVolume.Enabled = False Then
            Me.btnDecreaseVolume.Focus()
        End If
    End Sub

    Private Sub btnIncreaseVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        g_MusicPlayer.SetVolume(g_MusicPlayer.GetVolume + 100)
        SetVolumeBtnStatus()
    End Sub

    ''' <summary>
    ''' These hold the last loaded image and its 800x600 scaled copy. Each background change
    ''' overwrites them.
    ''' </summary>
    Protected m_bgimg1024 As System.Drawing.Image
    Protected m_bgimg800 As System.Drawing.Image
    ''' <summary>
    ''' m_ArticleString and m_IndexPo hold the article text and a position in it. The article
    ''' handlers reset them to two spaces and 2.
    ''' </summary>
    Protected m_ArticleString As String
    Protected m_IndexPo As Integer
    ' One generator for all the draws of a screen: generators made in quick succession share a
    ' time seed and give the same numbers.
    Protected m_Random As New Random

    ''' <summary>
    ''' MouseDown sets windowBeginMove and MouseUp clears it. mouseLastPoint is the last cursor
    ''' point in form coordinates. mouseDelta1 is the current step and mouseDelta2 is the previous
    ''' one.
    ''' </summary>
    Public windowBeginMove As Boolean
    Public mouseLastPoint As System.Drawing.Point
    Public mouseDelta1 As System.Drawing.Point
    Public mouseDelta2 As System.Drawing.Point

    Private Sub BaseTrainFormClass_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        windowBeginMove = True
        mouseLastPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub BaseTrainFormClass_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        windowBeginMove = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BaseTrainFormClass_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If windowBeginMove = True Then
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll

            ' e is relative to the form, and the form itself moves on each step. So each delta is
            ' measured against the point saved after the previous move.
            mouseDelta1 = New Point(e.X - mouseLastPoint.X, e.Y - mouseLastPoint.Y)

            ' The form moves only when this step and the previous one have the same sign on at
            ' least one axis. For example, steps (3,0) then (2,0) move it by (2,0). The first step
            ' ever, with mouseDelta2 still (0,0), does not move it.
            If mouseDelta1.X * mouseDelta2.X > 0 Or mouseDelta1.Y * mouseDelta2.Y > 0 Then
                Me.Location = New Point(Me.Location.X + mouseDelta1.X, Me.Location.Y + mouseDelta1.Y)
                ' The location is saved in the shared g_WindowLocation, so VisibleChanged on any
                ' form using it opens that form at the same place.
                g_WindowLocation = Me.Location
            End If
            mouseLastPoint = New Point(e.X, e.Y)
            mouseDelta2 = mouseDelta1
        End If

        ' Any mouse move over the form turns Timer1 back on if a list click had turned it off.
        If Not Timer1.Enabled Then
            Timer1.Enabled = True
            Timer1.Start()
        End If

    End Sub

    Private Sub BaseTrainFormClass_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' VisibleChanged fires on both show and hide, and each time the form is put at the shared
        ' location.
        Me.Location = g_WindowLocation

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not g_IndexForm.songs Is Nothing Then
            ' Length is checked before the compare. Setting SelectedIndex raises
            ' CBaudiolist_SelectedIndexChanged, but there the index is equal, so nothing is
            ' replayed.
            If g_IndexForm.songs.Length > 0 AndAlso g_IndexForm.songindex <> CBaudiolist.SelectedIndex Then
                CBaudiolist.SelectedIndex = g_IndexForm.songindex
            End If
        End If
    End Sub

    Private Sub CBaudiolist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each click toggles Timer1. While the timer is off, Tick does not reset the list
        ' selection to g_IndexForm.songindex.
        If Timer1.Enabled Then
            Timer1.Enabled = False
            Timer1.Stop()
        Else
            Timer1.Enabled = True
            Timer1.Start()
        End If
    End Sub

    Private Sub BaseTrainFormClass_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' TopMost is dropped whenever the form loses activation, so other windows can cover it.
        Me.TopMost = False
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TalkWithPage()
        Me.MinimumSize = New Drawing.Size(0, 0)
        Me.Size = New Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TalkWithQQ1()
        Me.MinimumSize = New Drawing.Size(0, 0)
        Me.Size = New Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TalkWithQQ2()
        Me.MinimumSize = New Drawing.Size(0, 0)
        Me.Size = New Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TalkWithMsn()
        Me.MinimumSize = New Drawing.Size(0, 0)
        Me.Size = New Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub
    Private Sub MenuItem28_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenBbs()
        Me.MinimumSize = New Drawing.Size(0, 0)
        Me.Size = New Drawing.Size(0, 0)
        Me.SendToBack()
    End Sub


    Private Sub MenuItem29_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showAbout()
    End Sub

End Class
