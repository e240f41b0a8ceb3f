''' <summary>
''' A WinForms form that runs a reading-speed test and changes its picture buttons as the test moves
''' on. Each button's image ends in "a" when usable, "d" when disabled and "b" on hover. Starting a
''' test first checks the stored count of valid tests, then throws away any earlier question form
''' and defers to the base ClickStartOrStop. When DoEyeStop finds that the whole text has been
''' shown, the question button is enabled and the question dialog opens. An OK from that dialog
''' enables viewing the original article, which is read from the database and decrypted. frmQuestion
''' is the one piece of state that links these steps: it lives from the end of one run until the
''' next start.
''' </summary>
Public Class TrainForTest

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Kept between calls so the question button reopens the same, already answered form.
    ''' ClickStartOrStop disposes it and sets it to Nothing when a new test starts.
    ''' </summary>
    Private frmQuestion As TestQuestion
    Private Sub TrainForTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormOnLoad()

        CBmyarticle.Checked = False
        CBmyarticle.Enabled = False
        CBmyarticlelist.Enabled = False
        MenuItem2.Enabled = False
        MenuItem21.Enabled = False
        ' g_CurrentClassNum is 1-based, so class 1 reads entry 0 of ReadTestClass.
        LBstatus.Text = "帐号：" & UserInfoModule.g_UserID & "  级别：第" & UserInfoModule.g_CurrentLevel.level.ToString & "级（" & UserInfoModule.g_CurrentLevel.speed.ToString & "字/分钟）  测试：" & UserInfoModule.ReadTestClass(UserInfoModule.g_CurrentClassNum - 1)

        PicBTstart.Image = New System.Drawing.Bitmap(GetEmbeddedResource("开始测试a.png"))
        m_ButtonText = "开始测试"
        RTBwords.Text = ""
        PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文d.png"))
        PicBTarticle.Enabled = False
        PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题d.png"))
        PicBTquestion.Enabled = False
        LBnextpage.Location = New System.Drawing.Point(PanelTrainArea.Width - LBnextpage.Width, PanelTrainArea.Height - LBnextpage.Height)
        LBnextpage.Visible = False

        ' The back and next test buttons are shown only when the level's wordsnum is 20 or less.
        If UserInfoModule.g_CurrentLevel.wordsnum > 20 Then
            PicBTback.Visible = False
            PicBTnext.Visible = False
        Else
            PicBTback.Visible = True
            PicBTnext.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' direct is added to the class number, so 0 keeps the same test. In that case only the start
    ''' image changes, to the retry picture, and m_ButtonText is left as it was. A nonzero value
    ''' resets the start, article and question buttons to their fresh state.
    ''' </summary>
    Protected Overrides Sub BackOrNextItem(ByVal direct As Integer)
        UserInfoModule.g_CurrentClassNum += direct
        LBstatus.Text = "帐号：" & UserInfoModule.g_UserID & "  级别：第" & UserInfoModule.g_CurrentLevel.level.ToString & "级（" & UserInfoModule.g_CurrentLevel.speed.ToString & "字/分钟）  测试：" & UserInfoModule.ReadTestClass(UserInfoModule.g_CurrentClassNum - 1)
        If direct = 0 Then
            PicBTstart.Image = New System.Drawing.Bitmap(GetEmbeddedResource("再测一次a.png"))
        Else
            m_ButtonText = "开始测试"
            PicBTstart.Image = New System.Drawing.Bitmap(GetEmbeddedResource("开始测试a.png"))
            PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文d.png"))
            PicBTarticle.Enabled = False
            PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题d.png"))
            PicBTquestion.Enabled = False
        End If

        ' Together with the two checks below, this enables back and next at the edges of the list.
        ' With 5 classes, number 1 disables back, number 5 disables next, and numbers 2 to 4
        ' enable both.
        If UserInfoModule.g_CurrentClassNum > 1 And UserInfoModule.g_CurrentClassNum < UserInfoModule.ReadTestClass.Length Then
            PicBTback.Enabled = True
            PicBTback.Image = New System.Drawing.Bitmap(GetEmbeddedResource("横向测试a.png"))
            PicBTnext.Enabled = True
            PicBTnext.Image = New System.Drawing.Bitmap(GetEmbeddedResource("纵向测试a.png"))
        End If
        If UserInfoModule.g_CurrentClassNum = 1 Then
            PicBTback.Enabled = False
            PicBTback.Image = New System.Drawing.Bitmap(GetEmbeddedResource("横向测试d.png"))
            PicBTnext.Enabled = True
            PicBTnext.Image = New System.Drawing.Bitmap(GetEmbeddedResource("纵向测试a.png"))
        End If
        If UserInfoModule.g_CurrentClassNum = UserInfoModule.ReadTestClass.Length Then
            PicBTnext.Enabled = False
            PicBTnext.Image = New System.Drawing.Bitmap(GetEmbeddedResource("纵向测试d.png"))
            PicBTback.Enabled = True
            PicBTback.Image = New System.Drawing.Bitmap(GetEmbeddedResource("横向测试a.png"))
        End If
    End Sub
    Private Sub PicBTquestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTquestion.Click
        ShowQuestionForm()
    End Sub
    Private Sub ShowQuestionForm00()
        If frmQuestion Is Nothing Then
            frmQuestion = New TestQuestion
            Dim waitingform As New WaitingForm
            waitingform.Show()
            Application.DoEvents()

            frmQuestion.Show()
            waitingform.Dispose()
        Else
            frmQuestion.Select()
        End If
    End Sub
    ''' <summary>
    ''' The browser control and the next-page label are hidden while the modal dialog is up. The
    ''' waiting form is shown, and DoEvents lets it paint, before a TestQuestion may be built.
    ''' </summary>
    Private Sub ShowQuestionForm()
        Dim waitingform As New WaitingForm
        LBnextpage.Visible = False
        UCiexplorer1.Visible = False
        waitingform.Show()
        Application.DoEvents()

        If frmQuestion Is Nothing Then
            frmQuestion = New TestQuestion
        ElseIf frmQuestion.m_TestedNum1 + frmQuestion.m_TestedNum2 = 20 + frmQuestion.m_TotalTestNum1 Then
            frmQuestion.BTok1.Text = "关   闭"
            frmQuestion.BTok1.DialogResult = System.Windows.Forms.DialogResult.None
            frmQuestion.BTok2.Text = "关   闭"
            frmQuestion.BTok2.DialogResult = System.Windows.Forms.DialogResult.None
        End If

        waitingform.Dispose()
        ' Only an OK result enables viewing the original article. Any other result leaves it
        ' disabled.
        If frmQuestion.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文a.png"))
            PicBTarticle.Enabled = True
        End If
        UCiexplorer1.Visible = True
        Me.Select()
    End Sub

    ''' <summary>
    ''' Both arguments are ignored. The base is always asked for the test category with replacecrlf
    ''' set to False.
    ''' </summary>
    Protected Overrides Function GetNextArticle(ByVal classtype As String, ByVal replacecrlf As Boolean) As String
        Return MyBase.GetNextArticle("测试类", False)
    End Function

    ''' <summary>
    ''' No prompt is shown below g_MUSTTESTNUM, and the method returns True. At or above it, No is
    ''' the default button, and only a No answer returns False.
    ''' </summary>
    Public Function CheckValidTestNumAndContinue() As Boolean
        Dim mydata As New DataOperator
        Dim testnum As Integer
        testnum = mydata.GetValidTestNum
        If testnum >= g_MUSTTESTNUM Then
            If MessageBox.Show("您已经进行了 " & testnum.ToString & " 次有效的水平测试，可以进行""上传更新""，获取新的训练课件了。" & vbCrLf & vbCrLf & "您要继续进行水平测试吗？", "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        Return True
    End Function

    Protected Overrides Sub ClickStartOrStop()
        ' A start or retry label means a new run is starting. Any other label means the running
        ' test is being stopped, with the loop count set to 1.
        If m_ButtonText = "开始测试" Or m_ButtonText = "再测一次" Then
            If CheckValidTestNumAndContinue() = False Then Return
            ' Any earlier question form is dropped so that the new run gets a fresh one.
            If frmQuestion IsNot Nothing Then
                frmQuestion.Dispose()
                frmQuestion = Nothing
            End If
            RTBwords.Visible = False
            RTBwords.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
            RTBwords.Visible = True
            LBnextpage.Visible = True
        Else
            LBnextpage.Visible = False
            m_TotalLoopTimesForPerTrain = 1
        End If


        MyBase.ClickStartOrStop()

        ''''''''''''''''''显示内容区的大小要重新修正'''''''''
        If PanelTrainArea.Width <= RTBwords.Width Then
            PanelTrainArea.Width = RTBwords.Width + 200
            If PanelTrainArea.Width > Panel1.Width Then PanelTrainArea.Width = Panel1.Width
            PanelTrainArea.Location = New System.Drawing.Point((Panel1.Width - PanelTrainArea.Width) / 2, (Panel1.Height - PanelTrainArea.Height) / 2)
            RTBwords.Location = New System.Drawing.Point((PanelTrainArea.Width - RTBwords.Width) / 2, (PanelTrainArea.Height - RTBwords.Height) / 2)
        End If
        ' The label is pinned to the panel's bottom-right corner. After the base call it stays
        ' visible only while skiptimer runs.
        LBnextpage.Location = New System.Drawing.Point(PanelTrainArea.Width - LBnextpage.Width, PanelTrainArea.Height - LBnextpage.Height)
        LBnextpage.Visible = skiptimer.Enabled

        PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文d.png"))
        PicBTarticle.Enabled = False
        PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题d.png"))
        PicBTquestion.Enabled = False
        ' My-scores stays disabled while a run is in progress, which the visible next-page label
        ' shows.
        If LBnextpage.Visible = True Then
            PicBtScore.Image = New System.Drawing.Bitmap(GetEmbeddedResource("我的成绩d.png"))
            PicBtScore.Enabled = False
        Else
            PicBtScore.Image = New System.Drawing.Bitmap(GetEmbeddedResource("我的成绩a.png"))
            PicBtScore.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The loop count is set before the base call: 0 once m_IndexPo has reached the end of the
    ''' text, otherwise 1.
    ''' </summary>
    Protected Overrides Sub DoEyeStop()
        If m_IndexPo >= RTBwords.Text.Length Then
            m_TotalLoopTimesForPerTrain = 0
        Else
            m_TotalLoopTimesForPerTrain = 1
        End If
        MyBase.DoEyeStop()

        ' At the end of the text the article button stays disabled until the question dialog
        ' returns OK. The dialog then opens on its own, without a click.
        If m_IndexPo >= RTBwords.Text.Length Then
            PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题a.png"))
            PicBTquestion.Enabled = True
            PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文d.png"))
            PicBTarticle.Enabled = False

            PicBtScore.Image = New System.Drawing.Bitmap(GetEmbeddedResource("我的成绩a.png"))
            PicBtScore.Enabled = True

            ShowQuestionForm()
        End If
    End Sub
    Private Sub PicBTarticle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTarticle.Click
        ' OleDb binds the ? placeholders by the order the parameters are added, not by their
        ' names. Appending "" turns a Nothing user ID into an empty string.
        Dim mycmd As New OleDb.OleDbCommand("select content from Article where UserID=? and ID=?", UserInfoModule.g_Conn)
        mycmd.Parameters.AddWithValue("@UserID", UserInfoModule.g_UserID & "")
        mycmd.Parameters.AddWithValue("@ID", UserInfoModule.g_ArticleID)
        Dim mystr As String
        Dim readarticle As PopupArticle
        mystr = DataProtection.DataDecryptor(mycmd.ExecuteScalar)
        mycmd.Dispose()

        '把所有的空格删除
        mystr = mystr.Replace(" ", "")

        readarticle = New PopupArticle
        readarticle.RTBarticle.Text = mystr
        ' Keeps the popup's font family and takes the size from the selected item in CBfont.
        readarticle.RTBarticle.Font = New System.Drawing.Font(readarticle.RTBarticle.Font.Name, CBfont.SelectedItem)
        readarticle.ShowDialog(Me)
        readarticle.Dispose()
    End Sub

    Private Sub LBnextpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBnextpage.Click
        ' With both intervals at 1 ms, the timers' next ticks come almost at once. Setting
        ' m_WordNum to the row width skips ahead by a full row.
        skiptimer.Interval = 1
        stoptimer.Interval = 1

        '改变m_wordnum的值
        m_WordNum = m_CurWordsNumPerRow

    End Sub

