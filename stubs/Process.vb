' Stand-in for System.Diagnostics.Process.Start of a web address, which Debian's Mono can't do:
' it finds xdg-open for the address but never runs it, and throws Win32Exception. Being in the
' program's root namespace, this Process is found before the imported one; it hands the address
' to xdg-open, which opens it in the system's browser.
Module Process

    Public Function Start(ByVal url As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", url)
    End Function

End Module
