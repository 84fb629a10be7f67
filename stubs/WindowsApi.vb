' Stand-in for the Windows DLL calls of the program (user32, gdi32, olepro32), which Mono cannot load:
' plain managed replacements under the names the code calls. FindWindowEx finds an open form by its
' caption, ShowWindow sets its WindowState, the rest do nothing and answer 0.
Namespace WindowsApi

    Public Module NativeMethods

        Private Function FindForm(hWnd As Integer) As Form
            For Each f As Form In Application.OpenForms
                If f.IsHandleCreated AndAlso f.Handle.ToInt32() = hWnd Then Return f
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Unlike the Windows call, the parent, the child to start after and the class name are
        ''' ignored, and only open forms are searched, by caption.
        ''' </summary>
        Public Function apiFindWindowEx(hWnd1 As Integer, hWnd2 As Integer, lpsz1 As String, lpsz2 As String) As Integer
            For Each f As Form In Application.OpenForms
                If f.IsHandleCreated AndAlso String.Equals(f.Text, lpsz2, StringComparison.OrdinalIgnoreCase) Then Return f.Handle.ToInt32()
            Next
            Return 0
        End Function

        ''' <summary>
        ''' Unlike the Windows call, every command but 3 sets Normal, so none hides or minimizes the
        ''' form; an unknown handle gives 0.
        ''' </summary>
        Public Function ShowWindow(handle As IntPtr, nCmdShow As Integer) As Integer
            Dim f As Form = FindForm(handle.ToInt32())
            If f Is Nothing Then Return 0
            Dim state As FormWindowState = If(nCmdShow = 3, FormWindowState.Maximized, FormWindowState.Normal)
            If f.InvokeRequired Then
                f.BeginInvoke(New Action(Sub() f.WindowState = state))
            Else
                f.WindowState = state
            End If
            Return 1
        End Function

        Public Function POSTMESSAGE(hWnd As Integer, wmsg As Integer, wparam As Integer, lparam As Integer) As Integer
            Return 0
        End Function

        Public Function CreateCompatibleDC(hDC As Integer) As Integer
            Return 0
        End Function

        Public Function CreateCompatibleBitmap(hDC As Integer, nWidth As Integer, nHeight As Integer) As Integer
            Return 0
        End Function

        Public Function GetDeviceCaps(hDC As Integer, nIndex As Integer) As Integer
            Return 0
        End Function

        Public Function SelectObject(hDC As Integer, hObject As Integer) As Integer
            Return 0
        End Function

        Public Function BitBlt(hDCDest As Integer, XDest As Integer, YDest As Integer, nWidth As Integer, nHeight As Integer, hDCSrc As Integer, XSrc As Integer, YSrc As Integer, dwRop As Integer) As Integer
            Return 0
        End Function

        Public Function DeleteDC(hDC As Integer) As Integer
            Return 0
        End Function

        Public Function GetForegroundWindow() As Integer
            Return 0
        End Function

        Public Function GetWindowDC(hWnd As Integer) As Integer
            Return 0
        End Function

        Public Function GetDC(hWnd As Integer) As Integer
            Return 0
        End Function

        Public Function GetWindowRect(hWnd As Integer, ByRef lpRect As Object) As Integer
            Return 0
        End Function

        Public Function ReleaseDC(hWnd As Integer, hDC As Integer) As Integer
            Return 0
        End Function

        Public Function GetDesktopWindow() As Integer
            Return 0
        End Function

        Public Function OleCreatePictureIndirect(ByRef PicDesc As Object, ByRef RefIID As Object, fPictureOwnsHandle As Integer, ByRef IPic As Image) As Integer
            Return 0
        End Function
    End Module

End Namespace
