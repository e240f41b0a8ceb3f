Partial Class TrainForTest
    Inherits BaseTrainFormRead

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TrainForTest))
        Me.LBnextpage = New System.Windows.Forms.Label
        Me.PicBTarticle = New System.Windows.Forms.PictureBox
        Me.PicBTquestion = New System.Windows.Forms.PictureBox
        Me.PicBtScore = New System.Windows.Forms.PictureBox
        Me.PanelTrainArea.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTBwords
        '
        Me.RTBwords.Location = New System.Drawing.Point(32, 24)
        Me.RTBwords.Name = "RTBwords"
        '
        'PanelTrainArea
        '
        Me.PanelTrainArea.Controls.Add(Me.LBnextpage)
        Me.PanelTrainArea.Location = New System.Drawing.Point(229, 164)
        Me.PanelTrainArea.Name = "PanelTrainArea"
        Me.PanelTrainArea.Controls.SetChildIndex(Me.RTBwords, 0)
        Me.PanelTrainArea.Controls.SetChildIndex(Me.LBnextpage, 0)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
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
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'LBtitle
        '
        Me.LBtitle.Name = "LBtitle"
        '
        'LBclass
        '
        Me.LBclass.Name = "LBclass"
        Me.LBclass.Text = "课程四：水平测试"
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Name = "UCiexplorer1"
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
        'BTok
        '
        Me.BTok.Name = "BTok"
        '
        'BTdefaultset
        '
        Me.BTdefaultset.Name = "BTdefaultset"
        '
        'LBword
        '
        Me.LBword.Name = "LBword"
        '
        'LBfore
        '
        Me.LBfore.Name = "LBfore"
        '
        'LBback
        '
        Me.LBback.Name = "LBback"
        '
        'CBfont
        '
        Me.CBfont.Name = "CBfont"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 352)
        Me.GroupBox1.Name = "GroupBox1"
        '
        'LBnextpage
        '
        Me.LBnextpage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBnextpage.AutoSize = True
        Me.LBnextpage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBnextpage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBnextpage.ForeColor = System.Drawing.Color.Red
        Me.LBnextpage.Location = New System.Drawing.Point(520, 328)
        Me.LBnextpage.Name = "LBnextpage"
        Me.LBnextpage.Size = New System.Drawing.Size(42, 17)
        Me.LBnextpage.TabIndex = 3
        Me.LBnextpage.Text = "翻页>>"
        Me.LBnextpage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicBTarticle
        '
        Me.PicBTarticle.BackColor = System.Drawing.Color.Transparent
        Me.PicBTarticle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTarticle.Image = CType(resources.GetObject("PicBTarticle.Image"), System.Drawing.Image)
        Me.PicBTarticle.Location = New System.Drawing.Point(908, 545)
        Me.PicBTarticle.Name = "PicBTarticle"
        Me.PicBTarticle.Size = New System.Drawing.Size(104, 24)
        Me.PicBTarticle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTarticle.TabIndex = 31
        Me.PicBTarticle.TabStop = False
        '
        'PicBTquestion
        '
        Me.PicBTquestion.BackColor = System.Drawing.Color.Transparent
        Me.PicBTquestion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTquestion.Image = CType(resources.GetObject("PicBTquestion.Image"), System.Drawing.Image)
        Me.PicBTquestion.Location = New System.Drawing.Point(908, 573)
        Me.PicBTquestion.Name = "PicBTquestion"
        Me.PicBTquestion.Size = New System.Drawing.Size(104, 24)
        Me.PicBTquestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBTquestion.TabIndex = 32
        Me.PicBTquestion.TabStop = False
        '
        'PicBtScore
        '
        Me.PicBtScore.BackColor = System.Drawing.Color.Transparent
        Me.PicBtScore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBtScore.Image = CType(resources.GetObject("PicBtScore.Image"), System.Drawing.Image)
        Me.PicBtScore.Location = New System.Drawing.Point(910, 391)
        Me.PicBtScore.Name = "PicBtScore"
        Me.PicBtScore.Size = New System.Drawing.Size(104, 24)
        Me.PicBtScore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBtScore.TabIndex = 43
        Me.PicBtScore.TabStop = False
        '
        'TrainForTest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.PicBtScore)
        Me.Controls.Add(Me.PicBTquestion)
        Me.Controls.Add(Me.PicBTarticle)
        Me.Name = "TrainForTest"
        Me.Text = "精英特速读记忆训练系统－－水平测试"
        Me.Controls.SetChildIndex(Me.PicBTsetup, 0)
        Me.Controls.SetChildIndex(Me.PicBTstart, 0)
        Me.Controls.SetChildIndex(Me.PicBTclass, 0)
        Me.Controls.SetChildIndex(Me.LBtitle, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.PicBTarticle, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.LBclass, 0)
        Me.Controls.SetChildIndex(Me.PicBTquestion, 0)
        Me.Controls.SetChildIndex(Me.UCiexplorer1, 0)
        Me.Controls.SetChildIndex(Me.PicBtScore, 0)
        Me.PanelTrainArea.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LBnextpage As System.Windows.Forms.Label
    Friend WithEvents PicBTarticle As System.Windows.Forms.PictureBox
    Friend WithEvents PicBtScore As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTquestion As System.Windows.Forms.PictureBox
End Class
