Imports System.Data.OleDb

Partial Public Class LoginForm

    ''' <summary>
    ''' 点击“免费注册”后为True，IndexForm据此打开网站
    ''' </summary>
    Public IsOpenJintWeb As Boolean = False

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '帐号和密码都不能为空
    Private Function CheckInput() As Boolean
        ' Input made only of spaces counts as empty, because both fields are trimmed before the
        ' test.
        If TBuserid.Text.Trim = "" Or TBpwd.Text.Trim = "" Then
            MessageBox.Show("帐号和密码都不能为空，请输入！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    '登录：本地数据库中必须有该帐号，且密码一致
    Private Sub BTlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTlogin.Click
        If Not CheckInput() Then Exit Sub

        ' OleDb binds parameters by position and ignores their names, so the two AddWithValue
        ' calls must stay in the same order as the placeholders.
        Dim cmd As New OleDbCommand("select UserNameCN from UserInfo where UserID=@userid and UserPWD=@userpwd", g_Conn)
        cmd.Parameters.AddWithValue("@userid", TBuserid.Text.Trim)
        ' The password is compared in its encrypted form, which works only because the same
        ' plaintext always gives the same ciphertext.
        cmd.Parameters.AddWithValue("@userpwd", DataProtection.DataEncryptor(TBpwd.Text.Trim))
        Dim tmpName As Object = cmd.ExecuteScalar
        cmd.Dispose()
        ' ExecuteScalar returns Nothing when no row matches the account and password.
        If tmpName Is Nothing Then
            MessageBox.Show("帐号或密码不正确！" & vbCrLf & vbCrLf & "如果您是第一次在本机登录，或在网站上修改过密码，请先点击""核对帐号""！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The trimmed input is stored globally only after the match, and before SetSpeedLevel
        ' runs.
        g_UserID = TBuserid.Text.Trim
        g_UserPwd = TBpwd.Text.Trim
        g_UserName = tmpName.ToString
        Dim tmpDO As New DataOperator
        tmpDO.SetSpeedLevel()
        g_CheckUserFlag = True
        Me.Close()
    End Sub

    '核对帐号：与服务器核对帐号，并下载训练课件
    Private Sub BTcheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTcheck.Click
        If Not CheckInput() Then Exit Sub

        Dim frmNet As New NetForm
        ' Cancelling the network dialog skips the whole server check.
        If frmNet.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim tmpMsg As String
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim ws As New WebServiceHost.SpeedReadService160
            ws.Url = g_WebServiceURL
            ws.Proxy = g_ProxyInfo.ieProxy
            Dim dictid As Integer = 0, dictname As String = ""
            ' The password goes to the service encrypted. When no row comes back, the dictionary
            ' id and name stay at 0 and "".
            Dim rows As DataRowCollection = ws.CheckAndGetDictInfo(TBuserid.Text.Trim, DataProtection.DataEncryptor(TBpwd.Text.Trim)).Tables(0).Rows
            If rows.Count > 0 Then
                dictid = rows(0).Item("DictID")
                dictname = rows(0).Item("DictName").ToString
            End If
            Dim tmpDO As New DataOperator
            ' Here the plain trimmed password is passed, not the encrypted one.
            tmpMsg = tmpDO.CheckClientAndServerUserAccount(TBuserid.Text.Trim, TBpwd.Text.Trim, dictid, dictname)
        Catch ex As Exception
            ' Any exception from the service call or from the account check replaces the message
            ' with the connection-failure text and appends ex.Message.
            tmpMsg = "操作失败！无法与我公司服务器连接，请检查您的电脑是否已经联网，或稍后再试！" & vbCrLf & vbCrLf & "(" & ex.Message & ")"
        End Try
        Me.Cursor = Cursors.Default
        ' An empty message from the account check shows no box.
        If tmpMsg <> "" Then
            MessageBox.Show(tmpMsg, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    '免费注册：关闭窗口后由IndexForm打开网站
    Private Sub BTregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTregister.Click
        IsOpenJintWeb = True
        Me.Close()
    End Sub
End Class
