Imports System.Data.OleDb
Imports System.Data.common
Imports System.Data.SqlClient
Imports System.Web.Services.Protocols
Imports System.Web
Imports Training.WebServiceHost
Imports System.Threading
Imports System.Data.DbType
Imports Microsoft.VisualBasic
Imports System.Net

''' <summary>
''' Acts as the client's data-access layer between the local OleDb database (through the shared open
''' connection g_Conn and the current g_UserID) and the remote SpeedReadService160 web service.
''' Simple reads and single-statement writes run directly on g_Conn; none of them open it, so it
''' must already be open. Multi-step rewrites open their own connection from g_Conn's connection
''' string and wrap the steps in one transaction, so a failure rolls the local rows back. At login,
''' CheckClientAndServerUserAccount checks the server account and, depending on ClientEqualServer,
''' rebuilds or refreshes local data; for an upload, ExchangeDataWithServer checks that training is
''' complete and sends results, and UpdateClientDataByServerData then stores the returned articles
''' and new level. Failures mostly come back as Nothing, False or a message string, with the reason
''' left in g_SystemMsg.
''' </summary>
Public Class DataOperator

#Region "保存用户的个性训练变量"
    ''' <summary>
    ''' 保存用户的个性化设置，包括：用户对前景色、背景色、字体大小和字体颜色的选择（该选择可以针对五种训练模式单独进行）
    ''' </summary>
    ''' <param name="colortype"></param>
    ''' <param name="soundflag"></param>
    ''' <param name="fontsize"></param>
    ''' <param name="bgcolor"></param>
    ''' <param name="forecolor"></param>
    ''' <param name="fontcolor"></param>
    ''' <param name="trainmode"></param>
    ''' <param name="bgimgtype"></param>
    ''' <remarks></remarks>
    Public Sub SavePersonalValues(ByVal colortype As Integer, ByVal soundflag As Integer, ByVal fontsize As Integer, ByVal bgcolor As String, ByVal forecolor As String, ByVal fontcolor As String, ByVal trainmode As Integer, ByVal bgimgtype As Integer)
        Dim cmd As New OleDbCommand
        cmd.Connection = g_Conn
        ' A colortype of 0 writes the colours to Forecolor/Fontcolor; any other value writes the
        ' same two inputs to Flashcolor/WholeFeelFontcolor instead. Every other column is updated
        ' the same way in both branches.
        If colortype = 0 Then '针对训练单元
            ' The integer settings are inlined as text and the strings are passed as parameters.
            ' OleDb binds parameters by position, so the AddWithValue calls below must stay in
            ' placeholder order: bgcolor, forecolor, fontcolor, userid.
            cmd.CommandText = "UPDATE UserInfo set SoundFlag=" & soundflag.ToString & ",Fontsize=" & fontsize.ToString & ",Bgcolor=@bgcolor,Forecolor=@forecolor,Fontcolor=@fontcolor,TrainMode=" & trainmode.ToString & ",BgImgType=" & bgimgtype.ToString & " where UserID=@userid"
        Else
            cmd.CommandText = "UPDATE UserInfo set SoundFlag=" & soundflag.ToString & ",Fontsize=" & fontsize.ToString & ",Bgcolor=@bgcolor,Flashcolor=@forecolor,WholeFeelFontcolor=@fontcolor,TrainMode=" & trainmode.ToString & ",BgImgType=" & bgimgtype.ToString & " where UserID=@userid"
        End If
        ' A Nothing colour is stored as an empty string rather than left as a missing parameter
        ' value.
        cmd.Parameters.AddWithValue("@bgcolor", If(bgcolor, ""))
        cmd.Parameters.AddWithValue("@forecolor", If(forecolor, ""))
        cmd.Parameters.AddWithValue("@fontcolor", If(fontcolor, ""))
        cmd.Parameters.AddWithValue("@userid", UserInfoModule.g_UserID)
        ' If UserInfo has no row for g_UserID, the update affects zero rows and no error is
        ' raised.
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub
#End Region

#Region "根据参数模块名称获得其帮助信息"
    ''' <summary>
    ''' Returns the HelpInfo rows whose ModuleName equals the argument, with Nothing treated as an
    ''' empty name. Fill creates a single table, so Tables(0) is that table, and it is empty when
    ''' nothing matches.
    ''' </summary>
    Public Function GetHelpinfo(ByVal modulename As String) As DataTable
        Dim ds As New DataSet("HelpInfo")
        Dim da As New OleDbDataAdapter
        Dim cmd As New OleDbCommand("select * from HelpInfo where ModuleName=@modulename", g_Conn)
        cmd.Parameters.AddWithValue("@modulename", If(modulename, ""))
        da.SelectCommand = cmd
        da.Fill(ds)
        Return ds.Tables(0)
    End Function
#End Region

#Region "保存测试结果"
    ''' <summary>
    ''' 保存测试结果到TestResult数据表中
    ''' </summary>
    ''' <param name="modulename">模块名称（水平测试、应用测试或实战测试）</param>
    ''' <param name="score">得分</param>
    Public Sub SaveTestResult(ByVal modulename As String, ByVal score As Single)
        Dim cmd As New OleDbCommand
        Dim sql As String
        sql = "INSERT INTO TestResult(UserID,TestModule,TestScore,TestDate) values("
        sql = sql & FormatSqlString(g_UserID)
        ' modulename is trimmed before storing, so a Nothing module name throws here.
        sql = sql & "," & FormatSqlString(modulename.Trim)
        sql = sql & "," & score.ToString
        ' Now() sits inside the SQL text, so the database engine stamps TestDate at insert time.
        sql = sql & ",Now()"
        sql = sql & ")"
        cmd.Connection = g_Conn
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub
#End Region

#Region "获取UserInfo数据表信息"
    ''' <summary>
    ''' Returns every UserInfo row; unlike the other readers, it does not filter by the current
    ''' user.
    ''' </summary>
    Public Function GetUserInfo() As DataTable
        Dim ds As New DataSet("UserInfo")
        Dim da As New OleDbDataAdapter
        Dim cmd As New OleDbCommand("select * from UserInfo", g_Conn)
        da.SelectCommand = cmd
        da.Fill(ds)
        Return ds.Tables(0)
    End Function
#End Region

#Region "获取TrainDetail数据表信息"
    ''' <summary>
    ''' 获取TrainDetail数据表信息
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrainDetail() As DataRow
        Dim ds As New DataSet("TrainDetail")
        Dim da As New OleDbDataAdapter
        ' This is the per-user counter row that SaveTrainCount edits and the upload checks read.
        Dim cmd As New OleDbCommand("select * from TrainDetail where UserID=@userid", g_Conn)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        da.SelectCommand = cmd
        da.Fill(ds)
        ' Throws if the user has no TrainDetail row. The methods that delete TrainDetail therefore
        ' always insert a blank row for the user right afterwards.
        Return ds.Tables(0).Rows(0)
    End Function

#End Region

#Region "获取有效测试的次数"
    Public Function GetValidTestNum() As Integer
        Dim cmd As New OleDbCommand("select count(*) from TestResult where UserID=@userid", g_Conn)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        ' The Object from ExecuteScalar is converted to Integer implicitly. The count covers all
        ' of the user's TestResult rows, uploaded or not.
        Return cmd.ExecuteScalar
    End Function
#End Region

#Region "获取测试结果"
    ''' <summary>
    ''' 获取测试结果（按测试日期排序）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTestResult() As DataTable
        Dim ds As New DataSet("TrainDetail")
        Dim da As New OleDbDataAdapter
        ' Rows come back oldest first by TestDate.
        Dim cmd As New OleDbCommand("select * from TestResult where UserID=@userid order by TestDate asc", g_Conn)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        da.SelectCommand = cmd
        da.Fill(ds)
        Return ds.Tables(0)
    End Function
#End Region

