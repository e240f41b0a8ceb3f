<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SWDTanwser
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents UCiexplorer1 As Training.UCiexplorer

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SWDTanwser))
        Me.UCiexplorer1 = New Training.UCiexplorer()
        Me.SuspendLayout()
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UCiexplorer1.BackColor = System.Drawing.SystemColors.Control
        Me.UCiexplorer1.Location = New System.Drawing.Point(0, 0)
        Me.UCiexplorer1.Name = "UCiexplorer1"
        Me.UCiexplorer1.Size = New System.Drawing.Size(792, 576)
        Me.UCiexplorer1.TabIndex = 0
        '
        'SWDTanwser
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.UCiexplorer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SWDTanwser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "思维导图法练习参考答案"
        Me.ResumeLayout(False)

    End Sub

End Class
