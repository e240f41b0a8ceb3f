Partial Class UCtrainitem
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    Friend WithEvents LBtitle As System.Windows.Forms.Label
    Friend WithEvents LBcontent As System.Windows.Forms.Label
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LBtitle = New System.Windows.Forms.Label
        Me.LBcontent = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LBtitle
        '
        Me.LBtitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LBtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBtitle.ForeColor = System.Drawing.Color.White
        Me.LBtitle.Location = New System.Drawing.Point(0, 0)
        Me.LBtitle.Name = "LBtitle"
        Me.LBtitle.Size = New System.Drawing.Size(340, 24)
        Me.LBtitle.TabIndex = 0
        Me.LBtitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBcontent
        '
        Me.LBcontent.Location = New System.Drawing.Point(8, 26)
        Me.LBcontent.Name = "LBcontent"
        Me.LBcontent.Size = New System.Drawing.Size(332, 90)
        Me.LBcontent.TabIndex = 1
        '
        'UCtrainitem
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LBtitle)
        Me.Controls.Add(Me.LBcontent)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MaximumSize = New System.Drawing.Size(340, 120)
        Me.MinimumSize = New System.Drawing.Size(340, 120)
        Me.Name = "UCtrainitem"
        Me.Size = New System.Drawing.Size(340, 120)
        Me.ResumeLayout(False)

    End Sub

End Class