#Region "每次保存一次训练，就增加相应计数"
    ''' <summary>
    ''' 每次保存一次训练，就增加一次相应训练模式的计数
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveTrainCount()
        ' g_CurrentClassNum is a 1-based unit number, so every array access below uses classnum -
        ' 1.
        Dim classnum As Integer = g_CurrentClassNum
        Dim j As Integer
        Dim row As DataRow = GetTrainDetail()
        Dim cmd As New OleDbCommand
        cmd.Connection = g_Conn

        Dim newstr As String '要更新成的新值
        Dim arr() As String
        ' Each training mode keeps one comma-separated string of per-unit counters in its own
        ' TrainDetail column. The four branches apply the same increment to different columns, and
        ' each sizes a fresh array from its own class table.
        Select Case g_CurrentTrainName
            Case g_FOCUSMOVE
                ' Existing counters are split, the current unit's entry is incremented, and the
                ' rest are left alone. For example, "2,0,1" with classnum 2 becomes "2,1,1".
                If Not IsDBNull(row("FocusMoveCount")) AndAlso row("FocusMoveCount") <> "" Then
                    arr = Split(row("FocusMoveCount"), ",")
                    arr(classnum - 1) = (CType(arr(classnum - 1), Integer) + 1).ToString
                Else
                    ' A NULL or empty column starts a new array sized to the class table, with 1
                    ' for the current unit and 0 elsewhere. If FocusMoveClass had upper bound 4
                    ' and classnum were 3, the result would be "0,0,1,0,0".
                    ReDim arr(UBound(FocusMoveClass))
                    arr(classnum - 1) = "1"
                    For j = 0 To UBound(arr)
                        If j <> classnum - 1 Then arr(j) = "0"
                    Next
                End If
                ' Joining with "," keeps the same format that the upload checks split again.
                newstr = Join(arr, ",")
                cmd.CommandText = "UPDATE TrainDetail set FocusMoveCount=@newstr where UserID=@userid"
            Case g_EYESHOT
                If Not IsDBNull(row("EyeShotCount")) AndAlso row("EyeShotCount") <> "" Then
                    arr = Split(row("EyeShotCount"), ",")
                    arr(classnum - 1) = (CType(arr(classnum - 1), Integer) + 1).ToString
                Else
                    ReDim arr(UBound(EyeShotClass))
                    arr(classnum - 1) = "1"
                    For j = 0 To UBound(arr)
                        If j <> classnum - 1 Then arr(j) = "0"
                    Next
                End If
                newstr = Join(arr, ",")
                cmd.CommandText = "UPDATE TrainDetail set EyeShotCount=@newstr where UserID=@userid"
            Case g_WHOLEFEELING
                If Not IsDBNull(row("WholeFeelCount")) AndAlso row("WholeFeelCount") <> "" Then
                    arr = Split(row("WholeFeelCount"), ",")
                    arr(classnum - 1) = (CType(arr(classnum - 1), Integer) + 1).ToString
                Else
                    ReDim arr(UBound(WholeFeelingClass))
                    arr(classnum - 1) = "1"
                    For j = 0 To UBound(arr)
                        If j <> classnum - 1 Then arr(j) = "0"
                    Next
                End If
                newstr = Join(arr, ",")
                cmd.CommandText = "UPDATE TrainDetail set WholeFeelCount=@newstr where UserID=@userid"
            Case g_READTEST
                If Not IsDBNull(row("ReadTestCount")) AndAlso row("ReadTestCount") <> "" Then
                    arr = Split(row("ReadTestCount"), ",")
                    arr(classnum - 1) = (CType(arr(classnum - 1), Integer) + 1).ToString
                Else
                    ReDim arr(UBound(ReadTestClass))
                    arr(classnum - 1) = "1"
                    For j = 0 To UBound(arr)
                        If j <> classnum - 1 Then arr(j) = "0"
                    Next
                End If
                newstr = Join(arr, ",")
                cmd.CommandText = "UPDATE TrainDetail set ReadTestCount=@newstr where UserID=@userid"
        End Select
        ' newstr is added before userid to match the order of the placeholders in each UPDATE.
        cmd.Parameters.AddWithValue("@newstr", newstr)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

#End Region

#Region "测试服务器的连通状态"
    ''' <summary>
    ''' 测试服务器的连通状态
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function testservice() As String
        Dim result As String
        ' The start time is used only to report the round-trip duration in whole seconds.
        Dim t1 As DateTime = Now()
        result = ""
        Dim ws As New WebServiceHost.SpeedReadService160
        Try
            ws.Proxy = g_ProxyInfo.ieProxy
            ws.Timeout = g_ServerTimeOut
            ws.Url = g_WebServiceURL '将此行代码放在Try块中，才能避免Timeout的问题！
            System.Net.ServicePointManager.Expect100Continue = False
            ' The reply of mytest is the whole probe; any exception, including a timeout, leaves
            ' result empty.
            result = ws.mytest
        Catch ex As Exception
            result = ""
        Finally
            ws.Dispose()
        End Try
        ' On success the text is the reply, then "(时间：n)" with the elapsed seconds, a line break
        ' and the service URL. On failure the text begins directly with the time part.
        Return result & "(时间：" & DateDiff(DateInterval.Second, t1, Now()).ToString & ")" & vbCrLf & g_WebServiceURL
    End Function
#End Region

