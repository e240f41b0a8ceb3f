' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser), which can't be had
' under Mono: a plain control that keeps and shows the last address it was sent to, and writes one
' line naming it and its target to standard output. Navigated while on no form (the web links), it
' stands in for Internet Explorer's own window: a plain window showing the address, which the user
' closes.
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
            If FindForm() Is Nothing Then
                Dim w As New Form With {.Text = URL, .Size = New Size(600, 120)}
                w.Controls.Add(New Label With {.Text = URL, .Dock = DockStyle.Fill})
                w.Show()
            End If
        End Sub
    End Class
End Namespace
