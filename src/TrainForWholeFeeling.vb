''' <summary>
''' Runs a timed drill that flashes text on the training form, counting each flash against a total
''' worked out from the training length and the level's jump and stop times. Each eye-stop tick
''' hands control from the stop timer to the skip timer. When the shown text runs out, the drill
''' either ends or loads more text. Starting, but not stopping, first checks the allowed training
''' count and resets the counter.
''' </summary>
Public Class TrainForWholeFeeling
    Inherits Training.BaseTrainFormRead
    Private m_TotalFlashTimes As Integer

    Private m_CurFlashTimes As Integer = 0
    Private Sub TrainForWholeFeeling_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormOnLoad()
        ' Integer division of m_TrainCycle × 60000 by one jump-plus-stop period, so a cycle of 1
        ' with eyejump 200 and eyestop 300 gives 60000 \ 500 = 120 flashes.
        m_TotalFlashTimes = (m_TrainCycle * 60000) \ (g_CurrentLevel.eyejump + g_CurrentLevel.eyestop)
        m_TotalLoopTimesForPerTrain = m_TotalFlashTimes
        LBstatus.Text = "帐号：" + g_UserID + "  级别：第" + g_CurrentLevel.level.ToString + "级（" + g_CurrentLevel.speed.ToString + "字/分钟）" + "  训练：练习" + g_CurrentClassNum.ToString + " " + WholeFeelingClass(g_CurrentClassNum - 1)
        RTBwords.Text = ""
        MenuItem20.Enabled = False
    End Sub
    Protected Overrides Sub DoEyeStop()
        ' Recolours the text shown so far back to the normal foreground.
        RTBwords.Select(0, m_IndexPo)
        RTBwords.SelectionColor = RTBwords.ForeColor
        Label1.Visible = False
        stoptimer.Enabled = False
        stoptimer.Stop()
        skiptimer.Enabled = True
        skiptimer.Start()
        m_CurFlashTimes = m_CurFlashTimes + 1
        m_TotalLoopTimesForPerTrain = m_TotalLoopTimesForPerTrain - 1
        ' Checked only once the index passes the text; the counter is zeroed before StopTrain so
        ' the next run starts from nothing.
        If m_IndexPo >= RTBwords.Text.Length Then
            m_IndexPo = m_ArticleString.Length
            RTBwords.Text = ""
            RTBwords.SelectionColor = LBfore.BackColor
            If m_CurFlashTimes > m_TotalFlashTimes Then
                m_CurFlashTimes = 0 '统一训练后一定要做归零处理
                m_TotalLoopTimesForPerTrain = 0
                MyBase.StopTrain()
            Else
                DoWithArticleStr()
            End If
            m_IndexPo = 0
            m_CurMoveTotalHeight = 0
        End If
    End Sub

    Protected Overrides Sub ClickStartOrStop()
        If m_ButtonText <> "停止" Then
            If CheckTrainNumAndContinue("WholeFeelCount", WholeFeelingClass) = False Then
                Exit Sub
            End If
        End If
        '训练从头开始训练的话，将已闪现次数清空
        If m_ButtonText <> "停止" Then
            m_CurFlashTimes = 0
        End If
        MyBase.ClickStartOrStop()
        ' After the base toggle, the panel is widened to 200 more than the text box, capped at
        ' Panel1's width, and both are re-centred.
        If PanelTrainArea.Width <= RTBwords.Width Then
            PanelTrainArea.Width = RTBwords.Width + 200
            If PanelTrainArea.Width > Panel1.Width Then
                PanelTrainArea.Width = Panel1.Width
            End If
            PanelTrainArea.Location = New System.Drawing.Point((Panel1.Width - PanelTrainArea.Width) / 2, (Panel1.Height - PanelTrainArea.Height) / 2)
            RTBwords.Location = New System.Drawing.Point((PanelTrainArea.Width - RTBwords.Width) / 2, (PanelTrainArea.Height - RTBwords.Height) / 2)

        End If
    End Sub
End Class
