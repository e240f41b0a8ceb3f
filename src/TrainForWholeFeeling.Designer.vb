<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrainForWholeFeeling
    Inherits Training.BaseTrainFormRead

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PanelTrainArea.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTBwords
        '
        Me.RTBwords.Name = "RTBwords"
        '
        'PanelTrainArea
        '
        Me.PanelTrainArea.Location = New System.Drawing.Point(221, 145)
        Me.PanelTrainArea.Name = "PanelTrainArea"
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'LBclass
        '
        Me.LBclass.Name = "LBclass"
        Me.LBclass.Text = "课程三：速读实战"
        '
        'PicBTclass
        '
        Me.PicBTclass.Name = "PicBTclass"
        '
        'PicBTstart
        '
        Me.PicBTstart.Name = "PicBTstart"
        '
        'PicBTsetup
        '
        Me.PicBTsetup.Name = "PicBTsetup"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 352)
        Me.GroupBox1.Name = "GroupBox1"
        '
        'LBtitle
        '
        Me.LBtitle.Name = "LBtitle"
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Name = "UCiexplorer1"
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(16, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(249, 37)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "课程三：速读实战"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(288, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(510, 19)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "现在，您已进入到收获本次训练的成果阶段，体会提高阅读速度的喜悦感受吧！"
        Me.Label7.Visible = False
        '
        'TrainForWholeFeeling
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Name = "TrainForWholeFeeling"
        Me.Text = "精英特速读记忆训练系统－－速读实战"
        Me.Controls.SetChildIndex(Me.PicBTsetup, 0)
        Me.Controls.SetChildIndex(Me.PicBTstart, 0)
        Me.Controls.SetChildIndex(Me.PicBTclass, 0)
        Me.Controls.SetChildIndex(Me.LBtitle, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.LBclass, 0)
        Me.Controls.SetChildIndex(Me.UCiexplorer1, 0)
        Me.PanelTrainArea.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
