' Stand-in for the Windows shell's TaskbarList COM class (not to be had here): it does nothing.
Namespace TaskbarLib

    Public Class TaskbarListClass
    End Class

End Namespace
