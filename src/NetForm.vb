' Provides a dialog for turning a proxy on or off and editing its host, port and login, kept in
' the shared g_ProxyInfo. Ticking the checkbox enlarges the window and fills the boxes from
' g_ProxyInfo, first pulling in the system default proxy if no host is stored yet. Confirming
' validates the host and port, copies the boxes back into g_ProxyInfo and builds a WebProxy with
' credentials from them; the result is set to OK only when every step succeeds. Pressing Enter in
' any text box acts like the confirm button.
Partial Public Class NetForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '窗体显示前初始化数据
    Private Sub NetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Height 162 is the collapsed layout; pinning both the maximum and minimum size to the
        ' current size stops the user from resizing the window.
        Me.Size = New System.Drawing.Size(Me.Size.Width, 162)
        Me.MaximumSize = Me.Size
        Me.MinimumSize = Me.Size
    End Sub
    '代理服务器多选框切换时执行
    Private Sub CHKproxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKproxy.CheckedChanged
        ' The size limits pinned earlier must be cleared first, or they would clamp the new height
        ' back to the old one.
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.MaximumSize = New System.Drawing.Size(0, 0)
        If CHKproxy.Checked = True Then
            Me.Size = New System.Drawing.Size(Me.Size.Width, 280)
            Me.MaximumSize = Me.Size
            Me.MinimumSize = Me.Size
            ' This runs before the boxes are filled, so an empty stored host is first replaced by
            ' the system proxy's host and port.
            GetProxyInfo()
            TBhost.Text = g_ProxyInfo.host
            ' A port of 0 means none is set and shows as an empty box, while 8080 shows as "8080".
            TBport.Text = CType(IIf(g_ProxyInfo.port = 0, "", g_ProxyInfo.port.ToString), String)
            TBname.Text = g_ProxyInfo.loginname
            TBpwd.Text = g_ProxyInfo.loginpwd
            TBdomain.Text = g_ProxyInfo.logindomain


        Else
            Me.Size = New System.Drawing.Size(Me.Size.Width, 162)
            Me.MaximumSize = Me.Size
            Me.MinimumSize = Me.Size
        End If
    End Sub
    '默认按钮: 确定设置
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CHKproxy.Checked = True Then
            '合法性校验
            If TBhost.Text.Trim = "" Then
                MessageBox.Show("设置有误：代理服务器地址不能为空，请检查！" & ControlChars.CrLf & ControlChars.CrLf & "若您不清楚，请咨询您所在网络的管理员。", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TBhost.Focus()
                TBhost.SelectAll()
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            ElseIf Not Integer.TryParse(TBport.Text.Trim, 0) And TBport.Text.Trim <> "" Then
                MessageBox.Show("设置有误：端口应该是数字，请检查！" & ControlChars.CrLf & ControlChars.CrLf & "若您不清楚，请咨询您所在网络的管理员。", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TBport.Focus()
                TBport.SelectAll()
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If
            g_ProxyInfo.host = TBhost.Text.Trim
            If TBport.Text.Trim = "" Then
                g_ProxyInfo.port = 0
            Else
                g_ProxyInfo.port = CType(TBport.Text.Trim, Integer)
            End If
            g_ProxyInfo.logindomain = TBdomain.Text.Trim
            g_ProxyInfo.loginname = TBname.Text.Trim
            g_ProxyInfo.loginpwd = TBpwd.Text.Trim
            ' The dialog stays open when the address or port is not valid.
            If Not SetProxyInfo() Then Exit Sub
        Else
            ' Unticking installs a WebProxy with no address but keeps the stored host and port, so
            ' ticking again shows them without asking the system.
            g_ProxyInfo.ieProxy = New System.Net.WebProxy
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub GetProxyInfo()
        '获取IE的代理设置信息
        If g_ProxyInfo.host = "" Then
            ' The system proxy is read only while no host is stored, so values the user entered
            ' take priority; if it has no address, the host stays empty.
            g_ProxyInfo.ieProxy = System.Net.WebProxy.GetDefaultProxy()
            If Not g_ProxyInfo.ieProxy.Address Is Nothing Then
                g_ProxyInfo.host = g_ProxyInfo.ieProxy.Address.Host
                g_ProxyInfo.port = g_ProxyInfo.ieProxy.Address.Port
            End If
        End If
    End Sub

    Private Function SetProxyInfo() As Boolean
        Try
            '设置全局WebProxy信息
            g_ProxyInfo.ieProxy = New System.Net.WebProxy(g_ProxyInfo.host, g_ProxyInfo.port)
            g_ProxyInfo.ieProxy.Credentials = New Net.NetworkCredential(g_ProxyInfo.loginname, g_ProxyInfo.loginpwd, g_ProxyInfo.logindomain)
            Return True
        Catch ex As Exception
            MessageBox.Show("设置有误：代理服务器地址或端口无效，请检查！" & ControlChars.CrLf & ControlChars.CrLf & "若您不清楚，请咨询您所在网络的管理员。", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TBhost.Focus()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' KeyValue 13 is the Enter key; each of the five text boxes forwards it to Button1, so the
    ''' settings can be confirmed from any field.
    ''' </summary>
    Private Sub TBdomain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBdomain.KeyDown
        If e.KeyValue = 13 Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub TBhost_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBhost.KeyDown
        If e.KeyValue = 13 Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub TBname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBname.KeyDown
        If e.KeyValue = 13 Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub TBport_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBport.KeyDown
        If e.KeyValue = 13 Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub TBpwd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBpwd.KeyDown
        If e.KeyValue = 13 Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub NetForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' The form stays on top only while it is active and drops TopMost on deactivation, so it
        ' does not cover other windows after the user switches away.
        Me.TopMost = True
    End Sub

    Private Sub NetForm_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.TopMost = False
    End Sub
End Class
