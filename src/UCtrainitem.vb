''' <summary>
''' 课程安排中的一个练习：标题、参数说明和练习序号，点击即选中该练习
''' </summary>
Public Class UCtrainitem

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Lesson number copied to g_CurrentClassNum when the item is clicked.
    ''' </summary>
    Public ClassNumber As Integer

    Public Property Title() As String
        Get
            Return LBtitle.Text
        End Get
        Set(ByVal value As String)
            LBtitle.Text = value
        End Set
    End Property

    Public Property Content() As String
        Get
            Return LBcontent.Text
        End Get
        Set(ByVal value As String)
            LBcontent.Text = value
        End Set
    End Property

    '选中练习并关闭课程安排窗口
    Private Sub UCtrainitem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, LBtitle.Click, LBcontent.Click
        ' The labels forward their clicks too, so any spot on the item selects it; the number is
        ' stored before g_ClassInfoForm closes.
        g_CurrentClassNum = ClassNumber
        g_ClassInfoForm.Close()
    End Sub
End Class
