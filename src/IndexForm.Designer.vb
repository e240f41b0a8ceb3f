Partial Class IndexForm
    Inherits System.Windows.Forms.Form
#Region " Windows 窗体设计器生成的代码 "

    '窗体重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Friend WithEvents PicBTread As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTmemory As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoard As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT3 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT4 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT5 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT6 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBT7 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTmin As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTclose As System.Windows.Forms.PictureBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents UCiexplorer1 As Global.Training.UCiexplorer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PicBTrelax As System.Windows.Forms.PictureBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(IndexForm))
        Me.PicBTread = New System.Windows.Forms.PictureBox
        Me.PicBTmemory = New System.Windows.Forms.PictureBox
        Me.PicBoard = New System.Windows.Forms.PictureBox
        Me.PicBT1 = New System.Windows.Forms.PictureBox
        Me.PicBT2 = New System.Windows.Forms.PictureBox
        Me.PicBT3 = New System.Windows.Forms.PictureBox
        Me.PicBT4 = New System.Windows.Forms.PictureBox
        Me.PicBT5 = New System.Windows.Forms.PictureBox
        Me.PicBT6 = New System.Windows.Forms.PictureBox
        Me.PicBT7 = New System.Windows.Forms.PictureBox
        Me.PicBTmin = New System.Windows.Forms.PictureBox
        Me.PicBTclose = New System.Windows.Forms.PictureBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UCiexplorer1 = New Global.Training.UCiexplorer
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.PicBTrelax = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'PicBTread
        '
        Me.PicBTread.AccessibleDescription = resources.GetString("PicBTread.AccessibleDescription")
        Me.PicBTread.AccessibleName = resources.GetString("PicBTread.AccessibleName")
        Me.PicBTread.Anchor = CType(resources.GetObject("PicBTread.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBTread.BackColor = System.Drawing.Color.Transparent
        Me.PicBTread.BackgroundImage = CType(resources.GetObject("PicBTread.BackgroundImage"), System.Drawing.Image)
        Me.PicBTread.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTread.Dock = CType(resources.GetObject("PicBTread.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBTread.Enabled = CType(resources.GetObject("PicBTread.Enabled"), Boolean)
        Me.PicBTread.Font = CType(resources.GetObject("PicBTread.Font"), System.Drawing.Font)
        Me.PicBTread.Image = CType(resources.GetObject("PicBTread.Image"), System.Drawing.Image)
        Me.PicBTread.ImeMode = CType(resources.GetObject("PicBTread.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBTread.Location = CType(resources.GetObject("PicBTread.Location"), System.Drawing.Point)
        Me.PicBTread.Name = "PicBTread"
        Me.PicBTread.RightToLeft = CType(resources.GetObject("PicBTread.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBTread.Size = CType(resources.GetObject("PicBTread.Size"), System.Drawing.Size)
        Me.PicBTread.SizeMode = CType(resources.GetObject("PicBTread.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBTread.TabIndex = CType(resources.GetObject("PicBTread.TabIndex"), Integer)
        Me.PicBTread.TabStop = False
        Me.PicBTread.Text = resources.GetString("PicBTread.Text")
        Me.ToolTip1.SetToolTip(Me.PicBTread, resources.GetString("PicBTread.ToolTip"))
        Me.PicBTread.Visible = CType(resources.GetObject("PicBTread.Visible"), Boolean)
        '
        'PicBTmemory
        '
        Me.PicBTmemory.AccessibleDescription = resources.GetString("PicBTmemory.AccessibleDescription")
        Me.PicBTmemory.AccessibleName = resources.GetString("PicBTmemory.AccessibleName")
        Me.PicBTmemory.Anchor = CType(resources.GetObject("PicBTmemory.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBTmemory.BackColor = System.Drawing.Color.Transparent
        Me.PicBTmemory.BackgroundImage = CType(resources.GetObject("PicBTmemory.BackgroundImage"), System.Drawing.Image)
        Me.PicBTmemory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTmemory.Dock = CType(resources.GetObject("PicBTmemory.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBTmemory.Enabled = CType(resources.GetObject("PicBTmemory.Enabled"), Boolean)
        Me.PicBTmemory.Font = CType(resources.GetObject("PicBTmemory.Font"), System.Drawing.Font)
        Me.PicBTmemory.Image = CType(resources.GetObject("PicBTmemory.Image"), System.Drawing.Image)
        Me.PicBTmemory.ImeMode = CType(resources.GetObject("PicBTmemory.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBTmemory.Location = CType(resources.GetObject("PicBTmemory.Location"), System.Drawing.Point)
        Me.PicBTmemory.Name = "PicBTmemory"
        Me.PicBTmemory.RightToLeft = CType(resources.GetObject("PicBTmemory.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBTmemory.Size = CType(resources.GetObject("PicBTmemory.Size"), System.Drawing.Size)
        Me.PicBTmemory.SizeMode = CType(resources.GetObject("PicBTmemory.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBTmemory.TabIndex = CType(resources.GetObject("PicBTmemory.TabIndex"), Integer)
        Me.PicBTmemory.TabStop = False
        Me.PicBTmemory.Text = resources.GetString("PicBTmemory.Text")
        Me.ToolTip1.SetToolTip(Me.PicBTmemory, resources.GetString("PicBTmemory.ToolTip"))
        Me.PicBTmemory.Visible = CType(resources.GetObject("PicBTmemory.Visible"), Boolean)
        '
        'PicBoard
        '
        Me.PicBoard.AccessibleDescription = resources.GetString("PicBoard.AccessibleDescription")
        Me.PicBoard.AccessibleName = resources.GetString("PicBoard.AccessibleName")
        Me.PicBoard.Anchor = CType(resources.GetObject("PicBoard.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBoard.BackColor = System.Drawing.Color.Transparent
        Me.PicBoard.BackgroundImage = CType(resources.GetObject("PicBoard.BackgroundImage"), System.Drawing.Image)
        Me.PicBoard.Dock = CType(resources.GetObject("PicBoard.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBoard.Enabled = CType(resources.GetObject("PicBoard.Enabled"), Boolean)
        Me.PicBoard.Font = CType(resources.GetObject("PicBoard.Font"), System.Drawing.Font)
        Me.PicBoard.Image = CType(resources.GetObject("PicBoard.Image"), System.Drawing.Image)
        Me.PicBoard.ImeMode = CType(resources.GetObject("PicBoard.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBoard.Location = CType(resources.GetObject("PicBoard.Location"), System.Drawing.Point)
        Me.PicBoard.Name = "PicBoard"
        Me.PicBoard.RightToLeft = CType(resources.GetObject("PicBoard.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBoard.Size = CType(resources.GetObject("PicBoard.Size"), System.Drawing.Size)
        Me.PicBoard.SizeMode = CType(resources.GetObject("PicBoard.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBoard.TabIndex = CType(resources.GetObject("PicBoard.TabIndex"), Integer)
        Me.PicBoard.TabStop = False
        Me.PicBoard.Text = resources.GetString("PicBoard.Text")
        Me.ToolTip1.SetToolTip(Me.PicBoard, resources.GetString("PicBoard.ToolTip"))
        Me.PicBoard.Visible = CType(resources.GetObject("PicBoard.Visible"), Boolean)
        '
        'PicBT1
        '
        Me.PicBT1.AccessibleDescription = resources.GetString("PicBT1.AccessibleDescription")
        Me.PicBT1.AccessibleName = resources.GetString("PicBT1.AccessibleName")
        Me.PicBT1.Anchor = CType(resources.GetObject("PicBT1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT1.BackColor = System.Drawing.Color.Transparent
        Me.PicBT1.BackgroundImage = CType(resources.GetObject("PicBT1.BackgroundImage"), System.Drawing.Image)
        Me.PicBT1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT1.Dock = CType(resources.GetObject("PicBT1.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT1.Enabled = CType(resources.GetObject("PicBT1.Enabled"), Boolean)
        Me.PicBT1.Font = CType(resources.GetObject("PicBT1.Font"), System.Drawing.Font)
        Me.PicBT1.Image = CType(resources.GetObject("PicBT1.Image"), System.Drawing.Image)
        Me.PicBT1.ImeMode = CType(resources.GetObject("PicBT1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT1.Location = CType(resources.GetObject("PicBT1.Location"), System.Drawing.Point)
        Me.PicBT1.Name = "PicBT1"
        Me.PicBT1.RightToLeft = CType(resources.GetObject("PicBT1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT1.Size = CType(resources.GetObject("PicBT1.Size"), System.Drawing.Size)
        Me.PicBT1.SizeMode = CType(resources.GetObject("PicBT1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT1.TabIndex = CType(resources.GetObject("PicBT1.TabIndex"), Integer)
        Me.PicBT1.TabStop = False
        Me.PicBT1.Text = resources.GetString("PicBT1.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT1, resources.GetString("PicBT1.ToolTip"))
        Me.PicBT1.Visible = CType(resources.GetObject("PicBT1.Visible"), Boolean)
        '
        'PicBT2
        '
        Me.PicBT2.AccessibleDescription = resources.GetString("PicBT2.AccessibleDescription")
        Me.PicBT2.AccessibleName = resources.GetString("PicBT2.AccessibleName")
        Me.PicBT2.Anchor = CType(resources.GetObject("PicBT2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT2.BackColor = System.Drawing.Color.Transparent
        Me.PicBT2.BackgroundImage = CType(resources.GetObject("PicBT2.BackgroundImage"), System.Drawing.Image)
        Me.PicBT2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT2.Dock = CType(resources.GetObject("PicBT2.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT2.Enabled = CType(resources.GetObject("PicBT2.Enabled"), Boolean)
        Me.PicBT2.Font = CType(resources.GetObject("PicBT2.Font"), System.Drawing.Font)
        Me.PicBT2.Image = CType(resources.GetObject("PicBT2.Image"), System.Drawing.Image)
        Me.PicBT2.ImeMode = CType(resources.GetObject("PicBT2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT2.Location = CType(resources.GetObject("PicBT2.Location"), System.Drawing.Point)
        Me.PicBT2.Name = "PicBT2"
        Me.PicBT2.RightToLeft = CType(resources.GetObject("PicBT2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT2.Size = CType(resources.GetObject("PicBT2.Size"), System.Drawing.Size)
        Me.PicBT2.SizeMode = CType(resources.GetObject("PicBT2.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT2.TabIndex = CType(resources.GetObject("PicBT2.TabIndex"), Integer)
        Me.PicBT2.TabStop = False
        Me.PicBT2.Text = resources.GetString("PicBT2.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT2, resources.GetString("PicBT2.ToolTip"))
        Me.PicBT2.Visible = CType(resources.GetObject("PicBT2.Visible"), Boolean)
        '
        'PicBT3
        '
        Me.PicBT3.AccessibleDescription = resources.GetString("PicBT3.AccessibleDescription")
        Me.PicBT3.AccessibleName = resources.GetString("PicBT3.AccessibleName")
        Me.PicBT3.Anchor = CType(resources.GetObject("PicBT3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT3.BackColor = System.Drawing.Color.Transparent
        Me.PicBT3.BackgroundImage = CType(resources.GetObject("PicBT3.BackgroundImage"), System.Drawing.Image)
        Me.PicBT3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT3.Dock = CType(resources.GetObject("PicBT3.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT3.Enabled = CType(resources.GetObject("PicBT3.Enabled"), Boolean)
        Me.PicBT3.Font = CType(resources.GetObject("PicBT3.Font"), System.Drawing.Font)
        Me.PicBT3.Image = CType(resources.GetObject("PicBT3.Image"), System.Drawing.Image)
        Me.PicBT3.ImeMode = CType(resources.GetObject("PicBT3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT3.Location = CType(resources.GetObject("PicBT3.Location"), System.Drawing.Point)
        Me.PicBT3.Name = "PicBT3"
        Me.PicBT3.RightToLeft = CType(resources.GetObject("PicBT3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT3.Size = CType(resources.GetObject("PicBT3.Size"), System.Drawing.Size)
        Me.PicBT3.SizeMode = CType(resources.GetObject("PicBT3.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT3.TabIndex = CType(resources.GetObject("PicBT3.TabIndex"), Integer)
        Me.PicBT3.TabStop = False
        Me.PicBT3.Text = resources.GetString("PicBT3.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT3, resources.GetString("PicBT3.ToolTip"))
        Me.PicBT3.Visible = CType(resources.GetObject("PicBT3.Visible"), Boolean)
        '
        'PicBT4
        '
        Me.PicBT4.AccessibleDescription = resources.GetString("PicBT4.AccessibleDescription")
        Me.PicBT4.AccessibleName = resources.GetString("PicBT4.AccessibleName")
        Me.PicBT4.Anchor = CType(resources.GetObject("PicBT4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT4.BackColor = System.Drawing.Color.Transparent
        Me.PicBT4.BackgroundImage = CType(resources.GetObject("PicBT4.BackgroundImage"), System.Drawing.Image)
        Me.PicBT4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT4.Dock = CType(resources.GetObject("PicBT4.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT4.Enabled = CType(resources.GetObject("PicBT4.Enabled"), Boolean)
        Me.PicBT4.Font = CType(resources.GetObject("PicBT4.Font"), System.Drawing.Font)
        Me.PicBT4.Image = CType(resources.GetObject("PicBT4.Image"), System.Drawing.Image)
        Me.PicBT4.ImeMode = CType(resources.GetObject("PicBT4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT4.Location = CType(resources.GetObject("PicBT4.Location"), System.Drawing.Point)
        Me.PicBT4.Name = "PicBT4"
        Me.PicBT4.RightToLeft = CType(resources.GetObject("PicBT4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT4.Size = CType(resources.GetObject("PicBT4.Size"), System.Drawing.Size)
        Me.PicBT4.SizeMode = CType(resources.GetObject("PicBT4.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT4.TabIndex = CType(resources.GetObject("PicBT4.TabIndex"), Integer)
        Me.PicBT4.TabStop = False
        Me.PicBT4.Text = resources.GetString("PicBT4.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT4, resources.GetString("PicBT4.ToolTip"))
        Me.PicBT4.Visible = CType(resources.GetObject("PicBT4.Visible"), Boolean)
        '
        'PicBT5
        '
        Me.PicBT5.AccessibleDescription = resources.GetString("PicBT5.AccessibleDescription")
        Me.PicBT5.AccessibleName = resources.GetString("PicBT5.AccessibleName")
        Me.PicBT5.Anchor = CType(resources.GetObject("PicBT5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT5.BackColor = System.Drawing.Color.Transparent
        Me.PicBT5.BackgroundImage = CType(resources.GetObject("PicBT5.BackgroundImage"), System.Drawing.Image)
        Me.PicBT5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT5.Dock = CType(resources.GetObject("PicBT5.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT5.Enabled = CType(resources.GetObject("PicBT5.Enabled"), Boolean)
        Me.PicBT5.Font = CType(resources.GetObject("PicBT5.Font"), System.Drawing.Font)
        Me.PicBT5.Image = CType(resources.GetObject("PicBT5.Image"), System.Drawing.Image)
        Me.PicBT5.ImeMode = CType(resources.GetObject("PicBT5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT5.Location = CType(resources.GetObject("PicBT5.Location"), System.Drawing.Point)
        Me.PicBT5.Name = "PicBT5"
        Me.PicBT5.RightToLeft = CType(resources.GetObject("PicBT5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT5.Size = CType(resources.GetObject("PicBT5.Size"), System.Drawing.Size)
        Me.PicBT5.SizeMode = CType(resources.GetObject("PicBT5.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT5.TabIndex = CType(resources.GetObject("PicBT5.TabIndex"), Integer)
        Me.PicBT5.TabStop = False
        Me.PicBT5.Text = resources.GetString("PicBT5.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT5, resources.GetString("PicBT5.ToolTip"))
        Me.PicBT5.Visible = CType(resources.GetObject("PicBT5.Visible"), Boolean)
        '
        'PicBT6
        '
        Me.PicBT6.AccessibleDescription = resources.GetString("PicBT6.AccessibleDescription")
        Me.PicBT6.AccessibleName = resources.GetString("PicBT6.AccessibleName")
        Me.PicBT6.Anchor = CType(resources.GetObject("PicBT6.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT6.BackColor = System.Drawing.Color.Transparent
        Me.PicBT6.BackgroundImage = CType(resources.GetObject("PicBT6.BackgroundImage"), System.Drawing.Image)
        Me.PicBT6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT6.Dock = CType(resources.GetObject("PicBT6.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT6.Enabled = CType(resources.GetObject("PicBT6.Enabled"), Boolean)
        Me.PicBT6.Font = CType(resources.GetObject("PicBT6.Font"), System.Drawing.Font)
        Me.PicBT6.Image = CType(resources.GetObject("PicBT6.Image"), System.Drawing.Image)
        Me.PicBT6.ImeMode = CType(resources.GetObject("PicBT6.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT6.Location = CType(resources.GetObject("PicBT6.Location"), System.Drawing.Point)
        Me.PicBT6.Name = "PicBT6"
        Me.PicBT6.RightToLeft = CType(resources.GetObject("PicBT6.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT6.Size = CType(resources.GetObject("PicBT6.Size"), System.Drawing.Size)
        Me.PicBT6.SizeMode = CType(resources.GetObject("PicBT6.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT6.TabIndex = CType(resources.GetObject("PicBT6.TabIndex"), Integer)
        Me.PicBT6.TabStop = False
        Me.PicBT6.Text = resources.GetString("PicBT6.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT6, resources.GetString("PicBT6.ToolTip"))
        Me.PicBT6.Visible = CType(resources.GetObject("PicBT6.Visible"), Boolean)
        '
        'PicBT7
        '
        Me.PicBT7.AccessibleDescription = resources.GetString("PicBT7.AccessibleDescription")
        Me.PicBT7.AccessibleName = resources.GetString("PicBT7.AccessibleName")
        Me.PicBT7.Anchor = CType(resources.GetObject("PicBT7.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBT7.BackColor = System.Drawing.Color.Transparent
        Me.PicBT7.BackgroundImage = CType(resources.GetObject("PicBT7.BackgroundImage"), System.Drawing.Image)
        Me.PicBT7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBT7.Dock = CType(resources.GetObject("PicBT7.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBT7.Enabled = CType(resources.GetObject("PicBT7.Enabled"), Boolean)
        Me.PicBT7.Font = CType(resources.GetObject("PicBT7.Font"), System.Drawing.Font)
        Me.PicBT7.Image = CType(resources.GetObject("PicBT7.Image"), System.Drawing.Image)
        Me.PicBT7.ImeMode = CType(resources.GetObject("PicBT7.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBT7.Location = CType(resources.GetObject("PicBT7.Location"), System.Drawing.Point)
        Me.PicBT7.Name = "PicBT7"
        Me.PicBT7.RightToLeft = CType(resources.GetObject("PicBT7.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBT7.Size = CType(resources.GetObject("PicBT7.Size"), System.Drawing.Size)
        Me.PicBT7.SizeMode = CType(resources.GetObject("PicBT7.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBT7.TabIndex = CType(resources.GetObject("PicBT7.TabIndex"), Integer)
        Me.PicBT7.TabStop = False
        Me.PicBT7.Text = resources.GetString("PicBT7.Text")
        Me.ToolTip1.SetToolTip(Me.PicBT7, resources.GetString("PicBT7.ToolTip"))
        Me.PicBT7.Visible = CType(resources.GetObject("PicBT7.Visible"), Boolean)
        '
        'PicBTmin
        '
        Me.PicBTmin.AccessibleDescription = resources.GetString("PicBTmin.AccessibleDescription")
        Me.PicBTmin.AccessibleName = resources.GetString("PicBTmin.AccessibleName")
        Me.PicBTmin.Anchor = CType(resources.GetObject("PicBTmin.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBTmin.BackColor = System.Drawing.Color.Transparent
        Me.PicBTmin.BackgroundImage = CType(resources.GetObject("PicBTmin.BackgroundImage"), System.Drawing.Image)
        Me.PicBTmin.Dock = CType(resources.GetObject("PicBTmin.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBTmin.Enabled = CType(resources.GetObject("PicBTmin.Enabled"), Boolean)
        Me.PicBTmin.Font = CType(resources.GetObject("PicBTmin.Font"), System.Drawing.Font)
        Me.PicBTmin.Image = CType(resources.GetObject("PicBTmin.Image"), System.Drawing.Image)
        Me.PicBTmin.ImeMode = CType(resources.GetObject("PicBTmin.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBTmin.Location = CType(resources.GetObject("PicBTmin.Location"), System.Drawing.Point)
        Me.PicBTmin.Name = "PicBTmin"
        Me.PicBTmin.RightToLeft = CType(resources.GetObject("PicBTmin.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBTmin.Size = CType(resources.GetObject("PicBTmin.Size"), System.Drawing.Size)
        Me.PicBTmin.SizeMode = CType(resources.GetObject("PicBTmin.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBTmin.TabIndex = CType(resources.GetObject("PicBTmin.TabIndex"), Integer)
        Me.PicBTmin.TabStop = False
        Me.PicBTmin.Text = resources.GetString("PicBTmin.Text")
        Me.ToolTip1.SetToolTip(Me.PicBTmin, resources.GetString("PicBTmin.ToolTip"))
        Me.PicBTmin.Visible = CType(resources.GetObject("PicBTmin.Visible"), Boolean)
        '
        'PicBTclose
        '
        Me.PicBTclose.AccessibleDescription = resources.GetString("PicBTclose.AccessibleDescription")
        Me.PicBTclose.AccessibleName = resources.GetString("PicBTclose.AccessibleName")
        Me.PicBTclose.Anchor = CType(resources.GetObject("PicBTclose.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBTclose.BackColor = System.Drawing.Color.Transparent
        Me.PicBTclose.BackgroundImage = CType(resources.GetObject("PicBTclose.BackgroundImage"), System.Drawing.Image)
        Me.PicBTclose.Dock = CType(resources.GetObject("PicBTclose.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBTclose.Enabled = CType(resources.GetObject("PicBTclose.Enabled"), Boolean)
        Me.PicBTclose.Font = CType(resources.GetObject("PicBTclose.Font"), System.Drawing.Font)
        Me.PicBTclose.Image = CType(resources.GetObject("PicBTclose.Image"), System.Drawing.Image)
        Me.PicBTclose.ImeMode = CType(resources.GetObject("PicBTclose.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBTclose.Location = CType(resources.GetObject("PicBTclose.Location"), System.Drawing.Point)
        Me.PicBTclose.Name = "PicBTclose"
        Me.PicBTclose.RightToLeft = CType(resources.GetObject("PicBTclose.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBTclose.Size = CType(resources.GetObject("PicBTclose.Size"), System.Drawing.Size)
        Me.PicBTclose.SizeMode = CType(resources.GetObject("PicBTclose.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBTclose.TabIndex = CType(resources.GetObject("PicBTclose.TabIndex"), Integer)
        Me.PicBTclose.TabStop = False
        Me.PicBTclose.Text = resources.GetString("PicBTclose.Text")
        Me.ToolTip1.SetToolTip(Me.PicBTclose, resources.GetString("PicBTclose.ToolTip"))
        Me.PicBTclose.Visible = CType(resources.GetObject("PicBTclose.Visible"), Boolean)
        '
        'TreeView1
        '
        Me.TreeView1.AccessibleDescription = resources.GetString("TreeView1.AccessibleDescription")
        Me.TreeView1.AccessibleName = resources.GetString("TreeView1.AccessibleName")
        Me.TreeView1.Anchor = CType(resources.GetObject("TreeView1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TreeView1.BackgroundImage = CType(resources.GetObject("TreeView1.BackgroundImage"), System.Drawing.Image)
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = CType(resources.GetObject("TreeView1.Dock"), System.Windows.Forms.DockStyle)
        Me.TreeView1.Enabled = CType(resources.GetObject("TreeView1.Enabled"), Boolean)
        Me.TreeView1.Font = CType(resources.GetObject("TreeView1.Font"), System.Drawing.Font)
        Me.TreeView1.ImageIndex = CType(resources.GetObject("TreeView1.ImageIndex"), Integer)
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.ImeMode = CType(resources.GetObject("TreeView1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TreeView1.Indent = CType(resources.GetObject("TreeView1.Indent"), Integer)
        Me.TreeView1.ItemHeight = CType(resources.GetObject("TreeView1.ItemHeight"), Integer)
        Me.TreeView1.Location = CType(resources.GetObject("TreeView1.Location"), System.Drawing.Point)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("TreeView1.Nodes"), System.Windows.Forms.TreeNode)})
        Me.TreeView1.RightToLeft = CType(resources.GetObject("TreeView1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TreeView1.SelectedImageIndex = CType(resources.GetObject("TreeView1.SelectedImageIndex"), Integer)
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = CType(resources.GetObject("TreeView1.Size"), System.Drawing.Size)
        Me.TreeView1.TabIndex = CType(resources.GetObject("TreeView1.TabIndex"), Integer)
        Me.TreeView1.Text = resources.GetString("TreeView1.Text")
        Me.ToolTip1.SetToolTip(Me.TreeView1, resources.GetString("TreeView1.ToolTip"))
        Me.TreeView1.Visible = CType(resources.GetObject("TreeView1.Visible"), Boolean)
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = CType(resources.GetObject("ImageList1.ImageSize"), System.Drawing.Size)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'UCiexplorer1
        '
        Me.UCiexplorer1.AccessibleDescription = resources.GetString("UCiexplorer1.AccessibleDescription")
        Me.UCiexplorer1.AccessibleName = resources.GetString("UCiexplorer1.AccessibleName")
        Me.UCiexplorer1.Anchor = CType(resources.GetObject("UCiexplorer1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.UCiexplorer1.AutoScroll = CType(resources.GetObject("UCiexplorer1.AutoScroll"), Boolean)
        Me.UCiexplorer1.AutoScrollMargin = CType(resources.GetObject("UCiexplorer1.AutoScrollMargin"), System.Drawing.Size)
        Me.UCiexplorer1.AutoScrollMinSize = CType(resources.GetObject("UCiexplorer1.AutoScrollMinSize"), System.Drawing.Size)
        Me.UCiexplorer1.BackColor = System.Drawing.SystemColors.Control
        Me.UCiexplorer1.BackgroundImage = CType(resources.GetObject("UCiexplorer1.BackgroundImage"), System.Drawing.Image)
        Me.UCiexplorer1.Dock = CType(resources.GetObject("UCiexplorer1.Dock"), System.Windows.Forms.DockStyle)
        Me.UCiexplorer1.Enabled = CType(resources.GetObject("UCiexplorer1.Enabled"), Boolean)
        Me.UCiexplorer1.Font = CType(resources.GetObject("UCiexplorer1.Font"), System.Drawing.Font)
        Me.UCiexplorer1.ImeMode = CType(resources.GetObject("UCiexplorer1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.UCiexplorer1.Location = CType(resources.GetObject("UCiexplorer1.Location"), System.Drawing.Point)
        Me.UCiexplorer1.Name = "UCiexplorer1"
        Me.UCiexplorer1.RightToLeft = CType(resources.GetObject("UCiexplorer1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.UCiexplorer1.Size = CType(resources.GetObject("UCiexplorer1.Size"), System.Drawing.Size)
        Me.UCiexplorer1.TabIndex = CType(resources.GetObject("UCiexplorer1.TabIndex"), Integer)
        Me.ToolTip1.SetToolTip(Me.UCiexplorer1, resources.GetString("UCiexplorer1.ToolTip"))
        Me.UCiexplorer1.Visible = CType(resources.GetObject("UCiexplorer1.Visible"), Boolean)
        '
        'PicLogo
        '
        Me.PicLogo.AccessibleDescription = resources.GetString("PicLogo.AccessibleDescription")
        Me.PicLogo.AccessibleName = resources.GetString("PicLogo.AccessibleName")
        Me.PicLogo.Anchor = CType(resources.GetObject("PicLogo.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.BackgroundImage = CType(resources.GetObject("PicLogo.BackgroundImage"), System.Drawing.Image)
        Me.PicLogo.ContextMenu = Me.ContextMenu1
        Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLogo.Dock = CType(resources.GetObject("PicLogo.Dock"), System.Windows.Forms.DockStyle)
        Me.PicLogo.Enabled = CType(resources.GetObject("PicLogo.Enabled"), Boolean)
        Me.PicLogo.Font = CType(resources.GetObject("PicLogo.Font"), System.Drawing.Font)
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.ImeMode = CType(resources.GetObject("PicLogo.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicLogo.Location = CType(resources.GetObject("PicLogo.Location"), System.Drawing.Point)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.RightToLeft = CType(resources.GetObject("PicLogo.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicLogo.Size = CType(resources.GetObject("PicLogo.Size"), System.Drawing.Size)
        Me.PicLogo.SizeMode = CType(resources.GetObject("PicLogo.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicLogo.TabIndex = CType(resources.GetObject("PicLogo.TabIndex"), Integer)
        Me.PicLogo.TabStop = False
        Me.PicLogo.Text = resources.GetString("PicLogo.Text")
        Me.ToolTip1.SetToolTip(Me.PicLogo, resources.GetString("PicLogo.ToolTip"))
        Me.PicLogo.Visible = CType(resources.GetObject("PicLogo.Visible"), Boolean)
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem7, Me.MenuItem3, Me.MenuItem8, Me.MenuItem4, Me.MenuItem14, Me.MenuItem12, Me.MenuItem15, Me.MenuItem9, Me.MenuItem5, Me.MenuItem10})
        Me.ContextMenu1.RightToLeft = CType(resources.GetObject("ContextMenu1.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'MenuItem2
        '
        Me.MenuItem2.Enabled = CType(resources.GetObject("MenuItem2.Enabled"), Boolean)
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Shortcut = CType(resources.GetObject("MenuItem2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem2.ShowShortcut = CType(resources.GetObject("MenuItem2.ShowShortcut"), Boolean)
        Me.MenuItem2.Text = resources.GetString("MenuItem2.Text")
        Me.MenuItem2.Visible = CType(resources.GetObject("MenuItem2.Visible"), Boolean)
        '
        'MenuItem7
        '
        Me.MenuItem7.Enabled = CType(resources.GetObject("MenuItem7.Enabled"), Boolean)
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Shortcut = CType(resources.GetObject("MenuItem7.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem7.ShowShortcut = CType(resources.GetObject("MenuItem7.ShowShortcut"), Boolean)
        Me.MenuItem7.Text = resources.GetString("MenuItem7.Text")
        Me.MenuItem7.Visible = CType(resources.GetObject("MenuItem7.Visible"), Boolean)
        '
        'MenuItem3
        '
        Me.MenuItem3.Enabled = CType(resources.GetObject("MenuItem3.Enabled"), Boolean)
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Shortcut = CType(resources.GetObject("MenuItem3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem3.ShowShortcut = CType(resources.GetObject("MenuItem3.ShowShortcut"), Boolean)
        Me.MenuItem3.Text = resources.GetString("MenuItem3.Text")
        Me.MenuItem3.Visible = CType(resources.GetObject("MenuItem3.Visible"), Boolean)
        '
        'MenuItem8
        '
        Me.MenuItem8.Enabled = CType(resources.GetObject("MenuItem8.Enabled"), Boolean)
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Shortcut = CType(resources.GetObject("MenuItem8.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem8.ShowShortcut = CType(resources.GetObject("MenuItem8.ShowShortcut"), Boolean)
        Me.MenuItem8.Text = resources.GetString("MenuItem8.Text")
        Me.MenuItem8.Visible = CType(resources.GetObject("MenuItem8.Visible"), Boolean)
        '
        'MenuItem4
        '
        Me.MenuItem4.Enabled = CType(resources.GetObject("MenuItem4.Enabled"), Boolean)
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Shortcut = CType(resources.GetObject("MenuItem4.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem4.ShowShortcut = CType(resources.GetObject("MenuItem4.ShowShortcut"), Boolean)
        Me.MenuItem4.Text = resources.GetString("MenuItem4.Text")
        Me.MenuItem4.Visible = CType(resources.GetObject("MenuItem4.Visible"), Boolean)
        '
        'MenuItem14
        '
        Me.MenuItem14.Enabled = CType(resources.GetObject("MenuItem14.Enabled"), Boolean)
        Me.MenuItem14.Index = 5
        Me.MenuItem14.Shortcut = CType(resources.GetObject("MenuItem14.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem14.ShowShortcut = CType(resources.GetObject("MenuItem14.ShowShortcut"), Boolean)
        Me.MenuItem14.Text = resources.GetString("MenuItem14.Text")
        Me.MenuItem14.Visible = CType(resources.GetObject("MenuItem14.Visible"), Boolean)
        '
        'MenuItem12
        '
        Me.MenuItem12.Enabled = CType(resources.GetObject("MenuItem12.Enabled"), Boolean)
        Me.MenuItem12.Index = 6
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem1, Me.MenuItem6, Me.MenuItem11})
        Me.MenuItem12.Shortcut = CType(resources.GetObject("MenuItem12.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem12.ShowShortcut = CType(resources.GetObject("MenuItem12.ShowShortcut"), Boolean)
        Me.MenuItem12.Text = resources.GetString("MenuItem12.Text")
        Me.MenuItem12.Visible = CType(resources.GetObject("MenuItem12.Visible"), Boolean)
        '
        'MenuItem13
        '
        Me.MenuItem13.Enabled = CType(resources.GetObject("MenuItem13.Enabled"), Boolean)
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Shortcut = CType(resources.GetObject("MenuItem13.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem13.ShowShortcut = CType(resources.GetObject("MenuItem13.ShowShortcut"), Boolean)
        Me.MenuItem13.Text = resources.GetString("MenuItem13.Text")
        Me.MenuItem13.Visible = CType(resources.GetObject("MenuItem13.Visible"), Boolean)
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = CType(resources.GetObject("MenuItem1.Enabled"), Boolean)
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Shortcut = CType(resources.GetObject("MenuItem1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem1.ShowShortcut = CType(resources.GetObject("MenuItem1.ShowShortcut"), Boolean)
        Me.MenuItem1.Text = resources.GetString("MenuItem1.Text")
        Me.MenuItem1.Visible = CType(resources.GetObject("MenuItem1.Visible"), Boolean)
        '
        'MenuItem6
        '
        Me.MenuItem6.Enabled = CType(resources.GetObject("MenuItem6.Enabled"), Boolean)
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Shortcut = CType(resources.GetObject("MenuItem6.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem6.ShowShortcut = CType(resources.GetObject("MenuItem6.ShowShortcut"), Boolean)
        Me.MenuItem6.Text = resources.GetString("MenuItem6.Text")
        Me.MenuItem6.Visible = CType(resources.GetObject("MenuItem6.Visible"), Boolean)
        '
        'MenuItem11
        '
        Me.MenuItem11.Enabled = CType(resources.GetObject("MenuItem11.Enabled"), Boolean)
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Shortcut = CType(resources.GetObject("MenuItem11.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem11.ShowShortcut = CType(resources.GetObject("MenuItem11.ShowShortcut"), Boolean)
        Me.MenuItem11.Text = resources.GetString("MenuItem11.Text")
        Me.MenuItem11.Visible = CType(resources.GetObject("MenuItem11.Visible"), Boolean)
        '
        'MenuItem15
        '
        Me.MenuItem15.Enabled = CType(resources.GetObject("MenuItem15.Enabled"), Boolean)
        Me.MenuItem15.Index = 7
        Me.MenuItem15.Shortcut = CType(resources.GetObject("MenuItem15.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem15.ShowShortcut = CType(resources.GetObject("MenuItem15.ShowShortcut"), Boolean)
        Me.MenuItem15.Text = resources.GetString("MenuItem15.Text")
        Me.MenuItem15.Visible = CType(resources.GetObject("MenuItem15.Visible"), Boolean)
        '
        'MenuItem9
        '
        Me.MenuItem9.Enabled = CType(resources.GetObject("MenuItem9.Enabled"), Boolean)
        Me.MenuItem9.Index = 8
        Me.MenuItem9.Shortcut = CType(resources.GetObject("MenuItem9.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem9.ShowShortcut = CType(resources.GetObject("MenuItem9.ShowShortcut"), Boolean)
        Me.MenuItem9.Text = resources.GetString("MenuItem9.Text")
        Me.MenuItem9.Visible = CType(resources.GetObject("MenuItem9.Visible"), Boolean)
        '
        'MenuItem5
        '
        Me.MenuItem5.Enabled = CType(resources.GetObject("MenuItem5.Enabled"), Boolean)
        Me.MenuItem5.Index = 9
        Me.MenuItem5.Shortcut = CType(resources.GetObject("MenuItem5.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem5.ShowShortcut = CType(resources.GetObject("MenuItem5.ShowShortcut"), Boolean)
        Me.MenuItem5.Text = resources.GetString("MenuItem5.Text")
        Me.MenuItem5.Visible = CType(resources.GetObject("MenuItem5.Visible"), Boolean)
        '
        'MenuItem10
        '
        Me.MenuItem10.Enabled = CType(resources.GetObject("MenuItem10.Enabled"), Boolean)
        Me.MenuItem10.Index = 10
        Me.MenuItem10.Shortcut = CType(resources.GetObject("MenuItem10.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem10.ShowShortcut = CType(resources.GetObject("MenuItem10.ShowShortcut"), Boolean)
        Me.MenuItem10.Text = resources.GetString("MenuItem10.Text")
        Me.MenuItem10.Visible = CType(resources.GetObject("MenuItem10.Visible"), Boolean)
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.ReshowDelay = 20
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
        Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
        Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
        '
        'PicBTrelax
        '
        Me.PicBTrelax.AccessibleDescription = resources.GetString("PicBTrelax.AccessibleDescription")
        Me.PicBTrelax.AccessibleName = resources.GetString("PicBTrelax.AccessibleName")
        Me.PicBTrelax.Anchor = CType(resources.GetObject("PicBTrelax.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PicBTrelax.BackColor = System.Drawing.Color.Transparent
        Me.PicBTrelax.BackgroundImage = CType(resources.GetObject("PicBTrelax.BackgroundImage"), System.Drawing.Image)
        Me.PicBTrelax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBTrelax.Dock = CType(resources.GetObject("PicBTrelax.Dock"), System.Windows.Forms.DockStyle)
        Me.PicBTrelax.Enabled = CType(resources.GetObject("PicBTrelax.Enabled"), Boolean)
        Me.PicBTrelax.Font = CType(resources.GetObject("PicBTrelax.Font"), System.Drawing.Font)
        Me.PicBTrelax.Image = CType(resources.GetObject("PicBTrelax.Image"), System.Drawing.Image)
        Me.PicBTrelax.ImeMode = CType(resources.GetObject("PicBTrelax.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PicBTrelax.Location = CType(resources.GetObject("PicBTrelax.Location"), System.Drawing.Point)
        Me.PicBTrelax.Name = "PicBTrelax"
        Me.PicBTrelax.RightToLeft = CType(resources.GetObject("PicBTrelax.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PicBTrelax.Size = CType(resources.GetObject("PicBTrelax.Size"), System.Drawing.Size)
        Me.PicBTrelax.SizeMode = CType(resources.GetObject("PicBTrelax.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PicBTrelax.TabIndex = CType(resources.GetObject("PicBTrelax.TabIndex"), Integer)
        Me.PicBTrelax.TabStop = False
        Me.PicBTrelax.Text = resources.GetString("PicBTrelax.Text")
        Me.ToolTip1.SetToolTip(Me.PicBTrelax, resources.GetString("PicBTrelax.ToolTip"))
        Me.PicBTrelax.Visible = CType(resources.GetObject("PicBTrelax.Visible"), Boolean)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        '
        'IndexForm
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScale = False
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.PicBTrelax)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.UCiexplorer1)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.PicBTclose)
        Me.Controls.Add(Me.PicBTmin)
        Me.Controls.Add(Me.PicBT1)
        Me.Controls.Add(Me.PicBT2)
        Me.Controls.Add(Me.PicBoard)
        Me.Controls.Add(Me.PicBTmemory)
        Me.Controls.Add(Me.PicBTread)
        Me.Controls.Add(Me.PicBT3)
        Me.Controls.Add(Me.PicBT4)
        Me.Controls.Add(Me.PicBT5)
        Me.Controls.Add(Me.PicBT6)
        Me.Controls.Add(Me.PicBT7)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "IndexForm"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
