''' <summary>
''' 浏览器面板：页面由IENavigate复制到temp目录后交给AxWebBrowser1显示
''' </summary>
Public Class UCiexplorer

    Public Sub UCieNavigateTo(ByVal page As String)
        ' Hands the path unchanged to IENavigate with this panel's browser.
        IENavigate(AxWebBrowser1, page)
    End Sub
End Class
