Partial Public Class FormworkAnalOutput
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

        On Error GoTo ErrHand
        ' The image returned by PrintingFormsReqd.CaptureClient for this form replaces Picture1's
        ' image, and any error jumps to ErrHand.
        Picture1.Image = PrintingFormsReqd.CaptureClient(Me)
Line9999:   Exit Sub
ErrHand:
        ' A cancel error ends the handler with no messages and no save, while every other error is
        ' shown and then followed by SaveProject before the handler returns through Line9999.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Contoso Steel Supplies for advice. The project data will now be saved.")
        SaveProject()
        GoTo Line9999
    End Sub

    Private Sub ThisExit()

        On Error GoTo ErrHand

        CompositeCalculations.ZoomSpan = ""

        ' Each open child form is closed and its variable set to Nothing, and a variable that is
        ' already Nothing is skipped, so repeated calls do not fail.
        If ChangePropPosForm IsNot Nothing Then ChangePropPosForm.Close() : ChangePropPosForm = Nothing
        If FormworkDesignForm IsNot Nothing Then FormworkDesignForm.Close() : FormworkDesignForm = Nothing
        If CompDesignForm IsNot Nothing Then CompDesignForm.Close() : CompDesignForm = Nothing

        If NoofBlocks > 0 And ConcDens(1) > 0 And ConcStrength(1) > 0 Then

            If NoofSpans > 1 And NegReoStrength(2) > 0 Then

            ElseIf NoofSpans = 1 And PosReoStrength(1) > 0 Then

            End If
        Else
            If ConcDens(1) > 0 Then

            End If
        End If
        Exit Sub

ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Contoso Steel Supplies for advice. The project data will now be saved.", vbOKOnly)
        SaveProject()
        Exit Sub
    End Sub

    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click

        On Error GoTo ErrHand

Line9999:       Exit Sub

ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Contoso Steel Supplies for advice. The project data will now be saved.")
        SaveProject()
        GoTo Line9999
    End Sub

    Private Sub FormworkAnalOutput_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Nothing changes unless CurrentForm records this form.
        If CurrentForm <> CurrentFormEnum.FormworkAnalysisResults Then Exit Sub
        If StageIViewed = True Or StageIIViewed = True Then
            toolAudit.Visible = True
            toolAudit.Enabled = True
            toolAudit.Text = "Audit Trail"
            toolAudit.ToolTipText = ""
            ToolSummaryMenu.Visible = True
            ToolSummaryMenu.Enabled = True
            ToolSummaryMenu.ToolTipText = "Formwork results summary sheet"
        Else
            toolAudit.Visible = False
            ToolSummaryMenu.Visible = False
        End If

        ' The four checks run in order and later ones override earlier ones. With NoofBlocks = 1
        ' and XCount = 1, the first check hides Previous and shows Next, the third swaps them, and
        ' the fourth hides both. An XCount outside 1 to NoofBlocks matches none of them and leaves
        ' both buttons as they were.
        If XCount = 1 Then
            PreviousBlock.Visible = False
            NextBlock.Visible = True
        End If
        If XCount > 1 And XCount < NoofBlocks Then
            PreviousBlock.Visible = True
            NextBlock.Visible = True
        End If
        If XCount = NoofBlocks Then
            PreviousBlock.Visible = True
            NextBlock.Visible = False
        End If
        If XCount = 1 And XCount = NoofBlocks Then
            PreviousBlock.Visible = False
            NextBlock.Visible = False
        End If

        lblCurrentSpan.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
    End Sub
    Private Sub FormworkAnalOutput_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        AnalFormHeight = Me.Height
        AnalFormWidth = Me.Width
        If Me.WindowState = FormWindowState.Maximized Then
            AnalMaximised = True
        Else
            AnalMaximised = False
        End If
        ' The initialisation flag and the shared form reference are cleared in the same step, so
        ' the two stay consistent.
        InitializeFormworkAnalOutput = False
        FormworkAnalOutputForm = Nothing
        ' An open help window closes along with this form, and its My.Forms default instance is
        ' reset.
        If My.Forms.HelpForm IsNot Nothing Then My.Forms.HelpForm.Close() : My.Forms.HelpForm = Nothing
    End Sub

End Class
