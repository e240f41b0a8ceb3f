''' <summary>
''' 水平测试题：刚读完的测试文章的题目，分两部分作答。Option1为正确答案，四个选项随机排列。
''' </summary>
Public Class TestQuestion

    ' 第一部分题数；两部分已交卷的题数（TrainForTest据此判断是否已测完）
    Public m_TotalTestNum1 As Integer
    ''' <summary>
    ''' Zero while a part is open; CheckPart sets it once to that part's question count, so equal to
    ''' the total means the part is submitted.
    ''' </summary>
    Public m_TestedNum1 As Integer
    Public m_TestedNum2 As Integer
    Private m_TotalTestNum2 As Integer
    Private m_RightNum As Integer
    Private m_Random As New Random

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' OleDb binds the ? markers by position, so the two AddWithValue calls must stay in this
        ' order; the names are not matched.
        Dim mycmd As New OleDb.OleDbCommand("select Question,Option1,Option2,Option3,Option4,QuestionType from Questions where UserID=? and ArticleID=?", g_Conn)
        mycmd.Parameters.AddWithValue("@UserID", g_UserID)
        mycmd.Parameters.AddWithValue("@ArticleID", g_ArticleID)
        Dim myreader As OleDb.OleDbDataReader = mycmd.ExecuteReader
        While myreader.Read
            If CInt(myreader("QuestionType")) = 1 Then
                AddQuestion(PNpart1, myreader)
            Else
                AddQuestion(PNpart2, myreader)
            End If
        End While
        myreader.Close()
        mycmd.Dispose()
        ' One GroupBox per question, so the counts are the totals; a part with no rows gets 0 and
        ' counts as already submitted.
        m_TotalTestNum1 = PNpart1.Controls.Count
        m_TotalTestNum2 = PNpart2.Controls.Count
    End Sub

    ''' <summary>
    ''' 一道题：题目为框的标题，四个选项随机排列，正确答案（Option1）的Tag为True
    ''' </summary>
    Private Sub AddQuestion(ByVal part As Panel, ByVal row As OleDb.OleDbDataReader)
        ' Fisher–Yates shuffle: i runs 3 down to 1 and swaps with a random index 0..i, so all 24
        ' orders are equally likely; e.g. {3,1,4,2} shows Option3 as A and the right answer as B.
        Dim tmpOrder() As Integer = {1, 2, 3, 4}
        Dim i, j, tmpInt As Integer
        For i = 3 To 1 Step -1
            j = m_Random.Next(i + 1)
            tmpInt = tmpOrder(i) : tmpOrder(i) = tmpOrder(j) : tmpOrder(j) = tmpInt
        Next
        Dim tmpBox As New GroupBox
        tmpBox.Text = (part.Controls.Count + 1).ToString & "、" & DataProtection.DataDecryptor(row("Question"))
        ' Boxes stack 116 pixels apart, 110 high plus a 6-pixel gap; the third sits at y = 8 +
        ' 2*116 = 240.
        tmpBox.SetBounds(8, 8 + part.Controls.Count * 116, part.Width - 40, 110)
        For i = 0 To 3
            Dim tmpRB As New RadioButton
            tmpRB.Text = Chr(65 + i) & "．" & DataProtection.DataDecryptor(row("Option" & tmpOrder(i).ToString))
            tmpRB.Tag = (tmpOrder(i) = 1)
            tmpRB.SetBounds(16, 20 + i * 22, tmpBox.Width - 24, 20)
            tmpBox.Controls.Add(tmpRB)
        Next
        part.Controls.Add(tmpBox)
    End Sub

    ''' <summary>
    ''' 一部分的题全部答完才记分并锁定，返回该部分题数；有未答的题则提示并返回0
    ''' </summary>
    Private Function CheckPart(ByVal part As Panel) As Integer
        Dim tmpRight As Integer = 0
        ' Returning at the first unanswered question drops tmpRight, so nothing is scored or
        ' locked until every question has a choice.
        For Each tmpBox As GroupBox In part.Controls
            Dim tmpAnswered As Boolean = False
            For Each tmpRB As RadioButton In tmpBox.Controls
                If tmpRB.Checked Then
                    tmpAnswered = True
                    If tmpRB.Tag Then tmpRight += 1
                End If
            Next
            If Not tmpAnswered Then
                MessageBox.Show("第 " & tmpBox.Text.Split("、")(0) & " 题还没有回答，请答完本部分的全部题目后再提交！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 0
            End If
        Next
        For Each tmpBox As GroupBox In part.Controls
            tmpBox.Enabled = False
        Next
        m_RightNum += tmpRight
        Return part.Controls.Count
    End Function

    Private Sub BTok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTok1.Click, BTok2.Click
        ' 两部分都已交卷后再打开时，按钮只用来关闭
        If m_TestedNum1 = m_TotalTestNum1 And m_TestedNum2 = m_TotalTestNum2 Then
            ' With no questions in either part this is true on the first click, so the form closes
            ' without saving a score and the division below never runs.
            Me.Close()
            Exit Sub
        End If
        ' The sender picks the panel, and a part already submitted is not checked again.
        If sender Is BTok1 And m_TestedNum1 < m_TotalTestNum1 Then
            m_TestedNum1 = CheckPart(PNpart1)
        ElseIf sender Is BTok2 And m_TestedNum2 < m_TotalTestNum2 Then
            m_TestedNum2 = CheckPart(PNpart2)
        End If
        If m_TestedNum1 < m_TotalTestNum1 Then
            TCquestion.SelectedTab = TabPage1
        ElseIf m_TestedNum2 < m_TotalTestNum2 Then
            TCquestion.SelectedTab = TabPage2
        Else
            ' 成绩为答对题数的百分比
            Dim tmpScore As Single = m_RightNum * 100 / (m_TotalTestNum1 + m_TotalTestNum2)
            Dim tmpDO As New DataOperator
            tmpDO.SaveTestResult(g_READTEST, tmpScore)
            ' E.g. 7 right out of 5 + 4 questions: 700 / 9 = 77.78, shown as 77.8.
            MessageBox.Show("本次水平测试共 " & (m_TotalTestNum1 + m_TotalTestNum2).ToString & " 题，答对 " & m_RightNum.ToString & " 题，成绩：" & tmpScore.ToString("0.#") & " 分。", "测试成绩", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
