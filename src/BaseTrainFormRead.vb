''' <summary>
''' 阅读类训练（速读实战、水平测试）的基类：文章显示在RTBwords中，每次跳跃把后面一块文字标成提示条颜色，
''' 标记读到可见页之外时文字上移一页。
''' </summary>
Public Class BaseTrainFormRead
    Inherits BaseTrainFormClass

    ' 当前字号下文字框每行约能放的字数（"翻页"时一次标记整行）
    Protected m_CurWordsNumPerRow As Integer
    ' 文字已上移的总高度（像素）
    Protected m_CurMoveTotalHeight As Integer
    ' 本次训练的每次字数，翻页后用它恢复被"翻页"改大的m_WordNum
    Private m_StartWordNum As Integer

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 取下一篇文章放入文字框，从头开始标记
    ''' </summary>
    Protected Sub DoWithArticleStr()
        ' The read position and the upward shift are both reset before MoveText, so the new
        ' article starts unmarked with the text box back at the top of the panel.
        m_ArticleString = GetNextArticle("阅读类", True)
        RTBwords.Text = m_ArticleString
        m_IndexPo = 0
        m_CurMoveTotalHeight = 0
        MoveText()
        ' Each character is treated as roughly as wide as the font is high, and integer division
        ' drops any part-character. For example, a 600-pixel client width with a 20-pixel font
        ' gives 30 characters per row. This value is recomputed only here, not when the font
        ' changes.
        m_CurWordsNumPerRow = RTBwords.ClientSize.Width \ RTBwords.Font.Height
    End Sub

    ''' <summary>
    ''' 文字框上移m_CurMoveTotalHeight并同样加高，读过的各页仍在框内，选中文字时框内不会自行滚动
    ''' </summary>
    Private Sub MoveText()
        ' A negative Top slides the text up by the amount already read, and the added height keeps
        ' the bottom edge level with the panel's bottom. For example, after a 300-pixel shift with
        ' a 400-pixel panel, Top is -300 and Height is 700.
        RTBwords.Top = -m_CurMoveTotalHeight
        RTBwords.Height = PanelTrainArea.Height + m_CurMoveTotalHeight
    End Sub

    Protected Overrides Sub ClickStartOrStop()
        ' Any of the four start captions begins a run, and every other caption, such as the stop
        ' caption, stops it.
        If m_ButtonText = "开始训练" Or m_ButtonText = "再练一次" Or m_ButtonText = "开始测试" Or m_ButtonText = "再测一次" Then
            m_ButtonText = "停止"
            EnableButton(False)
            PicBTstart.Enabled = True
            PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
            m_EyeStop = g_CurrentLevel.eyestop
            m_EyeJump = g_CurrentLevel.eyejump
            m_WordNum = g_CurrentLevel.wordsnum
            m_RowNum = g_CurrentLevel.rowsnum
            ' 速读实战的练习3、4（单行字数大于20时练习2也是）用高两级的参数，与课程安排中显示的一致
            If g_CurrentTrainName = g_WHOLEFEELING And (g_CurrentClassNum >= 3 Or (g_CurrentClassNum = 2 And g_CurrentLevel.wordsnum > 20)) And g_CurrentLevel.level <= 61 Then
                Dim foundrows() As DataRow
                foundrows = g_SpeedLevelTabel.Select("LevelID=" & (g_CurrentLevel.level + 2).ToString())
                m_EyeStop = CInt(foundrows(0)("eyestop"))
                m_EyeJump = CInt(foundrows(0)("eyejump"))
                m_WordNum = CInt(foundrows(0)("wordsnum"))
                m_RowNum = CInt(foundrows(0)("rowsnum"))
            End If
            m_StartWordNum = m_WordNum
            stoptimer.Interval = m_EyeStop
            skiptimer.Interval = m_EyeJump
            ' 训练时间内的闪现次数
            m_TotalLoopTimesForPerTrain = CInt(m_TrainCycle * 60000) \ (m_EyeStop + m_EyeJump)

            ' The base text colour is taken from LBword, and DoEyeStop later repaints read text
            ' back to this colour.
            RTBwords.ForeColor = LBword.BackColor
            DoWithArticleStr()
            skiptimer.Enabled = True
            skiptimer.Start()
        Else
            StopTrain()
        End If
    End Sub

    Protected Overrides Sub BeginTrain()
        ' The block is one group of wordsnum × rowsnum characters, cut short at the end of the
        ' text. For example, 10 × 2 = 20 characters with 15 characters left marks 15. At the very
        ' end it marks 0.
        Dim tmpLen As Integer = Math.Min(m_WordNum * m_RowNum, RTBwords.Text.Length - m_IndexPo)
        RTBwords.Select(m_IndexPo, tmpLen)
        RTBwords.SelectionColor = LBfore.BackColor
        m_IndexPo += tmpLen
        ' 下一块文字已不在可见页内时，文字上移一页，并恢复被"翻页"加快的间隔和字数
        If m_IndexPo < RTBwords.Text.Length AndAlso RTBwords.GetPositionFromCharIndex(m_IndexPo).Y - m_CurMoveTotalHeight + RTBwords.Font.Height > PanelTrainArea.Height Then
            m_CurMoveTotalHeight = RTBwords.GetPositionFromCharIndex(m_IndexPo).Y
            MoveText()
            stoptimer.Interval = m_EyeStop
            skiptimer.Interval = m_EyeJump
            m_WordNum = m_StartWordNum
        End If
        ' 跳跃间隔为1毫秒（翻页中）时不播放声音
        If Me.CKaudio.Checked And skiptimer.Interval <> 1 Then
            PlaySoundFile("click.wav")
        End If
        ' The jump phase ends here and the stop phase starts, so the two timers never run
        ' together.
        skiptimer.Enabled = False
        skiptimer.Stop()
        stoptimer.Enabled = True
        stoptimer.Start()
    End Sub

    ''' <summary>
    ''' 清除标记并切换计时器；次数为0时结束训练
    ''' </summary>
    Protected Overrides Sub DoEyeStop()
        ' Everything from the start of the text up to the read position is repainted in the base
        ' colour, which clears the highlight on all blocks marked so far.
        RTBwords.Select(0, m_IndexPo)
        RTBwords.SelectionColor = RTBwords.ForeColor
        MyBase.DoEyeStop()
        If m_TotalLoopTimesForPerTrain = 0 Then
            StopTrain()
        End If
    End Sub

    Protected Overrides Sub SetFontSize()
        MyBase.SetFontSize()
        ' m_CurWordsNumPerRow keeps its old value until the next article is loaded.
        RTBwords.Font = New Font(RTBwords.Font.Name, CBfont.SelectedItem)
    End Sub
End Class
