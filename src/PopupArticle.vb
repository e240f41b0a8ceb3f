''' <summary>
''' 查看测试文章原文
''' </summary>
Public Class PopupArticle

End Class