#Region "客户端与服务器交换数据，上传测试结果和训练成果，下载训练课件"
    ''' <summary>
    ''' 客户端与服务器交换数据（上传测试结果和训练成果，下载训练课件），若操作超时或失败将返回空值
    ''' </summary>
    ''' <param name="newlevel">服务器反馈回来的新的速度级别</param>
    ''' <param name="newversion">当前最新的文档资料版本号</param>
    ''' <param name="sysmessage">服务器的公告</param>
    ''' <returns>返回的数据集，包含更新信息（新的速读文章和相应的测试题、等等）</returns>
    ''' <remarks></remarks>
    Public Function ExchangeDataWithServer(ByRef newlevel As Integer, ByRef newversion As String, ByRef sysmessage As String, ByVal dictid As Integer, ByRef fbturl As String) As DataSet
        ' Returns the dataset the server sends back for UpdateClientDataByServerData, or Nothing.
        ' Before returning Nothing, it sets g_SystemMsg to the reason.
        Dim ws As New WebServiceHost.SpeedReadService160
        ' DateTime ticks are 100 ns units; they are converted to seconds after the try block.
        Dim t1 As Long = Now.Ticks() '用于计算更新的时间
        Dim rds As System.Data.DataSet = New System.Data.DataSet
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmd As New OleDb.OleDbCommand
        ' This command runs on the shared connection and is reused for every local read in the
        ' checks and fills below.
        cmd.Connection = g_Conn
        cmd.CommandType = CommandType.Text
        Dim cds As DataSet
        Try
            ws.Proxy = g_ProxyInfo.ieProxy
            ws.Timeout = g_ServerTimeOut
            ws.Url = g_WebServiceURL

            '1、数据库操作，检查并判断是否可以上传,若可以，上传
            System.Net.ServicePointManager.Expect100Continue = False
            ' The stored password is encrypted with DataEncryptor before being sent. The server
            ' replies with the account row, or with an empty table when the pair is unknown.
            cds = ws.CheckUserAccountIsExisted(g_UserID, DataProtection.DataEncryptor(g_UserPWD))
            Dim rows As System.Data.DataRowCollection = cds.Tables(0).Rows
            If rows.Count > 0 Then
                ' An unpaid account stops here with an explanatory message, before any local
                ' comparison.
                If rows(0).Item("IsPaid") = 0 Then
                    g_SystemMsg = "抱歉，您的操作受限！" & vbCrLf & vbCrLf & "★ 您现在的帐号是‘试用帐号’，无法上传更新训练数据和提升训练级别！" & vbCrLf & vbCrLf & "★ 交费后即刻成为正式学员，开始正式训练！迅速获得快速阅读、过目不忘的能力！" & vbCrLf & vbCrLf & "★ 全天候服务电话：0000-0000000；QQ：10000001、10000002。" & vbCrLf & vbCrLf & "★ 详情可访问：示例速读训练网 www.speedtrain.example。" & vbCrLf & vbCrLf & "您的帐号有效期为15天，15天后仍未付费，系统将自动注销您的帐号！"
                    Return Nothing
                Else
                    ' uploadflag 1 makes ClientEqualServer return -1 for unpaid accounts. A result
                    ' of 2 (local speed level equals the server's) matches no case, so execution
                    ' leaves the Select and goes on to the completeness checks.
                    Select Case ClientEqualServer(rows(0), 1)
                        Case -1
                            Return Nothing
                        Case 0 '客户端缺少用户相关的数据
                            g_SystemMsg = "此帐号是非法帐号，请注册后再进行训练和成绩上传！"
                            Return Nothing
                        ' A speed-level mismatch is resolved by overwriting local data from the
                        ' server instead of uploading.
                        Case 1
                            '暂在此处中断后续操作！ by 2014-08-07
                            Dim autouserid = g_UserID
                            Dim cmd2 As New OleDbCommand
                            ' A separate connection and transaction make the rewrite
                            ' all-or-nothing. The shared g_Conn is left untouched.
                            Dim conn As New OleDbConnection(g_Conn.ConnectionString)
                            Dim tran2 As OleDbTransaction
                            conn.Open()
                            tran2 = conn.BeginTransaction
                            cmd2.Connection = conn
                            cmd2.Transaction = tran2
                            Try
                                With cmd2
                                    ' The old SpeedLevel row is deleted before the server values
                                    ' are inserted, so the user ends up with exactly one row.
                                    .CommandText = "delete * from SpeedLevel where UserID=@userid"
                                    .Parameters.AddWithValue("@userid", autouserid)
                                    .ExecuteNonQuery()
                                    .CommandText = "INSERT INTO SpeedLevel(UserID,[Level],EyeStop,EyeJump,RowsNum,WordsNum,Speed) values(@userid,@level,@eyestop,@eyejump,@rowsnum,@wordsnum,@speed)"
                                    ' Parameters are cleared because the INSERT binds seven values
                                    ' by position, and the stale @userid would otherwise occupy
                                    ' the first slot twice.
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@userid", rows(0).Item("UserID").ToString)
                                    .Parameters.AddWithValue("@level", rows(0).Item("SpeedLevel").ToString)
                                    .Parameters.AddWithValue("@eyestop", rows(0).Item("EyeStop").ToString)
                                    .Parameters.AddWithValue("@eyejump", rows(0).Item("EyeJump").ToString)
                                    .Parameters.AddWithValue("@rowsnum", rows(0).Item("RowsNum").ToString)
                                    .Parameters.AddWithValue("@wordsnum", rows(0).Item("WordsNum").ToString)
                                    .Parameters.AddWithValue("@speed", rows(0).Item("Speed").ToString)
                                    .ExecuteNonQuery()
                                    ' Only @userid is rebound; each of the following statements
                                    ' uses that single placeholder.
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@userid", autouserid)
                                    .CommandText = "delete from TestResult where UserID=@userid"
                                    .ExecuteNonQuery()
                                    .CommandText = "delete from TrainDetail where UserID=@userid"
                                    .ExecuteNonQuery()
                                    ' A blank TrainDetail row is recreated so that later readers
                                    ' such as GetTrainDetail find a row for the user.
                                    .CommandText = "INSERT INTO TrainDetail(UserID) values(@userid)"
                                    .ExecuteNonQuery()
                                    .CommandText = "Update Article set UsedTimes=0 where UserID=@userid" '训练材料全部重新设置为“未使用过”
                                    .ExecuteNonQuery()
                                End With
                                tran2.Commit()
                                g_SystemMsg = "与帐号(" & autouserid & ")有关的数据现已成功恢复！" & vbCrLf & vbCrLf & "请退出系统并重新登录！"
                            Catch ex As Exception
                                tran2.Rollback()
                                g_SystemMsg = "与帐号(" & autouserid & ")有关的系统数据库已经损坏，系统尝试恢复失败！" & vbCrLf & vbCrLf & "请重新运行本软件，在登录窗口中进行""核对帐号""！" & vbCrLf & vbCrLf & "若问题仍然存在，请重新安装本软件！"
                            Finally
                                cmd2.Dispose()
                                conn.Dispose()
                            End Try
                            ' Returns Nothing even after a successful restore; the caller learns
                            ' the outcome from g_SystemMsg, which asks the user to log in again.
                            Return Nothing
                    End Select
                End If
            Else
                ' An empty reply from the server means the account or password is not recognised.
                g_SystemMsg = "您的帐号无效！" & vbCrLf & vbCrLf & "1、如果您未注册，请访问我公司网站http://www.speedtrain.example进行免费注册；" & vbCrLf & vbCrLf & "2、如果您已经注册，但未缴费，请为您的帐号缴费，之后我们将开通您的训练帐号；" & vbCrLf & vbCrLf & "3、如果您是缴费帐号，有可能是您在网站上修改过口令引起的，请您使用新口令在登录前""核对帐号""！"
                Return Nothing
            End If


            '--------------------------------------------------------------------------测试结果的完整性判断
            '1、“水平测试”必须完成5次，少于五次的不予接受！（高于五次的，仅最后五次有效）
            '2、六项训练每一项都要完成，必须至少进行每一项的前4个单元的训练！
            '即：视幅5个单元（训练次数+1）、焦点5个单元（训练次数+1）、速读实战4个单元（训练次数+1）

            Dim LastTestClassIDs As String = GetUsedArticleIDbyCategory("测试类")
            ' The used-article ID lists are read before anything is uploaded. Each is a
            ' comma-separated list from GetUsedArticleIDbyCategory and may be empty.
            Dim LastReadClassIDs As String = GetUsedArticleIDbyCategory("阅读类")
            Dim LastShortClassIDs As String = GetUsedArticleIDbyCategory("短篇类")

            '1.1计算测试总次数，若少于5次，则不允许上传
            '在有关客户端设置文章使用次数的地方加以限制，若最后一篇测试文章使用次数大于1，则将系统强制返回“水平测试”的主界面！（在更新客户端信息时限制后续的处理步骤：阅读类文章的选择和读取）

            Dim totalnum As Integer = 0 '已训练过的单元数
            ' flag2 records whether the current course passes; each check below resets it together
            ' with totalnum.
            Dim flag2 As Boolean = True
            Dim i As Integer
            cmd.CommandText = "select EyeShotCount from TrainDetail where UserID=@userid"
            ' This single @userid parameter stays bound for every later query on cmd, including
            ' the two adapter fills.
            cmd.Parameters.AddWithValue("@userid", g_UserID)
            Dim tmp As Object
            ' A NULL column (a blank TrainDetail row) comes back as DBNull and fails the check. If
            ' there is no row at all, tmp is Nothing, the Split call throws, and the generic
            ' exchange-failure message is shown.
            tmp = cmd.ExecuteScalar
            If IsDBNull(tmp) Then
                flag2 = False
            Else
                Dim arr() As String = tmp.Split(",")
                ' totalnum counts the units trained at least once. For "2,0,1,1,3" it is 4 and the
                ' course passes; for "1,0,3,2,0" it is 3 and the upload is refused.
                For i = 0 To UBound(arr)
                    If CInt(arr(i)) > 0 Then totalnum = totalnum + 1
                Next
                If totalnum < 4 Then flag2 = False
            End If
            If Not flag2 Then
                g_SystemMsg = "训练课程未完成，训练数据无效，系统不予上传！" & vbLf & vbLf & "您必须对""视幅扩展训练""课程中的每一单元进行至少一次的训练！"
                Return Nothing
            End If

            totalnum = 0
            flag2 = True
            cmd.CommandText = "select FocusMoveCount from TrainDetail where UserID=@userid"
            ' Same rule for the focus-movement course: at least 4 units with a non-zero count.
            tmp = cmd.ExecuteScalar
            If IsDBNull(tmp) Then
                flag2 = False
            Else
                Dim arr() As String = tmp.Split(",")
                For i = 0 To UBound(arr)
                    If CInt(arr(i)) > 0 Then totalnum = totalnum + 1
                Next
                If totalnum < 4 Then flag2 = False
            End If
            If Not flag2 Then
                g_SystemMsg = "训练课程未完成，训练数据无效，系统不予上传！" & vbLf & vbLf & "您必须对""焦点移动训练""课程中的每一单元进行至少一次的训练！"
                Return Nothing
            End If

            totalnum = 0
            flag2 = True
            cmd.CommandText = "select WholeFeelCount from TrainDetail where UserID=@userid"
            ' The third course passes with only 2 trained units.
            tmp = cmd.ExecuteScalar
            If IsDBNull(tmp) Then
                flag2 = False
            Else
                Dim arr() As String = tmp.Split(",")
                ' A non-numeric entry makes CInt throw, which ends in the generic exchange-failure
                ' message.
                For i = 0 To UBound(arr)
                    If CInt(arr(i)) > 0 Then totalnum = totalnum + 1
                Next
                If totalnum < 2 Then flag2 = False
            End If
            If Not flag2 Then
                g_SystemMsg = "训练课程未完成，训练数据无效，系统不予上传！" & vbLf & vbLf & "您必须对""速读实战训练""课程中的每一单元进行至少一次的训练！"
                Return Nothing
            End If

            cmd.CommandText = "select count(*) from TestResult where UserID=@userid"
            Dim testnum As Integer '水平测试总次数
            ' Counts every local TestResult row for the user and compares the total with
            ' g_MUSTTESTNUM.
            testnum = cmd.ExecuteScalar
            If testnum < g_MUSTTESTNUM Then
                g_SystemMsg = "必须完成至少" & g_MUSTTESTNUM.ToString & "次水平测试后，您的训练结果才具有上传的价值！" & vbCrLf & vbCrLf & "您目前仅完成了" & testnum.ToString & "次！"
                Return Nothing
            End If

            ' The dataset holds two tables named after their local source tables and is sent to
            ' the server as a whole.
            Dim testtable As DataTable = rds.Tables.Add("TestResult")
            Dim traintable As DataTable = rds.Tables.Add("TrainDetail")
            cmd.CommandText = "select * from TestResult where UserID=@userid"
            da.SelectCommand = cmd
            ' The same command object is reused; only its text changes between the two fills.
            da.Fill(testtable)
            cmd.CommandText = "select * from TrainDetail where UserID=@userid"
            da.SelectCommand = cmd
            da.Fill(traintable)
            da.Dispose()
            '20081216：读取最后两篇测试、阅读和短训练文章的ID值，准备作为参数在上传时传递过去！由服务器检查数据是否已经更新

            '2、服务器处理数据，并接收可以更新的数据
            System.Net.ServicePointManager.Expect100Continue = False
            ' The service fills newlevel, newversion, sysmessage and fbturl through ByRef
            ' arguments. The current level and the three used-ID lists travel with the data.
            cds = ws.ReceiveUpLoadData(g_UserID, rds, LastShortClassIDs, LastReadClassIDs, LastTestClassIDs, g_CurrentLevel.level, newlevel, newversion, sysmessage, dictid, fbturl)

        Catch ex As Exception
            ' Any exception here, including a timeout or a failed numeric conversion, gives the
            ' same network-failure message and Nothing.
            cds = Nothing
            g_SystemMsg = "与服务器交换数据失败！" & vbLf & vbLf & "请检查您的电脑是否已经联网，或重新上传！" & "(" & ex.Message & ")"
            Return Nothing
        Finally
            ' The Finally block also runs for every early Return Nothing above, so each exit
            ' disposes the command, adapter, dataset and proxy.
            cmd.Dispose()
            rds.Dispose()
            da.Dispose()
            ws.Dispose()
        End Try
        ' Dividing ticks by 10^7 gives whole seconds. For example, 1,250,000,000 ticks become 125,
        ' which the message shows as 2 minutes 5 seconds.
        Dim t2 As Long = (Now.Ticks() - t1) \ (10 ^ 7)
        ' This timeout message replaces g_SystemMsg only when the service call completed but
        ' returned Nothing. Earlier returns keep their own messages.
        If cds Is Nothing Then g_SystemMsg = "与我公司服务器交换数据失败！ 超时" & (t2 \ 60).ToString & "分" & (t2 Mod 60).ToString & "秒。可能是您的网络速度过慢造成的，请您稍后再试！"
        Return cds
    End Function
