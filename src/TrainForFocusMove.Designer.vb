Partial Class TrainForFocusMove
    Inherits Training.BaseTrainFormClass

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBtitle
        '
        Me.LBtitle.Name = "LBtitle"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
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
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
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
        'PicBTsetup
        '
        Me.PicBTsetup.Name = "PicBTsetup"
        '
        'PicBTstart
        '
        Me.PicBTstart.Name = "PicBTstart"
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Name = "UCiexplorer1"
        '
        'PicBTclass
        '
        Me.PicBTclass.Name = "PicBTclass"
        '
        'CBbgimg
        '
        Me.CBbgimg.Name = "CBbgimg"
        Me.CBbgimg.Size = New System.Drawing.Size(73, 20)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'LBclass
        '
        Me.LBclass.Name = "LBclass"
        Me.LBclass.Text = "课程二：焦点移动"
        '
        'TrainForFocusMove
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Name = "TrainForFocusMove"
        Me.Text = "精英特速读记忆训练系统－－焦点移动"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
