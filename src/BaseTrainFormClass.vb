' Runs a timed reading exercise on a Windows form. A label holding a few rows of article text
' jumps around a panel in a fixed zig-zag, shown for one interval and hidden for the next.
' BeginTrain and DoEyeStop each stop one timer and start the other, and a run lasts until the loop
' count set in ClickStartOrStop runs out. Text reaches the label from GetNextArticle through
' DisplayWords, which keeps the article string and a read position in fields between calls.
' InitFormOnLoad must run first, because it loads the level settings, sizes the form and primes
' the article state; StopTrain ends a run and resets the buttons.
Imports System.Data.OleDb

Partial Public Class BaseTrainFormClass
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Moves the background choice one step forward and wraps at the end of g_BgTrainForm, but only
    ''' when the caption is not the stop text, that is, when no run is going. Example: with 3
    ''' images, index 2 becomes (2 + 1) Mod 3 = 0.
    ''' </summary>
    Private Sub BaseTrainFormClass_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_ButtonText <> "停止" Then
            CBbgimg.SelectedIndex = (CBbgimg.SelectedIndex + 1) Mod g_BgTrainForm.Length
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form once, before any run. The font list is filled before
    ''' SetPersonalValueFromDB is called, and at level 61 or above it is then cut back to its first
    ''' size only.
    ''' </summary>
    Protected Overridable Sub InitFormOnLoad()
        Dim i As Integer
        Dim grf As Graphics
        For i = 0 To m_fontsize.Length - 1
            CBfont.Items.Add(m_fontsize(i))
        Next
        SetPersonalValueFromDB()
        If g_CurrentLevel.level >= 61 Then
            CBfont.Items.Clear()
            CBfont.Items.Add(m_fontsize(0))
            CBfont.SelectedIndex = 0
        End If
        m_TrainCycle = g_TRAINCYCLE
        g_CurrentClassNum = 1
        SetIeContent()

        m_bgimg1024 = New Bitmap(GetEmbeddedResource(g_BgTrainForm(g_BgImgIndex)))
        EnableButton(True)
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化a.png"))
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出a.png"))

        ' Screens wider than 800 pixels get the 1024x768 layout as designed. Smaller screens get
        ' the background redrawn at 800x600 and every control scaled by 0.78125, which is both
        ' 800/1024 and 600/768.
        If Screen.PrimaryScreen.Bounds.Width > 800 Then
            Me.BackgroundImage = m_bgimg1024
            Me.MinimumSize = New Size(1024, 768)
            Me.MaximumSize = Me.MinimumSize
        Else
            m_bgimg800 = New Bitmap(800, 600)
            grf = Graphics.FromImage(m_bgimg800)
            grf.DrawImage(m_bgimg1024, 0, 0, 800, 600)
            grf.Dispose()
            Me.BackgroundImage = m_bgimg800
            Me.MinimumSize = New Size(800, 600)
            Me.MaximumSize = Me.MinimumSize

            ' Every control moves in proportion; for example, Left 512 becomes 400. The two group
            ' boxes keep their size, the title and class labels lose 1.5 points of font, and
            ' PicBTclass is put 2 pixels below GRBsetup's current bottom edge.
            For Each ctrl As System.Windows.Forms.Control In Me.Controls
                With ctrl
                    .Left *= 0.78125
                    .Top *= 0.78125
                End With
                If Not ctrl.Name = "GroupBox1" And Not ctrl.Name = "GRBsetup" Then
                    With ctrl
                        .Width *= 0.78125
                        .Height *= 0.78125
                    End With
                End If
                If ctrl.Name = "LBtitle" Or ctrl.Name = "LBclass" Then
                    With ctrl
                        .Font = New System.Drawing.Font(ctrl.Font.Name, ctrl.Font.Size - 1.5)
                    End With
                End If
                If ctrl.Name = "PicBTclass" Then
                    ctrl.Top = GRBsetup.Top + GRBsetup.Height + 2
                End If
            Next
        End If
        ' Minimum and maximum size are equal, so the form cannot be resized; m_CurrentSize is kept
        ' so Form_Activated can put it back.
        Me.Size = Me.MaximumSize
        m_CurrentSize = Me.Size
        ' 设置初始状态
        m_EyeStop = g_CurrentLevel.eyestop
        m_EyeJump = g_CurrentLevel.eyejump
        m_WordNum = g_CurrentLevel.wordsnum
        m_RowNum = g_CurrentLevel.rowsnum

        m_TrainCycle = g_TRAINCYCLE
        stoptimer.Interval = m_EyeStop
        skiptimer.Interval = m_EyeJump
        ' A two-space article with the read position already at its end makes the first
        ' DisplayWords call treat the text as used up, so it loads a real article.
        m_ArticleString = "  "
        m_IndexPo = m_ArticleString.Length

        SetMyArticle()
        SetAudio()
        ToolTip1.SetToolTip(Me.PicLogo, "嘿！您好，我是精英特速读记忆精灵！" & vbCrLf & vbCrLf & _
                            "欢迎您进入精英特速读记忆训练课堂！" & vbCrLf & vbCrLf & _
                            "提示：点击我可以做一些高级操作哦！")
    End Sub

    ''' <summary>
    ''' Each time the form is activated, it returns to the size saved at load and stays above other
    ''' windows.
    ''' </summary>
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Size = m_CurrentSize
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Returns the next text to show. With the user's own articles in use (outside the level test),
    ''' the article with ID g_UseMyArticleID is read; if the current one is used up, the list
    ''' selection first moves one step on, wrapping to the first entry. Otherwise an article is
    ''' picked at random among the category's least-used ones and its count raised, so no article is
    ''' used twice before every other one has been used once.
    ''' </summary>
    Protected Overridable Function GetNextArticle(ByVal classtype As String, ByVal replacecrlf As Boolean) As String
        Dim curcmd As OleDbCommand = New OleDbCommand()
        Dim newrd As OleDbDataReader
        Dim result As String
        Dim minusedtimes As Integer
        curcmd.Connection = g_Conn

        If g_CurrentTrainName <> g_READTEST And g_UseMyArticleFlag = True Then
            If m_ArticleString.Trim() <> "" And (m_IndexPo >= m_ArticleString.Length) Then
                If CBmyarticlelist.SelectedIndex = CBmyarticlelist.Items.Count - 1 Then
                    CBmyarticlelist.SelectedIndex = 0
                Else
                    CBmyarticlelist.SelectedIndex += 1
                End If
            End If
            ' The ID is placed into the SQL text; only UserID goes through a parameter.
            curcmd.CommandText = "select content from UserArticle where ID=" & g_UseMyArticleID.ToString() & " and UserID=?"
            curcmd.Parameters.AddWithValue("@UserID", g_UserID)
            result = CStr(curcmd.ExecuteScalar())
        Else
            With curcmd
                ' OleDb placeholders are positional. The Category and UserID parameters added
                ' here, in this order, also serve the three later statements, which keep the same
                ' order of ? marks.
                .CommandText = "select MIN(UsedTimes) from Article where Category=? and UserID=?"
                .Parameters.AddWithValue("@Category", classtype)
                .Parameters.AddWithValue("@UserID", g_UserID)

                ' 取得所有使用次数最少的文本篇数据
                minusedtimes = CInt(.ExecuteScalar())
                .CommandText = "select count(*) from Article where Category=? and UserID=? and UsedTimes=" & minusedtimes.ToString()
                ' 随机在这些文本中取出一篇
                Dim randow As Integer
                ' Next excludes its upper bound, so randow runs from 1 to the count. Example: four
                ' least-used articles give a value from 1 to 4.
                randow = New Random().Next(1, CInt(.ExecuteScalar() + 1))
                Dim currow As Integer = 0

                ' 取出文本
                .CommandText = "select content,ID from Article where Category=? and UserID=? and UsedTimes=" & minusedtimes.ToString()
                ' The reader is walked to the randow-th row. That row's content is decrypted, and
                ' its ID is kept in g_ArticleID for the update below.
                newrd = curcmd.ExecuteReader()

                While newrd.Read()
                    currow = currow + 1
                    If currow = randow Then
                        result = DataProtection.DataDecryptor(CStr(newrd.Item(0)))
                        g_ArticleID = CInt(newrd.Item(1))
                        Exit While
                    End If
                End While
                ' 给状态进行变迁
                newrd.Close()
                ' The reader is closed just above because the same command and connection then run
                ' this update.
                .CommandText = "update Article set UsedTimes=UsedTimes + 1 where Category=? and ID=" & g_ArticleID.ToString() & " and UserID=?"
                .ExecuteNonQuery()
            End With
        End If
        curcmd.Dispose()
        ' Own articles keep their spacing, with each pair of spaces reduced once, so four spaces
        ' become two. Library articles lose every ASCII space; with replacecrlf set, they also
        ' lose line breaks and full-width spaces, so the text becomes one unbroken run of
        ' characters.
        If g_CurrentTrainName <> g_READTEST And g_UseMyArticleFlag = True Then
            If replacecrlf Then
                result = result.Replace(vbCrLf, "")
            End If
            result = result.Replace("  ", " ")
        Else
            result = result.Replace(" ", "")
            If replacecrlf Then
                result = result.Replace(vbCrLf, "")
                result = result.Replace("　", "")
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Fills Label1 with m_RowNum rows of m_WordNum characters each, starting at m_IndexPo. The end
    ''' check runs only before each row, so an article's last row may be short and the next article
    ''' starts on a fresh row. Example: 5 characters a row, 2 rows, position 0 gives characters 1–5
    ''' and 6–10 and leaves the position at 10. Any exception, such as a failed database read, stops
    ''' the run and shows its message.
    ''' </summary>
    Private Sub DisplayWords()
        Dim i As Integer
        Dim resultstring As String

        resultstring = vbNullString
        Try
            For i = 1 To m_RowNum
                If m_ArticleString <> vbNullString AndAlso m_IndexPo >= m_ArticleString.Length Then
                    m_ArticleString = GetNextArticle("短篇类", True)
                    ' m_IndexPo counts the characters already shown, so a new article starts at 0
                    ' and Mid, which is 1-based, takes from m_IndexPo + 1. Past the end, Mid
                    ' returns a shorter or empty string.
                    m_IndexPo = 0
                End If
                If resultstring <> vbNullString Then
                    resultstring = resultstring & vbCrLf
                End If
                resultstring = resultstring & Mid(m_ArticleString, m_IndexPo + 1, m_WordNum)
                m_IndexPo += m_WordNum
            Next
            Me.Label1.Text = resultstring
        Catch ex As Exception
            StopTrain()
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the current exercise by direct; 0 keeps it and only refreshes the display. It then
    ''' rewrites the status line, the start button picture and the back and next buttons. With
    ''' direct 0, the picture follows the current caption; any other value resets the caption to the
    ''' start text.
    ''' </summary>
    Protected Overridable Sub BackOrNextItem(ByVal direct As Integer)
        Dim namearray() As String
        '改变控件状态
        Select Case g_CurrentTrainName
            Case g_FOCUSMOVE
                namearray = FocusMoveClass
            Case g_EYESHOT
                namearray = EyeShotClass
            Case g_WHOLEFEELING
                namearray = WholeFeelingClass
            Case g_READTEST
                namearray = ReadTestClass
        End Select
        ' g_CurrentClassNum is 1-based, so the exercise name is read at index g_CurrentClassNum -
        ' 1.
        g_CurrentClassNum += direct
        If g_CurrentTrainName = g_READTEST Then
            '状态标识控件显示说明
            LBstatus.Text = "帐号：" & g_UserID & "  级别：第" & g_CurrentLevel.level.ToString() & "级（" & g_CurrentLevel.speed.ToString() & "字/分钟）" _
                            & "  测试：" & namearray(g_CurrentClassNum - 1)
            m_ButtonText = "开始测试"
            PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始测试a.png"))
        Else
            '状态标识控件显示说明
            LBstatus.Text = "帐号：" & g_UserID & "  级别：第" & g_CurrentLevel.level.ToString() & "级（" & g_CurrentLevel.speed.ToString() & "字/分钟）" _
                                        & "  训练：练习" & g_CurrentClassNum.ToString() & " " & namearray(g_CurrentClassNum - 1)
            Select Case direct
                Case 0
                    Select Case m_ButtonText
                        Case "开始训练"
                            PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始练习a.png"))
                        Case "再练一次"
                            PicBTstart.Image = New Bitmap(GetEmbeddedResource("再练一次a.png"))
                        Case "停止"
                            PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
                    End Select
                Case Else
                    m_ButtonText = "开始训练"
                    PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始练习a.png"))
            End Select
        End If
        ' Exercises in the middle get both buttons. The first exercise has back turned off, and
        ' the last has next turned off.
        If g_CurrentClassNum > 1 And g_CurrentClassNum < namearray.Length Then
            PicBTback.Enabled = True
            PicBTback.Image = New Bitmap(GetEmbeddedResource("上一练习a.png"))
            PicBTnext.Enabled = True
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("下一练习a.png"))
        End If
        If g_CurrentClassNum = 1 Then
            PicBTback.Enabled = False
            PicBTback.Image = New Bitmap(GetEmbeddedResource("上一练习d.png"))
            PicBTnext.Enabled = True
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("下一练习a.png"))
        End If
        If g_CurrentClassNum = namearray.Length Then
            PicBTnext.Enabled = False
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("下一练习d.png"))
            PicBTback.Enabled = True
            PicBTback.Image = New Bitmap(GetEmbeddedResource("上一练习a.png"))
        End If
    End Sub

    ''' <summary>
    ''' Shows the instruction page for the current exercise in the browser control. The page is
    ''' chosen with the same training-name switch and 1-based index as BackOrNextItem.
    ''' </summary>
    Protected Sub SetIeContent()
        Dim namearray() As String
        Select Case g_CurrentTrainName
            Case g_FOCUSMOVE
                namearray = m_FocusMoveMht
            Case g_EYESHOT
                namearray = m_EyeshotMht
            Case g_WHOLEFEELING
                namearray = m_WholeFeelMht
            Case g_READTEST
                namearray = m_TestMht
        End Select
        UCiexplorer1.UCieNavigateTo(namearray(g_CurrentClassNum - 1))
        UCiexplorer1.Visible = True
    End Sub

    ''' <summary>
    ''' Returns the characters of words in random order. Each pass removes one random character from
    ''' what remains and appends it, and the collected string is reversed at the end. Example: "abc"
    ''' with picks 1, 0, 0 collects "bac" and returns "cab". words must hold at least one character,
    ''' since Chars(0) is read even on an empty string.
    ''' </summary>
    Protected Function RandomWords(ByVal words As String) As String
        Dim i, who As Integer
        Dim curwords, resultwords As String
        Do While True
            curwords = ""
            who = m_Random.Next(0, words.Length)
            resultwords = resultwords & words.Chars(who)
            For i = 0 To who - 1
                curwords = curwords & words.Chars(i)
            Next
            For i = who + 1 To words.Length - 1
                curwords = curwords & words.Chars(i)
            Next
            words = curwords
            If words.Length = 0 Then
                Exit Do
            End If
        Loop
        curwords = resultwords
        resultwords = ""
        For i = curwords.Length - 1 To 0 Step -1
            resultwords = resultwords & curwords.Chars(i)
        Next
        RandomWords = resultwords
    End Function

    ''' <summary>
    ''' Called by ClickStartOrStop, by BeginTrain when the loops run out, and from DisplayWords on
    ''' an error. If the user declines to stop, only the jump timer restarts, so the next BeginTrain
    ''' shows the label again.
    ''' </summary>
    Protected Overridable Sub StopTrain()
        Dim showstring As String
        ' A count of 0 or less with no ten-jump loop under way means the session ran its full
        ' length, so the count is saved and the confirmation is skipped.
        If m_TotalLoopTimesForPerTrain <= 0 And f_skiptimes = 0 Then
            Dim saver As New DataOperator()
            saver.SaveTrainCount()
            GoTo Now_stop_touch
        End If
        ' Both timers are halted before the dialog appears, so no jump or hide happens while it is
        ' open.
        skiptimer.Stop()
        skiptimer.Enabled = False
        stoptimer.Stop()
        stoptimer.Enabled = False
        If g_CurrentTrainName = g_READTEST Then
            showstring = "当前水平测试未完成，停止测试则本次测试成绩无效！" & vbCrLf & vbCrLf & "您确定停止本次测试吗？"
        Else
            showstring = "当前训练课程未完成，停止训练则本次成绩无效！" & vbCrLf & vbCrLf & "您确定停止本次训练吗？"
        End If
        ' The default button is No, so pressing Enter keeps the run going.
        If MessageBox.Show(showstring, "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            skiptimer.Enabled = True
            skiptimer.Start()
            EnableButton(False)
            Me.PicBTstart.Enabled = True
            Me.PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
            Exit Sub
        End If
Now_stop_touch:
        EnableButton(True)
        skiptimer.Stop()
        skiptimer.Enabled = False
        stoptimer.Stop()
        stoptimer.Enabled = False
        Label1.Visible = False
        ' BackOrNextItem(0) refreshes the status line and the navigation buttons. The caption and
        ' picture it sets are then replaced by the retry ones below.
        BackOrNextItem(0)
        If g_CurrentTrainName = g_READTEST Then
            m_ButtonText = "再测一次"
            PicBTstart.Image = New Bitmap(GetEmbeddedResource("再测一次a.png"))
        Else
            m_ButtonText = "再练一次"
            PicBTstart.Image = New Bitmap(GetEmbeddedResource("再练一次a.png"))
        End If
    End Sub

    ''' <summary>
    ''' Starts a run when the caption is the start or retry text, and otherwise stops one. The start
    ''' goes ahead only if CheckTrainNumAndContinue returns True. All buttons except start are then
    ''' disabled, and start shows the stop picture.
    ''' </summary>
    Protected Overridable Sub ClickStartOrStop()
        If m_ButtonText = "开始训练" Or m_ButtonText = "再练一次" Then
            If Not CheckTrainNumAndContinue("FocusMoveCount", FocusMoveClass) Then
                Exit Sub
            End If
            m_ButtonText = "停止"
            EnableButton(False)
            PicBTstart.Enabled = True
            PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
            ' Exercises 1 and 2 use the current level's timing and text size. Exercises 3 and 4
            ' take them from the level two higher in g_SpeedLevelTabel, but only at level 61 or
            ' lower; above that, the values last set are kept.
            Select Case g_CurrentClassNum
                Case 1, 2
                    m_EyeStop = g_CurrentLevel.eyestop
                    m_EyeJump = g_CurrentLevel.eyejump
                    m_WordNum = g_CurrentLevel.wordsnum
                    m_RowNum = g_CurrentLevel.rowsnum

                Case 3, 4
                    ' 只有级别小于等于61，才会有这几个课程
                    If g_CurrentLevel.level <= 61 Then
                        Dim foundrows() As DataRow
                        foundrows = g_SpeedLevelTabel.Select("LevelID=" & (g_CurrentLevel.level + 2).ToString())
                        m_EyeStop = CInt(foundrows(0)("eyestop"))
                        m_EyeJump = CInt(foundrows(0)("eyejump"))
                        m_WordNum = CInt(foundrows(0)("wordsnum"))
                        m_RowNum = CInt(foundrows(0)("rowsnum"))
                    End If
            End Select

            stoptimer.Interval = m_EyeStop
            skiptimer.Interval = m_EyeJump
            skiptimer.Enabled = True
            skiptimer.Start()

            ' 计算训练的次数
            m_TotalLoopTimesForPerTrain = CInt(CLng(m_TrainCycle * 60000) \ CLng(10 * (m_EyeStop + m_EyeJump)))
            m_TotalTrainTimes = m_TotalTrainTimes + 1


            ' 标签控件跳跃的行数和控件跳跃的次数
            f_skiptimes = 0
            f_lines = 0
            Dim deltavalue As Integer
            ' Label1 grows only when the text exceeds what the chosen font size fits in the base
            ' 70x28 size. Example: 12 characters where 10 fit, at 14 pixels each, gives 2 × 14 +
            ' 70 = 98 pixels wide.
            deltavalue = m_WordNum - m_maxwords(CBfont.SelectedIndex)
            Me.Label1.Width = CInt(IIf(deltavalue > 0, deltavalue * m_deltawith(CBfont.SelectedIndex), 0) + 70)
            deltavalue = m_RowNum - m_maxrows(CBfont.SelectedIndex)
            Me.Label1.Height = CInt(IIf(deltavalue > 0, deltavalue * m_deltaheight(CBfont.SelectedIndex), 0) + 28)

            '设置标签控件文字
            Label1.TextAlign = ContentAlignment.MiddleCenter

            ' Every case sets 400. Below, this is the distance between the two ends of a row, or
            ' of a column.
            Select Case m_WordNum
                Case Is <= 20
                    f_interval = 400
                Case 21 To 25
                    f_interval = 400
                Case 26 To 28
                    f_interval = 400
                Case 29 To 31
                    f_interval = 400
                Case 32 To 34
                    f_interval = 400
                Case 35 To 37
                    f_interval = 400
                Case Else
                    f_interval = 400
            End Select

            ' Exercises 1 and 3 move left and right across five rows. X0 centres a 400-pixel
            ' swing, and f_offsetY splits the height left after two 50-pixel margins into four
            ' steps, for rows 0 to 4. Example: a panel 800 wide and a label 98 wide give X0 = 151
            ' and a right end at 551.
            If g_CurrentClassNum = 1 Or g_CurrentClassNum = 3 Then
                ' 水平竖直方向，设置偏移值
                Y0 = 50
                X0 = CInt((Me.Panel1.Width - f_interval - Me.Label1.Width) / 2)
                If X0 < 0 Then
                    X0 = 0
                End If
                f_offsetX = Me.Panel1.Width - X0 - Me.Label1.Width
                f_offsetY = (Me.Panel1.Height - Me.Label1.Height - 2 * Y0) \ 4
            Else
                ' The other exercises mirror this across five columns. The left margin is 80, Y0
                ' centres a 400-pixel vertical swing, and f_offsetX is the step between columns.
                X0 = 80
                Y0 = CInt((Me.Panel1.Height - f_interval - Me.Label1.Height) / 2)
                f_offsetX = (Me.Panel1.Width - Me.Label1.Width - 2 * X0) \ 4
                f_offsetY = Me.Panel1.Height - Me.Label1.Height - Y0
            End If
        Else
            StopTrain()
        End If
    End Sub


    ''' <summary>
    ''' Places and fills the label for one jump, then hands timing to the stop timer. The remaining
    ''' loop count is checked and lowered only when f_skiptimes is 0, at the start of a ten-jump
    ''' loop. Reaching 0 there ends the run through StopTrain's path that asks nothing.
    ''' </summary>
    Protected Overridable Sub BeginTrain()
        If f_skiptimes = 0 Then
            If m_TotalLoopTimesForPerTrain = 0 Then
                StopTrain()
                Exit Sub
            End If
            m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
        End If
        f_skiptimes = f_skiptimes + 1
        If f_skiptimes Mod 10 = 0 Then
            f_lines = 0
            f_skiptimes = 0
        End If
        ' Odd jumps go to the start of a new line, and even jumps go to that line's far end. In
        ' rows mode, jumps 1 to 9 visit left row 0, right row 0, left row 1 and so on up to left
        ' row 4. The tenth jump, with f_skiptimes reset to 0, goes to right row 4.
        If g_CurrentClassNum = 1 Or g_CurrentClassNum = 3 Then
            If f_skiptimes Mod 2 = 0 Then
                curx = f_offsetX
            Else
                curx = X0
                cury = Y0 + f_offsetY * f_lines
                f_lines = f_lines + 1
            End If
        Else
            If f_skiptimes Mod 2 = 0 Then
                cury = f_offsetY
            Else
                cury = Y0
                curx = X0 + f_offsetX * f_lines
                f_lines = f_lines + 1
            End If
        End If
        Label1.Left = curx
        ' Only the vertical position is clamped, so the label stays inside the panel's height.
        If cury < 0 Then
            cury = 0
        End If
        If cury + Label1.Height > Me.Panel1.Height Then
            cury = Me.Panel1.Height - Me.Label1.Height
        End If
        Label1.Top = cury
        Label1.Visible = True
        ' 如果选中语音，则播放行切换声音？
        DisplayWords()
        ' No click sound plays when the jump interval is 1 ms.
        If Me.CKaudio.Checked And skiptimer.Interval <> 1 Then
            PlaySoundFile("click.wav")
        End If
        ' Swapping timers here keeps the label up for m_EyeStop ms, until DoEyeStop hides it.
        skiptimer.Enabled = False
        skiptimer.Stop()
        stoptimer.Enabled = True
        stoptimer.Start()
    End Sub

    ''' <summary>
    ''' Hides the label and restarts the jump timer, so the blank gap before the next BeginTrain
    ''' lasts m_EyeJump ms.
    ''' </summary>
    Protected Overridable Sub DoEyeStop()
        Label1.Visible = False
        stoptimer.Enabled = False
        stoptimer.Stop()
        skiptimer.Enabled = True
        skiptimer.Start()
    End Sub

    ''' <summary>
    ''' Opens the settings box with a centred 140x28 sample label. The three swatches are first set
    ''' to show the current panel, label and text colours, and the other buttons are disabled while
    ''' the box is shown.
    ''' </summary>
    Protected Overridable Sub ClickSetup()
        Me.LBback.BackColor = Me.Panel1.BackColor
        Me.LBfore.BackColor = Me.Label1.BackColor
        Me.LBword.BackColor = Me.Label1.ForeColor
        ' 将标签控件置于工作区的中央，但不设置工作区大小
        Me.Label1.Size = New Size(140, 28)

        Me.Label1.Location = New Point((Me.Panel1.Width - Me.Label1.Width) / 2, (Me.Panel1.Height - Me.Label1.Height) / 2)
        Me.Label1.Text = "示例文字"
        Me.Label1.Visible = True
        EnableButton(False)
        Me.GroupBox1.Enabled = True
        Me.GroupBox1.Visible = True
    End Sub

    ''' <summary>
    ''' The size comes from the selected combo item, one of the m_fontsize entries; the font name
    ''' stays the same.
    ''' </summary>
    Protected Overridable Sub SetFontSize()
        Label1.Font = New Font(Label1.Font.Name, CBfont.SelectedItem)
    End Sub
    ''' <summary>
    ''' When the colour dialog is confirmed, sets the label's background colour and copies it to the
    ''' LBfore swatch.
    ''' </summary>
    Protected Overridable Sub SetForeColor()
        If myColorDialog.ShowDialog() = DialogResult.OK Then
            Me.Label1.BackColor = myColorDialog.Color
            Me.LBfore.BackColor = myColorDialog.Color
        End If
    End Sub

    ''' <summary>
    ''' When the colour dialog is confirmed, sets the label's text colour and shows it as LBword's
    ''' background.
    ''' </summary>
    Protected Overridable Sub SetFontColor()
        If myColorDialog.ShowDialog() = DialogResult.OK Then
            Me.Label1.ForeColor = myColorDialog.Color
            Me.LBword.BackColor = myColorDialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Restores the default colours, turns audio and auto on and selects the first font size. Each
    ''' swatch is set from the control it mirrors, so the two match.
    ''' </summary>
    Protected Overridable Sub DefaultSet()
        ' 缺省值
        Me.Panel1.BackColor = Color.FromArgb(128, 128, 255)
        Me.LBback.BackColor = Me.Panel1.BackColor
        Me.Label1.BackColor = Color.FromArgb(255, 255, 255)
        Me.LBfore.BackColor = Me.Label1.BackColor
        Me.Label1.ForeColor = Color.FromArgb(0, 0, 0)
        Me.LBword.BackColor = Me.Label1.ForeColor
        Me.CKaudio.Checked = True
        Me.CBauto.Checked = True
        Me.CBfont.SelectedIndex = 0
        Me.Label1.Font = New Font(Label1.Font.Name, CBfont.SelectedItem)

    End Sub


End Class