#End Region

#Region "根据服务器传送回来的数据更新客户端数据库及相关文件"
    ''' <summary>
    ''' 根据服务器传送回来的数据更新客户端数据库及相关文件
    ''' </summary>
    ''' <param name="articleds">包含更新后的客户端训练数据</param>
    ''' <param name="newlevel">更新后的速度级别ID</param>
    ''' <param name="changedidflag">用户ID是否更改标志</param>
    ''' <returns>更新是否成功</returns>
    ''' <remarks></remarks>
    Public Function UpdateClientDataByServerData(ByVal articleds As DataSet, ByVal newlevel As Integer, ByVal changedidflag As Boolean, ByVal dictname As String) As Boolean
        '说明：调用此函数前，已确认数据集中存在“测试类”数据表（包括根据ID备份该表） by 2006-11-17
        Dim cmd As New OleDbCommand
        ' result stays False unless every step below commits.
        Dim result As Boolean = False
        Dim tran As OleDbTransaction
        Dim cmd2 As OleDbCommand

        cmd.Connection = g_Conn
        cmd.CommandType = CommandType.Text

        ' These two flag updates run on the shared connection outside the transaction, so they
        ' stay in effect even if the transaction below is rolled back.
        cmd.CommandText = "update TestResult set IsUploaded=1 where UserID=@userid" '更新成功后，所有的未上传训练结果将修改标志位，不再上传！ by 2007-07-28
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        cmd.ExecuteNonQuery()
        cmd.CommandText = "update TrainDetail set IsUploaded=1 where UserID=@userid" '更新成功后，所有的未上传训练明细将修改标志位，不再上传！ by 2007-07-28
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd2 = New OleDbCommand
        Dim conn As OleDbConnection = New OleDbConnection(g_Conn.ConnectionString)
        conn.Open()
        ' Every remaining write happens in one transaction on a private connection; the catch
        ' rolls it back.
        tran = conn.BeginTransaction()
        cmd2.Connection = conn
        cmd2.Transaction = tran
        Try
            ' rows comes from the in-memory level table, filtered by newlevel. If no row matches,
            ' rows(0) throws and the transaction is rolled back.
            Dim rows() As DataRow, sql As String
            '将服务器上相应的速度级别更新到客户端
            rows = g_SpeedLevelTabel.Select("LevelID=" & newlevel.ToString)

            ' The existing SpeedLevel row is removed, so exactly one row per user remains after
            ' the insert.
            cmd2.CommandText = "delete * from SpeedLevel where UserID=@userid"
            cmd2.Parameters.AddWithValue("@userid", g_UserID)
            cmd2.ExecuteNonQuery()
            cmd2.Parameters.Clear()
            ' Every level value is encrypted before storage; SetSpeedLevel decrypts these same
            ' columns when loading.
            sql = "INSERT INTO SpeedLevel(UserID,[Level],EyeStop,EyeJump,RowsNum,WordsNum,Speed) values("
            sql = sql & FormatSqlString(g_UserID)
            sql = sql & "," & FormatSqlString(DataProtection.DataEncryptor(rows(0).Item("LevelID").ToString))
            sql = sql & "," & FormatSqlString(DataProtection.DataEncryptor(rows(0).Item("EyeStop").ToString))
            sql = sql & "," & FormatSqlString(DataProtection.DataEncryptor(rows(0).Item("EyeJump").ToString))
            sql = sql & "," & FormatSqlString(DataProtection.DataEncryptor(rows(0).Item("RowsNum").ToString))
            sql = sql & "," & FormatSqlString(DataProtection.DataEncryptor(rows(0).Item("WordsNum").ToString))
            sql = sql & "," & FormatSqlString(DataProtection.DataEncryptor(rows(0).Item("Speed").ToString))
            sql = sql & ")"
            cmd2.CommandText = sql
            cmd2.ExecuteNonQuery()

            Dim userid As String = g_UserID
            ' @userid is bound again because the INSERT above was built as literal text with no
            ' parameters. The deletes that follow use only this placeholder.
            cmd2.Parameters.AddWithValue("@userid", userid)

            ' When the user ID has changed, all of the account's articles and questions are
            ' removed. Otherwise only articles already used (UsedTimes > 0) are removed, and
            ' unused ones are kept.
            If changedidflag Then
                '删除与当前帐号有关的原有文章和题目（Article，Questions，TestResult，TrainDetail，IsPaid未修改）
                cmd2.CommandText = "delete * from Article where UserID=@userid"
                cmd2.ExecuteNonQuery()
                cmd2.CommandText = "delete * from Questions where UserID=@userid"
                cmd2.ExecuteNonQuery()
            Else
                '删除原有的不再需要的测试材料、阅读材料、训练文章和相关的测试题目（Questions，Article）
                Dim TestIDs, ReadIDs, ShortIDs, sql2 As String
                ' The lists are read before any deletion and contain only used articles. For
                ' example, "3,7,12" yields "ID in (3,7,12)".
                TestIDs = GetUsedArticleIDbyCategory("测试类")
                ReadIDs = GetUsedArticleIDbyCategory("阅读类")
                ShortIDs = GetUsedArticleIDbyCategory("短篇类")
                With cmd2
                    ' Each delete runs only for a non-empty list, because "in ()" is not valid
                    ' SQL.
                    If Not ShortIDs = "" Then
                        sql2 = "delete * from Article where UserID=@userid and ID in (" & ShortIDs & ")"
                        .CommandText = sql2
                        .ExecuteNonQuery()
                    End If
                    If Not ReadIDs = "" Then
                        sql2 = "delete * from Article where UserID=@userid and ID in (" & ReadIDs & ")"
                        .CommandText = sql2
                        .ExecuteNonQuery()
                    End If
                    If Not TestIDs = "" Then
                        sql2 = "delete * from Article where UserID=@userid and ID in (" & TestIDs & ")"
                        .CommandText = sql2
                        .ExecuteNonQuery()
                        ' Questions belong only to test articles, so only the test list removes
                        ' questions, matching them by ArticleID.
                        sql2 = "delete * from Questions where UserID=@userid and ArticleID in (" & TestIDs & ")"
                        .CommandText = sql2
                        .ExecuteNonQuery()
                    End If
                End With
            End If

            Dim dr As DataRow
            '将服务器上的文章更新到客户端
            For Each dr In articleds.Tables("TestArticle").Rows
                ' Every downloaded article starts unused (UsedTimes 0) and is stored under the
                ' current user.
                cmd2.CommandText = "INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) Values(@userid,@id,@category,@content,0)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@userid", userid)
                cmd2.Parameters.AddWithValue("@id", dr.Item("ID"))
                cmd2.Parameters.AddWithValue("@category", dr.Item("Category").ToString)
                ' Apostrophes become a full-width quote before encryption. The same step is
                ' repeated for the read and short article tables and for every question field.
                cmd2.Parameters.AddWithValue("@content", DataProtection.DataEncryptor(Replace(dr.Item("Content"), "'", "‘")))
                cmd2.ExecuteNonQuery()
            Next
            '将服务器上的文章更新到客户端
            For Each dr In articleds.Tables("ReadArticle").Rows
                cmd2.CommandText = "INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) Values(@userid,@id,@category,@content,0)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@userid", userid)
                cmd2.Parameters.AddWithValue("@id", dr.Item("ID"))
                cmd2.Parameters.AddWithValue("@category", dr.Item("Category").ToString)
                cmd2.Parameters.AddWithValue("@content", DataProtection.DataEncryptor(Replace(dr.Item("Content"), "'", "‘")))
                cmd2.ExecuteNonQuery()
            Next
            '将服务器上的文章更新到客户端
            For Each dr In articleds.Tables("ShortArticle").Rows
                cmd2.CommandText = "INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) Values(@userid,@id,@category,@content,0)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@userid", userid)
                cmd2.Parameters.AddWithValue("@id", dr.Item("ID"))
                cmd2.Parameters.AddWithValue("@category", dr.Item("Category").ToString)
                cmd2.Parameters.AddWithValue("@content", DataProtection.DataEncryptor(Replace(dr.Item("Content"), "'", "‘")))
                cmd2.ExecuteNonQuery()
            Next
            '将服务器上的问题更新到客户端
            For Each dr In articleds.Tables("Questions").Rows
                ' Questions are always stored with the test category, whatever the server row
                ' says.
                cmd2.CommandText = "INSERT INTO Questions(UserID,ArticleID,Category,Question,Option1,Option2,Option3,Option4,QuestionType) Values(@userid,@articleid,'测试类',@question,@option1,@option2,@option3,@option4,@questiontype)"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@userid", userid)
                cmd2.Parameters.AddWithValue("@articleid", dr.Item("ArticleID"))
                cmd2.Parameters.AddWithValue("@question", DataProtection.DataEncryptor(Replace(dr.Item("Question"), "'", "‘")))
                cmd2.Parameters.AddWithValue("@option1", DataProtection.DataEncryptor(Replace(dr.Item("Option1"), "'", "‘")))
                cmd2.Parameters.AddWithValue("@option2", DataProtection.DataEncryptor(Replace(dr.Item("Option2"), "'", "‘")))
                cmd2.Parameters.AddWithValue("@option3", DataProtection.DataEncryptor(Replace(dr.Item("Option3"), "'", "‘")))
                cmd2.Parameters.AddWithValue("@option4", DataProtection.DataEncryptor(Replace(dr.Item("Option4"), "'", "‘")))
                cmd2.Parameters.AddWithValue("@questiontype", dr.Item("QuestionType"))
                cmd2.ExecuteNonQuery()
            Next

            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@userid", g_UserID)
            ' After a successful upload the local results are cleared and a blank TrainDetail row
            ' is recreated, so the counters start over.
            cmd2.CommandText = "delete from TestResult where UserID=@userid"
            cmd2.ExecuteNonQuery()
            cmd2.CommandText = "delete from TrainDetail where UserID=@userid"
            cmd2.ExecuteNonQuery()
            cmd2.CommandText = "INSERT INTO TrainDetail(UserID) values(@userid)"
            cmd2.ExecuteNonQuery()

            '对阅读类文章按照测试次数进行更新，以便在下次测试时分配不同的文章（紧当前客户机使用！）
            '查找以前测试阅读的文章
            Dim readarticleid() As Integer
            Dim cnt As Integer = 0
            ' Collects every test-category article ID now stored, both kept and newly inserted.
            ' The loop below relies on at least one such article existing.
            cmd2.CommandText = "select ID from Article where Category='测试类' and UserID=@userid"

            Dim dr2 As OleDbDataReader = cmd2.ExecuteReader()
            Do While dr2.Read
                ReDim Preserve readarticleid(cnt)
                readarticleid(cnt) = CType(dr2.Item(0), Integer)
                cnt = cnt + 1
            Loop
            dr2.Close()

            '更新这些文章的使用计数
            For cnt = 0 To readarticleid.Length - 1
                ' An ID that appears more than once means a kept article and a newly downloaded
                ' one share that ID. For example, two rows with ID 42 both get UsedTimes set to 1.
                cmd2.CommandText = "select count(*) from Article where ID=" & readarticleid(cnt).ToString & " and Category='测试类' and UserID=@userid"
                If cmd2.ExecuteScalar > 1 Then
                    cmd2.CommandText = "update Article set UsedTimes=1  where ID=" & readarticleid(cnt).ToString & " and Category='测试类' and UserID=@userid"
                    cmd2.ExecuteNonQuery()
                End If
            Next

            ' OleDb binds @classname before @userid in this order. A Nothing dictname is stored as
            ' an empty string.
            cmd2.CommandText = "Update UserInfo set BestScoreOfTable=0,ClassName=@classname where UserID=@userid" '测试成绩数据计数清零 by 2009-03-30
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@classname", If(dictname, ""))
            cmd2.Parameters.AddWithValue("@userid", g_UserID)
            cmd2.ExecuteNonQuery()

            tran.Commit()

            ' Only a user already at the top level who also receives the top level gets the
            ' congratulation, and in that case g_CurrentLevel is not reassigned.
            If g_CurrentLevel.level = g_MaxSpeedLevel And newlevel = g_MaxSpeedLevel Then
                g_SystemMsg = "祝贺您！" & vbCrLf & vbCrLf & "您目前的训练已经到达最高速度级别－－" & g_MaxSpeedLevel.ToString & "级，系统无法再提高您的训练级别，但您仍然可以继续训练，以巩固训练成果！" & vbCrLf & vbCrLf & "您的训练结果已上传，新的课程资料已下载！"
            Else
                ' The increase shown is newlevel minus the old level. For example, going from 5 to
                ' 7 reads "增加 2 级". The globals are then loaded with the plain values from the
                ' level table row.
                g_SystemMsg = "经过服务器专家系统的分析，您的速度级别将增加 " & (newlevel - g_CurrentLevel.level).ToString & " 级。您下一阶段训练的速度级别为：" & newlevel.ToString & vbCrLf & vbCrLf & "您的训练结果已上传，新的课程资料已下载！" & vbCrLf & vbCrLf & "您可以通过我公司网站的‘学员登录’进入‘我的控制台’查看自己的训练数据。"
                '更新全局变量
                g_CurrentLevel.level = rows(0).Item("LevelID")
                g_CurrentLevel.eyejump = rows(0).Item("EyeJump")
                g_CurrentLevel.eyestop = rows(0).Item("EyeStop")
                g_CurrentLevel.rowsnum = rows(0).Item("RowsNum")
                g_CurrentLevel.wordsnum = rows(0).Item("WordsNum")
                g_CurrentLevel.speed = rows(0).Item("Speed")
            End If

            result = True

        Catch ex As System.Exception
            ' A rollback undoes every change since BeginTransaction, but not the IsUploaded flags
            ' set earlier on g_Conn.
            tran.Rollback()
            result = False
            g_SystemMsg = "由于意外原因更新客户端信息失败！" & vbLf & vbLf & "请您重新上传！"
        Finally
            cmd2.Dispose()
            conn.Dispose()
        End Try
        Return result
    End Function
