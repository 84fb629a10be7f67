' Handles this design form's buttons and closing. The capture button puts an image from the form
' into Picture1; errors other than a cancel are shown and then the project is saved. On closing,
' the form records its size and maximised state in shared variables, clears its shared flag and
' reference, closes any open help form, and shows the next form.
Partial Public Class CompDesign
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblPointLoadNo_12 As System.Windows.Forms.Label

    Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click
        On Error GoTo Err_
        Picture1.Image = PrintingFormsReqd.CaptureClient(Me)
        Exit Sub
Err_:
        ' Errors are matched by message text, so a cancel returns quietly and any other error is
        ' reported before the save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
        On Error GoTo Err_
        Exit Sub
Err_:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    Private Sub compdesign_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If XCount = 1 Then
        End If

        If XCount > 1 And XCount < NoofBlocks Then
        End If

        If XCount = NoofBlocks Then
        End If
        If XCount = 1 And XCount = NoofBlocks Then 'only one span
        End If
    End Sub

    Private Sub Compdesign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'store height and width for next time
        Des2Height = Me.Height
        Des2Width = Me.Width
        If Me.WindowState = FormWindowState.Maximized Then Des2Maximised = True Else Des2Maximised = False

        ' Clearing these lets shared code see this form as no longer initialised or open.
        InitializeCompDesign = False
        CompDesignForm = Nothing
        If HelpForm Is Nothing Then
        Else
            HelpForm.Close()
            HelpForm = Nothing
        End If

        ' Exactly one form is shown next: the analysis output form if it exists, otherwise the
        ' span information form.
        If CompAnalOutputForm Is Nothing Then
        Else
            CompAnalOutputForm.Show()
        End If
        If CompAnalOutputForm Is Nothing Then
            SpanInformationForm.Show()
        End If
    End Sub
End Class
