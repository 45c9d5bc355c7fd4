' Stand-in for LowProcess, the helper that starts a program at low integrity level (Windows Vista
' and later, for Internet Explorer's Protected Mode). Integrity levels do not exist here, so the
' program is started as it is.
Friend Class LowProcess
    Friend Shared Sub CreateLowIntegrityProcess(ByVal ProgramPath As String)
        System.Diagnostics.Process.Start(ProgramPath)
    End Sub
End Class
