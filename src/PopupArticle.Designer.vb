Partial Class PopupArticle
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Friend WithEvents RTBarticle As System.Windows.Forms.RichTextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.RTBarticle = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'RTBarticle
        '
        Me.RTBarticle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTBarticle.Name = "RTBarticle"
        Me.RTBarticle.ReadOnly = True
        Me.RTBarticle.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTBarticle.TabIndex = 0
        Me.RTBarticle.Text = ""
        '
        'PopupArticle
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(600, 480)
        Me.Controls.Add(Me.RTBarticle)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PopupArticle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查看原文"
        Me.ResumeLayout(False)

    End Sub

End Class
