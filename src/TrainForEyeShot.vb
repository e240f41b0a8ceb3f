' Runs four eye-span drills chosen by g_CurrentClassNum: class 1 draws a growing fan of arrow
' rings around a centre dot, class 2 shows a shuffled grid of cells to click in order against the
' clock, and classes 3 and 4 show rows of symbols or article text that widen and then narrow.
' ClickStartOrStop sets the per-drill state and the number of rounds in
' m_TotalLoopTimesForPerTrain from the training length m_TrainCycle. Each arrow, symbol or word
' step stops skiptimer and starts stoptimer, and DoEyeStop does the reverse, so display and pause
' phases alternate with intervals m_EyeJump and m_EyeStop. The grid drill instead runs skiptimer
' at 1000 ms as a seconds counter, and ClickCell checks each click against a caret-delimited order
' string.
Imports System.Resources
Imports System.Drawing.Drawing2D
Imports System.Media
Imports System.Math
Public Class TrainForEyeShot
    Inherits BaseTrainFormClass
#Region "声明"
    ''' <summary>
    ''' Count of arrow rings drawn in the current round; DrawArrow adds one per step, and a value of
    ''' ArrowMaxExpress + 1 marks the round as finished, which DrawArrow also forces when a ring
    ''' would leave the top of the panel.
    ''' </summary>
    Dim m_CurExpressNum As Integer
    ''' <summary>
    ''' Side length in pixels of each grid cell, used both for sizing the labels and for centring
    ''' the whole grid.
    ''' </summary>
    Dim m_TableCellSize As Integer = 40
    ''' <summary>
    ''' Seconds counted by TrainForTable since the grid clock started; the limit is TableSize
    ''' squared, e.g. 9 seconds for a 3x3 grid.
    ''' </summary>
    Dim m_TableMaxSeconds As Integer
    ''' <summary>
    ''' Required click order as cell texts joined by carets with a caret at each end, e.g.
    ''' ^1^2^3^...^9^ for a 3x3 number grid.
    ''' </summary>
    Dim m_TableCorrectStr As String
    ''' <summary>
    ''' Cells clicked correctly so far, in the same caret format; the grid is solved when it equals
    ''' m_TableCorrectStr.
    ''' </summary>
    Dim m_TableCurStr As String
    ''' <summary>
    ''' Now.Ticks at the first correct click; ticks are 100 ns, so a difference divided by
    ''' 10,000,000 gives seconds.
    ''' </summary>
    Dim m_TableTimeFromStart As Long
    ''' <summary>
    ''' Panel laid over Panel1 that owns every grid cell label; disposing it removes the whole grid
    ''' at once.
    ''' </summary>
    Dim m_PanelControl As Panel
    Dim m_TableFont As Font
    ''' <summary>
    ''' Step index of the symbol and word drills; each row is SymbolMin + (n - 1) *
    ''' m_SymbolDeltaPerRow characters wide, and 0 means the next call starts a new round.
    ''' </summary>
    Dim m_SymbolExpressNum As Integer
    ''' <summary>
    ''' True while rows are widening, False while they narrow back.
    ''' </summary>
    Dim m_SymbolForward As Boolean = True
    Dim m_SymbolDeltaPerRow As Integer = 2
    ''' <summary>
    ''' Start of the arrow drill; TrainForEyeShot ends the drill once m_TrainCycle minutes have
    ''' passed since this time.
    ''' </summary>
    Dim m_EyeShotStartTime As System.DateTime
    ''' <summary>
    ''' False until the first cell is clicked correctly; the grid clock and skiptimer only start at
    ''' that click.
    ''' </summary>
    Dim m_TableBeginFlag As Boolean
#End Region
#Region "窗体初始化"
    Private Sub TrainForEyeShot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormOnLoad()
        LBstatus.Text = "帐号：" + g_UserID + "  级别：第" + g_CurrentLevel.level.ToString + "级（" + g_CurrentLevel.speed.ToString + "字/分钟）" + "  训练：练习" + g_CurrentClassNum.ToString + " " + EyeShotClass(g_CurrentClassNum - 1)
        ' Arrow rings per round depend only on the level, see CalcuMaxExpress.
        ArrowMaxExpress = CalcuMaxExpress()
        ArrowNumStart = 1
        ' Grid side grows by one every ten levels: levels 1 to 10 give 3, 11 to 20 give 4, e.g.
        ' level 15 gives 14 \ 10 + 3 = 4.
        TableSize = (g_CurrentLevel.level - 1) \ 10 + 3
        ' Row widths run from SymbolMin up to six beyond the level's word count.
        SymbolMax = g_CurrentLevel.wordsnum + 6
        ' Up to level 10 rows start at one character; above it they start nine below the word
        ' count, e.g. wordsnum 12 gives a range of 3 to 18.
        If g_CurrentLevel.level <= 10 Then
            SymbolMin = 1
        Else
            SymbolMin = g_CurrentLevel.wordsnum - 9
        End If
        MenuItem18.Enabled = False
    End Sub
    ''' <summary>
    ''' Refreshes the status line after the base class changes g_CurrentClassNum; EyeShotClass is
    ''' indexed from zero, so class n shows entry n - 1.
    ''' </summary>
    Protected Overrides Sub SelectClassNum()
        MyBase.SelectClassNum()
        LBstatus.Text = "帐号：" + g_UserID + "  级别：第" + g_CurrentLevel.level.ToString + "级（" + g_CurrentLevel.speed.ToString + "字/分钟）" + "  训练：练习" + g_CurrentClassNum.ToString + " " + EyeShotClass(g_CurrentClassNum - 1)
    End Sub
