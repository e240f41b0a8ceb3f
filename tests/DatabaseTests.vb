''' <summary>
''' The local database (the OleDb stand-in on SQLite and SpeedReadData.sql), used through
''' DataOperator as the forms call it, each test on a fresh data file.
''' </summary>
Public Class DatabaseTests
    ''' <summary>
    ''' Every test gets a fresh data file holding one UserInfo row and one TrainDetail row for the
    ''' user.
    ''' </summary>
    Private Shared Sub NewUser(ByVal userid As String)
        TestEnv.FreshDatabase()
        g_UserID = userid
        TestEnv.Sql("INSERT INTO UserInfo(UserID,UserPWD,UserNameCN,UserEmail,UserC,ClassName) values(?,'p','n','e','c','k')", userid)
        ' The TrainDetail row starts with null counts, which SaveTrainCount fills.
        TestEnv.Sql("INSERT INTO TrainDetail(UserID) values(@userid)", userid)
    End Sub

    <Fact>
    Public Sub SaveTrainCountCountsPerExercise()
        TestEnv.Ui(Sub()
                       NewUser("u1")
                       g_CurrentTrainName = g_EYESHOT
                       g_CurrentClassNum = 2
                       Dim dop As New DataOperator
                       dop.SaveTrainCount()
                       ' The class number selects a 1-based slot in the four-value list, so class
                       ' 2 sets the second value.
                       Assert.Equal("0,1,0,0", dop.GetTrainDetail()("EyeShotCount"))
                       g_CurrentClassNum = 4
                       dop.SaveTrainCount()
                       ' Class 4 sets the fourth slot, keeping the earlier 1: "0,1,0,1".
                       Assert.Equal("0,1,0,1", dop.GetTrainDetail()("EyeShotCount"))
                       ' Counts of other exercises stay null.
                       Assert.True(IsDBNull(dop.GetTrainDetail()("FocusMoveCount")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub PersonalValuesStartAtDefaultsAndSaveForBothColourTypes()
        TestEnv.Ui(Sub()
                       NewUser("u2")
                       Dim dop As New DataOperator
                       Dim row As DataRow = dop.GetUserInfo().Rows(0)
                       ' These defaults come from the table itself, since NewUser inserts only the
                       ' ID and text columns.
                       Assert.Equal(New Object() {1, 1, 0, 0}, {row("TrainMode"), row("SoundFlag"), row("Fontsize"), row("BgImgType")})
                       Assert.Equal(New Object() {"128,128,255", "255,255,255", "0,0,0"}, {row("Bgcolor"), row("Forecolor"), row("Fontcolor")})
                       ' The seventh argument picks the colour type: with 0 the three colour
                       ' strings go to Bgcolor, Forecolor and Fontcolor.
                       dop.SavePersonalValues(0, 0, 2, "1,2,3", "4,5,6", "7,8,9", 0, 3)
                       ' With 1 they go to Bgcolor, Flashcolor and WholeFeelFontcolor, so
                       ' Forecolor and Fontcolor keep the values from the call before.
                       dop.SavePersonalValues(1, 1, 1, "10,10,10", "11,11,11", "12,12,12", 1, 4)
                       row = dop.GetUserInfo().Rows(0)
                       Assert.Equal(New Object() {1, 1, 1, 4}, {row("TrainMode"), row("SoundFlag"), row("Fontsize"), row("BgImgType")})
                       Assert.Equal(New Object() {"10,10,10", "4,5,6", "7,8,9", "11,11,11", "12,12,12"}, _
                                    {row("Bgcolor"), row("Forecolor"), row("Fontcolor"), row("Flashcolor"), row("WholeFeelFontcolor")})
                   End Sub)
    End Sub

    <Fact>
    Public Sub UserArticlesAreAddedEditedAndDeleted()
        TestEnv.Ui(Sub()
                       NewUser("u3")
                       Dim dop As New DataOperator
                       ' The title is stored trimmed of its surrounding spaces.
                       Assert.True(dop.SaveNewUserArticle(" 第一篇 ", "内容一"))
                       Assert.True(dop.SaveNewUserArticle("第二篇", "内容二"))
                       Dim dt As DataTable = dop.GetAllUserArticle()
                       Dim firstid As Integer = dt.Rows(0)("ID")
                       ' IDs are assigned consecutively, so the second article is firstid + 1.
                       Assert.Equal(firstid + 1, CInt(dt.Rows(1)("ID")))
                       Assert.Equal("第一篇", dt.Rows(0)("Title"))
                       Assert.True(dop.SaveEditUserArticle(firstid, "改过的", "新内容"))
                       Assert.True(dop.DeleteUserArticle(firstid + 1))
                       dt = dop.GetAllUserArticle()
                       Assert.Equal(1, dt.Rows.Count)
                       ' Flag is compared as text; a new article's flag is 0.
                       Assert.Equal(New Object() {"改过的", "新内容", "0"}, {dt.Rows(0)("Title"), dt.Rows(0)("Content"), dt.Rows(0)("Flag").ToString})
                   End Sub)
    End Sub

    <Fact>
    Public Sub TestResultsAreCountedAndListedInDateOrder()
        TestEnv.Ui(Sub()
                       NewUser("u4")
                       Dim dop As New DataOperator
                       dop.SaveTestResult(g_READTEST, 80)
                       dop.SaveTestResult(g_READTEST, 92.5)
                       ' A row with an earlier fixed date checks the date ordering; its score 50
                       ' must come first.
                       TestEnv.Sql("INSERT INTO TestResult(UserID,TestModule,TestScore,TestDate) values(?,?,50,?)", "u4", g_READTEST, New DateTime(2020, 1, 1))
                       ' Another user's row is not counted, so GetValidTestNum gives 3.
                       TestEnv.Sql("INSERT INTO TestResult(UserID,TestModule,TestScore,TestDate) values('other','x',1,Now())")
                       Assert.Equal(3, dop.GetValidTestNum())
                       Dim dt As DataTable = dop.GetTestResult()
                       ' Scores come back as Single values in date order: 50, then 80 and 92.5
                       ' from today.
                       Assert.Equal(New Object() {50.0F, 80.0F, 92.5F}, {dt.Rows(0)("TestScore"), dt.Rows(1)("TestScore"), dt.Rows(2)("TestScore")})
                       Assert.Equal(Now.Date, CDate(dt.Rows(2)("TestDate")).Date)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ArticlesLeftUnusedNeedNoPrompt()
        TestEnv.Ui(Sub()
                       NewUser("u5")
                       TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) values(?,1,'阅读类','a',1)", "u5")
                       TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) values(?,2,'阅读类','b',0)", "u5")
                       ' One used and one unused article in the category give 1.
                       Assert.Equal(1, New DataOperator().CheckArticleUesedTimes("阅读类"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub BestScoreOfTableStartsAtZeroAndIsUpdated()
        TestEnv.Ui(Sub()
                       NewUser("u6")
                       Dim dop As New DataOperator
                       ' With no update yet, the best score is 0.
                       Assert.Equal(0.0F, dop.GetBestScoreOfTable())
                       dop.UpdateBestScoreOfTable(35.5)
                       Assert.Equal(35.5F, dop.GetBestScoreOfTable())
                   End Sub)
    End Sub

    ''' <summary>A second connection with its own transaction works beside the open g_Conn.</summary>
    <Fact>
    Public Sub ServerDataReplacesUsedArticlesInASecondConnection()
        TestEnv.Ui(Sub()
                       NewUser("u7")
                       TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) values(?,1,'测试类','a',1)", "u7")
                       TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) values(?,2,'阅读类','b',0)", "u7")
                       ' The best score is set to 9 so its reset to 0 after the exchange can be
                       ' seen.
                       TestEnv.Sql("Update UserInfo set BestScoreOfTable=9")
                       Dim dop As New DataOperator
                       dop.SaveTestResult(g_READTEST, 80)
                       Dim ds As New DataSet
                       For Each name In {"TestArticle", "ReadArticle", "ShortArticle"}
                           ds.Tables.Add(name).Columns.AddRange({New DataColumn("ID", GetType(Integer)), New DataColumn("Category"), New DataColumn("Content")})
                       Next
                       ds.Tables("TestArticle").Rows.Add(3, "测试类", "新文章")
                       Dim q As DataTable = ds.Tables.Add("Questions")
                       For Each name In {"ArticleID", "Question", "Option1", "Option2", "Option3", "Option4", "QuestionType"}
                           q.Columns.Add(name)
                       Next
                       q.Rows.Add(3, "问", "甲", "乙", "丙", "丁", 1)
                       ' The DataSet carries one table per article category plus Questions; the
                       ' arguments are the new level 5 and the class name.
                       Assert.True(dop.UpdateClientDataByServerData(ds, 5, False, "班级"))
                       ' The level is stored encrypted with DataEncryptor.
                       Assert.Equal(DataProtection.DataEncryptor("5"), TestEnv.Sql("select [Level] from SpeedLevel where UserID=?", "u7"))
                       Assert.Equal(2L, TestEnv.Sql("select count(*) from Article where UserID=? and ID in (2,3)", "u7"))
                       ' The used article 1 is removed, the unused 2 is kept and the new 3 is
                       ' added: 2 rows in all.
                       Assert.Equal(2L, TestEnv.Sql("select count(*) from Article"))
                       ' The exchange also clears the user's test results.
                       Assert.Equal(0, dop.GetValidTestNum())
                       ' Question text is stored encrypted and decrypts back to the original.
                       Assert.Equal("问", DataProtection.DataDecryptor(TestEnv.Sql("select Question from Questions where ArticleID=3")))
                       Assert.Equal(0.0F, dop.GetBestScoreOfTable())
                       Assert.Equal("班级", TestEnv.Sql("select ClassName from UserInfo"))
                   End Sub)
    End Sub
End Class
