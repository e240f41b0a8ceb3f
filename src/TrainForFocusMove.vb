''' <summary>
''' Training form built on the base training form; it shows the account, level, speed and chosen
''' exercise in the status line.
''' </summary>
Public Class TrainForFocusMove
    Inherits BaseTrainFormClass

    Public Sub New()
        MyBase.New()
        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Protected Overrides Sub SelectClassNum()
        MyBase.SelectClassNum()
        ' Exercise numbers start at 1, so exercise 1 takes its name from FocusMoveClass(0).
        MyBase.LBstatus.Text = "帐号：" & g_UserID & "  级别：第" & g_CurrentLevel.level.ToString & "级（" & g_CurrentLevel.speed.ToString & "字/分钟）" _
            & "  训练：练习" & g_CurrentClassNum.ToString & " " & FocusMoveClass(g_CurrentClassNum - 1)
    End Sub

    Private Sub TrainForFocusMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.InitFormOnLoad()
        Me.MenuItem19.Enabled = False
    End Sub
End Class
