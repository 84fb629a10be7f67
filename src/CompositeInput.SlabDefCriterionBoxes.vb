' Handles the per-span short-term factor and slab deflection criterion text boxes, numbered 1 to
' 10, and finds each box's span index from the digits after the control-name prefix. Box 1 acts as
' the master. While NoSlabDefCriterionChange is 0, TextChanged copies box 1's value to spans 2
' through NoofSpans. Once a flag is set, the Validating handlers instead compare against OldValue,
' which Enter records, and ask before copying. TextChanged checks and normalises the entry
' according to SpanInputCheck.DesignStandard, stores it in SpanInputCheck's per-span arrays, and
' shows or hides the reinforcement, point/line and calculate controls. Every error handler treats
' an error whose text is "Cancel was selected." as harmless; any other error is displayed and then
' the project is saved.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    'end variable list

    Private Sub txtShortTermFac_Leave(eventSender As System.Object, eventArgs As System.EventArgs) _
 Handles _txtShortTermFac_10.Leave, _txtShortTermFac_9.Leave, _txtShortTermFac_8.Leave, _txtShortTermFac_7.Leave, _txtShortTermFac_6.Leave, _txtShortTermFac_5.Leave,
         _txtShortTermFac_4.Leave, _txtShortTermFac_3.Leave, _txtShortTermFac_2.Leave, _txtShortTermFac_1.Leave

        ' The span index is the text after the prefix: "_txtShortTermFac_10" has 19 characters and
        ' the prefix has 17, so Substring(17, 2) gives "10" and the index is 10.
        Dim strControlName As String = "_txtShortTermFac_"
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))

        ' Once box 1 holds text, the flag is set. WinForms raises Leave before Validating, so the
        ' Validating handler for the same focus change already sees the flag and takes its
        ' prompting branch.
        If Indexvariable = 1 And Len(txtShortTermFac(Indexvariable).Text) > 0 Then
            NoShortTermFacChange = 1
        End If

    End Sub

    ''' <summary>
    ''' Offers to copy a changed span-1 short-term factor to every other span, but only after
    ''' NoShortTermFacChange has been set and only when there is more than one span.
    ''' </summary>
    Private Sub txtShortTermFac_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
	Handles _txtShortTermFac_10.Validating, _txtShortTermFac_9.Validating, _txtShortTermFac_8.Validating, _txtShortTermFac_7.Validating, _txtShortTermFac_6.Validating, _txtShortTermFac_5.Validating, _txtShortTermFac_4.Validating, _txtShortTermFac_3.Validating, _txtShortTermFac_2.Validating, _txtShortTermFac_1.Validating
        ' Holds the incoming Cancel value so that the error path can write it back unchanged.
        Dim cancel As Boolean = eventArgs.Cancel
        Dim Index1 As Short
        Dim strControlName As String = "_txtShortTermFac_"
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))
        On Error GoTo ErrLabel
        ' VB's And does not short-circuit, so every operand is evaluated. The prompt needs the
        ' flag, box 1 and at least two spans; any other case falls to the Else branch below.
        If NoShortTermFacChange = 1 And Indexvariable = 1 And SpanInputCheck.NoofSpans > 1 Then
            ' OldValue is a form-level value shared with the Enter handlers, so an unchanged entry
            ' produces no prompt.
            If OldValue <> txtShortTermFac(Indexvariable).Text Then 'changed
                ' The MsgBoxResult is stored in the Short Index1, which is then reused as the loop
                ' counter below.
                Index1 = MsgBox("Do you want all short term factors to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                If Index1 = MsgBoxResult.Yes Then
                    ' Copying only to the Text of boxes 2 through NoofSpans leaves boxes beyond
                    ' the span count untouched.
                    For Index1 = 2 To SpanInputCheck.NoofSpans 'Index1 = 2 To max number of spans
                        txtShortTermFac(Index1).Text = txtShortTermFac(1).Text
                    Next
                End If
            End If
        Else
            ' Same rule as the Leave handler: the first non-empty validation of box 1 arms the
            ' prompt for later edits.
            If Indexvariable = 1 And Len(txtShortTermFac(Indexvariable).Text) > 0 Then
                NoShortTermFacChange = 1
            End If
        End If
        Exit Sub
ErrLabel:
        ' The error text is compared, not the error number. A match is ignored silently; anything
        ' else is shown and is followed by SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
        ' Reached only through the error path. It writes back the Cancel value captured on entry,
        ' so the handler never blocks focus from leaving.
        eventArgs.Cancel = cancel
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. It normalises or rejects the deflection criterion, stores it for
    ''' the span, and refreshes the dependent panels and the calculate button.
    ''' </summary>
    Private Sub txtSlabDefCriterion_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) _
 Handles _txtSlabDefCriterion_10.TextChanged, _txtSlabDefCriterion_9.TextChanged, _txtSlabDefCriterion_8.TextChanged, _txtSlabDefCriterion_7.TextChanged, _txtSlabDefCriterion_6.TextChanged, _txtSlabDefCriterion_5.TextChanged,
        _txtSlabDefCriterion_4.TextChanged, _txtSlabDefCriterion_3.TextChanged, _txtSlabDefCriterion_2.TextChanged, _txtSlabDefCriterion_1.TextChanged

        Dim Index3 As Short
        Dim strControlName As String = "_txtSlabDefCriterion_"
        ' With the 21-character prefix, "_txtSlabDefCriterion_3" gives Substring(21, 1) = "3".
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))
        On Error GoTo ErrLabel

        ' An empty box exits at once. This also ends the nested TextChanged that follows whenever
        ' this handler clears a box itself.
        If Len(txtSlabDefCriterion(Indexvariable).Text) < 1 Then
            Exit Sub
        End If

        ' For the "AS" standard the criterion is a word, not a number. Any other standard takes
        ' the numeric branch further down.
        If SpanInputCheck.DesignStandard = "AS" Then
            ' Only the first letter decides: "t" or "tot" both become "Total". Assigning Text
            ' raises TextChanged again for this box, and that nested call runs this branch with
            ' the full word.
            If Microsoft.VisualBasic.Left(txtSlabDefCriterion(Indexvariable).Text, 1) = "t" Or Microsoft.VisualBasic.Left(txtSlabDefCriterion(Indexvariable).Text, 1) = "T" Then
                txtSlabDefCriterion(Indexvariable).Text = "Total"
                ' The point/line frame needs span 1's imposed load, concrete strength and
                ' deflection limit all filled in.
                If txtImposedLoad(1).Text <> "" And txtConcStrength(1).Text <> "" And txtSlabDefLimit(1).Text <> "" Then
                    frmPointLine.Visible = True
                Else
                    frmPointLine.Visible = False
                End If
                ' Reinforcement controls need span 1's imposed load and concrete strength. With
                ' one span only the ReoInput button is shown; with several spans the frame is
                ' shown too.
                If txtImposedLoad(1).Text <> "" And txtConcStrength(1).Text <> "" Then 'reinf
                    If SpanInputCheck.NoofSpans > 1 Then 'span arrangement > 1
                        frmReo.Visible = True
                        ReoInput.Visible = True
                        ' The quick choice selects combo entry 0 and shows one negative
                        ' reinforcement box for all spans, prefilled from NegReoCentre(2) when
                        ' that value is positive.
                        If SpanInputCheck.ReoQuickChoice = True Then
                            cmbDefineReo.SelectedIndex = 0
                            lblNegReoCentreAll.Visible = True
                            txtNegReoCentreAll.Visible = True
                            ReoInput.Text = "Check/Add Reo"
                            If SpanInputCheck.NegReoCentre(2) > 0 Then
                                txtNegReoCentreAll.Text = SpanInputCheck.NegReoCentre(2)
                            Else
                                txtNegReoCentreAll.Text = ""
                            End If
                        Else 'nominate reo
                            cmbDefineReo.SelectedIndex = 1
                            lblNegReoCentreAll.Visible = False
                            txtNegReoCentreAll.Visible = False
                            ReoInput.Visible = True
                            ReoInput.Text = "Reo Input >>"
                        End If

                    Else 'span arrangement
                        frmReo.Visible = False
                        ReoInput.Visible = True
                    End If
                Else
                    frmReo.Visible = False
                    ReoInput.Visible = False
                End If
                ' FormStartCompInput = 1 marks the first time the form is filled; any later value
                ' counts as a change.
                If SpanInputCheck.FormStartCompInput > 1 Then 'changed
                    NoSlabDefLimitChange = 1
                End If

                ' On the first fill an empty limit box gets the default for "Total": 250 is stored
                ' in SlabDefLimit and written to the box. The Incremental branch uses 500.
                If SpanInputCheck.FormStartCompInput = 1 And txtSlabDefLimit(Indexvariable).Text = "" Then 'form first time filled

                    SpanInputCheck.SlabDefLimit(Indexvariable) = 250

                End If
                If SpanInputCheck.FormStartCompInput = 1 And txtSlabDefLimit(Indexvariable).Text = "" Then 'form first time filled
                    txtSlabDefLimit(Indexvariable).Text = "250"
                End If
                ' Box 1's word is copied to SpanInputCheck and to boxes 2 through NoofSpans. With
                ' one span, For 2 To 1 runs zero times. Focus then moves on to span 1's limit box.
                If Indexvariable = 1 And NoSlabDefCriterionChange = 0 Then
                    For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                        SpanInputCheck.SlabDefCriterion(Index3) = txtSlabDefCriterion(1).Text
                        txtSlabDefCriterion(Index3).Text = txtSlabDefCriterion(1).Text
                    Next
                    If Indexvariable = 1 And SpanInputCheck.DesignStandard = "AS" Then
                        txtSlabDefLimit(Indexvariable).Focus()
                    End If
                End If

            ElseIf Microsoft.VisualBasic.Left(txtSlabDefCriterion(Indexvariable).Text, 1) = "i" Or Microsoft.VisualBasic.Left(txtSlabDefCriterion(Indexvariable).Text, 1) = "I" Then
                ' Same panel logic as "Total". The differences are which flag is set, the default
                ' limit of 500, and the ExistingProjectComp test before copying.
                txtSlabDefCriterion(Indexvariable).Text = "Incremental"
                If txtImposedLoad(1).Text <> "" And txtConcStrength(1).Text <> "" And txtSlabDefLimit(1).Text <> "" Then
                    frmPointLine.Visible = True
                Else
                    frmPointLine.Visible = False
                End If
                If txtImposedLoad(1).Text <> "" And txtConcStrength(1).Text <> "" Then  'check reo input
                    If SpanInputCheck.NoofSpans > 1 Then 'span arrangement > 1
                        frmReo.Visible = True
                        ReoInput.Visible = True
                        If SpanInputCheck.ReoQuickChoice = True Then
                            cmbDefineReo.SelectedIndex = 0
                            lblNegReoCentreAll.Visible = True
                            txtNegReoCentreAll.Visible = True
                            ReoInput.Text = "Check/Add Reo"
                            If SpanInputCheck.NegReoCentre(2) > 0 Then
                                txtNegReoCentreAll.Text = SpanInputCheck.NegReoCentre(2)
                            Else
                                txtNegReoCentreAll.Text = ""
                            End If
                        Else 'nominate reo
                            cmbDefineReo.SelectedIndex = 1
                            lblNegReoCentreAll.Visible = False
                            txtNegReoCentreAll.Visible = False
                            ReoInput.Visible = True
                            ReoInput.Text = "Reo Input >>"
                        End If

                    Else 'span arrangement = 1
                        frmReo.Visible = False
                        ReoInput.Visible = True
                    End If
                Else
                    frmReo.Visible = False
                    ReoInput.Visible = False
                End If
                ' In this branch the criterion flag is set only when DesignStandardChange is 0, so
                ' the first fill after a standard change still copies box 1 to the other spans.
                If SpanInputCheck.FormStartCompInput > 1 And SpanInputCheck.DesignStandardChange = 0 Then 'changed
                    NoSlabDefCriterionChange = 1
                End If
                If SpanInputCheck.FormStartCompInput = 1 And txtSlabDefLimit(Indexvariable).Text = "" Then 'form first time filled
                    SpanInputCheck.SlabDefLimit(Indexvariable) = 500
                End If

                If SpanInputCheck.FormStartCompInput = 1 And txtSlabDefLimit(Indexvariable).Text = "" Then 'form first time filled

                    txtSlabDefLimit(Indexvariable).Text = "500"
                End If
                ' The extra ExistingProjectComp = 0 test keeps per-span values that were loaded
                ' with an existing project.
                If Indexvariable = 1 And NoSlabDefCriterionChange = 0 And ExistingProjectComp = 0 Then
                    For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                        SpanInputCheck.SlabDefCriterion(Index3) = txtSlabDefCriterion(1).Text
                        txtSlabDefCriterion(Index3).Text = txtSlabDefCriterion(1).Text
                    Next

                End If
            Else
                'display condition message
                SpanInputCheck.msg = MsgBox("Input must be Total or Incremental", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ' Clearing the box triggers a nested TextChanged that exits at the empty check.
                ' The storing step below then blanks SlabDefCriterion for this span and hides the
                ' panels.
                txtSlabDefCriterion(Indexvariable).Text = ""

            End If

        Else 'eurocode values
            If Len(txtSlabDefCriterion(Indexvariable).Text) > 0 Then
                ' A lone "-" is rejected as soon as it is typed, so a negative number cannot be
                ' started. From master box 1 this also clears boxes 2 through NoofSpans.
                If txtSlabDefCriterion(Indexvariable).Text = "-" Then
                    SpanInputCheck.msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtSlabDefCriterion(Indexvariable).Text = ""
                    txtSlabDefCriterion(Indexvariable).Focus()
                    If Indexvariable = 1 And NoSlabDefCriterionChange = 0 Then
                        For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                            txtSlabDefCriterion(Index3).Text = ""
                        Next
                    End If
                Else
                    ' IsNumeric rejects text such as "12a": the box is cleared and refocused, and
                    ' a master box 1 also clears the other spans.
                    If Not IsNumeric(txtSlabDefCriterion(Indexvariable).Text) Then
                        SpanInputCheck.msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtSlabDefCriterion(Indexvariable).Text = ""
                        txtSlabDefCriterion(Indexvariable).Focus()
                        If Indexvariable = 1 And NoSlabDefCriterionChange = 0 Then
                            For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                                txtSlabDefCriterion(Index3).Text = ""
                            Next
                        End If
                    Else
                        ' The value is stored as a Single in ImpLoadDefLimit before the range
                        ' test, so an out-of-range number is written briefly before the box is
                        ' cleared.
                        SpanInputCheck.ImpLoadDefLimit(Indexvariable) = CType(txtSlabDefCriterion(Indexvariable).Text, Single)
                        ' The accepted range is 0 to 1000 inclusive. For example, 250 typed into
                        ' box 1 of a new project is copied to every span, and then the flag stops
                        ' later keystrokes from copying again.
                        If CType(txtSlabDefCriterion(Indexvariable).Text, Single) >= 0 And CType(txtSlabDefCriterion(Indexvariable).Text, Single) <= 1000 Then
                            If Indexvariable = 1 And NoSlabDefCriterionChange = 0 And ExistingProjectComp = 0 Then
                                For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                                    SpanInputCheck.ImpLoadDefLimit(Index3) = CType(txtSlabDefCriterion(1).Text, Single)
                                    txtSlabDefCriterion(Index3).Text = txtSlabDefCriterion(1).Text
                                Next
                                NoSlabDefCriterionChange = 1
                            End If
                        Else
                            ' A value such as 1500 ends here: a message is shown, the box is
                            ' cleared and refocused, and the other spans are cleared when this is
                            ' master box 1.
                            SpanInputCheck.msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            txtSlabDefCriterion(Indexvariable).Text = ""
                            txtSlabDefCriterion(Indexvariable).Focus()
                            If Indexvariable = 1 And NoSlabDefCriterionChange = 0 Then
                                For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                                    txtSlabDefCriterion(Index3).Text = ""
                                Next
                            End If
                        End If
                    End If
                End If
            Else
                If Indexvariable = 1 And NoSlabDefCriterionChange = 0 Then
                    For Index3 = 2 To SpanInputCheck.NoofSpans 'Index3 = 2 To max number of spans
                        txtSlabDefCriterion(Index3).Text = ""
                    Next
                End If
            End If


        End If


        ' "AS" stores the text and "BS" stores a Single. Other standards keep only the value
        ' stored at the numeric check above.
        If Len(txtSlabDefCriterion(Indexvariable).Text) > 0 Then
            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.SlabDefCriterion(Indexvariable) = txtSlabDefCriterion(Indexvariable).Text
            End If
            If SpanInputCheck.DesignStandard = "BS" Then
                SpanInputCheck.ImpLoadDefLimit(Indexvariable) = CType(txtSlabDefCriterion(Indexvariable).Text, Single)
            End If
        Else
            ' An emptied box blanks the stored criterion and hides the point/line frame, the
            ' reinforcement frame and the ReoInput button.
            SpanInputCheck.SlabDefCriterion(Indexvariable) = ""
            If txtSlabDefCriterion(Indexvariable).Text = "" Then
                frmPointLine.Visible = False
            End If
            frmReo.Visible = False
            ReoInput.Visible = False
        End If

        ' With several spans the calculate button also needs NegReoCentre(2) > 0. This handler
        ' only ever shows the button and never hides it.
        If SpanInputCheck.NoofSpans > 1 Then
            If SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.NegReoCentre(2) > 0 And SpanInputCheck.ImposedLoad(1) > 0 Then
                CompositeCalc.Visible = True
            End If
        End If

        ' With a single span no reinforcement value is required before calculating.
        If SpanInputCheck.NoofSpans = 1 Then
            If SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.ImposedLoad(1) > 0 Then
                CompositeCalc.Visible = True
            End If
        End If

        Exit Sub
ErrLabel:
        ' Same error policy as the other handlers: "Cancel was selected." is ignored, and any
        ' other error is shown and followed by SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then

        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Records the entry value for the Validating comparison. An empty box leaves the previous
    ''' OldValue in place, which may have been recorded from another box.
    ''' </summary>
    Private Sub txtSlabDefCriterion_Enter(eventSender As System.Object, eventArgs As System.EventArgs) _
 Handles _txtSlabDefCriterion_10.Enter, _txtSlabDefCriterion_9.Enter, _txtSlabDefCriterion_8.Enter, _txtSlabDefCriterion_7.Enter, _txtSlabDefCriterion_6.Enter, _txtSlabDefCriterion_5.Enter,
         _txtSlabDefCriterion_4.Enter, _txtSlabDefCriterion_3.Enter, _txtSlabDefCriterion_2.Enter, _txtSlabDefCriterion_1.Enter

        Dim strControlName As String = "_txtSlabDefCriterion_"
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))

        If Len(txtSlabDefCriterion(Indexvariable).Text) > 0 Then
            OldValue = txtSlabDefCriterion(Indexvariable).Text
        End If

    End Sub

    Private Sub txtSlabDefCriterion_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) _
 Handles _txtSlabDefCriterion_10.KeyPress, _txtSlabDefCriterion_9.KeyPress, _txtSlabDefCriterion_8.KeyPress, _txtSlabDefCriterion_7.KeyPress, _txtSlabDefCriterion_6.KeyPress, _txtSlabDefCriterion_5.KeyPress,
        _txtSlabDefCriterion_4.KeyPress, _txtSlabDefCriterion_3.KeyPress, _txtSlabDefCriterion_2.KeyPress, _txtSlabDefCriterion_1.KeyPress

        ' Enter (ASCII 13) is turned into a Tab press through SendKeys, and KeyAscii 0 marks the
        ' key as handled so no character reaches the box.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim strControlName As String = "_txtSlabDefCriterion_"
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        ' Every other key is passed on unchanged.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Only computes the index and tests the length, so leaving the box changes no state.
    ''' </summary>
    Private Sub txtSlabDefCriterion_Leave(eventSender As System.Object, eventArgs As System.EventArgs) _
 Handles _txtSlabDefCriterion_10.Leave, _txtSlabDefCriterion_9.Leave, _txtSlabDefCriterion_8.Leave, _txtSlabDefCriterion_7.Leave, _txtSlabDefCriterion_6.Leave, _txtSlabDefCriterion_5.Leave,
        _txtSlabDefCriterion_4.Leave, _txtSlabDefCriterion_3.Leave, _txtSlabDefCriterion_2.Leave, _txtSlabDefCriterion_1.Leave

        Dim strControlName As String = "_txtSlabDefCriterion_"
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))

        If Len(txtSlabDefCriterion(Indexvariable).Text) > 0 Then

        End If


    End Sub

    ''' <summary>
    ''' Asks whether a changed span-1 criterion should apply to all spans, then rechecks whether the
    ''' calculate button can be shown.
    ''' </summary>
    Private Sub txtSlabDefCriterion_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) _
	Handles _txtSlabDefCriterion_10.Validating, _txtSlabDefCriterion_9.Validating, _txtSlabDefCriterion_8.Validating, _txtSlabDefCriterion_7.Validating, _txtSlabDefCriterion_6.Validating, _txtSlabDefCriterion_5.Validating, _txtSlabDefCriterion_4.Validating, _txtSlabDefCriterion_3.Validating, _txtSlabDefCriterion_2.Validating, _txtSlabDefCriterion_1.Validating
        ' Does nothing until InitializeCompositeInput is True, so validation during form setup
        ' neither prompts nor sets the flag.
        If InitializeCompositeInput = False Then Exit Sub
        Dim cancel As Boolean = eventArgs.Cancel
        Dim Index1 As Short
        Dim strControlName As String = "_txtSlabDefCriterion_"
        Dim Indexvariable As Short = CInt(eventSender.name.substring(strControlName.Length, eventSender.name.length - strControlName.Length))
        On Error GoTo ErrLabel
        ' The prompt appears only after an earlier validation has set the flag, and only for box 1
        ' with more than one span.
        If NoSlabDefCriterionChange = 1 And Indexvariable = 1 And SpanInputCheck.NoofSpans > 1 Then
            If OldValue <> txtSlabDefCriterion(Indexvariable).Text Then
                Index1 = MsgBox("Do you want all deflection criteria to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                If Index1 = MsgBoxResult.Yes Then
                    For Index1 = 2 To SpanInputCheck.NoofSpans 'Index1 = 2 To max number of spans
                        txtSlabDefCriterion(Index1).Text = txtSlabDefCriterion(1).Text
                    Next
                End If
            End If
        Else
            ' Any other validation sets the flag. From then on TextChanged no longer copies box 1
            ' automatically, and later changes go through the prompt.
            NoSlabDefCriterionChange = 1
        End If


        ' The calculate-button test is repeated here so the button reflects values copied by the
        ' prompt.
        If SpanInputCheck.NoofSpans > 1 Then
            If SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.NegReoCentre(2) > 0 And SpanInputCheck.ImposedLoad(1) > 0 Then
                CompositeCalc.Visible = True
            End If
        End If

        If SpanInputCheck.NoofSpans = 1 Then
            If SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.ImposedLoad(1) > 0 Then
                CompositeCalc.Visible = True
            End If
        End If
        Exit Sub

ErrLabel:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
        ' Reached only through the error path; it restores the incoming Cancel value so focus is
        ' never held in the box.
        eventArgs.Cancel = cancel
    End Sub
End Class
