Partial Public Class supermain

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#Region "定义变量"

    ''' <summary>
    ''' 当前记忆训练方法：0 奇像顺序法，1 思维导图法（由MemoryMainForm在Show之前设置）
    ''' </summary>
    Public m_CurMemoryTrain As Integer = 0
    ''' <summary>
    ''' Both arrays are indexed by m_CurMemoryTrain, which must therefore be 0 or 1 before Load
    ''' runs.
    ''' </summary>
    Dim m_MemoryTrainName As String() = {"奇像顺序法", "思维导图法"}
    Dim m_MemoryTrainPage As String() = {"qxsx\01.html", "swdt\01.html"}

    '设置背景图片大小
    Dim bgimg1024 As Image = New System.Drawing.Bitmap(GetEmbeddedResource(g_BgMemoryTrainForm(g_BgImgIndex)))
    ''' <summary>
    ''' Built only when the screen is 800 pixels wide or less, as bgimg1024 redrawn at 800x600.
    ''' </summary>
    Dim bgimg800 As Image
    ''' <summary>
    ''' Fixed size saved at Load; Activated restores it after the minimize button shrinks the form
    ''' to 0x0.
    ''' </summary>
    Dim m_CurrentSize As System.Drawing.Size
#End Region

    Private Sub supermain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LBstatus.Text = "帐号：" & g_UserID & "  级别：第" & g_CurrentLevel.level.ToString() & _
        "级（" & g_CurrentLevel.speed.ToString() & "字/分钟）  训练课程： 超级记忆训练－" & m_MemoryTrainName(m_CurMemoryTrain)

        ' Minimum and maximum are set equal in both branches, so the form keeps one fixed size.
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = bgimg1024
            Me.MinimumSize = New System.Drawing.Size(1024, 768)
            MaximumSize = MinimumSize
        Else
            bgimg800 = New System.Drawing.Bitmap(800, 600)
            Dim g As Graphics = Graphics.FromImage(bgimg800)
            g.DrawImage(bgimg1024, 0, 0, 800, 600)
            g.Dispose()
            Me.BackgroundImage = bgimg800
            Me.MinimumSize = New System.Drawing.Size(800, 600)
            MaximumSize = MinimumSize

            'VS2003/2005窗体自动适应分辨率变化
            Dim ctrl As Control
            ' Only top-level controls are scaled by 800/1024 = 0.78125; controls inside them keep
            ' their own size and position. Results round to integers, e.g. Left 100 becomes 78.
            For Each ctrl In Me.Controls()
                With ctrl
                    .Width = .Width * 0.78125
                    .Height = .Height * 0.78125
                    .Left = .Left * 0.78125
                    .Top = .Top * 0.78125
                End With
            Next
        End If

        Me.Size = Me.MaximumSize
        m_CurrentSize = Me.Size

        UCiexplorer1.UCieNavigateTo(m_MemoryTrainPage(m_CurMemoryTrain))
        '只有思维导图法有参考答案
        BTanswer.Visible = (m_CurMemoryTrain = 1)

    End Sub

    Private Sub supermain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Size = m_CurrentSize
        ' Kept on top only while active; Deactivate clears it so other windows can come forward.
        Me.TopMost = True
    End Sub

    Private Sub supermain_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.TopMost = False
    End Sub

    Private Sub supermain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Every show or hide moves the form to g_WindowLocation, which dragging keeps up to date.
        Me.Location = g_WindowLocation
    End Sub

    '思维导图法参考答案
    Private Sub BTanswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTanswer.Click
        Dim fm As New SWDTanwser
        fm.UCiexplorer1.UCieNavigateTo("swdt\da.html")
        ' ShowDialog doesn't dispose the form on close, so it is disposed here.
        fm.ShowDialog(Me)
        fm.Dispose()
    End Sub

#Region "最小化与返回"
    Private Sub PicBTmin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTmin.MouseEnter
        PicBTmin.Image = New System.Drawing.Bitmap(GetEmbeddedResource("最小化b.png"))
    End Sub
    Private Sub PicBTmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTmin.MouseDown
        PicBTmin.Image = New System.Drawing.Bitmap(GetEmbeddedResource("最小化a.png"))
        ' Minimizing is imitated: MinimumSize is dropped so Size can reach 0x0, and the form goes
        ' behind others; Activated restores the size but not MinimumSize.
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
        g_MemoryMainForm.Show()
        ' This instance is disposed, so showing the course again needs a new supermain.
        Me.Dispose()
    End Sub
    Private Sub PicBTclose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBTclose.MouseLeave
        PicBTclose.Image = New System.Drawing.Bitmap(GetEmbeddedResource("退出a.png"))
    End Sub
#End Region

#Region "窗口移动"
    Private windowBeginMove As Boolean
    Private mouseLastPoint As Point
    Private mouseDelta1 As Point
    Private mouseDelta2 As Point
    Private Sub supermain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Only presses on the form itself start a drag; child controls take their own mouse
        ' events.
        windowBeginMove = True
        mouseLastPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub supermain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        windowBeginMove = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub supermain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If windowBeginMove = True Then
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            ' e is in form coordinates, which shift as the form moves, so each delta is the
            ' pointer's motion relative to the window since the last event.
            mouseDelta1 = New Point(e.X - mouseLastPoint.X, e.Y - mouseLastPoint.Y)
            ' Moves only when this delta and the previous one agree in sign on X or Y; e.g. (3,0)
            ' after (2,1) gives 3*2 > 0 and moves by (3,0), while a reversal or zero delta skips
            ' the step.
            If (mouseDelta1.X * mouseDelta2.X > 0) Or (mouseDelta1.Y * mouseDelta2.Y > 0) Then
                Me.Location = New Point(Me.Location.X + mouseDelta1.X, Me.Location.Y + mouseDelta1.Y)
                g_WindowLocation = Me.Location
            End If
            mouseLastPoint = New Point(e.X, e.Y)
            mouseDelta2 = mouseDelta1
        End If
    End Sub
#End Region

End Class
