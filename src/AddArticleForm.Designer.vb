Partial Public Class AddArticleForm
  Inherits System.Windows.Forms.Form

  'Form 重写 Dispose，以清理组件列表。
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  '必需的设计器变量
  Private components As System.ComponentModel.IContainer

  Friend WithEvents LBitem As System.Windows.Forms.ListBox
  Friend WithEvents BTdelete As System.Windows.Forms.Button
  Friend WithEvents BTsave As System.Windows.Forms.Button
  Friend WithEvents BTadd As System.Windows.Forms.Button
  Friend WithEvents TBtitle As System.Windows.Forms.TextBox
  Friend WithEvents RTBcontent As System.Windows.Forms.TextBox
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents GBlist As System.Windows.Forms.GroupBox
  Friend WithEvents GBdetail As System.Windows.Forms.GroupBox
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents BTbackup As System.Windows.Forms.Button
  Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents Button3 As System.Windows.Forms.Button
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。    
    '不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddArticleForm))
        Me.BTdelete = New System.Windows.Forms.Button
        Me.BTsave = New System.Windows.Forms.Button
        Me.BTadd = New System.Windows.Forms.Button
        Me.LBitem = New System.Windows.Forms.ListBox
        Me.TBtitle = New System.Windows.Forms.TextBox
        Me.RTBcontent = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GBlist = New System.Windows.Forms.GroupBox
        Me.GBdetail = New System.Windows.Forms.GroupBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BTbackup = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Button3 = New System.Windows.Forms.Button
        Me.GBlist.SuspendLayout()
        Me.GBdetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTdelete
        '
        Me.BTdelete.Location = New System.Drawing.Point(584, 96)
        Me.BTdelete.Name = "BTdelete"
        Me.BTdelete.Size = New System.Drawing.Size(72, 23)
        Me.BTdelete.TabIndex = 9
        Me.BTdelete.Text = "删  除"
        '
        'BTsave
        '
        Me.BTsave.Location = New System.Drawing.Point(584, 56)
        Me.BTsave.Name = "BTsave"
        Me.BTsave.Size = New System.Drawing.Size(72, 23)
        Me.BTsave.TabIndex = 7
        Me.BTsave.Text = "保  存"
        '
        'BTadd
        '
        Me.BTadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTadd.Location = New System.Drawing.Point(584, 16)
        Me.BTadd.Name = "BTadd"
        Me.BTadd.Size = New System.Drawing.Size(72, 23)
        Me.BTadd.TabIndex = 8
        Me.BTadd.Text = "添加文章"
        '
        'LBitem
        '
        Me.LBitem.HorizontalScrollbar = True
        Me.LBitem.ItemHeight = 15
        Me.LBitem.Location = New System.Drawing.Point(8, 16)
        Me.LBitem.Name = "LBitem"
        Me.LBitem.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LBitem.Size = New System.Drawing.Size(152, 394)
        Me.LBitem.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.LBitem, "按住Ctrl键可以多选，按住Shift键可以批量选择")
        '
        'TBtitle
        '
        Me.TBtitle.Location = New System.Drawing.Point(8, 16)
        Me.TBtitle.MaxLength = 150
        Me.TBtitle.Name = "TBtitle"
        Me.TBtitle.Size = New System.Drawing.Size(368, 21)
        Me.TBtitle.TabIndex = 18
        Me.TBtitle.Text = ""
        Me.ToolTip1.SetToolTip(Me.TBtitle, "文章标题")
        '
        'RTBcontent
        '
        Me.RTBcontent.Location = New System.Drawing.Point(8, 40)
        Me.RTBcontent.MaxLength = 0
        Me.RTBcontent.Multiline = True
        Me.RTBcontent.Name = "RTBcontent"
        Me.RTBcontent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RTBcontent.Size = New System.Drawing.Size(368, 376)
        Me.RTBcontent.TabIndex = 19
        Me.RTBcontent.Text = ""
        Me.ToolTip1.SetToolTip(Me.RTBcontent, "文章内容")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(584, 408)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 23)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "关  闭"
        '
        'GBlist
        '
        Me.GBlist.Controls.Add(Me.LBitem)
        Me.GBlist.ForeColor = System.Drawing.Color.Blue
        Me.GBlist.Location = New System.Drawing.Point(0, 8)
        Me.GBlist.Name = "GBlist"
        Me.GBlist.Size = New System.Drawing.Size(168, 424)
        Me.GBlist.TabIndex = 22
        Me.GBlist.TabStop = False
        Me.GBlist.Text = "自选文章：0篇"
        '
        'GBdetail
        '
        Me.GBdetail.Controls.Add(Me.TBtitle)
        Me.GBdetail.Controls.Add(Me.RTBcontent)
        Me.GBdetail.ForeColor = System.Drawing.Color.Blue
        Me.GBdetail.Location = New System.Drawing.Point(176, 8)
        Me.GBdetail.Name = "GBdetail"
        Me.GBdetail.Size = New System.Drawing.Size(384, 424)
        Me.GBdetail.TabIndex = 23
        Me.GBdetail.TabStop = False
        Me.GBdetail.Text = "文章信息"
        '
        'BTbackup
        '
        Me.BTbackup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTbackup.Location = New System.Drawing.Point(576, 208)
        Me.BTbackup.Name = "BTbackup"
        Me.BTbackup.Size = New System.Drawing.Size(96, 23)
        Me.BTbackup.TabIndex = 25
        Me.BTbackup.Text = "备份所有文章"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.FileName = "自选文章备份"
        Me.SaveFileDialog1.Filter = "文本文件（*.txt）|*.txt"
        Me.SaveFileDialog1.Title = "备份自选文章到文本文件"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "您将备份所有自选文章，请选择放置备份的目录："
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(576, 176)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "批量导入文章"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "文本文件（*.txt）|*.txt"
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.Title = "选择要导入的文件"
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(584, 368)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 23)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "操作说明"
        '
        'AddArticleForm
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(680, 437)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.BTbackup)
        Me.Controls.Add(Me.GBdetail)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BTsave)
        Me.Controls.Add(Me.BTadd)
        Me.Controls.Add(Me.BTdelete)
        Me.Controls.Add(Me.GBlist)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddArticleForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "自选训练文章"
        Me.GBlist.ResumeLayout(False)
        Me.GBdetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
