''' <summary>
''' 测试帐号（tester1～tester3）专用：检查与服务器的连接
''' </summary>
Public Class DownLoadForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Private Sub BTtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTtest.Click
        ' Each click uses a new DataOperator and shows the returned text exactly as it comes back.
        TBresult.Text = New DataOperator().testservice()
    End Sub
End Class
