' Stand-in for the Windows shell's automation object (Shell32.Shell). Its Run, Shut Down, Help
' and Search dialogs belong to the Windows desktop, which is not here, so they open nothing. Only
' the members the program calls.
Namespace Shell32

    Public Class Shell
        Public Sub FileRun()
        End Sub

        Public Sub ShutdownWindows()
        End Sub

        Public Sub Help()
        End Sub

        Public Sub FindFiles()
        End Sub
    End Class

End Namespace
