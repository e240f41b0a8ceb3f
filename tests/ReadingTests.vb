Imports System.Reflection

''' <summary>
''' Whole-reading training and the level test (BaseTrainFormRead, TrainForWholeFeeling, TrainForTest,
''' TestQuestion, ViewScore) on rows written as login and the server download leave them.
''' </summary>
Public Class ReadingTests
    ''' <summary>
    ''' Rows are stored the way DataProtection.DataEncryptor renders them, and any value is turned
    ''' into its string first.
    ''' </summary>
    Private Shared Function Enc(ByVal v As Object) As String
        Return DataProtection.DataEncryptor(v.ToString)
    End Function

    Private Shared Function GetField(ByVal owner As Type, ByVal name As String) As FieldInfo
        ' Only fields declared on that exact type are found; a private field of the base form must
        ' be looked up through GetType(BaseTrainFormClass).
        Return owner.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ''' <summary>A control the base training form keeps Protected.</summary>
    Private Shared Function Ctl(ByVal frm As Form, ByVal name As String) As Control
        ' The controls are reached as non-public instance properties of the base form, not as
        ' fields, and are read through reflection.
        Return GetType(BaseTrainFormClass).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)
    End Function

    ''' <summary>A user at level 10 (10 words a row, one row) with one article, logged in; returns the article text.</summary>
    Private Shared Function NewUser(ByVal userid As String, ByVal category As String) As String
        ' FreshDatabase deletes and reopens the data file, so each test's user is the only one in
        ' the database.
        TestEnv.FreshDatabase()
        g_UserID = userid
        TestEnv.Sql("INSERT INTO UserInfo(UserID,UserPWD,UserNameCN,UserEmail,UserC,ClassName) values(?,'p','n','e','c','k')", userid)
        TestEnv.Sql("INSERT INTO TrainDetail(UserID) values(?)", userid)
        ' The figures come from the program's own level table for level 10; Select(...)(0) throws
        ' if that level is missing.
        Dim lv As DataRow = g_SpeedLevelTabel.Select("LevelID=10")(0)
        TestEnv.Sql("INSERT INTO SpeedLevel(UserID,[Level],EyeStop,EyeJump,RowsNum,WordsNum,Speed) values(?,?,?,?,?,?,?)", userid, Enc(10), Enc(lv("EyeStop")), Enc(lv("EyeJump")), Enc(lv("RowsNum")), Enc(lv("WordsNum")), Enc(lv("Speed")))
        ' This runs only after the SpeedLevel row exists, as it does after login, so the level is
        ' in place before any training form is made.
        Call New DataOperator().SetSpeedLevel()
        ' The text is 25 characters long (10 + 10 + 5); at 10 words a row, the first flash covers
        ' characters 0 to 9.
        Dim text As String = "一二三四五六七八九十甲乙丙丁戊己庚辛壬癸子丑寅卯辰"
        ' Article ID 5 is the same ID that NewQuestions later puts in g_ArticleID.
        TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) values(?,5,?,?,0)", userid, category, Enc(text))
        Return text
    End Function

    <Fact>
    Public Sub WholeReadingMarksWordsAndCountsTheRun()
        TestEnv.Ui(Sub()
                       TestEnv.StartProgram()
                       Dim text = NewUser("r1", "阅读类")
                       g_CurrentTrainName = g_WHOLEFEELING
                       Dim frm As New TrainForWholeFeeling
                       frm.Show()
                       ' The cycle is cut to two flashes, so the run ends at the end of the first article.
                       GetField(GetType(TrainForWholeFeeling), "m_TotalFlashTimes").SetValue(frm, 2)
                       ' m_IndexPo is declared on the base form, which is why the base type is
                       ' used for the lookup.
                       Dim indexpo = GetField(GetType(BaseTrainFormClass), "m_IndexPo")
                       TestEnv.Click(Ctl(frm, "PicBTstart"))
                       Assert.Equal(text, frm.RTBwords.Text)
                       ' The first flash moves m_IndexPo from 0 to 10, one row of ten words at
                       ' level 10.
                       Assert.True(TestEnv.WaitFor(Function() indexpo.GetValue(frm) > 0))
                       Assert.Equal(10, indexpo.GetValue(frm))
                       ' Character 9, the last one flashed, takes LBfore's back colour; character
                       ' 10 has not been reached and keeps the box's ForeColor.
                       frm.RTBwords.Select(9, 1)
                       Assert.Equal(Ctl(frm, "LBfore").BackColor.ToArgb, frm.RTBwords.SelectionColor.ToArgb)
                       frm.RTBwords.Select(10, 1)
                       Assert.Equal(frm.RTBwords.ForeColor.ToArgb, frm.RTBwords.SelectionColor.ToArgb)
                       ' The run has ended once both timers are off; only then is the count
                       ' expected in TrainDetail.
                       Assert.True(TestEnv.WaitFor(Function() Not frm.skiptimer.Enabled And Not frm.stoptimer.Enabled))
                       ' The finished run shows up as a 1 in the first of the four comma-separated
                       ' counts.
                       Assert.Equal("1,0,0,0", New DataOperator().GetTrainDetail()("WholeFeelCount"))
                       frm.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub TestReadingReachesTheEndAndOpensTheQuestions()
        TestEnv.Ui(Sub()
                       TestEnv.StartProgram()
                       Dim text = NewUser("r2", "测试类")
                       g_CurrentTrainName = g_READTEST
                       Dim frm As New TrainForTest
                       frm.Show()
                       Dim indexpo = GetField(GetType(BaseTrainFormClass), "m_IndexPo")
                       Dim seen As Boolean = False
                       ' The question window opens while the run is still going, so a 50 ms timer
                       ' watches for it, notes whether m_IndexPo had reached all 25 characters,
                       ' and closes the window so the run can go on.
                       Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
                       AddHandler t.Tick, Sub()
                                              ' OpenForms is copied first, because closing a form
                                              ' while enumerating the live collection would change
                                              ' it underneath the loop.
                                              For Each f As Form In New ArrayList(Application.OpenForms)
                                                  If TypeOf f Is TestQuestion Then
                                                      seen = indexpo.GetValue(frm) = text.Length
                                                      f.Close()
                                                  End If
                                              Next
                                          End Sub
                       t.Start()
                       TestEnv.Click(Ctl(frm, "PicBTstart"))
                       ' Just after start, the next-page label is shown and the question button
                       ' stays disabled until the reading reaches the end.
                       Assert.True(frm.LBnextpage.Visible)
                       Assert.False(frm.PicBTquestion.Enabled)
                       Assert.True(TestEnv.WaitFor(Function() seen))
                       t.Dispose()
                       Assert.True(frm.PicBTquestion.Enabled)
                       ' One level-test run gives the first of the two counts.
                       Assert.Equal("1,0", New DataOperator().GetTrainDetail()("ReadTestCount"))
                       frm.Dispose()
                   End Sub)
    End Sub

    ''' <summary>Two questions in each part; the right option (Option1) is "对".</summary>
    Private Shared Function NewQuestions(ByVal userid As String) As TestQuestion
        NewUser(userid, "测试类")
        ' Types 1, 1, 2, 2 give two questions in each part, matching m_TotalTestNum1 = 2 below.
        For Each qtype In New Integer() {1, 1, 2, 2}
            TestEnv.Sql("INSERT INTO Questions(UserID,ArticleID,Category,Question,Option1,Option2,Option3,Option4,QuestionType) values(?,5,'测试类',?,?,?,?,?,?)", userid, Enc("题"), Enc("对"), Enc("错一"), Enc("错二"), Enc("错三"), qtype)
        Next
        ' The article ID must be set before TestQuestion is constructed, because the test expects
        ' the form to have its questions as soon as it exists.
        g_ArticleID = 5
        Return New TestQuestion
    End Function

    Private Shared Sub Answer(ByVal box As Control, ByVal right As Boolean)
        ' Every wrong option ends in another character, so "right" checks the first option ending
        ' in 对 and "wrong" checks the first one that does not.
        For Each rb As RadioButton In box.Controls
            If rb.Text.EndsWith("对") = right Then rb.Checked = True : Exit For
        Next
    End Sub

    <Fact>
    Public Sub AnsweredTestSavesPercentRightAndShowsInScores()
        Dim q As TestQuestion = Nothing
        ' CaptureMessages runs the answers on the UI thread and dismisses each message box, so the
        ' closing score message can't block the test.
        Dim msgs = TestEnv.CaptureMessages(Sub()
                                               q = NewQuestions("r3")
                                               Assert.Equal(2, q.m_TotalTestNum1)
                                               ' Part 1 gets one right answer and one wrong, and
                                               ' part 2 gets two right: 3 out of 4 makes 75.
                                               Answer(q.PNpart1.Controls(0), True)
                                               Answer(q.PNpart1.Controls(1), False)
                                               TestEnv.Click(q.BTok1)
                                               Answer(q.PNpart2.Controls(0), True)
                                               Answer(q.PNpart2.Controls(1), True)
                                               TestEnv.Click(q.BTok2)
                                           End Sub)
        Assert.Equal(1, msgs.Count)
        Assert.Contains("75", msgs(0))
        Assert.Equal(DialogResult.OK, q.DialogResult)
        ' All four questions count as answered across the two parts.
        Assert.Equal(4, q.m_TestedNum1 + q.m_TestedNum2)
        ' ViewScore reads the saved result back: one row with 75 in its second column, and a count
        ' label containing " 1 ".
        TestEnv.Ui(Sub()
                       Dim vs As New ViewScore
                       vs.Show()
                       Assert.Equal(1, vs.LVscore.Items.Count)
                       Assert.Equal("75", vs.LVscore.Items(0).SubItems(1).Text)
                       Assert.Contains(" 1 ", vs.LBcount.Text)
                       vs.Dispose()
                       q.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnansweredQuestionIsRefused()
        Dim q As TestQuestion = Nothing
        Dim msgs = TestEnv.CaptureMessages(Sub()
                                               q = NewQuestions("r4")
                                               ' The second question of part 1 is left unanswered,
                                               ' so OK must be refused.
                                               Answer(q.PNpart1.Controls(0), True)
                                               TestEnv.Click(q.BTok1)
                                           End Sub)
        Assert.Equal(1, msgs.Count)
        ' The refusal names the first unanswered question by number.
        Assert.Contains("第 2 题", msgs(0))
        ' Nothing is recorded: no question counts as tested, the options stay enabled, and no
        ' valid test is stored.
        Assert.Equal(0, q.m_TestedNum1)
        Assert.True(q.PNpart1.Controls(0).Enabled)
        Assert.Equal(0, New DataOperator().GetValidTestNum())
        TestEnv.Ui(Sub() q.Dispose())
    End Sub
End Class
