''' <summary>
''' Login, account check (LoginForm) and upload/update (ReadMainForm) against the server stand-in,
''' driven through the forms' buttons; NetForm is answered with OK and message boxes are captured.
''' </summary>
Public Class AccountTests
    ''' <summary>Runs the action with NetForm answered by its OK button; returns the message box texts.</summary>
    Private Shared Function Drive(ByVal action As Action) As List(Of String)
        ' The Timer ticks through the message loop of any modal dialog the action opens, so a
        ' NetForm is answered even while the action is blocked inside ShowDialog.
        Return TestEnv.CaptureMessages(Sub()
                                           Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
                                           AddHandler t.Tick, Sub()
                                                                  ' A copy of Application.OpenForms is walked because
                                                                  ' PerformClick can close a NetForm and change the
                                                                  ' live collection during the loop.
                                                                  For Each f As Form In New ArrayList(Application.OpenForms)
                                                                      If TypeOf f Is NetForm Then CType(f, NetForm).Button1.PerformClick()
                                                                  Next
                                                              End Sub
                                           t.Start()
                                           Try
                                               action()
                                           Finally
                                               ' Disposing in Finally stops the ticking even when
                                               ' the action throws, so no leftover timer answers
                                               ' dialogs in a later test.
                                               t.Dispose()
                                           End Try
                                       End Sub)
    End Function

    ''' <summary>Fills the login boxes and clicks the given buttons in turn.</summary>
    Private Shared Function OpenLogin(ByVal userid As String, ByVal pwd As String, ByVal ParamArray buttons() As String) As LoginForm
        Dim frm As New LoginForm
        frm.Show()
        frm.TBuserid.Text = userid
        frm.TBpwd.Text = pwd
        For Each b In buttons
            ' Each name is looked up in the form's own Controls collection, so it must name a
            ' direct child of LoginForm; the clicks run in the order given, e.g. BTcheck before
            ' BTlogin.
            CType(frm.Controls(b), Button).PerformClick()
        Next
        ' The form is returned even when a click has closed it, so callers can assert IsDisposed.
        Return frm
    End Function

    ''' <summary>Fresh local data; the server holds the account and one article of each kind (IDs 11 to 13).</summary>
    Private Shared Sub NewAccount(ByVal userid As String, ByVal isPaid As Integer, ByVal level As Integer)
        TestEnv.Ui(Sub()
                       TestEnv.FreshDatabase()
                       ServerData.Reset()
                       ' The account's password is "pw", and its paid flag and level come from the
                       ' arguments; tests log in with that password.
                       ServerData.AddAccount(userid, "pw", isPaid, level, 1)
                       ' Base 10 gives server article IDs 11, 12 and 13, one per category, with
                       ' one question attached to article 11.
                       AddArticles(10)
                       ' Both globals are cleared so each test starts logged out; the login tests
                       ' assert on them afterwards.
                       g_CheckUserFlag = False
                       g_UserID = ""
                   End Sub)
    End Sub

    ''' <summary>
    ''' IDs are base+1 to base+3, so ReadyToUpload's base 20 adds 21, 22 and 23 as the replacements
    ''' an upload sends down.
    ''' </summary>
    Private Shared Sub AddArticles(ByVal base As Integer)
        ServerData.AddArticle(base + 1, "测试类", "测试文章" & base, 1)
        ServerData.AddQuestion(base + 1, "问题", "甲", "乙", "丙", "丁", 1)
        ServerData.AddArticle(base + 2, "阅读类", "阅读文章" & base, 1)
        ServerData.AddArticle(base + 3, "短篇类", "短篇文章" & base, 1)
    End Sub

    <Fact>
    Public Sub PaidAccountIsCheckedThenLoggedInAtItsLevel()
        NewAccount("paid1", 1, 7)
        Dim frm As LoginForm = Nothing
        ' frm is set inside the lambda because Drive returns only the captured message texts.
        Dim msgs = Drive(Sub() frm = OpenLogin("paid1", "pw", "BTcheck", "BTlogin"))
        ' Exactly one message box appears: the check reports the download, and the login that
        ' follows shows none.
        Assert.Equal(1, msgs.Count)
        Assert.StartsWith("课件下载完成", msgs(0))
        TestEnv.Ui(Sub()
                       ' A successful login closes the login form.
                       Assert.True(frm.IsDisposed)
                       Assert.True(g_CheckUserFlag)
                       Assert.Equal({"paid1", "pw", "paid1"}, {g_UserID, g_UserPwd, g_UserName})
                       Assert.Equal(7, g_CurrentLevel.level)
                       ' The expected speed is read from the level table's row for LevelID 7, so
                       ' the test follows the table rather than a fixed number.
                       Assert.Equal(g_SpeedLevelTabel.Select("LevelID=7")(0)("Speed"), g_CurrentLevel.speed)
                       ' The check copied all three server articles into the local Article table
                       ' for this user.
                       Assert.Equal(3L, CLng(TestEnv.Sql("select count(*) from Article where UserID=?", "paid1")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnpaidAccountCheckLeavesNoLocalRows()
        NewAccount("free1", 0, 1)
        TestEnv.Ui(Sub()
                       ' These local rows exist before the check and must all be gone after it is
                       ' refused; the password is stored through DataEncryptor, as the application
                       ' itself stores it.
                       TestEnv.Sql("INSERT INTO UserInfo(UserID,UserPWD) values(?,?)", "free1", DataProtection.DataEncryptor("pw"))
                       TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content) values(?,1,'短篇类','x')", "free1")
                   End Sub)
        ' Only BTcheck is clicked, and the test closes the form itself.
        Dim msgs = Drive(Sub() OpenLogin("free1", "pw", "BTcheck").Close())
        Assert.Contains("还未付费", Assert.Single(msgs))
        TestEnv.Ui(Sub()
                       ' None of these four tables may keep a row for the unpaid user.
                       For Each t In {"UserInfo", "Article", "SpeedLevel", "TrainDetail"}
                           Assert.Equal(0L, CLng(TestEnv.Sql("select count(*) from " & t & " where UserID=?", "free1")))
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAtLogin()
        NewAccount("paid2", 1, 1)
        ' A local UserInfo row holds the right password, so logging in without a check compares
        ' against it and "bad" fails.
        TestEnv.Ui(Sub() TestEnv.Sql("INSERT INTO UserInfo(UserID,UserPWD) values(?,?)", "paid2", DataProtection.DataEncryptor("pw")))
        Dim frm As LoginForm = Nothing
        Dim msgs = Drive(Sub() frm = OpenLogin("paid2", "bad", "BTlogin"))
        Assert.Contains("核对帐号", Assert.Single(msgs))
        TestEnv.Ui(Sub()
                       ' Or evaluates both sides, so the form must still be open and the check
                       ' flag still false.
                       Assert.False(frm.IsDisposed Or g_CheckUserFlag)
                       ' g_UserID stays as NewAccount cleared it.
                       Assert.Equal("", g_UserID)
                       frm.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub EmptyFieldIsRefused()
        Dim frm As LoginForm = Nothing
        ' The flag is reset here because this test does not call NewAccount.
        g_CheckUserFlag = False
        ' A password of two spaces is refused as empty, so the field check ignores surrounding
        ' whitespace.
        Dim msgs = Drive(Sub() frm = OpenLogin("paid3", "  ", "BTlogin"))
        Assert.Contains("不能为空", Assert.Single(msgs))
        TestEnv.Ui(Sub()
                       Assert.False(frm.IsDisposed Or g_CheckUserFlag)
                       frm.Close()
                   End Sub)
    End Sub

    ''' <summary>A paid account at level 5, checked and logged in; its articles used, the course counts
    ''' ExchangeDataWithServer requires, the given number of level tests at 80, and the hub shown.</summary>
    Private Shared Function ReadyToUpload(ByVal userid As String, ByVal tests As Integer) As ReadMainForm
        ' Starting at level 5 means a successful upload ends at level 6.
        NewAccount(userid, 1, 5)
        ' Drive answers NetForm and message boxes here as well; the captured messages are
        ' discarded.
        Drive(Sub() OpenLogin(userid, "pw", "BTcheck", "BTlogin"))
        Dim hub As ReadMainForm = Nothing
        TestEnv.Ui(Sub()
                       AddArticles(20)
                       ' Every local article is marked used, so all of 11 to 13 can be replaced.
                       TestEnv.Sql("update Article set UsedTimes=1 where UserID=?", userid)
                       ' The three course count columns are filled; after a successful upload
                       ' FocusMoveCount is expected back to null.
                       TestEnv.Sql("update TrainDetail set FocusMoveCount='1,1,1,1',EyeShotCount='1,1,1,1',WholeFeelCount='1,1' where UserID=?", userid)
                       Dim dop As New DataOperator
                       ' Each call stores one score of 80 for the read test; 5 results let the
                       ' upload proceed, while 3 make it refuse.
                       For i = 1 To tests
                           dop.SaveTestResult(g_READTEST, 80)
                       Next
                       hub = New ReadMainForm
                       hub.Show()
                   End Sub)
        Return hub
    End Function

    Private Shared Function ArticleIDs(ByVal userid As String) As String
        Dim ids As String = ""
        ' group_concat over the ordered subquery gives a comma list in ascending ID order, e.g.
        ' "11,12,13".
        TestEnv.Ui(Sub() ids = TestEnv.Sql("select group_concat(ID) from (select ID from Article where UserID=? order by ID)", userid).ToString)
        Return ids
    End Function

    <Fact>
    Public Sub UploadRaisesLevelAndReplacesUsedMaterial()
        Dim hub = ReadyToUpload("up1", 5)
        ' Article 13 is set back to unused, so only 11 and 12 are replaced.
        TestEnv.Ui(Sub() TestEnv.Sql("update Article set UsedTimes=0 where UserID=? and ID=13", "up1"))
        Dim msgs = Drive(Sub() TestEnv.Click(hub.PicBTupload))
        Assert.Contains("速度级别将增加 1 级", Assert.Single(msgs))
        ' The used 11 and 12 are gone, the unused 13 stays, and all three server articles 21 to 23
        ' are added.
        Assert.Equal("13,21,22,23", ArticleIDs("up1"))
        TestEnv.Ui(Sub()
                       Assert.Equal(6, g_CurrentLevel.level)
                       Assert.Contains("第6级", hub.LBstatus.Text)
                       ' The uploaded test results are deleted locally and the training counts
                       ' reset to null.
                       Assert.Equal(0L, CLng(TestEnv.Sql("select count(*) from TestResult where UserID=?", "up1")))
                       Assert.Equal(1L, CLng(TestEnv.Sql("select count(*) from TrainDetail where UserID=? and FocusMoveCount is null", "up1")))
                       hub.Close()
                   End Sub)
        ' All five uploaded results reached the server.
        Assert.Equal(5, ServerData.Rows("TestResult").Rows.Count)
        ' Checking the same account again afterwards must show no message box at all.
        Assert.Empty(Drive(Sub() OpenLogin("up1", "pw", "BTcheck").Close()))
    End Sub

    <Fact>
    Public Sub UploadWithTooFewTestsChangesNothing()
        Dim hub = ReadyToUpload("up2", 3)
        Dim msgs = Drive(Sub() TestEnv.Click(hub.PicBTupload))
        ' The refusal names the three results the user has.
        Assert.Contains("您目前仅完成了3次", Assert.Single(msgs))
        ' Nothing was replaced locally, and below, nothing reached the server.
        Assert.Equal("11,12,13", ArticleIDs("up2"))
        TestEnv.Ui(Sub()
                       Assert.Equal(5, g_CurrentLevel.level)
                       Assert.Equal(3L, CLng(TestEnv.Sql("select count(*) from TestResult where UserID=?", "up2")))
                       hub.Close()
                   End Sub)
        Assert.Equal(0, ServerData.Rows("TestResult").Rows.Count)
    End Sub

    <Fact>
    Public Sub ForcedUploadSendsTheResultsBeforeDeletingThem()
        Dim hub = ReadyToUpload("up3", 5)
        ' UploadTestResult00 is called directly, without the hub's button, and must show no
        ' message box.
        Assert.Empty(TestEnv.CaptureMessages(Sub()
                                                 hub.Close()
                                                 Call New DataOperator().UploadTestResult00()
                                             End Sub))
        ' The server holds all five results while the local table holds none.
        Assert.Equal(5, ServerData.Rows("TestResult").Rows.Count)
        TestEnv.Ui(Sub() Assert.Equal(0L, CLng(TestEnv.Sql("select count(*) from TestResult where UserID=?", "up3"))))
    End Sub

    <Fact>
    Public Sub ProxyPortOutOfRangeKeepsTheNetworkSettingsOpen()
        Dim result As DialogResult
        Dim msgs = TestEnv.CaptureMessages(Sub() TestEnv.WhileShown(Of NetForm)(Sub() result = New NetForm().ShowDialog(),
                                                                                Sub(f)
                                                                                    f.CHKproxy.Checked = True
                                                                                    f.TBhost.Text = "127.0.0.1"
                                                                                    ' 70000 is above 65535, the largest TCP port number,
                                                                                    ' so the settings must be refused.
                                                                                    f.TBport.Text = "70000"
                                                                                    f.Button1.PerformClick()
                                                                                End Sub))
        Assert.StartsWith("设置有误", Assert.Single(msgs))
        ' The dialog must not have closed with OK.
        Assert.NotEqual(DialogResult.OK, result)
    End Sub

    <Fact>
    Public Sub MemoryWindowShowsTheAccountLoggedInAgain()
        NewAccount("mem1", 1, 3)
        Drive(Sub() OpenLogin("mem1", "pw", "BTcheck", "BTlogin"))
        ' A second account at level 4 is added on the server after mem1 (level 3) has logged in.
        TestEnv.Ui(Sub() ServerData.AddAccount("mem2", "pw", 1, 4, 1))
        Drive(Sub()
                  TestEnv.StartProgram()
                  ' Opening the memory window once makes g_MemoryMainForm exist before its menu
                  ' item is clicked.
                  TestEnv.Click(g_IndexForm.PicBTmemory)
                  ' MenuItem3 opens a LoginForm, and mem2 is checked and logged in from inside it.
                  TestEnv.WhileShown(Of LoginForm)(Sub() g_MemoryMainForm.MenuItem3.PerformClick(),
                                                   Sub(f)
                                                       f.TBuserid.Text = "mem2"
                                                       f.TBpwd.Text = "pw"
                                                       f.BTcheck.PerformClick()
                                                       f.BTlogin.PerformClick()
                                                   End Sub)
                  ' Opening the memory window again must show the account logged in last.
                  TestEnv.Click(g_IndexForm.PicBTmemory)
              End Sub)
        TestEnv.Ui(Sub()
                       Assert.True(g_MemoryMainForm.Visible)
                       Assert.StartsWith("帐号：mem2  级别：第4级", g_MemoryMainForm.LBstatus.Text)
                       ' The shared windows are put back as the program shows them for later
                       ' tests.
                       g_MemoryMainForm.Hide()
                       g_IndexForm.Show()
                   End Sub)
    End Sub

    <Fact>
    Public Sub CourseButtonOpensItsTrainingAndHidesTheHub()
        NewAccount("course1", 1, 5)
        Drive(Sub() OpenLogin("course1", "pw", "BTcheck", "BTlogin"))
        Dim msgs = Drive(Sub()
                             TestEnv.StartProgram()
                             g_ReadMainForm.Show()
                             TestEnv.Click(g_ReadMainForm.PicBTfocus)
                         End Sub)
        Assert.Empty(msgs)
        TestEnv.Ui(Sub()
                       Dim train = Application.OpenForms.OfType(Of TrainForFocusMove).Single()
                       Assert.True(train.Visible And Not g_ReadMainForm.Visible)
                       ' The course button records the focus-move training as the current one.
                       Assert.Equal(g_FOCUSMOVE, g_CurrentTrainName)
                       ' The training form is disposed so later tests find none open.
                       train.Dispose()
                   End Sub)
    End Sub
End Class
