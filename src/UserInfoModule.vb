' Holds the shared state and startup sequence for a speed-reading and memory training program.
' main checks for a second running copy, shows a logo form, opens the one shared database
' connection and builds the 63-row speed level table, then starts a message loop with no main
' form. Public fields hold the signed-in user, the open forms, the current level and class number,
' and per-color background image names that other code reads and writes directly. Helpers copy
' embedded resources to disk or paint them double-buffered, play sounds from the media folder,
' quote SQL text, open site pages in a browser control, and ask before leaving or repeating an
' exercise.
Imports System.IO
Imports System.Windows.Forms
Imports System.Resources
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.Win32
Module UserInfoModule
    Private Declare Function WinExec Lib "kernel32" (ByVal lpCmdLine As String, ByVal nCmdShow As Long) As Long
    Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

    Private Const SND_SYNC As Integer = 0
    ''' <summary>
    ''' PlaySoundFile adds SND_ASYNC and SND_FILENAME (1 + 131072), so the name is read as a file
    ''' path and the call returns while the sound plays.
    ''' </summary>
    Private Const SND_ASYNC As Integer = 1
    Private Const SND_FILENAME As Integer = 131072
    Private Const SND_RESOURCE As Integer = 262148


    Public g_HttpWebSite As String = "http://www.speedread-trainer.example"
    ''' <summary>
    ''' Built once when the module initializes, so later changes to g_HttpWebSite do not change this
    ''' address.
    ''' </summary>
    Public g_WebServiceURL As String = g_HttpWebSite + "/WebService/SpeedReadService160.asmx"
    Public Const g_SysVersion As String = "1.6.6"

    Public Const g_TRAINCYCLE As Single = 2.0
    Public Const g_MUSTTESTNUM As Integer = 5
    Public Const g_MaxSpeedLevel As Integer = 63

    Public Const g_FOCUSMOVE As String = "焦点移动"
    Public Const g_EYESHOT As String = "视幅扩展"
    Public ArrowMaxExpress As Integer
    Public ArrowNumStart As Integer

    Public Const g_WHOLEFEELING As String = "速读实战"
    Public WholeFeelingClass As String() = {"整体感知", "感知提速", "实战提速", "实战冲刺"}

    Public Const g_READTRAIN As String = "阅读训练"
    Public Const g_READTEST As String = "水平测试"
    Public Const g_SUPERMEMORY As String = "超级记忆训练"
    Public TableSize As Integer
    Public SymbolMin As Integer
    Public SymbolMax As Integer
    Public g_CurrentLevel As SpeedLevel
    Public g_UserName As String
    Public g_UserID As String
    Public g_UserPwd As String
    Public g_ClassInfoForm As ClassInfo
    Public g_ArticleID As Integer
    Public g_ProxyInfo As ProxyInfo
    Public FocusMoveClass As String() = {"横向移动", "纵向移动", "横向提速", "纵向提速"}
    Public FocusMoveBrief As String() = {""}
    Public EyeShotClass As String() = {"视野扩展", "舒尔特表（字符）", "字符扩展", "文字扩展"}
    Public ReadTestClass As String() = {"横向测试", "纵向测试"}
    Public g_CurrentTrainName As String
    Public g_IndexForm As IndexForm
    Public g_ReadMainForm As ReadMainForm
    Public g_WindowLocation As Point
    Public g_SystemMsg As String
    Public g_MusicPlayer As MusicPlayer
    Public g_MemoryMainForm As MemoryMainForm
    ''' <summary>
    ''' Index into each g_Bg... array below, valid from 0 to 4.
    ''' </summary>
    Public g_BgImgIndex As Integer = 0

    ''' <summary>
    ''' All five background arrays list the same colors in the same order (blue, red, gold, green,
    ''' purple), so one g_BgImgIndex picks the matching image for every form.
    ''' </summary>
    Public g_BgIndexForm As String() = {"主界面底蓝.jpg", "主界面底红.jpg", _
                                        "主界面底金.jpg", "主界面底绿.jpg", _
                                        "主界面底紫.jpg"}
    Public g_BgTrainForm As String() = {"训练界面底蓝.jpg", "训练界面底红.jpg", _
                                        "训练界面底金.jpg", "训练界面底绿.jpg", _
                                        "训练界面底紫.jpg"}
    Public g_BgReadMainForm As String() = {"速读主界面底蓝.jpg", "速读主界面底红.jpg", _
                                        "速读主界面底金.jpg", "速读主界面底绿.jpg", _
                                        "速读主界面底紫.jpg"}
    Public g_BgMemoryMainForm As String() = {"记忆主界面底蓝.jpg", "记忆主界面底红.jpg", _
                                        "记忆主界面底金.jpg", "记忆主界面底绿.jpg", _
                                        "记忆主界面底紫.jpg"}

    Public g_BgMemoryTrainForm As String() = {"记忆训练底蓝.jpg", "记忆训练底红.jpg", _
                                        "记忆训练底金.jpg", "记忆训练底绿.jpg", _
                                        "记忆训练底紫.jpg"}

    ''' <summary>
    ''' Fields match the columns that InitSpeedLevelTable builds in g_SpeedLevelTabel.
    ''' </summary>
    Public Structure SpeedLevel
        Dim level As Integer '等级
        Dim eyestop As Integer '停顿间隔时间
        Dim eyejump As Integer '跳跃时间
        Dim rowsnum As Integer '行数
        Dim wordsnum As Integer '字数
        Dim speed As Integer '速度
    End Structure
    Public Structure ProxyInfo
        Dim ieProxy As Net.WebProxy
        Public host As String
        Public port As Integer
        Public loginname As String
        Public loginpwd As String
        Public logindomain As String
    End Structure

    ''' <summary>
    ''' 1-based; CheckTrainNumAndContinue subtracts 1 to index the four-item class name arrays and
    ''' the comma-separated count lists.
    ''' </summary>
    Public g_CurrentClassNum As Integer = 1

    ''' <summary>
    ''' The data file is named by a relative path, so Jet resolves it against the current working
    ''' directory, not Application.StartupPath.
    ''' </summary>
    Private Const m_connstring As String = _
        "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=SpeedReadData.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

    ''' <summary>
    ''' One connection shared by the whole program; main opens it, and its startup error path
    ''' disposes of it.
    ''' </summary>
    Public g_Conn As New OleDbConnection(m_connstring)
    ''' <summary>
    ''' Filled once by InitSpeedLevelTable with one row per level from 1 to g_MaxSpeedLevel.
    ''' </summary>
    Public g_SpeedLevelTabel As New DataTable("SpeedLevel")


    Public g_CheckUserFlag As Boolean = False
    Public g_UseMyArticleFlag As Boolean = False
    Public g_UseMyArticleID As Integer = 0
    Public g_ServerTimeOut As Integer = 1800000 '默认30分钟=1800000毫秒


    ''' <summary>
    ''' Resource names get the "Training." prefix; GetManifestResourceStream returns Nothing for an
    ''' unknown name, and callers that wrap the result then fail.
    ''' </summary>
    Public Function GetEmbeddedResource(ByVal strname As String) As Stream
        Dim assem As System.Reflection.Assembly = _
            System.Reflection.Assembly.GetExecutingAssembly()
        Return assem.GetManifestResourceStream("Training." + strname)
    End Function

    ''' <summary>
    ''' Copies an embedded text resource to the same relative path under the temp folder, then
    ''' points the browser control at that disk file, since Navigate takes a path rather than a
    ''' stream.
    ''' </summary>
    Public Sub IENavigate(ByRef valAxIE As AxSHDocVw.AxWebBrowser, ByVal valFile As String)
        Dim tmpString As String
        Dim tmpSourceFile As String
        ' Left(valFile, InStrRev(valFile, "\")) keeps the folder part with its trailing backslash,
        ' e.g. "help\a.htm" gives "help\"; a name with no backslash gives "" and only temp itself
        ' is created.
        Directory.CreateDirectory(Application.StartupPath + "\temp\" + Left(valFile, InStrRev(valFile, "\")))
        tmpSourceFile = Application.StartupPath + "\temp\" + valFile

        Dim fin As New StreamReader(GetEmbeddedResource(valFile))
        Dim fout As StreamWriter = Nothing
        Try
            ' File.CreateText overwrites any earlier copy, so each call refreshes the file from
            ' the resource.
            fout = File.CreateText(tmpSourceFile)
            fout.Write(fin.ReadToEnd())
        Finally
            fin.Close()
            If fout IsNot Nothing Then fout.Close()
        End Try

        valAxIE.Navigate(tmpSourceFile)
    End Sub

    ''' <summary>
    ''' Removes the temp folder and everything in it; Directory.Delete throws if the folder does not
    ''' exist.
    ''' </summary>
    Public Sub DeleteTempDirectory()
        Directory.Delete(Application.StartupPath + "\temp", True)
    End Sub

    ''' <summary>
    ''' Entry point. Steps run in a fixed order: the single-copy check, the logo form, opening
    ''' g_Conn, and building the level table, all before the message loop.
    ''' </summary>
    <STAThread()> _
    Sub main()
        Try
            EditRegKey()

            '防止程序多次启动.
            Try
                Dim procitems As Process()
                procitems = Process.GetProcessesByName("Training")
                ' The current process counts itself, so more than one process with this name means
                ' another copy is running and this one stops at once.
                If procitems.Length > 1 Then
                    End
                End If
            Catch ex As Exception

            End Try

            ' The logo form is shown but not passed to Application.Run, so closing it does not end
            ' the loop.
            Dim tForm As LogoForm = New LogoForm
            tForm.Show()
            g_Conn.Open()

            InitSpeedLevelTable()

            ' With no form argument the loop runs until other code calls Application.Exit or End.
            Application.Run()
        Catch ex As Exception
            Dim tmpErrMsg As String
            tmpErrMsg = ex.Message
            ' The provider's invalid-password message is replaced by a general fatal-error text
            ' before it is shown.
            If tmpErrMsg = "密码无效。" Then
                tmpErrMsg = "致命错误。若重新安装后仍然无法运行，请与慧读星联系。"
            End If
            ' The connection is disposed and the loop asked to exit before the message box, so the
            ' user sees the error as the program shuts down.
            g_Conn.Dispose()
            Application.Exit()
            MessageBox.Show("系统严重错误，无法启动训练系统！请重新安装本软件！" + vbCrLf + vbCrLf + "错误信息：" + tmpErrMsg, "系统启动出错", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Paints the resource image into an off-screen bitmap sized to the client area, then copies
    ''' that bitmap to the screen in one DrawImage call, so the control is not seen half drawn.
    ''' </summary>
    Public Sub DoubleBufferImage(ByVal valControl As Control, ByVal valImgName As String, ByVal e As PaintEventArgs)
        Dim tmpWidth As Integer = valControl.ClientRectangle.Width
        Dim tmpGraphics As Graphics
        Dim tmpBitmap As Image
        ' The bitmap is cleared to BackColor first, so any part the image does not cover shows the
        ' control's own color.
        tmpBitmap = New Bitmap(tmpWidth, valControl.ClientRectangle.Height)
        tmpGraphics = Graphics.FromImage(tmpBitmap)
        tmpGraphics.Clear(valControl.BackColor)
        Dim tmpImage As New Bitmap(GetEmbeddedResource(valImgName))
        ' This overload draws only the part of the source image that matches the client rectangle,
        ' at 1:1 pixels with no scaling; a larger image is cropped.
        tmpGraphics.DrawImage(tmpImage, 0, 0, valControl.ClientRectangle, GraphicsUnit.Pixel)
        e.Graphics.DrawImage(tmpBitmap, 0, 0)
        tmpImage.Dispose()
        tmpGraphics.Dispose()
        tmpBitmap.Dispose()
    End Sub

    ''' <summary>
    ''' Must run only once, since a second call would add the same column names again and throw.
    ''' </summary>
    Public Sub InitSpeedLevelTable()
        Dim tmpDataColumns As System.Data.DataColumnCollection = g_SpeedLevelTabel.Columns
        Dim i As Integer
        Dim tmpDataRow As DataRow

        With tmpDataColumns
            .Add("LevelID", Type.GetType("System.Int32")).Unique = True
            .Add("EyeJump", Type.GetType("System.Int32"))
            .Add("EyeStop", Type.GetType("System.Int32"))
            .Add("WordsNum", Type.GetType("System.Int32"))
            .Add("RowsNum", Type.GetType("System.Int32"))
            .Add("Speed", Type.GetType("System.Int32"))
        End With
        ' Levels run from 1 to 63; the Init helpers return 0 for rows and speed outside that
        ' range.
        For i = 1 To g_MaxSpeedLevel
            tmpDataRow = g_SpeedLevelTabel.NewRow
            tmpDataRow("LevelID") = i
            tmpDataRow("EyeJump") = InitEyeJump(i)
            tmpDataRow("WordsNum") = InitWordsNum(i)
            tmpDataRow("RowsNum") = InitRowsNum(i)
            tmpDataRow("Speed") = InitSpeed(i)
            ' Milliseconds per row stop = words times rows divided by words per minute, times
            ' 60000, minus the jump time. Level 1: 2 × 1 / 100 × 60000 − 300 = 900. Level 41: 10 ×
            ' 2 / 2400 × 60000 − 100 = 400. For levels 2 to 40 words equal the level and speed is
            ' level × 100, so each row takes 600 ms before the jump is taken off. EyeStop is set
            ' last because it depends on the other four values.
            tmpDataRow("EyeStop") = (tmpDataRow("WordsNum") * tmpDataRow("RowsNum") / tmpDataRow("Speed")) * 60000 - tmpDataRow("EyeJump")
            g_SpeedLevelTabel.Rows.Add(tmpDataRow)
        Next
    End Sub

    ''' <summary>
    ''' The jump time shrinks in steps as the level rises: 300 ms for levels 1–5, down to 100 ms
    ''' from level 31 on.
    ''' </summary>
    Private Function InitEyeJump(ByVal levelid As Integer) As Integer
        Dim tmpEyeJump As Integer
        Select Case levelid
            Case 1 To 5
                tmpEyeJump = 300
            Case 6 To 10
                tmpEyeJump = 250
            Case 11 To 20
                tmpEyeJump = 200
            Case 21 To 30
                tmpEyeJump = 150
            Case Else
                tmpEyeJump = 100
        End Select
        InitEyeJump = tmpEyeJump
    End Function
    Private Function InitWordsNum(ByVal levelid As Integer) As Integer
        Dim tmpWordsNum As Integer
        Select Case levelid
            Case 1
                tmpWordsNum = 2
            ' Words per row equal the level number here; from level 41 the count drops to 10 and
            ' grows again as rows are added.
            Case 2 To 40
                tmpWordsNum = levelid
            Case 41
                tmpWordsNum = 10
            Case 42
                tmpWordsNum = 12
            Case 43
                tmpWordsNum = 15
            Case 44
                tmpWordsNum = 20
            Case 45
                tmpWordsNum = 26
            Case 46
                tmpWordsNum = 32
            Case 47
                tmpWordsNum = 38
            ' Levels 48 and higher all use 40 words per row, and rows and speed carry the growth.
            Case Else
                tmpWordsNum = 40
        End Select
        InitWordsNum = tmpWordsNum
    End Function
    ''' <summary>
    ''' Rows stay at 1 through level 40, then climb to 42 at level 63; levels 48 and 49 fall in the
    ''' 47 To 49 case and get 3 rows.
    ''' </summary>
    Private Function InitRowsNum(ByVal levelid As Integer) As Integer
        Dim tmpRowNum As Integer
        Select Case levelid
            Case 1 To 40
                tmpRowNum = 1
            Case 41 To 46
                tmpRowNum = 2
            Case 47 To 49
                tmpRowNum = 3
            Case 50 To 51
                tmpRowNum = 4
            Case 52 To 53
                tmpRowNum = 5
            Case 54
                tmpRowNum = 6
            Case 55
                tmpRowNum = 7
            Case 56
                tmpRowNum = 8
            Case 57
                tmpRowNum = 10
            Case 58
                tmpRowNum = 13
            Case 59
                tmpRowNum = 16
            Case 60
                tmpRowNum = 19
            Case 61
                tmpRowNum = 22
            Case 62
                tmpRowNum = 29
            Case 63
                tmpRowNum = 42
        End Select
        InitRowsNum = tmpRowNum
    End Function
    Private Function InitSpeed(ByVal levelid As Integer) As Integer
        Dim tmpSpeed As Integer
        Select Case levelid
            ' Speed for levels 1 to 40 is level × 100, e.g. level 25 gives 2500; higher levels use
            ' the fixed values below.
            Case 1 To 40
                tmpSpeed = levelid * 100
            Case 41
                tmpSpeed = 2400
            Case 42
                tmpSpeed = 2800
            Case 43
                tmpSpeed = 3500
            Case 44
                tmpSpeed = 4400
            Case 45
                tmpSpeed = 5600
            Case 46
                tmpSpeed = 7000
            Case 47
                tmpSpeed = 8700
            Case 48
                tmpSpeed = 10600
            Case 49
                tmpSpeed = 12600
            Case 50
                tmpSpeed = 15000
            Case 51
                tmpSpeed = 17900
            Case 52
                tmpSpeed = 21300
            Case 53
                tmpSpeed = 25400
            Case 54
                tmpSpeed = 30200
            Case 55
                tmpSpeed = 36000
            Case 56
                tmpSpeed = 42900
            Case 57
                tmpSpeed = 51100
            Case 58
                tmpSpeed = 60900
            Case 59
                tmpSpeed = 72500
            Case 60
                tmpSpeed = 86400
            Case 61
                tmpSpeed = 102800
            Case 62
                tmpSpeed = 122500
            Case 63
                tmpSpeed = 154700
        End Select
        InitSpeed = tmpSpeed
    End Function

    ''' <summary>
    ''' Files are looked up in the media folder under the program's startup path.
    ''' </summary>
    Public Sub PlaySoundFile(ByVal filename As String)
        Dim tmpFile As String = Application.StartupPath + "\media\" + filename
        PlaySound(tmpFile, Nothing, SND_ASYNC + SND_FILENAME)
    End Sub

    ''' <summary>
    ''' Doubles each single quote and wraps the result in quotes, e.g. O'Neil becomes 'O''Neil', for
    ''' building SQL text by concatenation.
    ''' </summary>
    Public Function FormatSqlString(ByVal sqlstr As String) As String
        Return "'" + Replace(sqlstr, "'", "''") + "'"
    End Function

    ''' <summary>
    ''' On Yes, End stops the process at once, without closing forms or the shared connection.
    ''' </summary>
    Public Sub ExitNow()
        If MessageBox.Show("训练结束后，请您每天坚持看书十五分钟，采用训练时的方法快速看完后问问自己：能记住多少？能复述多少？" + vbCrLf + vbCrLf + _
        "这是自我检验速读效果最有效的方法，它能让您逐步巩固和养成速读好习惯，把您的速读训练转化成高效实用的阅读能力。" + vbCrLf + vbCrLf + _
        "确定结束训练，退出训练系统吗？", "温馨提示", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            End
        End If
    End Sub

    Public Sub EditRegKey()
    End Sub

    ''' <summary>
    ''' The "_blank" target asks the browser control to open the page in a new window; a failure
    ''' shows the site address so the user can open it by hand.
    ''' </summary>
    Public Sub OpenJintWeb()
        Dim strUrl As String
        Try
            strUrl = g_HttpWebSite + "/?soft"
            Dim ie As New UCiexplorer
            ie.AxWebBrowser1.Navigate(strUrl, Nothing, "_blank", Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show("无法自动运行您的浏览器软件（IE）！" + vbCrLf + vbCrLf + _
                "请打开浏览器（IE），到我公司网站申请注册新用户。" + vbCrLf + vbCrLf + _
                "网站地址：" + g_HttpWebSite, "温馨提示", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' OpenBbs and the TalkWith subs differ only in the page path; each catches a failure to start
    ''' the browser and shows the site address instead.
    ''' </summary>
    Public Sub OpenBbs()
        Try
            Dim sUrl As Object = g_HttpWebSite + "/clientVisite/visiteBbs.html"
            Dim ie As New UCiexplorer
            ie.AxWebBrowser1.Navigate(sUrl)
        Catch ex As Exception
            MessageBox.Show("QQ咨询需要启动浏览器IE,启动IE失败！" + vbCrLf + vbCrLf + _
                    "请打开浏览器（IE），访问我公司网站。" + vbCrLf + vbCrLf + _
                    "网站地址：" + g_HttpWebSite, "温馨提示", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Sub TalkWithQQ1()
        Try
            Dim sUrl As Object = g_HttpWebSite + "/clientVisite/onlineTalkQQ1.html"
            Dim ie As New UCiexplorer
            ie.AxWebBrowser1.Navigate(sUrl)
        Catch ex As Exception
            MessageBox.Show("QQ咨询需要启动浏览器IE,启动IE失败！" + vbCrLf + vbCrLf + _
                    "请打开浏览器（IE），访问我公司网站。" + vbCrLf + vbCrLf + _
                    "网站地址：" + g_HttpWebSite, "温馨提示", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Sub TalkWithQQ2()
        Try
            Dim sUrl As Object = g_HttpWebSite + "/clientVisite/onlineTalkQQ2.html"
            Dim ie As New UCiexplorer
            ie.AxWebBrowser1.Navigate(sUrl)
        Catch ex As Exception
            MessageBox.Show("QQ咨询需要启动浏览器IE,启动IE失败！" + vbCrLf + vbCrLf + _
                    "请打开浏览器（IE），访问我公司网站。" + vbCrLf + vbCrLf + _
                    "网站地址：" + g_HttpWebSite, "温馨提示", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Sub TalkWithMsn()
        Try
            Dim sUrl As Object = g_HttpWebSite + "/clientVisite/onlineTalkMsn.html"
            Dim ie As New UCiexplorer
            ie.AxWebBrowser1.Navigate(sUrl)
        Catch ex As Exception
            MessageBox.Show("QQ咨询需要启动浏览器IE,启动IE失败！" + vbCrLf + vbCrLf + _
                    "请打开浏览器（IE），访问我公司网站。" + vbCrLf + vbCrLf + _
                    "网站地址：" + g_HttpWebSite, "温馨提示", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Sub TalkWithPage()
        Try
            Dim sUrl As Object = g_HttpWebSite + "/clientVisite/onlineTalkPage.html"
            Dim ie As New UCiexplorer
            ie.AxWebBrowser1.Navigate(sUrl)
        Catch ex As Exception
            MessageBox.Show("QQ咨询需要启动浏览器IE,启动IE失败！" + vbCrLf + vbCrLf + _
                    "请打开浏览器（IE），访问我公司网站。" + vbCrLf + vbCrLf + _
                    "网站地址：" + g_HttpWebSite, "温馨提示", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' g_UserID must be set before this is called, since it is trimmed and upper-cased; the match
    ''' ignores case and surrounding spaces.
    ''' </summary>
    Public Function IsDemo() As Boolean
        If g_UserID.Trim.ToUpper = "DEMO15" Or _
        g_UserID.Trim.ToUpper = "DEMO48" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True unless the user has already done the current exercise three or more times and
    ''' answers No to the warning.
    ''' </summary>
    Public Function CheckTrainNumAndContinue(ByVal countfield As String, ByVal classname() As String) As Boolean
        Dim tmpDO As New DataOperator
        Dim tmpTrainName As String
        Dim tmpTrainNum As Integer
        Dim tmpDetailRow As DataRow = tmpDO.GetTrainDetail()
        Dim fieldidx As Integer

        ' The countfield column holds a comma-separated count for each class, e.g. "3,1,0,2"; with
        ' g_CurrentClassNum = 1 the first item, 3, is read and the prompt appears.
        fieldidx = g_CurrentClassNum - 1
        tmpTrainName = classname(fieldidx)
        ' A null or empty count column means no history, so the exercise goes ahead with no
        ' prompt.
        If Not IsDBNull(tmpDetailRow(countfield)) Then
            If tmpDetailRow(countfield) <> "" Then
                ' The split item is converted to Integer implicitly; classname and the list must
                ' each have at least g_CurrentClassNum entries.
                tmpTrainNum = Split(tmpDetailRow(countfield), ",")(fieldidx)
                ' The dialog's default button is No, so pressing Enter declines another repeat.
                If tmpTrainNum >= 3 Then
                    If MessageBox.Show("本练习""" + tmpTrainName + """您已经训练了 " + tmpTrainNum.ToString + " 次，" + _
                        "建议进行其它练习，以达到均衡训练的效果。" + vbCrLf + vbCrLf + _
                        "若每个练习都已经完成3次，您就可以进行""" + "水平测试" + """并及时""" + "上传更新" + """。 " + _
                        vbCrLf + vbCrLf + _
                        "您要继续进行本次练习吗？", "温馨提示", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Return False
                    End If
                End If
            End If
        End If
        Return True
    End Function

    Public Sub showAbout()
        Dim tmpMsg As String

        tmpMsg = "慧读星速读记忆训练系统" + vbCrLf + vbCrLf + "版本号：" + g_SysVersion + vbCrLf + "示例科技开发有限公司版权所有"
        MessageBox.Show(tmpMsg, "关于…", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Module