#End Region

#Region "上传用户的个人文章"
    Public Sub UploadSelfArticle()
        Dim ws As New WebServiceHost.SpeedReadService160
        Dim ds As New DataSet()
        Dim da As New OleDbDataAdapter
        ' At most 10 unsent articles (flag 0) are taken per call, in ascending ID order.
        Dim cmd As New OleDbCommand("select TOP 10 Title,Content from UserArticle where UserID=@userid and flag=0 order by ID", g_Conn)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        '每次上传10篇！
        Try
            ws.Proxy = g_ProxyInfo.ieProxy
            ws.Timeout = g_ServerTimeOut
            ws.Url = g_WebServiceURL
            System.Net.ServicePointManager.Expect100Continue = False
            ' Nothing is read or sent unless the server reports that the feature is enabled.
            If ws.SelfArticleIsOn Then
                da.SelectCommand = cmd
                da.Fill(ds)
                System.Net.ServicePointManager.Expect100Continue = False
                ' Local rows are marked as sent only when the server reports that it accepted
                ' them.
                If ws.ReceiveSelfArticle(g_UserID, ds) Then
                    With cmd
                        ' The subquery selects the same first 10 unsent IDs again. This relies on
                        ' the set not changing between the read and this update.
                        .CommandText = "update UserArticle set flag=1 where ID in (select TOP 10 ID from UserArticle where UserID=@userid and flag=0 order by ID)"
                        .ExecuteNonQuery()
                    End With
                End If
            End If
        Catch ex As Exception
            '不必显示错误，仅后台默默运行！注意不能让客户感受到！
        Finally
            cmd.Dispose()
            ds.Dispose()
            da.Dispose()
            ws.Dispose()
        End Try
    End Sub
#End Region

