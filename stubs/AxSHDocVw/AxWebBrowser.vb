' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser), which can't be had
' under Mono: a plain control that keeps and shows the last address it was sent to, and writes one
' line naming it and its target to standard output.
Namespace AxSHDocVw
    Public Class AxWebBrowser
        Inherits Label

        Public LocationURL As String = ""

        Public Overloads Sub Navigate(ByVal URL As String)
            Navigate(URL, Nothing, Nothing, Nothing, Nothing)
        End Sub

        Public Overloads Sub Navigate(ByVal URL As String, ByRef Flags As Object, ByRef TargetFrameName As Object, ByRef PostData As Object, ByRef Headers As Object)
            LocationURL = URL
            Text = URL
            Console.WriteLine("AxWebBrowser.Navigate " & URL & " target=" & CStr(If(TargetFrameName, "")))
        End Sub
    End Class
End Namespace
