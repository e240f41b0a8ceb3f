' Stand-in for Relax.exe, the relaxation program the index window's 静心 button starts through
' WinExec. It is a plain window titled 静心 that the user closes; the index window comes back
' through its Timer3 once no process named Relax is left.
Module RelaxModule
    Sub Main()
        Dim frmRelax As New Form
        frmRelax.Text = "静心"
        Application.Run(frmRelax)
    End Sub
End Module
