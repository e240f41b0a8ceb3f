Partial Public Class LoginForm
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
    Friend WithEvents TBuserid As System.Windows.Forms.TextBox
    Friend WithEvents TBpwd As System.Windows.Forms.TextBox
    Friend WithEvents BTlogin As System.Windows.Forms.Button
    Friend WithEvents BTcheck As System.Windows.Forms.Button
    Friend WithEvents BTregister As System.Windows.Forms.Button
    Friend WithEvents BTcancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBuserid = New System.Windows.Forms.TextBox()
        Me.TBpwd = New System.Windows.Forms.TextBox()
        Me.BTlogin = New System.Windows.Forms.Button()
        Me.BTcheck = New System.Windows.Forms.Button()
        Me.BTregister = New System.Windows.Forms.Button()
        Me.BTcancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "帐  号："
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "密  码："
        '
        'TBuserid
        '
        Me.TBuserid.Location = New System.Drawing.Point(96, 20)
        Me.TBuserid.Name = "TBuserid"
        Me.TBuserid.Size = New System.Drawing.Size(180, 21)
        Me.TBuserid.TabIndex = 0
        '
        'TBpwd
        '
        Me.TBpwd.Location = New System.Drawing.Point(96, 56)
        Me.TBpwd.Name = "TBpwd"
        Me.TBpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBpwd.Size = New System.Drawing.Size(180, 21)
        Me.TBpwd.TabIndex = 1
        '
        'BTlogin
        '
        Me.BTlogin.Location = New System.Drawing.Point(16, 100)
        Me.BTlogin.Name = "BTlogin"
        Me.BTlogin.Size = New System.Drawing.Size(64, 24)
        Me.BTlogin.TabIndex = 2
        Me.BTlogin.Text = "登  录"
        '
        'BTcheck
        '
        Me.BTcheck.Location = New System.Drawing.Point(86, 100)
        Me.BTcheck.Name = "BTcheck"
        Me.BTcheck.Size = New System.Drawing.Size(64, 24)
        Me.BTcheck.TabIndex = 3
        Me.BTcheck.Text = "核对帐号"
        '
        'BTregister
        '
        Me.BTregister.Location = New System.Drawing.Point(156, 100)
        Me.BTregister.Name = "BTregister"
        Me.BTregister.Size = New System.Drawing.Size(64, 24)
        Me.BTregister.TabIndex = 4
        Me.BTregister.Text = "免费注册"
        '
        'BTcancel
        '
        Me.BTcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTcancel.Location = New System.Drawing.Point(226, 100)
        Me.BTcancel.Name = "BTcancel"
        Me.BTcancel.Size = New System.Drawing.Size(64, 24)
        Me.BTcancel.TabIndex = 5
        Me.BTcancel.Text = "取  消"
        '
        'LoginForm
        '
        Me.AcceptButton = Me.BTlogin
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.BTcancel
        Me.ClientSize = New System.Drawing.Size(306, 140)
        Me.Controls.Add(Me.BTcancel)
        Me.Controls.Add(Me.BTregister)
        Me.Controls.Add(Me.BTcheck)
        Me.Controls.Add(Me.BTlogin)
        Me.Controls.Add(Me.TBpwd)
        Me.Controls.Add(Me.TBuserid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "学员登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
