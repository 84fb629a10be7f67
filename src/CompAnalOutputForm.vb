' Form that shows analysis output and shares one error pattern across its handlers: if a runtime
' error's text reads "Cancel was selected." the handler ends quietly; otherwise the text is shown,
' the user is told the project will be saved, and SaveProject is called. Closing the form stores
' its size and maximised state in shared variables, clears the zoom span, resets the zoom items
' and sets the shared form reference to Nothing.
Partial Public Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    Public WithEvents lblPermSupport As System.Windows.Forms.Label
    Public WithEvents lblProp As System.Windows.Forms.Label
    Public WithEvents lblNegMom As System.Windows.Forms.Label
    Public WithEvents lblPosMom As System.Windows.Forms.Label
    Public WithEvents lbl3kPa As System.Windows.Forms.Label
    Public WithEvents lblLoads As System.Windows.Forms.Label
    Public WithEvents lblReactions As System.Windows.Forms.Label
    Public WithEvents lblDeflectedShape As System.Windows.Forms.Label

    Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click
        On Error GoTo ErrHandler

        Dim ParentForm As System.Windows.Forms.Form
        ParentForm = Me
        ' Picture1 receives the image that CaptureClient returns for this form.
        Me.Picture1.Image = CaptureClient(ParentForm)

        Exit Sub
ErrHandler:
        ' Checking the error text lets a cancelled dialog end the handler without the message
        ' boxes or the save below.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()

    End Sub


    Private Sub ThisExit()
        On Error GoTo ErrHandler
        ' ZoomSpan is cleared before the other forms close, so an error while closing them still
        ' leaves it cleared.
        CompositeCalculations.ZoomSpan = ""
        ' Each dependent form is closed and its shared reference set to Nothing, so the Is Nothing
        ' checks skip any form that is not open.
        If Not ChangePropPosForm Is Nothing Then ChangePropPosForm.Close() : ChangePropPosForm = Nothing
        If Not FormworkDesignForm Is Nothing Then FormworkDesignForm.Close() : FormworkDesignForm = Nothing
        If Not CompDesignForm Is Nothing Then CompDesignForm.Close() : CompDesignForm = Nothing


        ' VB's And evaluates all three operands, so index 1 of ConcDens and ConcStrength is read
        ' even when NoofBlocks is 0.
        If NoofBlocks > 0 And ConcDens(1) > 0 And ConcStrength(1) > 0.0F Then
            If NoofSpans > 1 And NegReoStrength(2) > 0 Then
            ElseIf NoofSpans = 1 And PosReoStrength(1) > 0 Then
            End If
        Else
            If ConcDens(1) > 0 Then
            End If
        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
        On Error GoTo ErrHandler

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub CompAnalOutput_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
        End If
    End Sub

    Private Sub CompAnalOutput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'chnages for resizing 3.0.0.29
        AnalFormHeight = Me.Height
        ' When the form is maximised, the stored height and width are the maximised size, and
        ' AnalMaximised records that state.
        AnalFormWidth = Me.Width
        If Me.WindowState = FormWindowState.Maximized Then
            AnalMaximised = True
        Else
            AnalMaximised = False
        End If
        'chnages for resizing 3.0.0.29

        InitializeCompAnalOutput = False
        ZoomSpan = "" 'changes for zoom 3.0.0.25
        ' Showing ZoomAll and hiding ZoomOne matches the cleared ZoomSpan, meaning no single span
        ' is zoomed.
        ZoomAll.Visible() = True
        ZoomOne.Visible() = False
        CompAnalOutputForm = Nothing
        ' The help form is closed along with this one, and its default instance is reset.
        If Not My.Forms.HelpForm Is Nothing Then My.Forms.HelpForm.Close() : My.Forms.HelpForm = Nothing

    End Sub
End Class
