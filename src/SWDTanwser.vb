''' <summary>
''' Pins UCiexplorer1 to the top-left corner, locks the form at its startup size, and keeps it above
''' other windows only while it has focus.
''' </summary>
Public Class SWDTanwser

    Private Sub SWDTanwser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.UCiexplorer1.Location = New System.Drawing.Point(0, 0)
        ' Setting both size limits to the current size stops any resizing.
        Me.MaximumSize = Me.Size
        Me.MinimumSize = Me.Size
    End Sub

    Private Sub SWDTanwser_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.TopMost = True
    End Sub

    Private Sub SWDTanwser_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.TopMost = False
    End Sub
End Class