#Region "在未联网的情况下，强制上传测试结果"
    ''' <summary>
    ''' Returns -100 when there are too few tests or on any failure. The success path has no Return,
    ''' so it yields 0, the Integer default.
    ''' </summary>
    Public Function UploadTestResult00() As Integer
        Dim ws As New WebServiceHost.SpeedReadService160
        Dim ds As System.Data.DataSet = New System.Data.DataSet
        Dim da As New OleDb.OleDbDataAdapter
        Dim cmd As New OleDb.OleDbCommand("select count(*) from TestResult where UserID=@userid", g_Conn)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        Dim testtable As DataTable, traintable As DataTable
        Dim testnum As Integer
        Try
            With cmd
                ' Only Url and Timeout are set here; Proxy keeps the proxy class default.
                ws.Url = g_WebServiceURL
                ws.Timeout = g_ServerTimeOut
                '在客户端数据库中读取客户机保存的测试结果和训练明细，上传到服务器后将其删除（上传失败时不删除）
                testnum = .ExecuteScalar
                ' Uses the same minimum test count as ExchangeDataWithServer, but tells the user
                ' with a message box.
                If testnum < g_MUSTTESTNUM Then
                    MessageBox.Show("必须完成至少" & g_MUSTTESTNUM.ToString & "次水平测试后，您的训练结果才具有上传的价值！" & vbCrLf & vbCrLf & "您目前仅完成了" & testnum.ToString & "次！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Return -100
                Else
                    testtable = ds.Tables.Add("TestResult")
                    traintable = ds.Tables.Add("TrainDetail")
                    .CommandText = "select * from TestResult where UserID=@userid"
                    da.SelectCommand = cmd
                    da.Fill(testtable)
                    .CommandText = "select * from TrainDetail where UserID=@userid"
                    da.SelectCommand = cmd
                    da.Fill(traintable)
                    Dim newlevel As Integer, newversion As String = "", sysmessage As String = "", fbturl As String = ""
                    ' The ByRef outputs go into throwaway locals and dictid is 0. The returned
                    ' dataset is not used, so no new articles are stored.
                    ws.ReceiveUpLoadData(g_UserID, ds, GetUsedArticleIDbyCategory("短篇类"), GetUsedArticleIDbyCategory("阅读类"), GetUsedArticleIDbyCategory("测试类"), g_CurrentLevel.level, newlevel, newversion, sysmessage, 0, fbturl)
                    ' Local results are deleted whenever the service call returns without
                    ' throwing, whatever its reply. The blank TrainDetail row is then recreated.
                    .CommandText = "delete from TestResult where UserID=@userid"
                    .ExecuteNonQuery()
                    .CommandText = "delete from TrainDetail where UserID=@userid"
                    .ExecuteNonQuery()
                    .CommandText = "INSERT INTO TrainDetail(UserID) values(@userid)"
                    .ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            ' Every failure, including a local database error, is shown as a network failure.
            MessageBox.Show("未联网！与服务器连接失败" & vbCrLf & "Error：" & ex.Message, "联网失败", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return -100
        Finally
            cmd.Dispose()
            ds.Dispose()
            da.Dispose()
            ws.Dispose()
        End Try
    End Function
#End Region

#Region "根据类型获得系统已使用过的文章"
    ''' <summary>
    ''' 获取已使用过的文章，以便在下次作为参数传递给服务器
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetUsedArticleIDbyCategory(ByVal category As String) As String
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim id As String = ""
        cmd.Connection = g_Conn
        ' Only articles of the given category with UsedTimes > 0 are listed, in ascending ID
        ' order.
        cmd.CommandText = "select ID from Article where Category=@category and UsedTimes>0 and UserID=@userid order by ID asc"
        cmd.Parameters.AddWithValue("@category", If(category, ""))
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        dr = cmd.ExecuteReader
        Do While dr.Read
            ' A comma is added before every ID after the first. IDs 3, 7 and 12 give "3,7,12"; no
            ' rows give an empty string.
            If Not id = "" Then
                id = id & ","
            End If
            id = id & dr.Item("ID").ToString
        Loop
        dr.Close()
        cmd.Dispose()
        Return id
    End Function
#End Region

#Region "核对/检查客户端和服务器端相应的帐号和密码"
    ''' <summary>
    ''' 检查用户的帐号和密码是否客户端和服务器端都合法
    ''' </summary>
    ''' <param name="userid">用户帐号</param>
    ''' <param name="userpwd">用户密码</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckClientAndServerUserAccount(ByVal userid As String, ByVal userpwd As String, ByVal dictid As Integer, ByVal dictname As String) As String
        ' Returns a message for the user. An empty string means the account matched the server and
        ' the local profile was refreshed.
        Dim ws As New WebServiceHost.SpeedReadService160
        Dim cmd As New OleDbCommand
        ' A private connection with a transaction makes each branch commit or roll back its own
        ' local changes.
        Dim conn As New OleDbConnection(g_Conn.ConnectionString)
        conn.Open()
        Dim tran As OleDbTransaction
        tran = conn.BeginTransaction()
        cmd.Connection = conn
        cmd.Transaction = tran

        Try
            '1、处理客户端账号数据；
            ws.Proxy = g_ProxyInfo.ieProxy
            ws.Timeout = g_ServerTimeOut
            ws.Url = g_WebServiceURL

            '2、检查服务器端的帐号
            System.Net.ServicePointManager.Expect100Continue = False
            Dim ds As DataSet
            ' The server check uses the given userid and password, not the globals.
            ds = ws.CheckUserAccountIsExisted(userid, DataProtection.DataEncryptor(userpwd))
            Dim rows As System.Data.DataRowCollection = ds.Tables(0).Rows
            ' An empty reply means an unknown account; the branch at the end picks the message
            ' from the ID prefix.
            If rows.Count > 0 Then
                ' Elapsed time is measured only for the download branch and reported in minutes
                ' and seconds.
                Dim t1 As Long, tt As Long '计算下载所消耗的时间
                t1 = Now.Ticks
                ' The first @userid binding serves every delete below; branches that insert clear
                ' it and rebind in their own order.
                cmd.Parameters.AddWithValue("@userid", If(userid, ""))

                ' For an unpaid account, every local table for this user ID is emptied and
                ' committed before the message is returned.
                If rows(0).Item("IsPaid") = 0 Then
                    cmd.CommandText = "delete * from Article where UserID=@userid"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "delete * from Questions where UserID=@userid"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "delete * from TestResult where UserID=@userid"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "delete * from SpeedLevel where UserID=@userid"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "delete * from TrainDetail where UserID=@userid"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "delete * from UserInfo where UserID=@userid"
                    cmd.ExecuteNonQuery()
                    tran.Commit()
                    Return "对不起，您的训练帐号还未付费，若要进行训练请尽快交费！" & vbCrLf & vbCrLf & "您的帐号有效期为15天，15天后仍未付费，系统将自动注销您的帐号！"
                Else
                    ' uploadflag 0 compares only the speed data; the paid status was already
                    ' handled above.
                    Select Case ClientEqualServer(rows(0), 0)
                        Case -1
                            cmd.CommandText = "delete * from Article where UserID=@userid"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete * from Questions where UserID=@userid"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete * from TestResult where UserID=@userid"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete * from SpeedLevel where UserID=@userid"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete * from TrainDetail where UserID=@userid"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete * from UserInfo where UserID=@userid"
                            cmd.ExecuteNonQuery()
                            tran.Commit()
                            Return "对不起，您的训练帐号还未付费，若要进行训练请尽快交费！" & vbCrLf & vbCrLf & "您的帐号有效期为15天，15天后仍未付费，系统将自动注销您的帐号！"
                        ' The user has no local SpeedLevel row, so a full set of local data is
                        ' rebuilt and the articles are downloaded.
                        Case 0
                            '客户端数据库缺少相关记录，则先删除相关数据，然后再完整下载相关数据
                            Try
                                cmd.CommandText = "delete * from Article where UserID=@userid"
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = "delete * from Questions where UserID=@userid"
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = "delete * from TestResult where UserID=@userid"
                                cmd.ExecuteNonQuery()
                                '20081212：保留原有的TrainDetail数据，以统计用户的训练情况
                                cmd.CommandText = "INSERT INTO UserInfo(UserID,UserPWD,UserNameCN,UserEmail,UserC,ClassName) values(@userid,@userpwd,@usernamecn,@useremail,@userc,@classname)"
                                ' Positional binding: the six values are added in the same order
                                ' as the INSERT columns.
                                cmd.Parameters.Clear()
                                With cmd.Parameters
                                    .Add("@userid", rows(0).Item("UserID"))
                                    .Add("@userpwd", rows(0).Item("UserPwd"))
                                    .Add("@usernamecn", rows(0).Item("UserNameCN"))
                                    .Add("@useremail", rows(0).Item("UserEmail"))
                                    ' UserC holds the encrypted form of the userid argument.
                                    .Add("@userc", DataProtection.DataEncryptor(userid))
                                    .Add("@classname", dictname)
                                End With
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                cmd.CommandText = "INSERT INTO TrainDetail(UserID) values(@userid)"
                                ' A blank TrainDetail row gives the counters and GetTrainDetail a
                                ' row to work on.
                                cmd.Parameters.AddWithValue("@userid", rows(0).Item("UserID").ToString)
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = "INSERT INTO SpeedLevel(UserID,[Level],EyeStop,EyeJump,RowsNum,WordsNum,Speed) values(@userid,@level,@eyestop,@eyejump,@rowsnum,@wordsnum,@speed)"
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@userid", rows(0).Item("UserID").ToString)
                                cmd.Parameters.AddWithValue("@level", rows(0).Item("SpeedLevel").ToString)
                                cmd.Parameters.AddWithValue("@eyestop", rows(0).Item("EyeStop").ToString)
                                cmd.Parameters.AddWithValue("@eyejump", rows(0).Item("EyeJump").ToString)
                                cmd.Parameters.AddWithValue("@rowsnum", rows(0).Item("RowsNum").ToString)
                                cmd.Parameters.AddWithValue("@wordsnum", rows(0).Item("WordsNum").ToString)
                                cmd.Parameters.AddWithValue("@speed", rows(0).Item("Speed").ToString)
                                cmd.ExecuteNonQuery()
                                System.Net.ServicePointManager.Expect100Continue = False
                                ' Empty ID lists are passed because no articles remain locally for
                                ' this user.
                                ds = ws.DownLoadArticle(userid, "", "", "", dictid)
                                Dim dr As DataRow
                                '将服务器上的文章更新到客户端
                                For Each dr In ds.Tables("TestArticle").Rows
                                    cmd.CommandText = "INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) Values(@userid,@id,@category,@content,0)"
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@userid", If(userid, ""))
                                    cmd.Parameters.AddWithValue("@id", dr.Item("ID"))
                                    cmd.Parameters.AddWithValue("@category", dr.Item("Category").ToString)
                                    cmd.Parameters.AddWithValue("@content", DataProtection.DataEncryptor(Replace(dr.Item("Content"), "'", "‘")))
                                    cmd.ExecuteNonQuery()
                                Next
                                '将服务器上的文章更新到客户端
                                For Each dr In ds.Tables("ReadArticle").Rows
                                    cmd.CommandText = "INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) Values(@userid,@id,@category,@content,0)"
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@userid", If(userid, ""))
                                    cmd.Parameters.AddWithValue("@id", dr.Item("ID"))
                                    cmd.Parameters.AddWithValue("@category", dr.Item("Category").ToString)
                                    cmd.Parameters.AddWithValue("@content", DataProtection.DataEncryptor(Replace(dr.Item("Content"), "'", "‘")))
                                    cmd.ExecuteNonQuery()
                                Next
                                '将服务器上的文章更新到客户端
                                For Each dr In ds.Tables("ShortArticle").Rows
                                    cmd.CommandText = "INSERT INTO Article(UserID,ID,Category,Content,UsedTimes) Values(@userid,@id,@category,@content,0)"
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@userid", If(userid, ""))
                                    cmd.Parameters.AddWithValue("@id", dr.Item("ID"))
                                    cmd.Parameters.AddWithValue("@category", dr.Item("Category").ToString)
                                    cmd.Parameters.AddWithValue("@content", DataProtection.DataEncryptor(Replace(dr.Item("Content"), "'", "‘")))
                                    cmd.ExecuteNonQuery()
                                Next
                                '将服务器上的问题更新到客户端
                                For Each dr In ds.Tables("Questions").Rows
                                    cmd.CommandText = "INSERT INTO Questions(UserID,ArticleID,Category,Question,Option1,Option2,Option3,Option4,QuestionType) Values(@userid,@articleid,'测试类',@question,@option1,@option2,@option3,@option4,@questiontype)"
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@userid", If(userid, ""))
                                    cmd.Parameters.AddWithValue("@articleid", dr.Item("ArticleID"))
                                    cmd.Parameters.AddWithValue("@question", DataProtection.DataEncryptor(Replace(dr.Item("Question"), "'", "‘")))
                                    cmd.Parameters.AddWithValue("@option1", DataProtection.DataEncryptor(Replace(dr.Item("Option1"), "'", "‘")))
                                    cmd.Parameters.AddWithValue("@option2", DataProtection.DataEncryptor(Replace(dr.Item("Option2"), "'", "‘")))
                                    cmd.Parameters.AddWithValue("@option3", DataProtection.DataEncryptor(Replace(dr.Item("Option3"), "'", "‘")))
                                    cmd.Parameters.AddWithValue("@option4", DataProtection.DataEncryptor(Replace(dr.Item("Option4"), "'", "‘")))
                                    cmd.Parameters.AddWithValue("@questiontype", dr.Item("QuestionType"))
                                    cmd.ExecuteNonQuery()
                                Next
                                ' The commit happens only after all inserts succeed, so a failed
                                ' download leaves no partial data.
                                tran.Commit()

                                ' The same ticks-to-seconds conversion as in
                                ' ExchangeDataWithServer; 125 seconds show as 2 minutes 5 seconds.
                                tt = (Now.Ticks() - t1) \ (10 ^ 7)
                                Return "课件下载完成！相关训练数据已下载到本地（下载时间" & (tt \ 60).ToString & "分" & (tt Mod 60).ToString & "秒），您可以开始训练了！"

                            Catch ex As Exception
                                ' Any failure in this branch, local or network, is rolled back and
                                ' reported as a timeout.
                                tran.Rollback()
                                tt = (Now.Ticks() - t1) \ (10 ^ 7)
                                Return "操作失败！超时" & (tt \ 60).ToString & "分" & (tt Mod 60).ToString & "秒" & vbCrLf & vbCrLf & "系统无法完成""核对/更新帐号""的操作，可能是您的网络速度过慢造成的，请您稍后再试！"
                            End Try

                        ' Speed values differ: the server's level replaces the local one, and the
                        ' local test results and counters are reset.
                        Case 1
                            '速度信息不一致，以服务器端的数据恢复客户端
                            Try
                                cmd.CommandText = "delete * from SpeedLevel where UserID=@userid"
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = "INSERT INTO SpeedLevel(UserID,[Level],EyeStop,EyeJump,RowsNum,WordsNum,Speed) values(@userid,@level,@eyestop,@eyejump,@rowsnum,@wordsnum,@speed)"
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@userid", rows(0).Item("UserID").ToString)
                                cmd.Parameters.AddWithValue("@level", rows(0).Item("SpeedLevel").ToString)
                                cmd.Parameters.AddWithValue("@eyestop", rows(0).Item("EyeStop").ToString)
                                cmd.Parameters.AddWithValue("@eyejump", rows(0).Item("EyeJump").ToString)
                                cmd.Parameters.AddWithValue("@rowsnum", rows(0).Item("RowsNum").ToString)
                                cmd.Parameters.AddWithValue("@wordsnum", rows(0).Item("WordsNum").ToString)
                                cmd.Parameters.AddWithValue("@speed", rows(0).Item("Speed").ToString)
                                cmd.ExecuteNonQuery()
                                ' @userid is rebound after the seven-value insert because the
                                ' following statements use only that placeholder.
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@userid", If(userid, ""))

                                cmd.CommandText = "delete * from TestResult where UserID=@userid"
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = "delete * from TrainDetail where UserID=@userid"
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = "INSERT INTO TrainDetail(UserID) values(@userid)"
                                cmd.ExecuteNonQuery()
                                tran.Commit()
                                Return "与帐号(" & userid & ")有关的数据现已成功恢复！" & vbCrLf & vbCrLf & "请重新运行本软件！"
                            Catch ex As Exception
                                tran.Rollback()
                                Return "本地数据操作异常，请重新运行本软件！若仍然出现该问题，请重新安装！#01"
                            End Try
                        ' Speed values match, so only the profile fields and class name are
                        ' refreshed from the server row.
                        Case 2
                            Try
                                cmd.CommandText = "UPDATE UserInfo set UserPWD=@userpwd,UserNameCN=@usernamecn,UserEmail=@useremail,ClassName=@classname where UserID=@userid"
                                cmd.Parameters.Clear()
                                With cmd.Parameters
                                    .Add("@userpwd", rows(0).Item("UserPwd"))
                                    .Add("@usernamecn", rows(0).Item("UserNameCN"))
                                    .Add("@useremail", rows(0).Item("UserEmail"))
                                    .Add("@classname", dictname) '2014-09-06
                                    .Add("@userid", rows(0).Item("UserID"))
                                End With
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                tran.Commit()
                            Catch ex As Exception
                                tran.Rollback()
                                Return "本地数据操作异常，请重新运行本软件！若仍然出现该问题，请重新安装！#02"
                            End Try
                            ' The empty string tells the caller that the account is valid and
                            ' nothing else is needed.
                            Return ""
                    End Select
                End If
            Else
                ' IDs beginning with D- or J- in any case get activation instructions; all others
                ' get the unpaid-account text.
                If Left(userid, 2).ToUpper = "D-" Or Left(userid, 2).ToUpper = "J-" Then
                    Return "您的训练帐号需要进行激活，激活后重新登录软件系统，即可进行训练。激活方法如下：" & vbCrLf & vbCrLf & "1、访问示例速读网站（http://www.speedtrain.example）；" & vbCrLf & vbCrLf & "2、在网站的""学员登录""中，输入训练帐号和密码，点击""登录""（注意：不是""注册""）；" & vbCrLf & vbCrLf & "3、填写相关激活信息，即可完成帐号激活。"
                Else
                    Return "您的帐号尚未开通，不能进行训练！" & vbCrLf & vbCrLf & "★ 您的帐号已经注册，但未缴费，请为您的帐号缴费，之后我们将开通您的训练帐号（详情参阅：" & g_HttpWebSite & "）；" & vbCrLf & vbCrLf & "★ 如果您是正式训练帐号，可能是您在网站的""我的控制台""中修改过口令，请您使用新口令重新进行""核对更新帐号""！"
                End If
            End If
        Catch ex2 As Exception
            ' Exceptions raised before any branch returns, such as a failed service call or a
            ' ClientEqualServer error, end here with a connectivity message.
            Return "操作失败！" & vbCrLf & vbCrLf & "可能的原因如下：" & vbCrLf & vbCrLf & "1、您的电脑没有连接Internet！" & vbCrLf & "2、网速过慢，无法与我公司服务器连接！" & vbCrLf & vbCrLf & "请检查或稍后再试。若问题仍然存在，请访问我公司网站（" & g_HttpWebSite & "），与在线咨询老师联系！"
        Finally
            ws.Dispose()
            cmd.Dispose()
            ' The connection is closed even when a branch returned early.
            conn.Close()
        End Try
    End Function
#End Region

#Region "比较客户端和服务器端的用户速度信息"
    ''' <summary>
    ''' 检查客户端和服务器端的“用户训练速度信息”是否一致，仅比较“速度级别、眼停、眼跳、行数、字数和速度”
    ''' </summary>
    ''' <param name="serverinfo">服务器下载的用户信息</param>
    ''' <param name="uploadflag">是否为上传训练向导</param>
    ''' <returns>-1表示客户端掉线的用户，0表示客户端缺少服务端的用户数据，1表示客户端和服务器端数据不完全一致，2表示客户端和服务器端数据一致</returns>
    ''' <remarks></remarks>
    Public Function ClientEqualServer(ByVal serverinfo As DataRow, Optional ByVal uploadflag As Integer = 0) As Integer
        ' The comparison reads the local SpeedLevel row through g_Conn, so g_Conn must be open.
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Try
            '检查服务端数据库的状态(掉线的用户仅能查看过去的订单和学员通知！他们无法进行训练！)
            If uploadflag = 1 AndAlso serverinfo.Item("IsPaid") = 0 Then '若未付费，不允许上传
                Return -1
            End If

            cmd.Connection = g_Conn
            cmd.CommandText = "select * from SpeedLevel where UserID=@userid"
            ' Looks up the local row by the server's UserID, which may differ from g_UserID.
            cmd.Parameters.AddWithValue("@userid", serverinfo.Item("UserID").ToString)
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' All six columns are compared as stored, with no decryption, so a value that
                ' differs in its stored form returns 1.
                If (dr.Item("Level") = serverinfo.Item("SpeedLevel")) And (dr.Item("EyeStop") = serverinfo.Item("EyeStop")) And (dr.Item("EyeJump") = serverinfo.Item("EyeJump")) And (dr.Item("RowsNum") = serverinfo.Item("RowsNum")) And (dr.Item("WordsNum") = serverinfo.Item("WordsNum")) And (dr.Item("Speed") = serverinfo.Item("Speed")) Then
                    Return 2
                Else
                    Return 1
                End If
            Else
                ' No local SpeedLevel row returns 0, which callers treat as missing client data.
                Return 0
            End If
        Catch ex As Exception
            ' Any error becomes a new Exception without the original message; callers catch it in
            ' their own handlers.
            Throw New Exception
        Finally
            cmd.Dispose()
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
#End Region

#Region "根据当前用户ID读取速度级别"
    ''' <summary>
    ''' 根据当前用户ID读取速度级别
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetSpeedLevel()
        ' Loads the user's single SpeedLevel row into the global g_CurrentLevel.
        Dim cmd As New OleDbCommand("select * from SpeedLevel where UserID=@userid", g_Conn)
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        Dim dr As OleDbDataReader
        Try
            dr = cmd.ExecuteReader
            ' The result of Read is not checked; with no row, the following Item access throws and
            ' is rethrown as a plain Exception.
            dr.Read()
            ' Each column is decrypted and then converted to Integer; a value that does not
            ' convert also ends in the rethrow.
            g_CurrentLevel.level = CType(DataProtection.DataDecryptor(dr.Item("Level")), Integer)
            g_CurrentLevel.eyestop = CType(DataProtection.DataDecryptor(dr.Item("EyeStop")), Integer)
            g_CurrentLevel.eyejump = CType(DataProtection.DataDecryptor(dr.Item("EyeJump")), Integer)
            g_CurrentLevel.rowsnum = CType(DataProtection.DataDecryptor(dr.Item("RowsNum")), Integer)
            g_CurrentLevel.wordsnum = CType(DataProtection.DataDecryptor(dr.Item("WordsNum")), Integer)
            g_CurrentLevel.speed = CType(DataProtection.DataDecryptor(dr.Item("Speed")), Integer)
        Catch ex As Exception
            Throw New Exception
        Finally
            dr.Close()
            cmd.Dispose()
        End Try
    End Sub
#End Region

#Region "检查文章的使用次数，在最后一篇测试文章被使用后就将系统强行切换到""训练单元""！"
    ''' <summary>
    ''' 检查文章的使用次数，在最后一篇测试文章被使用后就将系统强行切换到“训练单元”
    ''' </summary>
    ''' <returns>0表示全部使用过，1表示还有未使用过的文章</returns>
    ''' <remarks></remarks>
    Public Function CheckArticleUesedTimes(ByVal classtype As String) As Integer
        Dim cmd As New OleDbCommand
        Dim result As Integer
        cmd.Connection = g_Conn
        ' Counts this user's unused articles of the given category.
        cmd.CommandText = "select count(*) from Article where Category=@classtype and UserID=@userid and UsedTimes=0" '未被使用过（UsedTimes=0）的文章数
        cmd.Parameters.AddWithValue("@classtype", If(classtype, ""))
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        ' Zero unused articles leads to a prompt; with any left, the method returns 1 without
        ' asking.
        If cmd.ExecuteScalar = 0 Then '若表达式为True，则表示文章使用完毕，训练时必须选择训练模式
            Dim i As Integer = MessageBox.Show("您在本训练课程""" & g_CurrentTrainName & """中的训练材料（文章）已经全部使用过了，您可以进行其它课程的训练或进行""水平测试""后上传成绩，并下载新的训练材料！" & vbLf & vbLf & "当然，您也可以继续训练，只是本课程的训练材料均是重复的，可能会影响您的训练效果！" & vbLf & vbLf & "点击""确定""将继续本课程训练。", "温馨提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ' OK returns 1, meaning the user keeps training with repeated material; Cancel returns
            ' 0.
            If i = Windows.Forms.DialogResult.OK Then
                result = 1
            Else
                result = 0
            End If
        Else
            result = 1
        End If
        cmd.Dispose()
        Return result
    End Function
#End Region

#Region "获取用户的最佳测试成绩"
    Public Function GetBestScoreOfTable() As Single
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        cmd.Connection = g_Conn
        cmd.CommandText = "select BestScoreOfTable from UserInfo where UserID=@userid"
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        Try
            dr = cmd.ExecuteReader
            If dr.Read() Then
                ' A NULL score is read as 0; a missing row or any error also returns 0.
                Return IIf(IsDBNull(dr(0)), 0, dr(0))
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        Finally
            cmd.Dispose()
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
#End Region

#Region "更新用户最佳测试成绩"
    Public Sub UpdateBestScoreOfTable(ByVal score As Single)
        Dim cmd As New OleDbCommand
        cmd.Connection = g_Conn
        ' The score is inlined as text and only the user ID is a parameter.
        cmd.CommandText = "Update Userinfo set BestScoreOfTable=" & score.ToString & " where UserID=@userid"
        cmd.Parameters.AddWithValue("@userid", g_UserID)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub
#End Region

#Region "GetAllUserArticle()：获取所有或当前用户的个人文章"
    Public Function GetAllUserArticle() As DataTable
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        With cmd
            .Connection = g_Conn
            ' Despite the region title, only the current user's articles are returned, including
            ' those already uploaded.
            .CommandText = "Select * from UserArticle where UserID=@userid"
            .Parameters.AddWithValue("@userid", g_UserID)
            da.SelectCommand = cmd
            da.Fill(dt)
            da.Dispose()
            cmd.Dispose()
        End With
        Return dt
    End Function
#End Region

#Region "SaveNewUserArticle(ByVal varTitle As String,ByVal varContent As String)As Boolean：保存新的用户个人文章"
    ''' <summary>
    ''' 保存新的用户个人文章
    ''' </summary>
    ''' <param name="varTitle">文章的标题</param>
    ''' <param name="varContent">个人文章的内容</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveNewUserArticle(ByVal varTitle As String, ByVal varContent As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            With cmd
                .Connection = g_Conn
                ' New articles start with Flag 0, which is what UploadSelfArticle selects for
                ' sending.
                .CommandText = "Insert Into UserArticle(UserID,Title,Content,Flag) Values(@userid,@title,@content,0)"
                .Parameters.Add("@userid", g_UserID)
                ' A Nothing title or content throws on Trim, and the catch turns that into False.
                .Parameters.Add("@title", varTitle.Trim)
                .Parameters.Add("@content", varContent.Trim)
                .ExecuteNonQuery()
            End With
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
        End Try
    End Function
#End Region

#Region "SaveEditUserArticle(ByVal varID As Integer,ByVal varTitle As String,ByVal varContent As String)As Boolean：保存编辑后的用户个人文章"
    ''' <summary>
    ''' 保存编辑后的用户个人文章
    ''' </summary>
    ''' <param name="varID"></param>
    ''' <param name="varTitle"></param>
    ''' <param name="varContent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveEditUserArticle(ByVal varID As Integer, ByVal varTitle As String, ByVal varContent As String) As Boolean
        Dim cmd As New OleDbCommand
        Try
            With cmd
                .Connection = g_Conn
                ' The row is matched by ID alone, not by user. An ID that does not exist updates
                ' nothing and still returns True.
                .CommandText = "Update UserArticle set Title=@title,Content=@content where ID=" & varID.ToString
                .Parameters.Add("@title", varTitle.Trim)
                .Parameters.Add("@content", varContent.Trim)
                .ExecuteNonQuery()
            End With
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
        End Try
    End Function
#End Region

#Region "DeleteUserArticle(ByVal varID As Integer)As Boolean：删除指定ID的用户个人文章"
    Public Function DeleteUserArticle(ByVal varID As Integer) As Boolean
        Dim cmd As New OleDbCommand
        Try
            With cmd
                .Connection = g_Conn
                ' Deletes by ID alone and returns True even when no row matched.
                .CommandText = "Delete * from UserArticle where ID=@id"
                .Parameters.Add("@id", varID)
                .ExecuteNonQuery()
            End With
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
        End Try
    End Function
#End Region

End Class
