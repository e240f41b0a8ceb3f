''' <summary>
''' 我的成绩：本帐号的各次水平测试（按日期先后）及测试次数
''' </summary>
Public Class ViewScore

    Private Sub ViewScore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpDO As New DataOperator
        Dim tmpTable As DataTable = tmpDO.GetTestResult
        For Each tmpRow As DataRow In tmpTable.Rows
            ' Items follow the row order GetTestResult returns; each shows the date as its text
            ' and the stored score as a second column.
            LVscore.Items.Add(CDate(tmpRow("TestDate")).ToString("yyyy-MM-dd HH:mm")).SubItems.Add(tmpRow("TestScore").ToString)
        Next
        LBcount.Text = "您共进行了 " & tmpTable.Rows.Count.ToString & " 次水平测试。"
    End Sub
End Class
