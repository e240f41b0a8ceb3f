<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrainForEyeShot
    Inherits BaseTrainFormClass

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        '
        'LBtitle
        '
        Me.LBtitle.Name = "LBtitle"
        '
        'PicBTsetup
        '
        Me.PicBTsetup.Name = "PicBTsetup"
        '
        'PicBTstart
        '
        Me.PicBTstart.Name = "PicBTstart"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        '
        'CBbgimg
        '
        Me.CBbgimg.Name = "CBbgimg"
        Me.CBbgimg.Size = New System.Drawing.Size(73, 20)
        '
        'PicBTclass
        '
        Me.PicBTclass.Name = "PicBTclass"
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        '
        'CBfont
        '
        Me.CBfont.Name = "CBfont"
        '
        'LBback
        '
        Me.LBback.Name = "LBback"
        '
        'LBfore
        '
        Me.LBfore.Name = "LBfore"
        '
        'LBword
        '
        Me.LBword.Name = "LBword"
        '
        'BTdefaultset
        '
        Me.BTdefaultset.Name = "BTdefaultset"
        '
        'BTok
        '
        Me.BTok.Name = "BTok"
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'LBclass
        '
        Me.LBclass.Name = "LBclass"
        Me.LBclass.Text = "课程一：视幅扩展"
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Name = "UCiexplorer1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(296, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(366, 19)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "扩展您的视野，为一目一行、一目十行打上坚实的基础！"
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(16, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(249, 37)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "课程二：视幅扩展"
        Me.Label6.Visible = False
        '
        'TrainForEyeShot
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Name = "TrainForEyeShot"
        Me.Text = "精英特速读记忆训练系统－－视幅扩展"
        Me.Controls.SetChildIndex(Me.PicBTsetup, 0)
        Me.Controls.SetChildIndex(Me.PicBTstart, 0)
        Me.Controls.SetChildIndex(Me.PicBTclass, 0)
        Me.Controls.SetChildIndex(Me.LBtitle, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.LBclass, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.UCiexplorer1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
