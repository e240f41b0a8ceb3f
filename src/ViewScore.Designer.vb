Partial Class ViewScore
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Friend WithEvents LVscore As System.Windows.Forms.ListView
    Friend WithEvents CHdate As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHscore As System.Windows.Forms.ColumnHeader
    Friend WithEvents LBcount As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LVscore = New System.Windows.Forms.ListView
        Me.CHdate = New System.Windows.Forms.ColumnHeader
        Me.CHscore = New System.Windows.Forms.ColumnHeader
        Me.LBcount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LVscore
        '
        Me.LVscore.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHdate, Me.CHscore})
        Me.LVscore.FullRowSelect = True
        Me.LVscore.Location = New System.Drawing.Point(8, 8)
        Me.LVscore.Name = "LVscore"
        Me.LVscore.Size = New System.Drawing.Size(336, 264)
        Me.LVscore.TabIndex = 0
        Me.LVscore.View = System.Windows.Forms.View.Details
        '
        'CHdate
        '
        Me.CHdate.Text = "测试日期"
        Me.CHdate.Width = 200
        '
        'CHscore
        '
        Me.CHscore.Text = "成绩（分）"
        Me.CHscore.Width = 110
        '
        'LBcount
        '
        Me.LBcount.Location = New System.Drawing.Point(8, 280)
        Me.LBcount.Name = "LBcount"
        Me.LBcount.Size = New System.Drawing.Size(336, 20)
        Me.LBcount.TabIndex = 1
        '
        'ViewScore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(352, 306)
        Me.Controls.Add(Me.LVscore)
        Me.Controls.Add(Me.LBcount)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ViewScore"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "我的成绩"
        Me.ResumeLayout(False)

    End Sub

End Class