#End Region
#Region "开始/停止"
    ''' <summary>
    ''' The button text doubles as the state: either start text begins a drill, anything else stops
    ''' the running one.
    ''' </summary>
    Protected Overrides Sub ClickStartOrStop()
        If m_ButtonText = "开始训练" Or m_ButtonText = "再练一次" Then
            If CheckTrainNumAndContinue("EyeShotCount", EyeShotClass) = False Then Return
            m_ButtonText = "停止"
            EnableButton(False)
            PicBTstart.Enabled = True
            PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
            Select Case g_CurrentClassNum
#Region "Arrow"
                Case 1
                    m_CurExpressNum = 0
                    ' Arrow steps per drill are the training time in milliseconds over one
                    ' display-plus-pause cycle, e.g. 2 minutes with 500 ms each gives 120000 \
                    ' 1000 = 120 steps.
                    m_TotalLoopTimesForPerTrain = m_TrainCycle * 60000 \ (m_EyeStop + m_EyeJump)
                    m_TotalTrainTimes = m_TotalTrainTimes + 1
                    stoptimer.Interval = m_EyeStop
                    skiptimer.Interval = m_EyeJump
                    skiptimer.Enabled = True
                    skiptimer.Start()
                    m_EyeShotStartTime = Now()
#End Region
#Region "Table"
                Case 2
                    skiptimer.Interval = 1000
                    ' Grids per drill are the training seconds over the seconds allowed per grid,
                    ' e.g. 2 minutes at 3x3 gives 120 \ 9 = 13 grids.
                    m_TotalLoopTimesForPerTrain = m_TrainCycle * 60 \ (TableSize ^ 2)
                    m_TotalTrainTimes = m_TotalTrainTimes + 1
                    m_TableMaxSeconds = 0
                    m_TableBeginFlag = False
                    ' skiptimer is left stopped here; ClickCell starts it at the first correct
                    ' click so the clock measures only solving time.
                    m_TableCorrectStr = CreateTable()
#End Region
#Region "CharExpress"
                Case 3, 4
                    m_SymbolExpressNum = 0
                    ' One symbol round takes SymbolMax - SymbolMin + 1 steps, e.g. widths 1 to 12
                    ' give 12 steps, so 2 minutes at 500 + 500 ms gives 120000 \ 12000 = 10
                    ' rounds.
                    m_TotalLoopTimesForPerTrain = m_TrainCycle * 60000 \ ((SymbolMax - SymbolMin + 1) * (m_EyeStop + m_EyeJump))
                    m_TotalTrainTimes = m_TotalTrainTimes + 1
                    stoptimer.Interval = m_EyeStop
                    skiptimer.Interval = m_EyeJump
                    skiptimer.Enabled = True
                    skiptimer.Start()
                    With Label1
                        Dim deltaChar As Integer
                        ' Label1 starts at 140 by 28 pixels and grows by the font's per-character
                        ' and per-row increments only for widths and rows beyond what that font
                        ' size already fits.
                        deltaChar = SymbolMax - m_maxwords(CBfont.SelectedIndex)
                        .Width = IIf(deltaChar > 0, deltaChar * m_deltawith(CBfont.SelectedIndex), 0) + 140
                        deltaChar = m_RowNum - m_maxrows(CBfont.SelectedIndex)
                        .Height = IIf(deltaChar > 0, deltaChar * m_deltaheight(CBfont.SelectedIndex), 0) + 28
                        ' Centres Label1 in Panel1; the halves are Doubles rounded to Integer by
                        ' the Point constructor.
                        .Location = New Point((Panel1.Width - .Width) / 2, (Panel1.Height - .Height) / 2)
                        .Visible = True
                        .Text = ""
                    End With
#End Region
#Region "WordExpress"
                Case Else
                    m_SymbolExpressNum = 0
                    ' Same as the symbol formula but with a factor of 2 in the divisor, so the
                    ' word drill gets half as many rounds at the same settings.
                    m_TotalLoopTimesForPerTrain = m_TrainCycle * 60000 \ ((SymbolMax - SymbolMin + 1) * 2 * (m_EyeStop + m_EyeJump))
                    m_TotalTrainTimes = m_TotalTrainTimes + 1
                    stoptimer.Interval = m_EyeStop
                    skiptimer.Interval = m_EyeJump
                    skiptimer.Enabled = True
                    skiptimer.Start()
                    With Label1
                        Dim deltaChar As Integer
                        Dim deltaRow As Integer
                        deltaChar = SymbolMax - m_maxwords(CBfont.SelectedIndex)
                        ' As for the symbols, the height is sized from the m_RowNum rows shown.
                        deltaRow = m_RowNum - m_maxrows(CBfont.SelectedIndex)
                        .Width = IIf(deltaChar > 0, deltaChar * m_deltawith(CBfont.SelectedIndex), 0) + 140
                        .Height = IIf(deltaRow > 0, deltaRow * m_deltaheight(CBfont.SelectedIndex), 0) + 28
                        .Location = New Point((Panel1.Width - .Width) / 2, (Panel1.Height - .Height) / 2)
                        .Visible = True
                        .Text = ""
                    End With
