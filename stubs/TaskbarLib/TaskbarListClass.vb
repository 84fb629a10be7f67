' Stand-in for the Windows shell's TaskbarList COM class (not to be had here): it keeps no taskbar and
' does nothing. Compiled into the program, as it implements the program's own ITaskbarList2.
Namespace TaskbarLib

    Public Class TaskbarListClass
        Implements ITaskbarList2

        Public Sub HrInit() Implements ITaskbarList.HrInit, ITaskbarList2.HrInit
        End Sub

        Public Sub AddTab(hwnd As Integer) Implements ITaskbarList.AddTab, ITaskbarList2.AddTab
        End Sub

        Public Sub DeleteTab(hwnd As Integer) Implements ITaskbarList.DeleteTab, ITaskbarList2.DeleteTab
        End Sub

        Public Sub ActivateTab(hwnd As Integer) Implements ITaskbarList.ActivateTab, ITaskbarList2.ActivateTab
        End Sub

        Public Sub SetActivateAlt(hwnd As Integer) Implements ITaskbarList.SetActivateAlt, ITaskbarList2.SetActivateAlt
        End Sub

        Public Sub MarkFullscreenWindow(hwnd As Integer, fFullscreen As Integer) Implements ITaskbarList2.MarkFullscreenWindow
        End Sub
    End Class

End Namespace
