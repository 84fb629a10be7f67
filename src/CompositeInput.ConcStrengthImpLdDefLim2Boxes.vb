' Handles editing of two rows of per-span text boxes, concrete strength and a second imposed-load
' deflection limit, where each row is ten numbered boxes sharing one handler per event. Every
' handler recovers the span number from the sender's name suffix and uses it to index both the
' form's control arrays and the matching SpanInputCheck arrays. TextChanged parses and
' range-checks the text, stores it, and while the row's "no change" flag is 0 copies span 1's
' value into spans 2 to NoofSpans. Validating (strength) or Leave (deflection limit) later sets
' that flag to 1, after which span 1 edits stop copying automatically. Enter saves OldValue so
' Validating can tell whether the text really changed. Strength edits also toggle the reo and
' point/line frames and the calculate button from which other span 1 inputs are filled, then call
' CompositeCalculations.CALCkcs.
Option Strict Off
Option Explicit On
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

#Region "Split form controls into multiple copies"

    ''' <summary>
    ''' Runs for every keystroke and for every programmatic Text assignment, so the clearing and
    ''' copying below re-enter this handler for the boxes they touch.
    ''' </summary>
    Private Sub txtConcStrength_TextChanged(sender As Object, e As EventArgs) Handles _txtConcStrength_10.TextChanged, _txtConcStrength_9.TextChanged, _txtConcStrength_8.TextChanged, _txtConcStrength_7.TextChanged, _txtConcStrength_6.TextChanged, _txtConcStrength_5.TextChanged, _txtConcStrength_4.TextChanged, _txtConcStrength_3.TextChanged, _txtConcStrength_2.TextChanged, _txtConcStrength_1.TextChanged

        Dim nam As String = "_txtConcStrength_"
        ' The span number is whatever follows the prefix in the control name:
        ' "_txtConcStrength_10" has a 17-character prefix, so the substring from position 17 is
        ' "10" and indx is 10. Name and Substring are resolved late-bound because Option Strict is
        ' off.
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        ' Any runtime error from here on, such as CSng failing on unexpected text, jumps to the
        ' handler at the end, which reports it and saves the project.
        On Error GoTo VBRigErrorRoutine
        If Len(txtConcStrength(indx).Text) > 0 Then
            ' A lone minus sign, as typed before a digit, is caught here so the user gets the
            ' "positive" message rather than the "number" one. Clearing the box re-fires this
            ' handler with empty text, which then stores 0 for the span.
            If txtConcStrength(indx).Text = "-" Then
                SpanInputCheck.msg = MsgBox("Concrete strength must be positive", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                txtConcStrength(indx).Text = ""
                txtConcStrength(indx).Focus()
                ' Boxes 2 onward are only cleared while they still mirror span 1, that is before
                ' the flag has been set by Validating.
                If indx = 1 And NoConcStrengthChange = 0 Then
                    For Index As Short = 2 To SpanInputCheck.NoofSpans
                        txtConcStrength(Index).Text = ""

                    Next Index
                End If
            Else
                If Not IsNumeric(txtConcStrength(indx).Text) Then
                    SpanInputCheck.msg = MsgBox("Concrete strength must be a number", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                    txtConcStrength(indx).Text = ""
                    txtConcStrength(indx).Focus()
                    If indx = 1 And NoConcStrengthChange = 0 Then
                        For Index As Short = 2 To SpanInputCheck.NoofSpans
                            txtConcStrength(Index).Text = ""

                        Next Index
                    End If
                Else

                    ' A value is only stored and range-checked once it has two or more characters,
                    ' so typing "3" on the way to "32" does not trigger the 15 to 50 message. A
                    ' single-character entry leaves the previously stored strength for that span
                    ' in place.
                    If Len(txtConcStrength(indx).Text) >= 2 Then


                        SpanInputCheck.ConcStrength(indx) = CSng(txtConcStrength(indx).Text)


                        ' The accepted range is 15 to 50 inclusive: 32 passes, while 12 or 55 are
                        ' cleared with a message.
                        If SpanInputCheck.ConcStrength(indx) >= 15 And SpanInputCheck.ConcStrength(indx) <= 50 Then

                            ' The point/line load frame is shown only when span 1's imposed load,
                            ' deflection criterion and deflection limit boxes all hold text.
                            If txtImposedLoad(1).Text <> "" And txtSlabDefCriterion(1).Text <> "" And txtSlabDefLimit(1).Text <> "" Then
                                frmPointLine.Visible = True
                            Else
                                frmPointLine.Visible = False
                            End If
                            If txtImposedLoad(1).Text <> "" And txtSlabDefCriterion(1).Text <> "" Then
                                ' With more than one span the reo frame is shown. A single span
                                ' hides that frame but still shows the ReoInput button.
                                If SpanInputCheck.NoofSpans > 1 Then
                                    frmReo.Visible = True

                                    ReoInput.Visible = True
                                    ' Quick choice selects combo entry 0 and shows one shared
                                    ' negative reo box, prefilled from NegReoCentre(2) when
                                    ' positive. Otherwise entry 1 is selected and that shared box
                                    ' is hidden.
                                    If SpanInputCheck.ReoQuickChoice Then
                                        cmbDefineReo.SelectedIndex = 0
                                        lblNegReoCentreAll.Visible = True
                                        txtNegReoCentreAll.Visible = True
                                        ReoInput.Text = "Check/Add Reo"
                                        If SpanInputCheck.NegReoCentre(2) > 0 Then
                                            txtNegReoCentreAll.Text = CStr(SpanInputCheck.NegReoCentre(2))
                                        Else
                                            txtNegReoCentreAll.Text = ""
                                        End If
                                    Else
                                        cmbDefineReo.SelectedIndex = 1
                                        lblNegReoCentreAll.Visible = False
                                        txtNegReoCentreAll.Visible = False
                                        ReoInput.Visible = True
                                        ReoInput.Text = "Reo Input >>"
                                    End If
                                Else
                                    frmReo.Visible = False
                                    ReoInput.Visible = True
                                End If
                            Else
                                frmReo.Visible = False
                                ReoInput.Visible = False
                            End If
                            ' The low-strength warning fires only for a value from 15 up to under
                            ' 20 in span 1, while span 1 is still mirrored, for a new project, and
                            ' only when the form is on screen.
                            If SpanInputCheck.ConcStrength(indx) < 20 And indx = 1 And NoConcStrengthChange = 0 And ExistingProjectComp = 0 And CompositeInputForm.Visible = True Then
                                SpanInputCheck.msg = MsgBox("Concrete strength is low, possible detrimental effects on deflection and creep", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                            End If
                            ' Copying is skipped when ExistingProjectComp is nonzero, so per-span
                            ' strengths loaded from a saved project are not overwritten. Each Text
                            ' assignment re-fires this handler for that span, which validates it
                            ' again. Because that index is not 1, the copying does not cascade.
                            If indx = 1 And NoConcStrengthChange = 0 And ExistingProjectComp = 0 Then
                                'User edit to box 1 and has not changed conc strength by message box in, so update other spans
                                For Index As Short = 2 To SpanInputCheck.NoofSpans
                                    SpanInputCheck.ConcStrength(Index) = CSng(txtConcStrength(1).Text)
                                    txtConcStrength(Index).Text = txtConcStrength(1).Text

                                Next Index
                            End If
                            ' Recalculated after every accepted in-range value, whichever span
                            ' changed.
                            CompositeCalculations.CALCkcs()
                        Else
                            SpanInputCheck.msg = MsgBox("Concrete strength must be between 15 and 50", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                            txtConcStrength(indx).Text = ""
                            txtConcStrength(indx).Focus()
                            If indx = 1 And NoConcStrengthChange = 0 Then
                                For Index As Short = 2 To SpanInputCheck.NoofSpans
                                    txtConcStrength(Index).Text = ""

                                Next Index
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box stores 0, so the readiness test below cannot pass on a stale strength.
            SpanInputCheck.ConcStrength(indx) = 0
            If txtConcStrength(indx).Text = "" Then
                frmPointLine.Visible = False
            End If
            If indx = 1 And NoConcStrengthChange = 0 Then
                For Index As Short = 2 To SpanInputCheck.NoofSpans
                    txtConcStrength(Index).Text = ""

                Next Index
            End If
            frmReo.Visible = False
            ReoInput.Visible = False
        End If

        ' The calculate button needs span 1 strength, density, deflection criterion and imposed
        ' load. With more than one span it also needs NegReoCentre(2) > 0. This handler only ever
        ' shows the button and never hides it.
        If (SpanInputCheck.NoofSpans > 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.NegReoCentre(2) > 0 And SpanInputCheck.ImposedLoad(1) > 0) Or (SpanInputCheck.NoofSpans = 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.ImposedLoad(1) > 0) Then
            CompositeCalc.Visible = True
        End If

        Exit Sub
VBRigErrorRoutine:
        ' A cancelled operation exits quietly. Any other error is shown to the user and the
        ' project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    ''' <summary>
    ''' Records the text on entry for the change test in Validating. OldValue is shared with the
    ''' deflection limit boxes, so it always holds the value from whichever box was entered last.
    ''' </summary>
    Private Sub txtConcStrength_Enter(sender As Object, e As EventArgs) Handles _txtConcStrength_10.Enter, _txtConcStrength_9.Enter, _txtConcStrength_8.Enter, _txtConcStrength_7.Enter, _txtConcStrength_6.Enter, _txtConcStrength_5.Enter, _txtConcStrength_4.Enter, _txtConcStrength_3.Enter, _txtConcStrength_2.Enter, _txtConcStrength_1.Enter

        Dim nam As String = "_txtConcStrength_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        If Len(txtConcStrength(indx).Text) > 0 Then
            OldValue = txtConcStrength(indx).Text
        Else
            OldValue = ""
        End If
    End Sub
    ''' <summary>
    ''' Turns Enter into a Tab so focus moves to the next input. Setting KeyChar to Chr(0) and
    ''' Handled to True stops the carriage return from reaching the box.
    ''' </summary>
    Private Sub txtConcStrength_KeyPress(sender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtConcStrength_10.KeyPress, _txtConcStrength_9.KeyPress, _txtConcStrength_8.KeyPress, _txtConcStrength_7.KeyPress, _txtConcStrength_6.KeyPress, _txtConcStrength_5.KeyPress, _txtConcStrength_4.KeyPress, _txtConcStrength_3.KeyPress, _txtConcStrength_2.KeyPress, _txtConcStrength_1.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Dim nam As String = "_txtConcStrength_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        If KeyAscii = 13 Then ' move to next input on enter as if it was tab
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtConcStrength_Leave(sender As Object, e As EventArgs) Handles _txtConcStrength_10.Leave, _txtConcStrength_9.Leave, _txtConcStrength_8.Leave, _txtConcStrength_7.Leave, _txtConcStrength_6.Leave, _txtConcStrength_5.Leave, _txtConcStrength_4.Leave, _txtConcStrength_3.Leave, _txtConcStrength_2.Leave, _txtConcStrength_1.Leave

        Dim nam As String = "_txtConcStrength_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        If indx = 1 And Len((txtConcStrength(indx).Text)) > 0 Then
        End If
    End Sub
    ''' <summary>
    ''' Runs as focus leaves a strength box and does nothing until InitializeCompositeInput is set.
    ''' Cancel is copied from the event and written back at the end, so a rejected value keeps focus
    ''' in the box.
    ''' </summary>
    Private Sub txtConcStrength_Validating(sender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtConcStrength_10.Validating, _txtConcStrength_9.Validating, _txtConcStrength_8.Validating, _txtConcStrength_7.Validating, _txtConcStrength_6.Validating, _txtConcStrength_5.Validating, _txtConcStrength_4.Validating, _txtConcStrength_3.Validating, _txtConcStrength_2.Validating, _txtConcStrength_1.Validating
        If Not InitializeCompositeInput Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim nam As String = "_txtConcStrength_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        On Error GoTo VBRigErrorRoutine
        If Len(txtConcStrength(indx).Text) > 0 Then
            ' TextChanged has already cleared non-numeric text, so here the text is numeric or
            ' empty. A single character such as "5", which TextChanged did not range-check, is
            ' rejected here.
            SpanInputCheck.ConcStrength(indx) = CSng(txtConcStrength(indx).Text)
            If SpanInputCheck.ConcStrength(indx) > 50 Or SpanInputCheck.ConcStrength(indx) < 15 Then
                SpanInputCheck.msg = MsgBox("Concrete strength must be between 15 and 50", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                txtConcStrength(indx).Text = ""

                Cancel = True
                If indx = 1 And NoConcStrengthChange = 0 Then
                    For Index As Short = 2 To SpanInputCheck.NoofSpans
                        txtConcStrength(Index).Text = ""
                    Next Index
                End If
            ElseIf (NoConcStrengthChange = 1 And indx = 1) And (SpanInputCheck.NoofSpans > 1) Then
                ' Compared against the text saved on Enter, so tabbing through span 1 without
                ' editing it raises no prompt.
                If OldValue <> txtConcStrength(indx).Text Then
                    Dim response As Short = MsgBox("Do you want all concrete strength values to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If response = MsgBoxResult.Yes Then
                        'Selection to change all concrete strength values.
                        For Index As Short = 2 To SpanInputCheck.NoofSpans
                            ' Each assignment re-fires TextChanged for that span, which parses and
                            ' stores the value. No further copying happens because the flag is
                            ' already 1.
                            txtConcStrength(Index).Text = txtConcStrength(1).Text
                        Next Index
                    End If

                End If
            Else
                ' Reached for any in-range box, not just span 1. For example, validating 32 in
                ' span 3 sets the flag, and after that span 1 edits no longer copy automatically.
                NoConcStrengthChange = 1
            End If
        End If

        If (SpanInputCheck.NoofSpans > 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.NegReoCentre(2) > 0 And SpanInputCheck.ImposedLoad(1) > 0) Or (SpanInputCheck.NoofSpans = 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.ImposedLoad(1) > 0) Then
            CompositeCalc.Visible = True
        End If

        ' Both the normal path and the error path finish at EventExitSub, so the Cancel decision
        ' is always handed back to the event.
        GoTo EventExitSub
VBRigErrorRoutine:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo EventExitSub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the strength handler but has no two-character minimum and makes
    ''' no visibility changes. Any numeric text is stored as soon as it is typed.
    ''' </summary>
    Private Sub txtImpLdDefLim2_TextChanged(sender As Object, e As EventArgs) Handles _txtImpLdDefLim2_10.TextChanged, _txtImpLdDefLim2_9.TextChanged, _txtImpLdDefLim2_8.TextChanged, _txtImpLdDefLim2_7.TextChanged, _txtImpLdDefLim2_6.TextChanged, _txtImpLdDefLim2_5.TextChanged, _txtImpLdDefLim2_4.TextChanged, _txtImpLdDefLim2_3.TextChanged, _txtImpLdDefLim2_2.TextChanged, _txtImpLdDefLim2_1.TextChanged

        Dim nam As String = "_txtImpLdDefLim2_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        On Error GoTo VBRigErrorRoutine
        If Len(txtImpLdDefLim2(indx).Text) > 0 Then
            If txtImpLdDefLim2(indx).Text = "-" Then
                SpanInputCheck.msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                txtImpLdDefLim2(indx).Text = ""
                txtImpLdDefLim2(indx).Focus()
                If indx = 1 And NoImpLdDefLimit2Change = 0 Then
                    For Index As Short = 2 To SpanInputCheck.NoofSpans
                        txtImpLdDefLim2(Index).Text = ""
                    Next Index
                End If
            Else
                If Not IsNumeric(txtImpLdDefLim2(indx).Text) Then
                    SpanInputCheck.msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                    txtImpLdDefLim2(indx).Text = ""
                    txtImpLdDefLim2(indx).Focus()
                    If indx = 1 And NoImpLdDefLimit2Change = 0 Then
                        For Index As Short = 2 To SpanInputCheck.NoofSpans
                            txtImpLdDefLim2(Index).Text = ""
                        Next Index
                    End If
                Else
                    ' Parsed and stored before the range test, so an out-of-range entry is stored
                    ' briefly until the clear below re-fires this handler and resets it to 0.
                    SpanInputCheck.ImpLdDefLimit2(indx) = CSng(txtImpLdDefLim2(indx).Text)
                    ' The accepted range is 0 to 1000 inclusive: 250 is kept, while 1500 is
                    ' cleared with a message.
                    If SpanInputCheck.ImpLdDefLimit2(indx) >= 0 And SpanInputCheck.ImpLdDefLimit2(indx) <= 1000 Then
                        ' The flag is set once a box holding a value is left, so later span 1
                        ' values are not copied across by this handler.
                        If indx = 1 And NoImpLdDefLimit2Change = 0 And ExistingProjectComp = 0 Then
                            For Index As Short = 2 To SpanInputCheck.NoofSpans
                                SpanInputCheck.ImpLdDefLimit2(Index) = CSng(txtImpLdDefLim2(1).Text)
                                txtImpLdDefLim2(Index).Text = txtImpLdDefLim2(1).Text

                            Next Index
                        End If
                    Else
                        SpanInputCheck.msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Obsatra JalroLia® Slab Designer™")
                        txtImpLdDefLim2(indx).Text = ""
                        txtImpLdDefLim2(indx).Focus()
                        If indx = 1 And NoImpLdDefLimit2Change = 0 Then
                            For Index As Short = 2 To SpanInputCheck.NoofSpans
                                txtImpLdDefLim2(Index).Text = ""
                            Next Index
                        End If

                    End If

                End If

            End If

        Else
            ' An empty box stores 0 for the span. While span 1 is still mirrored, emptying it also
            ' empties spans 2 onward.
            SpanInputCheck.ImpLdDefLimit2(indx) = 0

            If indx = 1 And NoImpLdDefLimit2Change = 0 Then
                For Index As Short = 2 To SpanInputCheck.NoofSpans
                    txtImpLdDefLim2(Index).Text = ""

                Next Index
            End If
        End If

        Exit Sub
VBRigErrorRoutine:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    ''' <summary>
    ''' OldValue is only updated when the box holds text, so entering an empty box keeps the value
    ''' saved by the last box entered.
    ''' </summary>
    Private Sub txtImpLdDefLim2_Enter(sender As Object, e As EventArgs) Handles _txtImpLdDefLim2_10.Enter, _txtImpLdDefLim2_9.Enter, _txtImpLdDefLim2_8.Enter, _txtImpLdDefLim2_7.Enter, _txtImpLdDefLim2_6.Enter, _txtImpLdDefLim2_5.Enter, _txtImpLdDefLim2_4.Enter, _txtImpLdDefLim2_3.Enter, _txtImpLdDefLim2_2.Enter, _txtImpLdDefLim2_1.Enter

        Dim nam As String = "_txtImpLdDefLim2_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        If Len(txtImpLdDefLim2(indx).Text) > 0 Then
            OldValue = txtImpLdDefLim2(indx).Text
        End If

    End Sub
    ''' <summary>
    ''' Converts Enter into a Tab exactly as the strength boxes do, and suppresses the original key.
    ''' </summary>
    Private Sub txtimplddeflim2_KeyPress(sender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtImpLdDefLim2_10.KeyPress, _txtImpLdDefLim2_9.KeyPress, _txtImpLdDefLim2_8.KeyPress, _txtImpLdDefLim2_7.KeyPress, _txtImpLdDefLim2_6.KeyPress, _txtImpLdDefLim2_5.KeyPress, _txtImpLdDefLim2_4.KeyPress, _txtImpLdDefLim2_3.KeyPress, _txtImpLdDefLim2_2.KeyPress, _txtImpLdDefLim2_1.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Dim nam As String = "_txtImpLdDefLim2_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        If KeyAscii = 13 Then ' move to next input on enter as if it was tab
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Unlike strength, here the flag is set on Leave without any range check. For example, leaving
    ''' span 3 holding "250" is enough to stop span 1 values from being copied across.
    ''' </summary>
    Private Sub txtimplddeflim2_Leave(sender As Object, e As EventArgs) Handles _txtImpLdDefLim2_10.Leave, _txtImpLdDefLim2_9.Leave, _txtImpLdDefLim2_8.Leave, _txtImpLdDefLim2_7.Leave, _txtImpLdDefLim2_6.Leave, _txtImpLdDefLim2_5.Leave, _txtImpLdDefLim2_4.Leave, _txtImpLdDefLim2_3.Leave, _txtImpLdDefLim2_2.Leave, _txtImpLdDefLim2_1.Leave

        Dim nam As String = "_txtImpLdDefLim2_"
        Dim indx As Short = CInt(sender.name.substring(nam.Length, sender.name.length - nam.Length))

        If Len(txtImpLdDefLim2(indx).Text) > 0 Then
            NoImpLdDefLimit2Change = 1
        End If
    End Sub

#End Region
End Class
