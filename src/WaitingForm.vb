''' <summary>
''' 准备测试题时显示的"请稍候"小窗口
''' </summary>
Public Class WaitingForm

End Class
