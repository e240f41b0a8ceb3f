Partial Public Class SplitArticleForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '确定：字数须为数字，留空表示不拆分
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Blank passes and means no split; other text only has to pass IsNumeric, so "1.5" or "-3"
        ' also gets through to GetSplitSize.
        If TBsize.Text.Trim <> "" And Not IsNumeric(TBsize.Text.Trim) Then
            MessageBox.Show("拆分字数应该是数字，请重新输入！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TBsize.Focus()
            TBsize.SelectAll()
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    '拆分字数：取消或留空时为0（整篇导入）
    Public Function GetSplitSize() As Long
        ' Cancel or blank gives 0; otherwise CLng rounds half to even, e.g. "2500.5" gives 2500.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Or TBsize.Text.Trim = "" Then Return 0
        Return CLng(TBsize.Text.Trim)
    End Function
End Class