#Region " 代码隐藏的事件处理程序 "

    ''' <summary>
    ''' Mouse enter plays a click sound and shows the "b" image. Mouse down and mouse leave restore
    ''' the "a" image.
    ''' </summary>
    Private Sub PicBTarticle_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTarticle.MouseEnter
        PlaySoundFile("button.wav")
        PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文b.png"))
    End Sub
    Private Sub PicBTarticle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTarticle.MouseDown
        PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文a.png"))
    End Sub
    Private Sub PicBTarticle_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTarticle.MouseLeave
        PicBTarticle.Image = New System.Drawing.Bitmap(GetEmbeddedResource("查看原文a.png"))
    End Sub
    Private Sub PicBTquestion_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTquestion.MouseEnter
        PlaySoundFile("button.wav")
        PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题b.png"))
    End Sub
    Private Sub PicBTquestion_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBTquestion.MouseDown
        PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题a.png"))
    End Sub
    Private Sub PicBTquestion_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBTquestion.MouseLeave
        PicBTquestion.Image = New System.Drawing.Bitmap(GetEmbeddedResource("测试题a.png"))
    End Sub

    ''' <summary>
    ''' The score form is modal and is disposed as soon as it closes.
    ''' </summary>
    Private Sub PicBtScore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBtScore.Click
        Dim viewscore As New ViewScore
        viewscore.ShowDialog(Me)
        viewscore.Dispose()
    End Sub

    Private Sub PicBtScore_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBtScore.MouseEnter
        PlaySoundFile("button.wav")
        PicBtScore.Image = New System.Drawing.Bitmap(GetEmbeddedResource("我的成绩b.png"))
    End Sub
    Private Sub PicBtScore_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBtScore.MouseDown
        PicBtScore.Image = New System.Drawing.Bitmap(GetEmbeddedResource("我的成绩a.png"))
    End Sub
    Private Sub PicBtScore_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBtScore.MouseLeave
        PicBtScore.Image = New System.Drawing.Bitmap(GetEmbeddedResource("我的成绩a.png"))
    End Sub

#End Region

End Class