#End Region
            End Select
        Else
            StopTrain()
            ' After StopTrain, a stopped skiptimer leads to clearing the grid panel and restoring
            ' the background; otherwise classes 3 and 4 keep Label1 shown.
            If skiptimer.Enabled = False Then
                m_TableBeginFlag = False
                If m_PanelControl IsNot Nothing Then m_PanelControl.Dispose()
                Me.BackgroundImage = New Bitmap(GetEmbeddedResource(g_BgTrainForm(g_BgImgIndex)))
            ElseIf g_CurrentClassNum = 3 Or g_CurrentClassNum = 4 Then
                Label1.Visible = True
            End If
        End If
    End Sub
#End Region
#Region "BeginTrain"
    ''' <summary>
    ''' Dispatch keyed on class numbers 1 to 7, in which classes 2 and 3 both run the grid.
    ''' </summary>
    Sub BeginTrain000()
        Select Case g_CurrentClassNum
            Case 1
                TrainForEyeShot()
            Case 2, 3
                TrainForTable()
            Case 4, 5
                TrainForCharExpress()
            Case 6, 7
                TrainForWordExpress()
        End Select
        If CKaudio.Checked = True Then
            PlaySoundFile("click.wav")
        End If
    End Sub
    ''' <summary>
    ''' Runs one step of the selected drill: 1 arrows, 2 grid second tick, 3 symbols, 4 words,
    ''' followed by a click sound when audio is checked.
    ''' </summary>
    Protected Overrides Sub BeginTrain()
        Select Case g_CurrentClassNum
            Case 1
                TrainForEyeShot()
            Case 2
                TrainForTable()
            Case 3
                TrainForCharExpress()
            Case 4
                TrainForWordExpress()
        End Select
        If CKaudio.Checked = True Then
            PlaySoundFile("click.wav")
        End If
    End Sub
#End Region
#Region "De EyeStop"
    ''' <summary>
    ''' Ends a pause phase: for arrows, a finished round restores the form background before the
    ''' next round; then the timers swap back so the next display step can run.
    ''' </summary>
    Protected Overrides Sub DoEyeStop()
        Select Case g_CurrentClassNum
            Case 1
                If m_CurExpressNum >= ArrowMaxExpress + 1 Then
                    Dim oldimg As Image = Me.BackgroundImage
                    Me.BackgroundImage = New Bitmap(GetEmbeddedResource(g_BgTrainForm(g_BgImgIndex)))
                    ' The old image is disposed only after the new one is assigned, so the form
                    ' never holds a disposed image.
                    oldimg.Dispose()
                End If
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
        End Select
        stoptimer.Enabled = False
        stoptimer.Stop()
        skiptimer.Enabled = True
        skiptimer.Start()
    End Sub
#End Region
#Region "其他子程序"
    ''' <summary>
    ''' Rings per round are level \ 8 + 1, capped at 8: level 1 gives 1, level 20 gives 3, level 56
    ''' and above give 8.
    ''' </summary>
    Private Function CalcuMaxExpress() As Integer
        Dim max As Integer
        max = g_CurrentLevel.level \ 8 + 1
        If max > 8 Then max = 8
        Return max
    End Function
    ''' <summary>
    ''' Draws bmp rotated by angle radians using the three-point DrawImage overload, which maps the
    ''' bitmap onto the parallelogram given by its upper-left (x, y), upper-right and lower-left
    ''' corners; the upper-right corner lies at (x + w cos, y - w sin), and the lower-left corner is
    ''' pushed along the rotated height axis so the image is stretched by the extra length.
    ''' </summary>
    Private Sub DrawRotateImage(ByVal gr As System.Drawing.Graphics, ByVal bmp As Bitmap, ByVal x As Single, ByVal y As Single, ByVal angle As Single, ByVal deltaL As Single)
        Dim x1, x2, y1, y2 As Single
        x1 = x + bmp.Width * System.Math.Cos(angle)
        y1 = y - bmp.Width * System.Math.Sin(angle)
        ' Only a fifth of the requested extra length is applied, e.g. deltaL 50 lengthens the
        ' image by 10 pixels.
        deltaL = deltaL * 0.2
        x2 = x + bmp.Height * System.Math.Sin(angle) + deltaL * Math.Sin(angle)
        y2 = y + bmp.Height * System.Math.Cos(angle) + deltaL * Math.Cos(angle)
        ' With no extra length the height is shortened instead: at angle 0 the lower-left corner
        ' moves from y + h to y + 0.8h.
        If deltaL = 0 Then
            y2 = y2 - Math.Cos(angle) * 0.2 * bmp.Height
        End If
        Dim destPts() As System.Drawing.Point = {New Point(CInt(x), CInt(y)), New Point(CInt(x1), CInt(y1)), New Point(CInt(x2), CInt(y2))}
        gr.DrawImage(bmp, destPts)
    End Sub
    ''' <summary>
    ''' Older variant that takes degrees and derives a fixed extra length from the bitmap size
    ''' instead of a deltaL argument.
    ''' </summary>
    Private Sub DrawRotateImage0000(ByVal gr As System.Drawing.Graphics, ByVal bmp As Bitmap, ByVal x As Single, ByVal y As Single, ByVal angle As Single)
        '缩放旋转图像,gr为GDI+所在tsGraphics
        'x,y为放置图像的左上角坐标,如果动态显示,根据坐标由(x0,y0) 到达(l1,l2)便可模拟移动
        'angle为顺时针角度
        'ksqr(2)-1)*ht 是放大后3角形的额外的单边长度,biWidth/2则是小三角形在选择90度时的边长一半,sin90=1
        angle = angle * Math.PI / 180.0
        Dim x1, x2, y1, y2 As Single
        x1 = x + bmp.Width * System.Math.Cos(angle)
        y1 = y - bmp.Width * System.Math.Sin(angle)
        x2 = x + bmp.Height * System.Math.Sin(angle) + ((Math.Sqrt(2) - 1) * bmp.Height + bmp.Width / 2) * Math.Sin(angle)
        y2 = y + bmp.Height * System.Math.Cos(angle) + ((Math.Sqrt(2) - 1) * bmp.Height + bmp.Width / 2) * Math.Cos(angle)
        Dim destPts() As System.Drawing.Point = {New Point(CInt(x), CInt(y)), New Point(CInt(x1), CInt(y1)), New Point(CInt(x2), CInt(y2))}
        gr.DrawImage(bmp, destPts)
    End Sub
    ''' <summary>
    ''' Draws a 25-pixel black dot at the centre and then m_CurExpressNum rings of 16 rotated arrow
    ''' images; ring j sits j bitmap heights from the centre, so each step adds one ring outside the
    ''' previous ones.
    ''' </summary>
    Private Sub DrawArrow()
        Dim myRadians As Single
        Dim arrowbmp As New Bitmap(GetEmbeddedResource("arrow.png"))
        Dim arrowWidth, arrowHeight, Y1, x1, Y, X, mydeltaL As Single
        ' Drawing goes straight to the panel surface rather than through a Paint handler, so it is
        ' not redrawn if the panel repaints.
        Dim gr As Graphics = MyBase.Panel1.CreateGraphics()
        Dim arrowX0, arrowY0 As Single
        Dim i, j As Integer
        ' The first ring's upright arrow is centred horizontally and sits one bitmap height above
        ' the centre.
        arrowX0 = MyBase.Panel1.Width / 2 - arrowbmp.Width / 2
        arrowY0 = MyBase.Panel1.Height / 2 - arrowbmp.Height
        x1 = arrowX0
        gr.FillEllipse(New SolidBrush(System.Drawing.Color.Black), MyBase.Panel1.Width / 2F - 12.5F, MyBase.Panel1.Height / 2F - 12.5F, 25, 25)
        m_CurExpressNum = m_CurExpressNum + 1
        For i = 1 To m_CurExpressNum
            ' The first pass draws rings 1 to ArrowNumStart and each later pass draws the single
            ' ring i + ArrowNumStart - 1; with ArrowNumStart = 1, as Load sets it, both reduce to
            ' ring i.
            For j = IIf(i = 1, 1, i + ArrowNumStart - 1) To IIf(i = 1, ArrowNumStart, i + ArrowNumStart - 1)
                Y = arrowY0 - (j - 1) * arrowbmp.Height
                ' A ring whose top would be above the panel ends the round by forcing the counter
                ' past the maximum, and the check after the inner loop leaves the outer loop too.
                If Y < 0 Then
                    m_CurExpressNum = ArrowMaxExpress + 1
                    Exit For
                End If
                arrowWidth = arrowbmp.Width
                arrowHeight = j * arrowbmp.Height
                DrawRotateImage(gr, arrowbmp, x1, Y, 0, 0)
                ' The 16 directions are built from atan(4/3) (about 53.1 degrees), its half (about
                ' 26.6 degrees), their complements to 45 and 90 degrees and the right angles,
                ' going round all four quarters; each mydeltaL, e.g. arrowHeight * (1 / cos θ -
                ' 1), is the extra length a slanted ray needs to reach the same straight line as
                ' the upright arrow.
                myRadians = Math.Atan(4 / 3) / 2.0
                X = x1 + arrowWidth / 2 - arrowHeight * Math.Tan(myRadians)
                Y1 = Y
                mydeltaL = arrowHeight * (1 / Math.Cos(myRadians) - 1)
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Cos(myRadians) / 2, Y1 + arrowWidth * Math.Sin(myRadians) / 2, myRadians, mydeltaL)
                X = x1 + arrowWidth / 2 - arrowHeight * Math.Tan(myRadians * 2)
                Y1 = Y
                mydeltaL = arrowHeight * (1 / Math.Cos(myRadians * 2) - 1)
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Cos(myRadians * 2) / 2, Y1 + arrowWidth * Math.Sin(myRadians * 2) / 2, myRadians * 2, mydeltaL)
                myRadians = PI / 4 - myRadians
                Y1 = Y + arrowHeight * (1 - Math.Tan(myRadians) * 4 / 3)
                mydeltaL = arrowHeight * (4 / (3 * Math.Cos(myRadians)) - 1)
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Cos(3 * myRadians) / 2, Y1 + arrowWidth * Math.Sin(3 * myRadians) / 2, PI / 2 - myRadians, mydeltaL)
                Y1 = Y + arrowHeight
                mydeltaL = arrowHeight / 3
                DrawRotateImage(gr, arrowbmp, X, Y1 + arrowWidth / 2, PI / 2, mydeltaL)
                'From up to below
                Y1 = Y + arrowHeight * (1 + Math.Tan(myRadians) * 4 / 3)
                mydeltaL = arrowHeight * (4 / (3 * Math.Cos(myRadians)) - 1)
                myRadians = PI / 2 + myRadians
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Cos(myRadians) / 2, Y1 + arrowWidth * Math.Sin(myRadians) / 2, myRadians, mydeltaL)
                myRadians = PI / 4 - Math.Atan(4 / 3) / 2
                Y1 = Y + arrowHeight * 2
                mydeltaL = arrowHeight * (1 / Math.Sin(2 * myRadians) - 1)
                DrawRotateImage(gr, arrowbmp, X + arrowWidth * Math.Sin(2 * myRadians) / 2, Y1 + arrowWidth * Math.Cos(2 * myRadians) / 2, PI / 2 + 2 * myRadians, mydeltaL)
                myRadians = Math.Atan(4 / 3) / 2
                X = x1 + arrowWidth / 2 - arrowHeight * Math.Tan(myRadians)
                mydeltaL = arrowHeight * (1 / Math.Cos(myRadians) - 1)
                DrawRotateImage(gr, arrowbmp, X + arrowWidth * Math.Sin(myRadians) / 2, Y1 + arrowWidth * Math.Cos(myRadians) / 2, PI - myRadians, mydeltaL)
                DrawRotateImage(gr, arrowbmp, x1 + arrowWidth, Y + arrowHeight * 2, PI, 0)
                X = x1 + arrowWidth / 2 + arrowHeight * Math.Tan(myRadians)
                Y1 = Y + arrowHeight * 2
                mydeltaL = arrowHeight * (1 / Math.Cos(myRadians) - 1)
                DrawRotateImage(gr, arrowbmp, X + arrowWidth * Math.Cos(myRadians) / 2, Y1 - arrowWidth * Math.Sin(myRadians) / 2, PI + myRadians, mydeltaL)
                X = x1 + arrowWidth / 2 + arrowHeight * Math.Tan(myRadians * 2)
                mydeltaL = arrowHeight * (1 / Math.Cos(myRadians * 2) - 1)
                DrawRotateImage(gr, arrowbmp, X + arrowWidth * Math.Cos(myRadians * 2) / 2, Y1 - arrowWidth * Math.Sin(myRadians * 2) / 2, PI + myRadians * 2, mydeltaL)
                myRadians = PI / 4 - myRadians
                'From down to above
                Y1 = Y + arrowHeight * (1 + Math.Tan(myRadians) * 4 / 3)
                mydeltaL = arrowHeight * (4 / (3 * Math.Cos(myRadians)) - 1)
                DrawRotateImage(gr, arrowbmp, X + arrowWidth * Math.Cos(3 * myRadians) / 2, Y1 - arrowWidth * Math.Sin(3 * myRadians) / 2, PI * 3 / 2 - myRadians, mydeltaL)
                Y1 = Y + arrowHeight
                mydeltaL = arrowHeight / 3
                DrawRotateImage(gr, arrowbmp, X, Y1 - arrowWidth / 2, PI * 3 / 2, mydeltaL)
                Y1 = Y + arrowHeight * (1 - Math.Tan(myRadians) * 4 / 3)
                mydeltaL = arrowHeight * (4 / (3 * Math.Cos(myRadians)) - 1)
                myRadians = PI / 2 + myRadians
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Cos(myRadians) / 2, Y1 - arrowWidth * Math.Sin(myRadians) / 2, PI + myRadians, mydeltaL)
                myRadians = PI / 4 - Math.Atan(4 / 3) / 2
                Y1 = Y
                mydeltaL = arrowHeight * (1 / Math.Sin(2 * myRadians) - 1)
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Sin(2 * myRadians) / 2, Y1 - arrowWidth * Math.Cos(2 * myRadians) / 2, PI * 3 / 2 + 2 * myRadians, mydeltaL)
                myRadians = Math.Atan(4 / 3) / 2
                X = x1 + arrowWidth / 2 + arrowHeight * Math.Tan(myRadians)
                mydeltaL = arrowHeight * (1 / Math.Cos(myRadians) - 1)
                DrawRotateImage(gr, arrowbmp, X - arrowWidth * Math.Sin(myRadians) / 2, Y1 - arrowWidth * Math.Cos(myRadians) / 2, PI * 2 - myRadians, mydeltaL)
            Next
            If Y < 0 Then Exit For
        Next
        arrowbmp.Dispose()
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Clears Panel1 and outlines a 20-pixel circle at its centre.
    ''' </summary>
    Private Sub DrawMiddle()
        Dim gr As Graphics = MyBase.Panel1.CreateGraphics()
        gr.Clear(MyBase.Panel1.BackColor)
        gr.DrawEllipse(System.Drawing.Pens.Black, MyBase.Panel1.Width / 2F - 10, MyBase.Panel1.Height / 2F - 10, 20, 20)
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a new TableSize by TableSize grid of clickable labels on a fresh overlay panel,
    ''' shuffled on screen, and returns the order the cells must be clicked in.
    ''' </summary>
    Private Function CreateTable() As String
        Dim CellX As Single
        Dim CellY As Single
        ' The upper bound is n squared minus 1, so the array holds exactly one entry per cell.
        Dim chartable(TableSize ^ 2 - 1) As String
        Dim timei, timej As Integer
        Dim Index As Integer = 0
        Dim articlecharstr As String
        Dim tempCorrectStr As String = ""
        m_TableCurStr = ""
        ' Disposing the previous overlay removes the old cells before the new grid is added.
        If m_PanelControl IsNot Nothing Then m_PanelControl.Dispose()
        ' One font for the cells of a grid, disposed with the grid when the next one is built.
        If m_TableFont IsNot Nothing Then m_TableFont.Dispose()
        ' Cell text is three points larger than the size chosen in CBfont.
        m_TableFont = New Font(Label1.Font.Name, CInt(CBfont.SelectedItem) + 3)
        m_PanelControl = New Panel
        With m_PanelControl
            .Location = New Point(0, 0)
            .Size = MyBase.Panel1.Size
        End With
        MyBase.Panel1.Controls.Add(m_PanelControl)
        ' Top-left corner of the grid so it is centred, e.g. a 600-pixel-wide panel with a 3x3
        ' grid gives 300 - 1.5 * 40 = 240.
        CellX = Panel1.Width / 2 - TableSize / 2 * m_TableCellSize
        CellY = Panel1.Height / 2 - TableSize / 2 * m_TableCellSize
        Select Case g_CurrentClassNum
            Case 2
                ' Number grids use 1 to n squared in ascending order as the click order.
                For timei = 1 To TableSize ^ 2
                    If tempCorrectStr <> "" Then tempCorrectStr = tempCorrectStr + "^"
                    tempCorrectStr = tempCorrectStr + timei.ToString
                    chartable(timei - 1) = timei.ToString
                Next
            Case 3
                ' When the current article has been used up, the next one is loaded and reading
                ' restarts from its beginning.
                If m_ArticleString <> "" Then
                    If m_IndexPo >= m_ArticleString.Length Then
                        m_ArticleString = GetNextArticle("短篇类", True)
                        m_IndexPo = 0
                    End If
                End If
                ' Text grids use the next n squared characters of the article in reading order as
                ' the click order, and a label below the grid shows that text.
                articlecharstr = DoWithArticleStr()
                For timei = 1 To articlecharstr.Length
                    chartable(timei - 1) = Mid(articlecharstr, timei, 1)
                Next
                For timei = 1 To articlecharstr.Length
                    If tempCorrectStr <> "" Then tempCorrectStr = tempCorrectStr + "^"
                    tempCorrectStr = tempCorrectStr + Mid(articlecharstr, timei, 1)
                Next
                Dim ttLabel As New Label
                With ttLabel
                    .Text = articlecharstr
                    .AutoSize = True
                    .TextAlign = System.Drawing.ContentAlignment.BottomLeft
                    .BackColor = Panel1.BackColor
                    .Location = New Point((Panel1.Width - .Width) / 2, (Panel1.Height - .Height) / 2 + m_TableCellSize * TableSize / 2 + .Height / 2)
                    .Visible = True
                End With
                m_PanelControl.Controls.Add(ttLabel)
        End Select
        ' Swaps each position with a randomly drawn index so the on-screen layout differs from the
        ' click order, which has already been recorded in tempCorrectStr.
        For timei = 0 To chartable.Length - 1
            Dim int1, int2 As Integer
            Dim temp1 As String
            int1 = m_Random.Next(0, chartable.Length - 1)
            int2 = m_Random.Next(0, chartable.Length - 1)
            Do Until int2 <> int1
                int1 = m_Random.Next(0, chartable.Length - 1)
            Loop
            temp1 = chartable(int1)
            chartable(int1) = chartable(timei)
            chartable(timei) = temp1
        Next
        Dim tempT As Label
        ' Cells are laid out row by row, with Index walking chartable from 0 to n squared minus 1.
        For timei = 1 To TableSize
            For timej = 1 To TableSize
                tempT = New Label
                With tempT
                    .Text = chartable(Index).ToString
                    .BackColor = Color.White
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Location = New Point(CellX + (timej - 1) * m_TableCellSize, CellY + (timei - 1) * m_TableCellSize)
                    .Size = New Size(m_TableCellSize, m_TableCellSize)
                    .BorderStyle = BorderStyle.FixedSingle
                    ' Tag holds the cell text for ClickCell to compare; once a cell is clicked
                    ' correctly its Tag becomes -1 so it cannot match again.
                    .Tag = .Text
                    .Font = m_TableFont
                End With
                m_PanelControl.Controls.Add(tempT)
                AddHandler tempT.Click, AddressOf ClickCell
                Index = Index + 1
            Next
        Next
        ' The outer carets let ClickCell test progress with InStr on whole cells: after 1 and 2
        ' the check string ^1^2^ is found in ^1^2^3^...^9^, while ^1^3^ is not.
        Return "^" & tempCorrectStr & "^"
    End Function
    ''' <summary>
    ''' Finds the next full-width sentence mark from m_IndexPo, takes n squared characters starting
    ''' just after it (the 1-based Mid needs + 2 to skip the mark), and advances m_IndexPo by n
    ''' squared; e.g. a mark at index 10 in a 3x3 grid takes indices 11 to 19 and leaves m_IndexPo
    ''' at 19.
    ''' </summary>
    Private Function DoWithArticleStr() As String
        Dim ss As String
        m_IndexPo = m_ArticleString.IndexOfAny("。，！？".ToCharArray, m_IndexPo)
        ss = Mid(m_ArticleString, m_IndexPo + 2, TableSize ^ 2)
        m_IndexPo = CInt(m_IndexPo + TableSize ^ 2)
        Return ss
    End Function
#End Region
#Region " Table"
    ''' <summary>
    ''' Handles a click on any grid cell: the first correct cell starts the clock, each later click
    ''' is accepted only if it extends the correct prefix, and completing the order scores the grid
    ''' and moves on to the next one or ends training.
    ''' </summary>
    Private Sub ClickCell(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tempLabel As Label = CType(sender, Label)
        Dim SQLOperater As New DataOperator()
        Dim bestScore As Single
        Dim testScore As Single
        ' Mid(m_TableCorrectStr, 2, 1) is the first character after the leading caret, i.e. the
        ' first cell to click.
        If m_TableBeginFlag = False AndAlso tempLabel.Tag.ToString = Mid(m_TableCorrectStr, 2, 1) Then
            m_TableBeginFlag = True
            m_TableCurStr = "^" + tempLabel.Tag.ToString + "^"
            tempLabel.Tag = "-1"
            tempLabel.BackColor = Color.Wheat
            skiptimer.Enabled = True
            skiptimer.Start()
            m_TableTimeFromStart = Now.Ticks
            Exit Sub
        End If
        ' Clicks before the first correct cell are ignored.
        If m_TableCurStr = "" Then Exit Sub
        Dim checkStr As String
        checkStr = m_TableCurStr + tempLabel.Tag.ToString + "^"
        If InStr(m_TableCorrectStr, checkStr) > 0 Then
            tempLabel.Tag = "-1"
            tempLabel.BackColor = Color.Wheat
            m_TableCurStr = checkStr
        End If
        If m_TableCurStr = m_TableCorrectStr Then
            m_TableMaxSeconds = 0
            skiptimer.Enabled = False
            skiptimer.Stop()
            ' Elapsed ticks converted to seconds and rounded to three decimals.
            testScore = Math.Round((Now.Ticks - m_TableTimeFromStart) / 10000000, 3)
            ' With no grids left the overlay is removed and training stops; otherwise one grid is
            ' used up and a new one is built at once.
            If m_TotalLoopTimesForPerTrain = 0 Then
                If m_PanelControl IsNot Nothing Then m_PanelControl.Dispose()
                StopTrain()
            Else
                m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
                m_TableCorrectStr = CreateTable()
            End If
            bestScore = SQLOperater.GetBestScoreOfTable()
            ' The score is capped at the time limit of n squared seconds.
            If testScore > TableSize ^ 2 Then
                testScore = TableSize ^ 2
            End If
            ' A stored best of 0 counts as no record yet; a lower time replaces the stored best.
            If bestScore = 0 Or testScore < bestScore Then
                bestScore = testScore
                SQLOperater.UpdateBestScoreOfTable(bestScore)
            End If
            MessageBox.Show("厉害，厉害！您在规定时间内完成了本次训练！" + vbCrLf + vbCrLf + "规定时间：" + (TableSize ^ 2).ToString + "秒" + "      " + "所用时间：" + testScore.ToString + "秒" + vbCrLf + vbCrLf + "您的最好成绩是：" + bestScore.ToString + "秒。", "恭喜！", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            m_TableBeginFlag = False
        End If
    End Sub
#End Region
#Region "training eyeshot"
    ''' <summary>
    ''' One arrow step, counted against the step total: when the previous round is complete the ring
    ''' count resets and the drill stops if the steps are used up or m_TrainCycle minutes have
    ''' passed; otherwise DrawArrow adds a ring and the pause timer starts.
    ''' </summary>
    Private Sub TrainForEyeShot()
        m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
        If m_CurExpressNum >= ArrowMaxExpress + 1 Then
            m_CurExpressNum = 0
            If m_TotalLoopTimesForPerTrain <= 0 Or m_EyeShotStartTime.AddMinutes(m_TrainCycle).CompareTo(Now()) < 0 Then
                m_TotalLoopTimesForPerTrain = 0
                StopTrain()
                Exit Sub
            End If
        End If
        DrawArrow()
        skiptimer.Enabled = False
        skiptimer.Stop()
        stoptimer.Enabled = True
        stoptimer.Start()
    End Sub
    ''' <summary>
    ''' Variant that counts whole rounds rather than steps and stops only when the round count is
    ''' zero at a round boundary.
    ''' </summary>
    Private Sub TrainForEyeShot00()
        If m_CurExpressNum >= ArrowMaxExpress + 1 Then
            m_CurExpressNum = 0
            If m_TotalLoopTimesForPerTrain = 0 Then
                StopTrain()
                Exit Sub
            Else
                m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
            End If
        End If
        DrawArrow()
        skiptimer.Enabled = False
        skiptimer.Stop()
        stoptimer.Enabled = True
        stoptimer.Start()
    End Sub
#End Region
#Region "training table"
    ''' <summary>
    ''' Called once per second while a grid is being solved: the counter reaches TableSize squared
    ''' after that many ticks and the following tick reports time up, e.g. the tenth tick for a 3x3
    ''' grid.
    ''' </summary>
    Private Sub TrainForTable()
        If m_TableMaxSeconds >= (TableSize ^ 2) Then
            m_TableMaxSeconds = 0
            skiptimer.Enabled = False
            skiptimer.Stop()
            m_TableBeginFlag = False
            MessageBox.Show("训练时间到！加油啊！" + vbCrLf + vbCrLf + "规定时间：" + (TableSize ^ 2).ToString + "秒", "抱歉！", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' With no grids left the overlay is removed and training stops; otherwise a new grid
            ' is built and the clock stays stopped until its first correct click.
            If m_TotalLoopTimesForPerTrain = 0 Then
                If m_PanelControl IsNot Nothing Then m_PanelControl.Dispose()
                StopTrain()
                Exit Sub
            End If
            m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1

            m_TableCorrectStr = CreateTable()
        Else
            m_TableMaxSeconds = m_TableMaxSeconds + 1
        End If
    End Sub
#End Region
#Region "training charexpress"
    ''' <summary>
    ''' One symbol step: each of m_RowNum rows repeats a randomly chosen symbol, and the width rises
    ''' and then falls by m_SymbolDeltaPerRow per step.
    ''' </summary>
    Private Sub TrainForCharExpress()
        Dim n1, n2 As Integer
        Dim stringArray() As String = {"＠", "＃", "％", "＆", "＊"}
        Dim timei, timej As Integer
        ' A zero step index starts a round, using up one round from the count, or ends the drill
        ' when none are left.
        If m_SymbolExpressNum = 0 Then
            If m_TotalLoopTimesForPerTrain = 0 Then
                StopTrain()
                Exit Sub
            Else
                m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
                m_SymbolForward = True
                Label1.Text = ""
            End If
        End If
        If m_SymbolForward Then
            m_SymbolExpressNum = m_SymbolExpressNum + 1
        Else
            m_SymbolExpressNum = m_SymbolExpressNum - 1
        End If
        Label1.Text = ""
        For timei = 1 To m_RowNum
            n1 = m_Random.Next(0, stringArray.Length)
            n2 = m_Random.Next(0, stringArray.Length)
            Do Until n1 <> n2
                n2 = m_Random.Next(0, stringArray.Length)
            Loop
            For timej = 1 To SymbolMin + (m_SymbolExpressNum - 1) * m_SymbolDeltaPerRow
                Label1.Text = Label1.Text + stringArray(n2)
            Next
            Label1.Text = Label1.Text + vbCrLf
        Next
        ' Turnaround: with SymbolMin 1, SymbolMax 12 and delta 2 the threshold is 5.5, so the
        ' widths go 1, 3, 5, 7, 9, 11, then step 6 flips the direction and jumps to 7, and the
        ' next call steps back to 6; the widths then run 11, 9, 7, 5, 3, 1, which makes 12 steps
        ' to match the count in ClickStartOrStop.
        If m_SymbolForward AndAlso m_SymbolExpressNum >= (SymbolMax - SymbolMin) / m_SymbolDeltaPerRow Then
            m_SymbolForward = Not m_SymbolForward
            m_SymbolExpressNum = m_SymbolExpressNum + 1
        End If
        ' After the width-1 row on the way back the index is reset to 0, so the next call begins a
        ' new round.
        If m_SymbolForward = False AndAlso m_SymbolExpressNum = 1 Then
            m_SymbolExpressNum = 0
        End If
        skiptimer.Enabled = False
        skiptimer.Stop()
        stoptimer.Enabled = True
        stoptimer.Start()
    End Sub
#End Region
#Region " training wordexpress"
    ''' <summary>
    ''' Same widening and narrowing schedule as the symbol drill, but each row is the next slice of
    ''' article text, so the rows read on from one step to the next.
    ''' </summary>
    Private Sub TrainForWordExpress()
        Dim timei As Integer
        If m_SymbolExpressNum = 0 Then
            If m_TotalLoopTimesForPerTrain = 0 Then
                StopTrain()
                Exit Sub
            Else
                m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
                m_SymbolForward = True
                Label1.Text = ""
            End If
        End If
        If m_SymbolForward Then
            m_SymbolExpressNum = m_SymbolExpressNum + 1
        Else
            m_SymbolExpressNum = m_SymbolExpressNum - 1
        End If
        Label1.Text = ""
        If m_ArticleString <> "" Then
            ' m_IndexPo counts the characters already shown, so a new article restarts at 0 and
            ' the 1-based Mid takes from m_IndexPo + 1. Each row consumes its width: 3 rows of 5
            ' characters advance it by 15.
            If m_IndexPo >= m_ArticleString.Length Then
                m_ArticleString = GetNextArticle("短篇类", True)
                m_IndexPo = 0
            End If
        End If
        For timei = 1 To m_RowNum
            ' Mid returns a shorter or empty string once the slice runs past the end of the
            ' article, so the last rows of an article may be short or blank.
            Label1.Text = Label1.Text + Mid(m_ArticleString, m_IndexPo + 1, SymbolMin + (m_SymbolExpressNum - 1) * m_SymbolDeltaPerRow) + vbCrLf
            m_IndexPo = m_IndexPo + SymbolMin + (m_SymbolExpressNum - 1) * m_SymbolDeltaPerRow
        Next
        If m_SymbolForward AndAlso m_SymbolExpressNum >= (SymbolMax - SymbolMin) / m_SymbolDeltaPerRow Then
            m_SymbolForward = Not m_SymbolForward
            m_SymbolExpressNum = m_SymbolExpressNum + 1
        End If
        If m_SymbolForward = False AndAlso m_SymbolExpressNum = 1 Then
            m_SymbolExpressNum = 0
        End If
        skiptimer.Enabled = False
        skiptimer.Stop()
        stoptimer.Enabled = True
        stoptimer.Start()

    End Sub
#End Region

End Class
