' Handles the formwork input form's command buttons and its closing. The capture button puts an
' image of the form into Picture1. The exit and return-span buttons set several shared flags, run
' CheckFmwkInput, and go on only when CheckedFmwk comes back 0. Every handler uses the same On
' Error block: if the error text is "Cancel was selected." it returns quietly, otherwise it shows
' the error, shows a notice and calls SaveProject. On closing, the form stores its size and
' maximised state in shared fields, clears its shared references and shows exactly one other form.
Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only controls placed directly on the form are visited, so text boxes inside panels or group
    ''' boxes get no message.
    ''' </summary>
    Private Sub ForceMouseUp()
        Dim c As System.Windows.Forms.Control

        For Each c In Me.Controls
            If TypeOf (c) Is TextBox Then
                POSTMESSAGE(c.Handle.ToInt32(), &H202, 0, 0)
            End If
        Next
    End Sub
    Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click

        On Error GoTo cmdCapture_Click_Error

        Me.Picture1.Image = PrintingFormsReqd.CaptureClient(Me)

        Exit Sub

cmdCapture_Click_Error:
        ' Errors are told apart by their message text rather than their number, so a cancel ends
        ' the handler without the save fallback.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo cmdExit_Click_Error

        ' An empty first stacked-material box closes the form without validating it and lowers
        ' FormstartFmwkInfo by one.
        If Me.txtStackdMat(1).Text = "" Then
            FormstartFmwkInfo = FormstartFmwkInfo - 1
            Me.Close()
            Exit Sub
        End If

        ' cmdReturnSpan_Click sets these same six values before CheckFmwkInput, so both paths
        ' validate under the same settings.
        NoRibDefLimitChange = 1
        NoRibMaxDefChange = 1
        NoConcDensChange = 1
        NoReoAllowChange = 1
        NoStackMatChange = 1
        FntSize = 0

        CheckFmwkInput()

        ' CheckFmwkInput reports through CheckedFmwk; any value other than 0 leaves the form open
        ' with nothing saved.
        If CheckedFmwk = 0 Then

            ' Close raises FormClosing right away, so the next form is already visible when the
            ' save question appears.
            Me.Close()

            msg = CStr(MsgBox("Do you want to save the project?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™"))

            ' The MsgBox result is compared as a string; the Yes button returns 6.
            If msg = CStr(6) Then
                SaveProject()
            End If

            If NoofBlocks > 0 And ConcDens(1) > 0 And ConcStrength(1) > 0 Then
                If NoofSpans > 1 And NegReoStrength(2) > 0 Then
                    Exit Sub

                ElseIf NoofSpans = 1 And PosReoStrength(1) > 0 Then
                End If
            ElseIf ConcDens(1) > 0 Then
                Exit Sub
            End If
        End If

        Exit Sub

cmdExit_Click_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub Command1_Click()

        On Error GoTo Command1_Click_Error

        ReturnSpanInput()

        Exit Sub

Command1_Click_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click

        On Error GoTo cmdPrintClient_Click_Error

        Exit Sub

cmdPrintClient_Click_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub cmdReturnSpan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo cmdReturnSpan_Click_Error

        NoRibDefLimitChange = 1
        NoRibMaxDefChange = 1
        NoConcDensChange = 1
        NoReoAllowChange = 1
        NoStackMatChange = 1
        FntSize = 0

        CheckFmwkInput()

        ' The form is closed before ReturnSpanInput runs, so FormClosing has already cleared
        ' Common.FormworkInputForm by then.
        If CheckedFmwk = 0 Then
            Me.Close()
            ReturnSpanInput()
        End If

        Exit Sub

cmdReturnSpan_Click_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ' Closing validates the active box only, as on Windows; Mono's close would otherwise validate
    ' every box, hidden ones too, and ask each span-1 question again.
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate(True)
    End Function

    Private Sub FormworkInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' When the form is maximised, the stored height and width are the maximised size, not the
        ' restored size.
        FmwkFormHeight = Me.Height
        FmwkFormWidth = Me.Width

        If Me.WindowState = FormWindowState.Maximized Then
            FmwkInputMaximised = True
        Else
            FmwkInputMaximised = False
        End If

            ' Clearing the shared reference marks the form as gone for other code that checks
            ' Common.FormworkInputForm.
            Common.FormworkInputForm = Nothing
            If HelpForm IsNot Nothing Then
                HelpForm.Close()
                HelpForm = Nothing
            End If

            ' Resets the shared flag so the form's input counts as not initialised for its next
            ' opening.
            Common.InitializeFormworkInput = False

            ' Only one form is shown, in this order: the composite input form if it exists, then
            ' the analysis output form, and the span information form only when neither exists.
            If Common.CompositeInputForm Is Nothing And Common.FormworkAnalOutputForm Is Nothing Then
                Common.SpanInformationForm.Visible = True
            ElseIf Common.CompositeInputForm IsNot Nothing Then
                Common.CompositeInputForm.Visible = True
            ElseIf Common.FormworkAnalOutputForm IsNot Nothing Then
                Common.FormworkAnalOutputForm.Visible = True
            End If

    End Sub
End Class
