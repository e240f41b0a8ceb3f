''' <summary>
''' Shows a fixed-size info form listing the exercises of the training type currently chosen, with
''' one item control per exercise stacked in Panel1. On Load, g_CurrentTrainName picks one Display
''' routine; each routine builds the items from a class-name array, the per-exercise practice counts
''' in m_TrainDetail, and the parameters of g_CurrentLevel. Some exercises show the parameters of
''' the level two steps higher, read from g_SpeedLevelTabel. The form stays topmost only while it is
''' the active window.
''' </summary>
Public Class ClassInfo

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Read once, when the form is constructed, so the practice counts shown are those at the time
    ''' the form opened. Each count column holds a comma-separated list with one entry per exercise.
    ''' </summary>
    Dim m_TrainDetail As DataRow = New DataOperator().GetTrainDetail

    Private Sub ClassInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting both limits to the current size stops the user from resizing the form.
        MinimumSize = Me.Size
        MaximumSize = Me.Size

        ' If the name matches none of the four cases, no items are added and the panel stays
        ' empty.
        Select Case g_CurrentTrainName
            Case g_FOCUSMOVE
                DisplayFocusClassInfo()
            Case g_EYESHOT
                DisplayEyeShotClassInfo()
            Case g_WHOLEFEELING
                DisplayFeelingClassInfo()
            Case g_READTEST
                DisplayReadTestClassInfo()
        End Select
    End Sub

    ''' <summary>
    ''' Exercises 3 and 4 (i = 2 and 3) show the parameters of the level two steps above the current
    ''' one, provided the current level is 61 or lower; the other exercises show the current level.
    ''' </summary>
    Private Sub DisplayFocusClassInfo()
        For i As Integer = 0 To FocusMoveClass.Length - 1
            Dim ucTrainItem As New UCtrainitem

            With ucTrainItem
                ' Items are stacked by their own height, e.g. with a height of 100 the third item
                ' (i = 2) sits at Top = 200.
                .Top = .Height * i
                .Title = "练习" & (i + 1).ToString & " " & FocusMoveClass(i)
                ' The count list must hold at least as many entries as FocusMoveClass has names,
                ' because entry i is indexed directly. For example, "3,0,5,1" gives the third item
                ' the text 已练习5次.
                If Not IsDBNull(m_TrainDetail.Item("FocusMoveCount")) AndAlso m_TrainDetail.Item("FocusMoveCount") <> "" Then
                    .Title &= "  |已练习" & Split(CType(m_TrainDetail.Item("FocusMoveCount"), String), ",")(i) & "次|"
                Else
                    .Title &= "  |已练习0次|"
                End If
                .ClassNumber = (i + 1)
                ' The default text for every item, overwritten below for the exercises that use a
                ' higher level.
                .Content = "眼停时间：" & g_CurrentLevel.eyestop.ToString & "ms       眼跳时间：" & g_CurrentLevel.eyejump.ToString _
                & "ms" & vbLf & vbCr & "单行字数：" & g_CurrentLevel.wordsnum.ToString & "个字       显示行数：" _
                & g_CurrentLevel.rowsnum.ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                & g_CurrentLevel.speed.ToString & "字/分"

                Dim levelRows As DataRow()
                Select Case i
                    Case 2, 3
                        If g_CurrentLevel.level <= 61 Then
                            ' For example, current level 10 selects LevelID=12. Only the first
                            ' matching row is used, so the table must hold a row for that ID.
                            levelRows = g_SpeedLevelTabel.Select("LevelID=" & (g_CurrentLevel.level + 2).ToString)

                            .Content = "眼停时间：" & levelRows(0).Item("EyeStop").ToString & "ms       眼跳时间：" & levelRows(0).Item("EyeJump").ToString _
                                & "ms" & vbLf & vbCr & "单行字数：" & levelRows(0).Item("WordsNum").ToString & "个字       显示行数：" _
                                & levelRows(0).Item("RowsNum").ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                                & levelRows(0).Item("Speed").ToString & "字/分"
                        End If
                End Select
            End With
            Me.Panel1.Controls.Add(ucTrainItem)
        Next i
    End Sub

    ''' <summary>
    ''' Builds the same items as DisplayFocusClassInfo, but every item gets one shared text taken
    ''' from the current level only.
    ''' </summary>
    Private Sub DisplayFocusClassInfo000()
        Dim Content As String = "眼停时间：" & g_CurrentLevel.eyestop.ToString & "ms       眼跳时间：" & g_CurrentLevel.eyejump.ToString _
     & "ms" & vbLf & vbCr & "单行字数：" & g_CurrentLevel.wordsnum.ToString & "个字       显示行数：" _
     & g_CurrentLevel.rowsnum.ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
     & g_CurrentLevel.speed.ToString & "字/分"

        For i As Integer = 0 To FocusMoveClass.Length - 1
            Dim ucTrainItem As New UCtrainitem

            With ucTrainItem
                .Top = .Height * i
                .Title = "练习" & (i + 1).ToString & " " & FocusMoveClass(i)
                If Not IsDBNull(m_TrainDetail.Item("FocusMoveCount")) AndAlso m_TrainDetail.Item("FocusMoveCount") <> "" Then
                    .Title &= "  |已练习" & Split(CType(m_TrainDetail.Item("FocusMoveCount"), String), ",")(i) & "次|"
                Else
                    .Title &= "  |已练习0次|"
                End If
                .ClassNumber = (i + 1)
                .Content = Content
            End With
            Me.Panel1.Controls.Add(ucTrainItem)
        Next i
    End Sub

    ''' <summary>
    ''' Like DisplayEyeShotClassInfo, but each parameter text is shared by two exercises (i = 1–2,
    ''' 3–4, 5–6), and every later exercise shows words per row and row count.
    ''' </summary>
    Private Sub DisplayEyeShotClassInfo000()
        For i As Integer = 0 To EyeShotClass.Length - 1
            Dim ucTrainItem As New UCtrainitem

            ' Rebuilt for each item, because the cases below append to it or replace it.
            Dim Content As String = "眼停时间：" & g_CurrentLevel.eyestop.ToString & "ms       眼跳时间：" & g_CurrentLevel.eyejump.ToString _
         & "ms" & vbLf & vbCr

            With ucTrainItem
                .Top = .Height * i
                .Title = "练习" & (i + 1).ToString & " " & EyeShotClass(i)
                If Not IsDBNull(m_TrainDetail.Item("EyeShotCount")) AndAlso m_TrainDetail.Item("EyeShotCount") <> "" Then
                    .Title &= "  |已练习" & Split(CType(m_TrainDetail.Item("EyeShotCount"), String), ",")(i) & "次|"
                Else
                    .Title &= "  |已练习0次|"
                End If
                .ClassNumber = (i + 1)

                Select Case i
                    Case 0
                        Content += "起始箭头：" & ArrowNumStart.ToString & "组       扩展圈数：" & ArrowMaxExpress.ToString & "圈" & vbLf & vbCr
                    Case 1, 2
                        ' Assigns rather than appends, so these items show the table size without
                        ' the eye-stop and eye-jump line.
                        Content = "表大小：" & TableSize & "×" & TableSize & vbLf & vbCr
                    Case 3, 4
                        Content += "最少字符：" & SymbolMin.ToString & "个         最多字符：" & SymbolMax.ToString & "个" & vbLf & vbCr
                    Case 5, 6
                        Content += "最少文字：" & SymbolMin.ToString & "个         最多文字：" & SymbolMax.ToString & "个" & vbLf & vbCr
                    Case Else
                        Content += "单行字数：" & g_CurrentLevel.wordsnum.ToString & "个字       显示行数：" _
                        & g_CurrentLevel.rowsnum.ToString & "行" & vbLf & vbCr
                End Select

                .Content = Content & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                & g_CurrentLevel.speed.ToString & "字/分"
            End With
            Me.Panel1.Controls.Add(ucTrainItem)
        Next i
    End Sub

    ''' <summary>
    ''' Each of the first four exercises gets its own extra parameter line between the eye timing
    ''' line and the training time line. Exercises from the fifth on get no extra line.
    ''' </summary>
    Private Sub DisplayEyeShotClassInfo()
        For i As Integer = 0 To EyeShotClass.Length - 1
            Dim ucTrainItem As New UCtrainitem

            Dim Content As String = "眼停时间：" & g_CurrentLevel.eyestop.ToString & "ms       眼跳时间：" & g_CurrentLevel.eyejump.ToString _
         & "ms" & vbLf & vbCr

            With ucTrainItem
                .Top = .Height * i
                .Title = "练习" & (i + 1).ToString & " " & EyeShotClass(i)
                If Not IsDBNull(m_TrainDetail.Item("EyeShotCount")) AndAlso m_TrainDetail.Item("EyeShotCount") <> "" Then
                    .Title &= "  |已练习" & Split(CType(m_TrainDetail.Item("EyeShotCount"), String), ",")(i) & "次|"
                Else
                    .Title &= "  |已练习0次|"
                End If
                .ClassNumber = (i + 1)

                Select Case i
                    Case 0
                        Content += "起始箭头：" & ArrowNumStart.ToString & "组       扩展圈数：" & ArrowMaxExpress.ToString & "圈" & vbLf & vbCr
                    Case 1
                        ' Replaces the eye timing line, so this item shows only the table size and
                        ' the training time line.
                        Content = "表大小：" & TableSize & "×" & TableSize & vbLf & vbCr
                    Case 2
                        Content += "最少字符：" & SymbolMin.ToString & "个         最多字符：" & SymbolMax.ToString & "个" & vbLf & vbCr
                    Case 3
                        Content += "最少文字：" & SymbolMin.ToString & "个         最多文字：" & SymbolMax.ToString & "个" & vbLf & vbCr
                End Select

                .Content = Content & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                & g_CurrentLevel.speed.ToString & "字/分"
            End With
            Me.Panel1.Controls.Add(ucTrainItem)
        Next i
    End Sub

    ''' <summary>
    ''' Starts every item with the current level's parameters, then switches exercises 3 and 4, and
    ''' exercise 2 when more than 20 words per row are shown, to the level two steps higher. The
    ''' level must be 61 or lower for either switch.
    ''' </summary>
    Private Sub DisplayFeelingClassInfo()
        For i As Integer = 0 To WholeFeelingClass.Length - 1
            Dim ucTrainItem As New UCtrainitem
            Dim levelRows As DataRow()

            With ucTrainItem
                .Top = .Height * i
                .Title = "练习" & (i + 1).ToString & " " & WholeFeelingClass(i)
                ' The WholeFeelCount list is indexed by i, so it needs one entry per exercise
                ' name.
                If Not IsDBNull(m_TrainDetail.Item("WholeFeelCount")) AndAlso m_TrainDetail.Item("WholeFeelCount") <> "" Then
                    .Title &= "  |已练习" & Split(CType(m_TrainDetail.Item("WholeFeelCount"), String), ",")(i) & "次|"
                Else
                    .Title &= "  |已练习0次|"
                End If
                .ClassNumber = (i + 1)
                .Content = "眼停时间：" & g_CurrentLevel.eyestop.ToString & "ms       眼跳时间：" & g_CurrentLevel.eyejump.ToString _
                & "ms" & vbLf & vbCr & "单行字数：" & g_CurrentLevel.wordsnum.ToString & "个字       显示行数：" _
                & g_CurrentLevel.rowsnum.ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                & g_CurrentLevel.speed.ToString & "字/分"
                Select Case i
                    Case 2, 3
                        If g_CurrentLevel.level <= 61 Then
                            levelRows = g_SpeedLevelTabel.Select("LevelID=" & (g_CurrentLevel.level + 2).ToString)

                            .Content = "眼停时间：" & levelRows(0).Item("EyeStop").ToString & "ms       眼跳时间：" & levelRows(0).Item("EyeJump").ToString _
                                & "ms" & vbLf & vbCr & "单行字数：" & levelRows(0).Item("WordsNum").ToString & "个字       显示行数：" _
                                & levelRows(0).Item("RowsNum").ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                                & levelRows(0).Item("Speed").ToString & "字/分"
                        End If
                End Select
                ' This applies only when i = 1 and wordsnum > 20. For example, at level 40 with 24
                ' words per row, the second item shows the parameters of LevelID=42. Because And
                ' does not short-circuit, both of the first two conditions are evaluated.
                If g_CurrentLevel.wordsnum > 20 And i = 1 AndAlso g_CurrentLevel.level <= 61 Then
                    levelRows = g_SpeedLevelTabel.Select("LevelID=" & (g_CurrentLevel.level + 2).ToString)

                    .Content = "眼停时间：" & levelRows(0).Item("EyeStop").ToString & "ms       眼跳时间：" & levelRows(0).Item("EyeJump").ToString _
                        & "ms" & vbLf & vbCr & "单行字数：" & levelRows(0).Item("WordsNum").ToString & "个字       显示行数：" _
                        & levelRows(0).Item("RowsNum").ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
                        & levelRows(0).Item("Speed").ToString & "字/分"

                End If

            End With

            Me.Panel1.Controls.Add(ucTrainItem)
        Next i

    End Sub

    ''' <summary>
    ''' Every test item gets the same text, built once from the current level. The titles use the
    ''' test names without the exercise number prefix.
    ''' </summary>
    Private Sub DisplayReadTestClassInfo()
        Dim Content As String = "眼停时间：" & g_CurrentLevel.eyestop.ToString & "ms       眼跳时间：" & g_CurrentLevel.eyejump.ToString _
        & "ms" & vbLf & vbCr & "单行字数：" & g_CurrentLevel.wordsnum.ToString & "个字       显示行数：" _
        & g_CurrentLevel.rowsnum.ToString & "行" & vbLf & vbCr & "训练时间：" & g_TRAINCYCLE.ToString & "分钟       训练速度：" _
        & g_CurrentLevel.speed.ToString & "字/分"

        For i As Integer = 0 To ReadTestClass.Length - 1
            Dim ucTrainItem As New UCtrainitem

            With ucTrainItem
                .Top = .Height * i
                .Title = ReadTestClass(i)
                ' The ReadTestCount list is split and indexed the same way as the training counts.
                ' When it holds data, the title also points the user to 我的成绩 for the valid
                ' results.
                If Not IsDBNull(m_TrainDetail.Item("ReadTestCount")) AndAlso m_TrainDetail.Item("ReadTestCount") <> "" Then
                    .Title &= "  |已测试" & Split(CType(m_TrainDetail.Item("ReadTestCount"), String), ",")(i) & "次，有效测试请查看""我的成绩""|"
                Else
                    .Title &= "  |已测试0次|"
                End If
                .ClassNumber = (i + 1)
                .Content = Content
            End With

            Me.Panel1.Controls.Add(ucTrainItem)
        Next i
    End Sub

    ''' <summary>
    ''' The form is kept on top while it has focus.
    ''' </summary>
    Private Sub ClassInfo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        TopMost = True
    End Sub

    ''' <summary>
    ''' Topmost is dropped on losing focus, so other windows the user switches to can cover it.
    ''' </summary>
    Private Sub ClassInfo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        TopMost = False
    End Sub
End Class
