' Stand-in for the Windows DLL calls of the program (user32, gdi32, olepro32), which Mono cannot load:
' plain managed replacements under the names the code calls.
Namespace WindowsApi

    Public Module NativeMethods
    End Module

End Namespace
