Partial Class BaseTrainFormRead

    Friend WithEvents PanelTrainArea As System.Windows.Forms.Panel
    Friend WithEvents RTBwords As System.Windows.Forms.RichTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PanelTrainArea = New System.Windows.Forms.Panel
        Me.RTBwords = New System.Windows.Forms.RichTextBox
        Me.Panel1.SuspendLayout()
        Me.PanelTrainArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTBwords
        '
        Me.RTBwords.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RTBwords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBwords.Cursor = System.Windows.Forms.Cursors.Default
        Me.RTBwords.Location = New System.Drawing.Point(0, 0)
        Me.RTBwords.Name = "RTBwords"
        Me.RTBwords.ReadOnly = True
        Me.RTBwords.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTBwords.Size = New System.Drawing.Size(400, 300)
        Me.RTBwords.TabIndex = 0
        Me.RTBwords.TabStop = False
        Me.RTBwords.Text = ""
        '
        'PanelTrainArea
        '
        Me.PanelTrainArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelTrainArea.Controls.Add(Me.RTBwords)
        Me.PanelTrainArea.Location = New System.Drawing.Point(196, 145)
        Me.PanelTrainArea.Name = "PanelTrainArea"
        Me.PanelTrainArea.Size = New System.Drawing.Size(400, 300)
        Me.PanelTrainArea.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelTrainArea)
        '
        'BaseTrainFormRead
        '
        Me.Name = "BaseTrainFormRead"
        Me.PanelTrainArea.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
