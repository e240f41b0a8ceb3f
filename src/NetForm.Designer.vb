Partial Public Class NetForm
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBhost As System.Windows.Forms.TextBox
    Friend WithEvents TBport As System.Windows.Forms.TextBox
    Friend WithEvents CHKproxy As System.Windows.Forms.CheckBox
    Friend WithEvents TBname As System.Windows.Forms.TextBox
    Friend WithEvents TBpwd As System.Windows.Forms.TextBox
    Friend WithEvents TBdomain As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(NetForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TBhost = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBport = New System.Windows.Forms.TextBox()
        Me.TBname = New System.Windows.Forms.TextBox()
        Me.TBpwd = New System.Windows.Forms.TextBox()
        Me.TBdomain = New System.Windows.Forms.TextBox()
        Me.CHKproxy = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "该操作需要与我公司服务器连接。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "请确认您的电脑已经连接Internet！"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(48, 64)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "确  定"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(160, 64)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "取  消"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBhost)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TBport)
        Me.GroupBox1.Controls.Add(Me.TBname)
        Me.GroupBox1.Controls.Add(Me.TBpwd)
        Me.GroupBox1.Controls.Add(Me.TBdomain)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 104)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "代理服务器设置"
        '
        'TBhost
        '
        Me.TBhost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBhost.Location = New System.Drawing.Point(40, 24)
        Me.TBhost.Name = "TBhost"
        Me.TBhost.Size = New System.Drawing.Size(128, 21)
        Me.TBhost.TabIndex = 0
        Me.TBhost.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "用户"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "域（可不填）"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "密码"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(176, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "端口"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "地址"
        '
        'TBport
        '
        Me.TBport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBport.Location = New System.Drawing.Point(208, 24)
        Me.TBport.Name = "TBport"
        Me.TBport.Size = New System.Drawing.Size(64, 21)
        Me.TBport.TabIndex = 1
        Me.TBport.Text = ""
        '
        'TBname
        '
        Me.TBname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBname.Location = New System.Drawing.Point(40, 48)
        Me.TBname.Name = "TBname"
        Me.TBname.Size = New System.Drawing.Size(128, 21)
        Me.TBname.TabIndex = 2
        Me.TBname.Text = ""
        '
        'TBpwd
        '
        Me.TBpwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBpwd.Location = New System.Drawing.Point(208, 48)
        Me.TBpwd.Name = "TBpwd"
        Me.TBpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBpwd.Size = New System.Drawing.Size(64, 21)
        Me.TBpwd.TabIndex = 3
        Me.TBpwd.Text = ""
        '
        'TBdomain
        '
        Me.TBdomain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBdomain.Location = New System.Drawing.Point(96, 72)
        Me.TBdomain.Name = "TBdomain"
        Me.TBdomain.Size = New System.Drawing.Size(176, 21)
        Me.TBdomain.TabIndex = 4
        Me.TBdomain.Text = ""
        '
        'CHKproxy
        '
        Me.CHKproxy.ForeColor = System.Drawing.Color.Blue
        Me.CHKproxy.Location = New System.Drawing.Point(8, 96)
        Me.CHKproxy.Name = "CHKproxy"
        Me.CHKproxy.Size = New System.Drawing.Size(160, 24)
        Me.CHKproxy.TabIndex = 2
        Me.CHKproxy.Text = "我使用代理服务器上网"
        '
        'NetForm
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(292, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.CHKproxy)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NetForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "联网提示"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
