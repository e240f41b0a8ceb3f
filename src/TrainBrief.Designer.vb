Partial Class TrainBrief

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

    Friend WithEvents TBinfo As System.Windows.Forms.RichTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TrainBrief))
        Me.TBinfo = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'TBinfo
        '
        Me.TBinfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBinfo.Location = New System.Drawing.Point(0, 0)
        Me.TBinfo.Name = "TBinfo"
        Me.TBinfo.ReadOnly = True
        Me.TBinfo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TBinfo.Size = New System.Drawing.Size(472, 376)
        Me.TBinfo.TabIndex = 1
        Me.TBinfo.Text = ""
        '
        'TrainBrief
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(472, 373)
        Me.Controls.Add(Me.TBinfo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TrainBrief"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "训练介绍"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
