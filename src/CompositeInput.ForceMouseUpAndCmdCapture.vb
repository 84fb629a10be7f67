' Partial form class whose shown code sends a left-button release to each text box placed directly
' on the form, and captures the form into Picture1, saving the project after any capture error
' except cancellation.
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtCombFac_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtCombFac_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtCombFac_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtCombFac_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtCombFac_1 As System.Windows.Forms.TextBox
    Public WithEvents frmReo As System.Windows.Forms.GroupBox
    Public WithEvents txtNegReoCentreAll As System.Windows.Forms.TextBox

    Private Sub ForceMouseUp()

        ' Only top-level controls are visited, so text boxes inside frmReo or other containers get
        ' no message.
        For Each c_Ctrl As Control In Me.Controls

            If TypeOf c_Ctrl Is TextBox Then
                ' Posting queues the message and returns at once instead of waiting for it to be
                ' handled.
                POSTMESSAGE(c_Ctrl.Handle.ToInt32, WM_LBUTTONUP, 0, 0)
            End If
        Next
    End Sub


    Private Sub cmdCapture_Click(eventSender As Object, eventArgs As EventArgs)
        ' This cmd button captures the print screen screen and saves it to Picture1.picture.

        On Error GoTo Failed
        Picture1.Image = CaptureClient(Me)
        Exit Sub
Failed:
        ' Cancellation is detected by the error's message text and ends quietly, with no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()


    End Sub
End Class
