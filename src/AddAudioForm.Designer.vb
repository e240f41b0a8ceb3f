<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddAudioForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程为 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddAudioForm))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.LBaudio = New System.Windows.Forms.ListBox
		Me.BTadd = New System.Windows.Forms.Button
		Me.BTdelete = New System.Windows.Forms.Button
		Me.BTclose = New System.Windows.Forms.Button
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.LBaudio)
		Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(200, 208)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "背景音乐：0首"
		'
		'LBaudio
		'
		Me.LBaudio.HorizontalScrollbar = True
		Me.LBaudio.ItemHeight = 15
		Me.LBaudio.Location = New System.Drawing.Point(8, 16)
		Me.LBaudio.Name = "LBaudio"
		Me.LBaudio.Size = New System.Drawing.Size(184, 184)
		Me.LBaudio.TabIndex = 0
		'
		'BTadd
		'
		Me.BTadd.Location = New System.Drawing.Point(8, 224)
		Me.BTadd.Name = "BTadd"
		Me.BTadd.Size = New System.Drawing.Size(48, 23)
		Me.BTadd.TabIndex = 1
		Me.BTadd.Text = "添加"
		'
		'BTdelete
		'
		Me.BTdelete.Location = New System.Drawing.Point(80, 224)
		Me.BTdelete.Name = "BTdelete"
		Me.BTdelete.Size = New System.Drawing.Size(48, 23)
		Me.BTdelete.TabIndex = 2
		Me.BTdelete.Text = "删除"
		'
		'BTclose
		'
		Me.BTclose.Location = New System.Drawing.Point(152, 224)
		Me.BTclose.Name = "BTclose"
		Me.BTclose.Size = New System.Drawing.Size(48, 23)
		Me.BTclose.TabIndex = 3
		Me.BTclose.Text = "关闭"
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.Filter = "音乐文件（*.MP3;*.WMA;*.WAV;*.MID）|*.MP3;*.WMA;*.WAV;*.MID"
		Me.OpenFileDialog1.Multiselect = True
		Me.OpenFileDialog1.Title = "添加背景音乐"
		'
		'RichTextBox1
		'
		Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Info
		Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.RichTextBox1.Enabled = False
		Me.RichTextBox1.ForeColor = System.Drawing.Color.Blue
		Me.RichTextBox1.Location = New System.Drawing.Point(8, 256)
		Me.RichTextBox1.Name = "RichTextBox1"
		Me.RichTextBox1.ReadOnly = True
		Me.RichTextBox1.Size = New System.Drawing.Size(200, 80)
		Me.RichTextBox1.TabIndex = 4
		Me.RichTextBox1.Text = "背景音乐的作用：" & Global.Microsoft.VisualBasic.ChrW(10) & "1、有利于放松身心，缓解训练疲劳；" & Global.Microsoft.VisualBasic.ChrW(10) & "2、抑制训练时的默读和音读；" & Global.Microsoft.VisualBasic.ChrW(10) & "建议：在你选" & _
			"择背景音乐时，请选用一些节奏舒缓且没有唱词的乐曲。"
		'
		'AddAudioForm
		'
		Me.AutoScale = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.ClientSize = New System.Drawing.Size(216, 341)
		Me.Controls.Add(Me.RichTextBox1)
		Me.Controls.Add(Me.BTclose)
		Me.Controls.Add(Me.BTdelete)
		Me.Controls.Add(Me.BTadd)
		Me.Controls.Add(Me.GroupBox1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "AddAudioForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "背景音乐设置"
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents LBaudio As System.Windows.Forms.ListBox
    Friend WithEvents BTadd As System.Windows.Forms.Button
    Friend WithEvents BTdelete As System.Windows.Forms.Button
    Friend WithEvents BTclose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
