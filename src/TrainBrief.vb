' A fixed-size dialog showing the help text for the current training, read from the first row
' GetHelpinfo returns before the form opens; it stays above other windows only while active.
Partial Public Class TrainBrief
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' 显示前读出当前模块的训练介绍；没有介绍时异常交给调用者提示
    Public Shadows Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
        ' Because this method shadows rather than overrides, the text loads only when ShowDialog
        ' is called through a TrainBrief reference.
        TBinfo.Text = New DataOperator().GetHelpinfo(g_CurrentTrainName).Rows(0)("Content")
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub TrainBrief_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting both limits to the size at load time stops the user resizing the form.
        Me.MaximumSize = Me.Size
        Me.MinimumSize = Me.Size
    End Sub

    Private Sub TrainBrief_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Clearing TopMost on losing focus lets other windows cover the dialog again.
    ''' </summary>
    Private Sub TrainBrief_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.TopMost = False
    End Sub
End Class
