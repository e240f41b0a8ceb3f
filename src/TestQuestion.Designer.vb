Partial Class TestQuestion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TCquestion As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PNpart1 As System.Windows.Forms.Panel
    Friend WithEvents PNpart2 As System.Windows.Forms.Panel
    Friend WithEvents BTok1 As System.Windows.Forms.Button
    Friend WithEvents BTok2 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TCquestion = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PNpart1 = New System.Windows.Forms.Panel
        Me.PNpart2 = New System.Windows.Forms.Panel
        Me.BTok1 = New System.Windows.Forms.Button
        Me.BTok2 = New System.Windows.Forms.Button
        Me.TCquestion.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TCquestion
        '
        Me.TCquestion.Controls.Add(Me.TabPage1)
        Me.TCquestion.Controls.Add(Me.TabPage2)
        Me.TCquestion.Location = New System.Drawing.Point(8, 8)
        Me.TCquestion.Name = "TCquestion"
        Me.TCquestion.SelectedIndex = 0
        Me.TCquestion.Size = New System.Drawing.Size(664, 496)
        Me.TCquestion.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PNpart1)
        Me.TabPage1.Controls.Add(Me.BTok1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(656, 470)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "第一部分"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PNpart2)
        Me.TabPage2.Controls.Add(Me.BTok2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(656, 470)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "第二部分"
        '
        'PNpart1
        '
        Me.PNpart1.AutoScroll = True
        Me.PNpart1.Location = New System.Drawing.Point(0, 0)
        Me.PNpart1.Name = "PNpart1"
        Me.PNpart1.Size = New System.Drawing.Size(656, 424)
        Me.PNpart1.TabIndex = 0
        '
        'PNpart2
        '
        Me.PNpart2.AutoScroll = True
        Me.PNpart2.Location = New System.Drawing.Point(0, 0)
        Me.PNpart2.Name = "PNpart2"
        Me.PNpart2.Size = New System.Drawing.Size(656, 424)
        Me.PNpart2.TabIndex = 0
        '
        'BTok1
        '
        Me.BTok1.Location = New System.Drawing.Point(280, 432)
        Me.BTok1.Name = "BTok1"
        Me.BTok1.Size = New System.Drawing.Size(96, 28)
        Me.BTok1.TabIndex = 1
        Me.BTok1.Text = "提   交"
        '
        'BTok2
        '
        Me.BTok2.Location = New System.Drawing.Point(280, 432)
        Me.BTok2.Name = "BTok2"
        Me.BTok2.Size = New System.Drawing.Size(96, 28)
        Me.BTok2.TabIndex = 1
        Me.BTok2.Text = "提   交"
        '
        'TestQuestion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(680, 512)
        Me.Controls.Add(Me.TCquestion)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TestQuestion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "水平测试题"
        Me.TCquestion.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
