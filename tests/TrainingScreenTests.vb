Imports System.Linq
Imports System.Reflection

''' <summary>
''' The training screens (BaseTrainFormClass and its designer part) as a logged-in user runs them:
''' a timed focus-move session, personal settings, the eye-span number table, the course picker
''' and the help window.
''' </summary>
Public Class TrainingScreenTests
    ''' <summary>The state after login: the user's rows (level 10, 1 ms stop and jump, sound off) and g_CurrentLevel.</summary>
    Private Shared Sub LoginUser(ByVal trainname As String)
        ' StartProgram goes first so the index window and g_Conn exist; FreshDatabase then wipes
        ' the data, because StartProgram does nothing once the window is up.
        TestEnv.StartProgram()
        TestEnv.FreshDatabase()
        g_UserID = "u1"
        TestEnv.Sql("INSERT INTO UserInfo(UserID,SoundFlag) values(?,0)", g_UserID)
        ' The order is level, EyeStop, EyeJump, RowsNum, WordsNum, Speed; a speed of 1000 is what
        ' the status line shows as 1000字/分钟.
        Dim figures = New String() {"10", "1", "1", "1", "4", "1000"}
        TestEnv.Sql("INSERT INTO SpeedLevel(UserID,[Level],EyeStop,EyeJump,RowsNum,WordsNum,Speed) values(?,?,?,?,?,?,?)", g_UserID, _
            DataProtection.DataEncryptor(figures(0)), DataProtection.DataEncryptor(figures(1)), DataProtection.DataEncryptor(figures(2)), _
            DataProtection.DataEncryptor(figures(3)), DataProtection.DataEncryptor(figures(4)), DataProtection.DataEncryptor(figures(5)))
        TestEnv.Sql("INSERT INTO TrainDetail(UserID) values(?)", g_UserID)
        ' This short article (短篇类) gives the screens something to train on; g_UseMyArticleFlag
        ' False keeps them off the user's own articles.
        TestEnv.Sql("INSERT INTO Article(UserID,ID,Category,Content) values(?,1,'短篇类',?)", g_UserID, DataProtection.DataEncryptor("快速阅读势在必行，激活潜能人人能行。"))
        Call New DataOperator().SetSpeedLevel()
        g_CurrentTrainName = trainname
        g_UseMyArticleFlag = False
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal name As String) As Control
        ' Find searches nested containers too; (0) throws if no control has the name.
        Return f.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub SongListShowsBareFileNames()
        Dim song = Path.Combine(Application.StartupPath, "songs", "c.mid")
        Directory.CreateDirectory(Path.GetDirectoryName(song))
        ' An empty .mid file is enough; only its name has to appear in the list.
        File.WriteAllBytes(song, New Byte(7999) {})
        Try
            TestEnv.Ui(Sub()
                           LoginUser(g_FOCUSMOVE)
                           ' The song list is reread after the file is added, because the index
                           ' window may have built it earlier.
                           g_IndexForm.GetSongFileNames()
                           Dim f As New TrainForFocusMove
                           f.Show()
                           Assert.Equal("c.mid", Assert.Single(CType(Ctl(f, "CBaudiolist"), ComboBox).Items))
                           f.Dispose()
                       End Sub)
        Finally
            File.Delete(song)
            ' The list is reread after deleting the file, so later tests don't see this song.
            TestEnv.Ui(Sub() g_IndexForm.GetSongFileNames())
        End Try
    End Sub

    <Fact>
    Public Sub FocusMoveSessionRunByItsTimersAddsOneToItsCount()
        TestEnv.Ui(Sub()
                       LoginUser(g_FOCUSMOVE)
                       Dim f As New TrainForFocusMove
                       f.Show()
                       ' The status line is built from the user ID, the level with its speed, and
                       ' the current exercise's title.
                       Assert.Equal("帐号：u1  级别：第10级（1000字/分钟）  训练：练习1 横向移动", f.LBstatus.Text)
                       ' One loop of ten jumps instead of two minutes: 0.0004 min = 24 ms, over 10 * (1 + 1) ms.
                       GetType(BaseTrainFormClass).GetField("m_TrainCycle", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 0.0004F)
                       TestEnv.Click(Ctl(f, "PicBTstart"))
                       ' The count is written only when the shortened cycle ends, so this waits up
                       ' to 20 seconds for the field to stop being null.
                       Assert.True(TestEnv.WaitFor(Function() Not IsDBNull(New DataOperator().GetTrainDetail()("FocusMoveCount")), 20))
                       Assert.Equal("1,0,0,0", New DataOperator().GetTrainDetail()("FocusMoveCount"))
                       Assert.False(f.Label1.Visible)
                       ' Both timers are off once the session has finished.
                       Assert.False(f.skiptimer.Enabled Or f.stoptimer.Enabled)
                       f.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSavedWithOkAreLoadedByTheNextScreen()
        TestEnv.Ui(Sub()
                       LoginUser(g_FOCUSMOVE)
                       Dim f As New TrainForFocusMove
                       f.Show()
                       ' The setup button shows the settings group, and OK hides it again.
                       TestEnv.Click(Ctl(f, "PicBTsetup"))
                       Assert.True(Ctl(f, "GroupBox1").Visible)
                       ' Font index 2 is expected to give a 12-point label on the next screen.
                       CType(Ctl(f, "CBfont"), ComboBox).SelectedIndex = 2
                       CType(Ctl(f, "CBbgimg"), ComboBox).SelectedIndex = 3
                       f.CBauto.Checked = False
                       f.CKaudio.Checked = True
                       f.Label1.BackColor = Color.FromArgb(255, 128, 0)
                       f.Label1.ForeColor = Color.FromArgb(10, 20, 30)
                       ' Only OK stores the choices; a new form is then made to prove they were
                       ' saved, not just left on this form.
                       f.BTok.PerformClick()
                       Assert.False(Ctl(f, "GroupBox1").Visible)
                       f.Dispose()

                       Dim g As New TrainForFocusMove
                       g.Show()
                       Assert.Equal(2, CType(Ctl(g, "CBfont"), ComboBox).SelectedIndex)
                       Assert.Equal(12.0F, g.Label1.Font.Size)
                       Assert.Equal(3, CType(Ctl(g, "CBbgimg"), ComboBox).SelectedIndex)
                       Assert.False(g.CBauto.Checked)
                       Assert.True(g.CKaudio.Checked)
                       Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb, g.Label1.BackColor.ToArgb)
                       Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb, g.Label1.ForeColor.ToArgb)
                       g.Dispose()
                   End Sub)
    End Sub

    ''' <summary>Clicks the cells in turn, 50 ms apart, calling beforeClick just before each click; returns the message box texts.</summary>
    Private Shared Function ClickInOrder(ByVal cells As List(Of Label), Optional ByVal beforeClick As Action(Of Label) = Nothing) As List(Of String)
        Return TestEnv.CaptureMessages(Sub()
                                           For Each c In cells
                                               ' WaitFor with a condition that never holds is a 50
                                               ' ms pause that keeps pumping messages, so the
                                               ' form's timers run between clicks.
                                               TestEnv.WaitFor(Function() False, 0.05)
                                               ' beforeClick runs just before the click, so a time
                                               ' taken there marks the click itself.
                                               If beforeClick IsNot Nothing Then beforeClick(c)
                                               TestEnv.Click(c)
                                           Next
                                       End Sub)
    End Function

    <Fact>
    Public Sub NumberTableClickedInOrderFinishesTheGridAndStoresTheBestTime()
        Dim messages As List(Of String) = Nothing
        Dim best As Single
        TestEnv.Ui(Sub()
                       LoginUser(g_EYESHOT)
                       Dim f As New TrainForEyeShot
                       f.Show()
                       ' PicBTnext moves to exercise 2, the number table.
                       TestEnv.Click(f.PicBTnext)
                       Assert.Equal(2, g_CurrentClassNum)
                       TestEnv.Click(Ctl(f, "PicBTstart"))
                       ' Panel1 holds exactly one grid panel; its nine labels, sorted by their
                       ' numbers 1 to 9, make a 3×3 grid.
                       Dim grid = Ctl(f, "Panel1").Controls.OfType(Of Panel)().Single()
                       Dim cells = grid.Controls.OfType(Of Label)().OrderBy(Function(c) CInt(c.Text)).ToList()
                       Assert.Equal(9, cells.Count)
                       messages = ClickInOrder(cells)
                       ' Clicking the last number finishes the grid, which disposes it.
                       Assert.True(grid.IsDisposed)
                       best = New DataOperator().GetBestScoreOfTable()
                       f.Dispose()
                   End Sub)
        ' Eight gaps of about 50 ms lie between the first and last clicks, about 0.4 s, so 0.3 s
        ' is a safe floor; 9 s is the grid's upper limit.
        Assert.InRange(best, 0.3F, 9.0F)
        Assert.Equal(1, messages.Count)
        Assert.StartsWith("厉害，厉害！", messages(0))
        ' The message ends with the stored best time, printed just as Single.ToString prints it.
        Assert.EndsWith("您的最好成绩是：" & best.ToString & "秒。", messages(0))
    End Sub

    ''' <summary>Starts the number table (exercise 2) with a cycle of the given minutes and returns its cells in click order.</summary>
    Private Shared Function StartNumberTable(ByVal f As TrainForEyeShot, ByVal cycle As Single) As List(Of Label)
        f.Show()
        TestEnv.Click(f.PicBTnext)
        ' The cycle is set after moving to exercise 2 and before start, so the run begins with the
        ' shortened length.
        GetType(BaseTrainFormClass).GetField("m_TrainCycle", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, cycle)
        TestEnv.Click(Ctl(f, "PicBTstart"))
        Return Ctl(f, "Panel1").Controls.OfType(Of Panel)().Single().Controls.OfType(Of Label)().OrderBy(Function(c) CInt(c.Text)).ToList()
    End Function

    <Fact>
    Public Sub NumberTableTimeEndsAtTheLastClickBeforeTheNextGrid()
        Dim best, nextGrid As Single
        TestEnv.Ui(Sub()
                       LoginUser(g_EYESHOT)
                       Dim f As New TrainForEyeShot
                       ' A two-minute cycle keeps the run going, so a second grid is added after
                       ' the first is finished.
                       Dim cells = StartNumberTable(f, 2.0F)
                       Dim start As Long
                       ' Ticks count 100 ns, so dividing by 10,000,000 gives the seconds from the
                       ' first click to the moment the next grid is added.
                       AddHandler Ctl(f, "Panel1").ControlAdded, Sub() nextGrid = (Now.Ticks - start) / 10000000
                       ClickInOrder(cells, Sub(c) If c Is cells.First Then start = Now.Ticks)
                       best = New DataOperator().GetBestScoreOfTable()
                       f.Dispose()
                   End Sub)
        ' The time is rounded to milliseconds.
        Assert.InRange(best, 0.3F, nextGrid + 0.0006F)
    End Sub

    <Fact>
    Public Sub LastNumberTableOfTheRunIsScoredAndEndsTheRun()
        Dim messages As List(Of String) = Nothing
        Dim best As Single
        TestEnv.Ui(Sub()
                       LoginUser(g_EYESHOT)
                       Dim f As New TrainForEyeShot
                       ' A run of one grid: 0.1 min is 6 s, under the 9 s a 3×3 grid may take.
                       Dim cells = StartNumberTable(f, 0.1F)
                       messages = ClickInOrder(cells)
                       ' No grid is left, because the run ended instead of adding another.
                       Assert.Empty(Ctl(f, "Panel1").Controls.OfType(Of Panel)())
                       ' This run lands in the second of the four counts, while the exercise-1
                       ' focus-move run above lands in the first.
                       Assert.Equal("0,1,0,0", New DataOperator().GetTrainDetail()("EyeShotCount"))
                       best = New DataOperator().GetBestScoreOfTable()
                       f.Dispose()
                   End Sub)
        Assert.InRange(best, 0.3F, 9.0F)
        Assert.Equal(1, messages.Count)
        Assert.EndsWith("您的最好成绩是：" & best.ToString & "秒。", messages(0))
    End Sub

    <Fact>
    Public Sub CoursePickerSetsTheExercise()
        TestEnv.Ui(Sub()
                       LoginUser(g_FOCUSMOVE)
                       Dim f As New TrainForFocusMove
                       f.Show()
                       Dim title As String = Nothing
                       ' The course picker opens as its own window; WhileShown catches it with a
                       ' timer, clicks the third item, and closes it.
                       TestEnv.WhileShown(Of ClassInfo)(Sub() TestEnv.Click(Ctl(f, "PicBTclass")), _
                                                Sub(dlg)
                                                    ' Controls(2) is the third item, exercise 3; its
                                                    ' title ends with a count of 0 because the database
                                                    ' is fresh.
                                                    Dim item = CType(dlg.Panel1.Controls(2), UCtrainitem)
                                                    title = item.Title
                                                    TestEnv.Click(item)
                                                End Sub)
                       Assert.Equal("练习3 横向提速  |已练习0次|", title)
                       Assert.Equal(3, g_CurrentClassNum)
                       ' Choosing an item disposes the picker, changes g_CurrentClassNum, and
                       ' updates the status line's exercise title.
                       Assert.True(g_ClassInfoForm.IsDisposed)
                       Assert.EndsWith("训练：练习3 横向提速", f.LBstatus.Text)
                       f.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsTheModulesHelpInfoOrSaysThereIsNone()
        Dim shown As String = Nothing
        Dim messages As List(Of String) = Nothing
        TestEnv.Ui(Sub()
                       LoginUser(g_FOCUSMOVE)
                       ' Only the focus-move module gets a help row.
                       TestEnv.Sql("INSERT INTO HelpInfo(ModuleName,Content) values(?,?)", g_FOCUSMOVE, "焦点移动训练介绍")
                       Dim f As New TrainForFocusMove
                       f.Show()
                       TestEnv.WhileShown(Of TrainBrief)(Sub() TestEnv.Click(f.PicBThelp), Sub(dlg) shown = dlg.TBinfo.Text)
                       ' With the train name switched to eye shot on the same form, help looks up
                       ' a module that has no row, and a message box says so.
                       g_CurrentTrainName = g_EYESHOT
                       messages = TestEnv.CaptureMessages(Sub() TestEnv.Click(f.PicBThelp))
                       f.Dispose()
                   End Sub)
        Assert.Equal("焦点移动训练介绍", shown)
        Assert.Equal(New String() {"该模块没有训练介绍！"}, messages.ToArray)
    End Sub
End Class
