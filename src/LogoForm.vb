''' <summary>
''' 启动画面：消息循环开始后创建主界面、速读和记忆窗体，显示主界面后关闭自己
''' </summary>
Public Class LogoForm

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so this Tick runs only once, and the forms are created after
        ' the message loop has started.
        Timer1.Stop()
        g_IndexForm = New IndexForm
        g_ReadMainForm = New ReadMainForm
        g_MemoryMainForm = New MemoryMainForm
        g_IndexForm.Show()
        Me.Close()
    End Sub
End Class
