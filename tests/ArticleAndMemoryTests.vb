Imports System.Linq
Imports System.Reflection

''' <summary>
''' Own articles (AddArticleForm with SplitArticleForm) and memory training (supermain, SWDTanwser),
''' driven through the buttons a user clicks; dialogs are answered from a Timer on the UI thread.
''' </summary>
Public Class ArticleAndMemoryTests

    ''' <summary>Each tick hands the last opened form, when visible, to act; message boxes are recorded in msgs and closed.</summary>
    Private Shared Function Answer(ByVal act As Action(Of Form), ByVal msgs As List(Of String)) As System.Windows.Forms.Timer
        ' Only the last form in OpenForms, the most recently opened one, is looked at on each
        ' tick.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               ' A form that is not yet visible is left for a later tick.
                               If Not f.Visible Then Return
                               If f.GetType.Name = "MessageBoxForm" Then
                                   ' The message box's text is read from its non-public field
                                   ' msgbox_text through reflection, then the box is closed.
                                   msgs.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                   f.Close()
                               Else
                                   ' act is called again on every tick while a form stays open, so
                                   ' each act must ignore forms it does not know and not repeat
                                   ' work it has done.
                                   act(f)
                               End If
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Clicks later, so the Timer is not held up by the modal loop the click may open.</summary>
    Private Shared Sub ClickLater(ByVal f As Form, ByVal b As IButtonControl)
        ' BeginInvoke posts the click to the message queue, so the Tick handler returns before the
        ' click opens a nested modal loop; a direct PerformClick would keep this tick running
        ' until that loop ends.
        f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    <Fact>
    Public Sub ImportWithSplitMakesNumberedArticlesAfterRefusingNonNumber()
        TestEnv.Ui(Sub()
                       TestEnv.FreshDatabase()
                       g_UserID = "tester"
                       ' The file is named name.txt, so the split articles are titled name_1,
                       ' name_2 and name_3.
                       Dim file As String = Path.Combine(TestEnv.WorkDir, "name.txt")
                       ' 450 characters split at 200 give pieces of 200, 200 and 450 - 400 = 50
                       ' characters, the last length checked below.
                       IO.File.WriteAllText(file, New String("读"c, 450), System.Text.Encoding.Default)
                       Dim msgs As New List(Of String)
                       Dim fm As New AddArticleForm
                       fm.Show()
                       Dim t = Answer(Sub(f)
                                          If f.GetType.Name = "DialogForm" Then
                                              '系统的打开文件对话框：在文件名框中输入路径后点"打开"
                                              Dim cb As ComboBox = f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                              ' Once the path is typed, later ticks leave the
                                              ' dialog alone until it closes.
                                              If cb.Text <> "" Then Return
                                              cb.Text = file
                                              ClickLater(f, f.AcceptButton)
                                          ElseIf TypeOf f Is SplitArticleForm Then
                                              Dim tb As TextBox = CType(f, SplitArticleForm).TBsize
                                              ' A box already holding 200 means both rounds are
                                              ' done, so nothing is clicked again.
                                              If tb.Text = "200" Then Return
                                              ' An empty box gets "abc" first, which draws the
                                              ' non-number refusal; on the next tick the box holds
                                              ' "abc" and gets 200.
                                              tb.Text = IIf(tb.Text = "", "abc", "200")
                                              ClickLater(f, f.AcceptButton)
                                          End If
                                      End Sub, msgs)
                       ' Button2 starts the import; the file dialog, the split dialog and the
                       ' message boxes are all answered by the timer before this call returns.
                       fm.Button2.PerformClick()
                       t.Dispose()
                       ' Exactly two messages, in this order: the refusal, then the import
                       ' summary.
                       Assert.Equal(New String() {"拆分字数应该是数字，请重新输入！", "成功导入了 1 篇文章！它们被拆分为 3 篇。"}, msgs.ToArray)
                       Dim rows = New DataOperator().GetAllUserArticle().Rows
                       Assert.Equal(New String() {"name_1", "name_2", "name_3"}, rows.Cast(Of DataRow).Select(Function(r) CStr(r("Title"))).ToArray)
                       Assert.Equal(50, CStr(rows(2)("Content")).Length)
                       Assert.Equal("自选文章：3篇", fm.GBlist.Text)
                       '拆分对话框与文件对话框用后未释放：先释放，免得退出时的终结器在已关闭的窗体上布局
                       For Each o As Form In fm.OwnedForms
                           o.Dispose()
                       Next
                       fm.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub BackupWritesEveryArticleToAFileOfItsOwn()
        TestEnv.Ui(Sub()
                       TestEnv.FreshDatabase()
                       g_UserID = "tester"
                       ' Two articles share a title and one title holds "/", which a file name
                       ' cannot contain; three files, one per article, are still expected.
                       For Each a In {"同名|甲", "同名|乙", "上/下|丙"}
                           Call New DataOperator().SaveNewUserArticle(a.Split("|")(0), a.Split("|")(1))
                       Next
                       Dim folder As String = Path.Combine(TestEnv.WorkDir, "backup")
                       If Directory.Exists(folder) Then Directory.Delete(folder, True)
                       Directory.CreateDirectory(folder)
                       Dim msgs As New List(Of String)
                       Dim fm As New AddArticleForm
                       fm.Show()
                       ' The path is preset so that accepting the folder dialog selects this
                       ' folder.
                       fm.FolderBrowserDialog1.SelectedPath = folder
                       ' Only the folder dialog is answered; message boxes are recorded by Answer
                       ' itself.
                       Dim t = Answer(Sub(f) If f.GetType.Name = "DialogForm" Then ClickLater(f, f.AcceptButton), msgs)
                       fm.BTbackup.PerformClick()
                       t.Dispose()
                       ' The last message is the summary count.
                       Assert.StartsWith("共有 3 篇", msgs.Last)
                       ' Files are read back and compared by sorted content, since their names are
                       ' not asserted.
                       Dim texts = Directory.GetFiles(folder).Select(Function(f) IO.File.ReadAllText(f, System.Text.Encoding.Default)).OrderBy(Function(x) x).ToArray
                       Assert.Equal({"丙", "乙", "甲"}.OrderBy(Function(x) x).ToArray, texts)
                       fm.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub DemoAccountIsRefusedThirdArticleAndImport()
        Dim fm As AddArticleForm = Nothing
        TestEnv.Ui(Sub()
                       TestEnv.FreshDatabase()
                       ' A DEMO account that already has two stored articles.
                       g_UserID = "DEMO15"
                       For i = 1 To 2
                           TestEnv.Sql("insert into UserArticle(UserID,Title,Content,Flag) values(?,?,?,0)", g_UserID, "t" & i, "c" & i)
                       Next
                       fm = New AddArticleForm
                       fm.Show()
                   End Sub)
        Dim msgs = TestEnv.CaptureMessages(Sub()
                                               ' BTadd is refused as a third article and Button2's
                                               ' import is refused; both messages are captured.
                                               fm.BTadd.PerformClick()
                                               fm.Button2.PerformClick()
                                           End Sub)
        TestEnv.Ui(Sub()
                       Assert.Equal(2, msgs.Count)
                       Assert.StartsWith("抱歉，DEMO试用帐号最多只能添加两篇自选文章", msgs(0))
                       Assert.StartsWith("抱歉，DEMO试用帐号不能使用该操作", msgs(1))
                       ' The title box still shows t1 after the refused add.
                       Assert.Equal("t1", fm.TBtitle.Text)
                       Assert.Equal(2, New DataOperator().GetAllUserArticle().Rows.Count)
                       fm.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub EachMemoryMethodOpensItsPageAndOnlyMindMapHasTheAnswer()
        TestEnv.Ui(Sub()
                       TestEnv.FreshDatabase()
                       g_UserID = "tester"
                       ' The global form is created only when it does not exist, since other tests
                       ' may already have made it.
                       If g_MemoryMainForm Is Nothing Then g_MemoryMainForm = New MemoryMainForm
                       g_MemoryMainForm.Show()

                       TestEnv.Click(g_MemoryMainForm.PicBTqx)
                       Dim sm As supermain = Application.OpenForms.OfType(Of supermain).Single
                       Assert.False(g_MemoryMainForm.Visible)
                       ' PicBTqx hides the memory window and opens exactly one supermain on the
                       ' first page of its method.
                       Assert.EndsWith("temp\qxsx\01.html", sm.UCiexplorer1.AxWebBrowser1.LocationURL)
                       Assert.EndsWith("超级记忆训练－奇像顺序法", sm.LBstatus.Text)
                       Assert.False(sm.BTanswer.Visible)
                       '返回键在按下时就回到记忆主窗口
                       GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sm.PicBTclose, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                       ' And evaluates both sides: the page is disposed and the memory window is
                       ' visible again.
                       Assert.True(sm.IsDisposed And g_MemoryMainForm.Visible)

                       TestEnv.Click(g_MemoryMainForm.PicBTswdt)
                       sm = Application.OpenForms.OfType(Of supermain).Single
                       Assert.EndsWith("temp\swdt\01.html", sm.UCiexplorer1.AxWebBrowser1.LocationURL)
                       Assert.True(sm.BTanswer.Visible)
                       Dim answerUrl As String = Nothing
                       ' The answer window's URL is read and the window closed from the timer,
                       ' which ends the modal loop that BTanswer's click runs.
                       Dim t = Answer(Sub(f)
                                          If TypeOf f Is SWDTanwser Then
                                              answerUrl = CType(f, SWDTanwser).UCiexplorer1.AxWebBrowser1.LocationURL
                                              f.Close()
                                          End If
                                      End Sub, New List(Of String))
                       sm.BTanswer.PerformClick()
                       t.Dispose()
                       Assert.EndsWith("temp\swdt\da.html", answerUrl)
                       ' The page is disposed directly and the memory window reshown, without the
                       ' close button.
                       sm.Dispose()
                       g_MemoryMainForm.Show()
                   End Sub)
        '测试用户只得到提示，不打开训练窗口
        g_UserID = "DEMO48"
        ' The prompt is answered with Cancel.
        Dim msgs = TestEnv.CaptureMessages(Sub() TestEnv.Click(g_MemoryMainForm.PicBTqx), DialogResult.Cancel)
        TestEnv.Ui(Sub()
                       Assert.StartsWith("很抱歉，您现在是测试用户", msgs.Single)
                       Assert.Empty(Application.OpenForms.OfType(Of supermain))
                       g_MemoryMainForm.Hide()
                   End Sub)
    End Sub
End Class
