' Handles the reinforcement input form's command buttons and its closing. The exit button sets the
' shared change flags, runs CheckReoInput and closes the form only when CheckedReo comes back 0,
' then offers to save. Closing stores the form's size and maximised state in shared fields, drops
' the shared form and help form references, and may show SpanInformationForm again. The capture
' and exit handlers share one error path: a cancel ends quietly, and any other error is shown and
' then the project is saved.
#Region "Imports"
Imports JalroLia.PrintingFormsReqd
Imports JalroLia.FileManagement
#End Region

Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Standard Windows message number for the left mouse button being released.
    ''' </summary>
    Private Const WM_LBUTTONUP As Short = &H202S '514

    Public WithEvents _txtTopDefReoCentre_6 As TextBox
    Public WithEvents _txtTopDefReoCentre_7 As TextBox
    Public WithEvents _txtTopDefReoCentre_8 As TextBox
    Public WithEvents _txtTopDefReoCentre_9 As TextBox
    Public WithEvents _txtTopDefReoCentre_10 As TextBox

    Private Sub ForceMouseUp()
        Dim ctl As Control

        ' Only controls placed directly on the form are visited; text boxes inside containers get
        ' no message.
        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Then
                ' The message is posted, so it is queued for each box rather than handled before
                ' this loop ends.
                POSTMESSAGE(ctl.Handle.ToInt32, WM_LBUTTONUP, 0, 0)
            End If
        Next

    End Sub

    Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click
        On Error GoTo ErrHandler
        Picture1.Image = PrintingFormsReqd.CaptureClient(Me)
        Exit Sub
ErrHandler:
        ' Errors are matched by their message text, so a cancel leaves without saving or showing
        ' anything.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
        Exit Sub
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrHandler

        ' On a project with more than one span whose second negative reinforcement centre box is
        ' empty, the form closes at once. No checks run and there is no save prompt.
        If NoofSpans > 1 And txtNegReoCentre(2).Text = "" Then
            FormStartReoInput = FormStartReoInput - 1
            ReoInputForm.Close()
            Exit Sub
        End If

        NoNegReoAreaChange = 1
        NoNegReoStrengthChange = 1
        NoNegReoDuctilityChange = 1
        NoNegReoCentreChange = 1
        NoNegReoEffLHSChange = 1
        NoNegReoEffRHSChange = 1
        NoFERAreaChange = 1
        NoFERStrengthChange = 1
        NoPosReoAreaChange = 1
        NoPosReoStrengthChange = 1
        NoPosReoDuctilityChange = 1
        NoPosReoEffDepthChange = 1
        NoPosReoEffLHSChange = 1
        NoPosReoEffRHSChange = 1
        NoTopDefReoAreaChange = 1
        NoTopDefReoCentreChange = 1
        FntSize = 0
        CheckReoInput()
        ' Any nonzero CheckedReo leaves the form open.
        If CheckedReo = 0 Then
            ReoInputForm.Close()
            ' The save prompt comes after the form has been asked to close.
            msg = MsgBox("Do you want to save the project?", vbYesNo, "Obsatra JalroLia® Slab Designer™")
            If msg = vbYes Then SaveProject()
            If NoofBlocks > 0 And ConcDens(1) > 0 And ConcStrength(1) > 0 Then
                If NoofSpans > 1 And NegReoStrength(2) > 0 Then
                    Exit Sub
                ElseIf NoofSpans = 1 And PosReoStrength(1) > 0 Then
                    Exit Sub
                End If
            ElseIf ConcDens(1) > 0 Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
        Exit Sub
    End Sub

    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
        On Error GoTo ErrHandler

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
        Exit Sub
    End Sub

    ' Closing validates the active box only, as on Windows; Mono's close would otherwise validate
    ' every box, hidden ones too, and ask each span-1 question again.
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate(True)
    End Function

    Private Sub ReoInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Size and state go into shared fields so they are still there after the form is released.
        ReoFormHeight = Me.Height
        ReoFormWidth = Me.Width
        If Me.WindowState = FormWindowState.Maximized Then
            ReoInputMaximised = True
        Else
            ReoInputMaximised = False
        End If

        ReoInputForm = Nothing
        If Not HelpForm Is Nothing Then
            HelpForm.Close()
            HelpForm = Nothing
        End If
        InitializeReoInput = False
        ' SpanInformationForm is shown again unless toolItemClosed is True.
        If toolItemClosed = False Then SpanInformationForm.Visible = True

    End Sub

End Class
