' Handles the per-span input boxes for a second imposed-load deflection limit, the imposed load
' and kcs. Each handler gets its span number from the digits after the control-name prefix.
' TextChanged checks the entry and stores it in the ImposedLoad or kcs array. While a change flag
' is still unset, a span-1 entry is also copied to the other spans. Enter records the box's text
' in the shared OldValue. Validating compares the box against OldValue and asks whether span 1's
' value should go to every span, while Leave and KeyPress tidy the entry and move focus.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math

Partial Public Class CompositeInput
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Checks the stored ImpLdDefLimit2 value for the span rather than the box text. An
	''' out-of-range value clears the box and cancels validation, so focus stays on the box.
	''' </summary>
	Private Sub txtImpLdDefLim2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtImpLdDefLim2_10.Validating, _txtImpLdDefLim2_9.Validating, _txtImpLdDefLim2_8.Validating, _txtImpLdDefLim2_7.Validating, _txtImpLdDefLim2_6.Validating, _txtImpLdDefLim2_5.Validating, _txtImpLdDefLim2_4.Validating, _txtImpLdDefLim2_3.Validating, _txtImpLdDefLim2_2.Validating, _txtImpLdDefLim2_1.Validating
        ' Every handler that has this guard does nothing until InitializeCompositeInput is True.
        If Not InitializeCompositeInput Then Exit Sub

		' The flag is copied so the error path can still write it back at EventExitSub.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim CtlName As String = "_txtImpLdDefLim2_"
		' The span number is whatever follows the 17-character prefix, e.g. "_txtImpLdDefLim2_7"
		' gives "7" and so 7, and "_txtImpLdDefLim2_10" gives 10.
		Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

		Dim i, result As Short


      On Error Goto ErrHandler

		' Or evaluates both sides, and the bounds are inclusive at the top, so 0 and 1001 are
		' rejected while 1 and 1000 pass.
		If ImpLdDefLimit2(Index) <= 0 Or ImpLdDefLimit2(Index) > 1000 Then

			msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OKOnly, "Obsatra JalroLia® Slab Designer™")
			txtImpLdDefLim2(Index).Text = ""
			Cancel = True

		Else
			' The first validation sets NoImpLdDefLimit2Change to 1 without asking anything. The
			' same happens whenever the box is not span 1 or there is only one span. Only later
			' edits to span 1 bring up the prompt.
			If (NoImpLdDefLimit2Change = 1) And (Index = 1) And (NoofSpans > 1) Then
				' OldValue is the shared text held from entering a box, so the prompt appears only
				' when span 1's text has changed since then.
				If OldValue <> txtImpLdDefLim2(Index).Text Then
					result = MsgBox("Do you want all deflection limits to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
					Call ForceMouseUp()
					If result = MsgBoxResult.Yes Then
						' Copies the text rather than the array values, leaving each span's box to
						' update its own data.
						For i = 2 To NoofSpans
							txtImpLdDefLim2(i).Text = txtImpLdDefLim2(1).Text
						Next i
					End If
				End If
			Else
				NoImpLdDefLimit2Change = 1
			End If
		End If
		
		GoTo EventExitSub

ErrHandler: 
        ' A "Cancel was selected." error exits quietly. Any other error shows its message and
        ' saves the project, then still reaches EventExitSub so the Cancel flag is written back.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo EventExitSub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

EventExitSub: 
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Runs on every keystroke, so partial entries such as "." must pass without error. A rejected
    ''' entry clears the box, and that clearing fires this handler again with empty text.
    ''' </summary>
    Private Sub txtImposedLoad_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtImposedLoad_10.TextChanged, _txtImposedLoad_8.TextChanged, _txtImposedLoad_7.TextChanged, _txtImposedLoad_6.TextChanged, _txtImposedLoad_4.TextChanged, _txtImposedLoad_3.TextChanged, _txtImposedLoad_2.TextChanged, _txtImposedLoad_1.TextChanged, _txtImposedLoad_5.TextChanged, _txtImposedLoad_9.TextChanged
        If Not InitializeCompositeInput Then Exit Sub

		Dim CtlName As String = "_txtImposedLoad_"
		Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        On Error GoTo ErrHandler

		Dim i As Short
        If Len(txtImposedLoad(Index).Text) > 0 Then
            ' A lone "-" is the start of a negative number, so it is refused at once instead of
            ' waiting for digits.
            If txtImposedLoad(Index).Text = "-" Then
                msg = MsgBox("Load must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtImposedLoad(Index).Text = ""
                txtImposedLoad(Index).Focus()
                If (Index = 1) And (NoImposedLoadChange = False) Then
                    For i = 2 To NoofSpans
                        txtImposedLoad(i).Text = ""
                    Next i
                End If
            ElseIf Not IsNumeric(txtImposedLoad(Index).Text) And txtImposedLoad(Index).Text <> "." Then
                msg = MsgBox("Load must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtImposedLoad(Index).Text = ""
                txtImposedLoad(Index).Focus()
                If (Index = 1) And (NoImposedLoadChange = False) Then
                    For i = 2 To NoofSpans
                        txtImposedLoad(i).Text = ""
                    Next i
                End If
            Else
                ' The value is stored before the range check. An entry of 60 sets ImposedLoad to
                ' 60, then the box is cleared, and the re-entered handler's empty branch resets it
                ' to 0.
                If txtImposedLoad(Index).Text <> "." Then ImposedLoad(Index) = CSng(txtImposedLoad(Index).Text)
                If txtImposedLoad(Index).Text <> "." Then
                    If ImposedLoad(Index) >= 0 And ImposedLoad(Index) <= 50 Then
                        ' The point/line load frame appears only once span 1 has a concrete
                        ' strength, a slab deflection criterion and a slab deflection limit.
                        If txtConcStrength(1).Text <> "" And txtSlabDefCriterion(1).Text <> "" And txtSlabDefLimit(1).Text <> "" Then
                            frmPointLine.Visible = True
                        Else
                            frmPointLine.Visible = False
                        End If
                        If txtConcStrength(1).Text <> "" And txtSlabDefCriterion(1).Text <> "" Then
                            ' The reinforcement frame is used only for continuous slabs, with more
                            ' than one span. A single-span slab hides the frame but keeps the
                            ' ReoInput button visible.
                            If NoofSpans > 1 Then
                                frmReo.Visible = True
                                ReoInput.Visible = True
                                ' With ReoQuickChoice the first combo choice is selected and one
                                ' negative centre reo field is shown. That field is prefilled from
                                ' NegReoCentre(2) only when it is positive.
                                If ReoQuickChoice Then
                                    cmbDefineReo.SelectedIndex = 0
                                    lblNegReoCentreAll.Visible = True
                                    txtNegReoCentreAll.Visible = True
                                    ReoInput.Text = "Check/Add Reo"
                                    If NegReoCentre(2) > 0 Then
                                        txtNegReoCentreAll.Text = NegReoCentre(2)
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
                        ' While NoImposedLoadChange is still unset and the project is new, span
                        ' 1's value is mirrored to spans 2 to NoofSpans. Each assigned Text
                        ' re-enters this handler for that span. Once Validating sets the flag to 1
                        ' it no longer compares equal to False, so mirroring stops.
                        If (Index = 1) And (NoImposedLoadChange = False) And (ExistingProjectComp = False) Then
                            For i = 2 To NoofSpans
                                ImposedLoad(i) = CSng(txtImposedLoad(1).Text)
                                txtImposedLoad(i).Text = txtImposedLoad(1).Text
                            Next i
                        End If
                    Else
                        msg = MsgBox("load must be between 0 and 50", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtImposedLoad(Index).Text = ""
                        txtImposedLoad(Index).Focus()
                        ' Clearing an out-of-range span 1 entry also clears the mirrored spans, so
                        ' no copied value is left behind.
                        If (Index = 1) And (NoImposedLoadChange = False) Then
                            For i = 2 To NoofSpans
                                txtImposedLoad(i).Text = ""
                            Next i
                        End If
                    End If
                End If
            End If
        Else
            If txtImposedLoad(Index).Text = "" Then frmPointLine.Visible = False
            ' An empty box counts as zero load and hides the reinforcement controls until a load
            ' is entered again.
            ImposedLoad(Index) = 0
            ' Emptying span 1 empties the other spans too while mirroring is still on.
            If (Index = 1) And (NoImposedLoadChange = False) Then
                For i = 2 To NoofSpans
                    txtImposedLoad(i).Text = ""
                Next i
            End If
            frmReo.Visible = False
            ReoInput.Visible = False
        End If
		
		Exit Sub
		
ErrHandler: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' OldValue is only overwritten when the box has text. Entering an empty box leaves the
    ''' previous box's value in place for the next Validating comparison.
    ''' </summary>
    Private Sub txtImposedLoad_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtImposedLoad_10.Enter, _txtImposedLoad_8.Enter, _txtImposedLoad_7.Enter, _txtImposedLoad_6.Enter, _txtImposedLoad_4.Enter, _txtImposedLoad_3.Enter, _txtImposedLoad_2.Enter, _txtImposedLoad_1.Enter, _txtImposedLoad_5.Enter, _txtImposedLoad_9.Enter
        Dim CtlName As String = "_txtImposedLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        If Len(txtImposedLoad(Index).Text) > 0 Then OldValue = txtImposedLoad(Index).Text
    End Sub
    ''' <summary>
    ''' Enter (13) is turned into a Tab to move to the next box. It is then replaced by Chr(0) and
    ''' marked handled so no character is inserted.
    ''' </summary>
    Private Sub txtImposedLoad_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtImposedLoad_10.KeyPress, _txtImposedLoad_8.KeyPress, _txtImposedLoad_7.KeyPress, _txtImposedLoad_6.KeyPress, _txtImposedLoad_4.KeyPress, _txtImposedLoad_3.KeyPress, _txtImposedLoad_2.KeyPress, _txtImposedLoad_1.KeyPress, _txtImposedLoad_5.KeyPress, _txtImposedLoad_9.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim CtlName As String = "_txtImposedLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Turns ".5" into "0.5" when focus leaves. The text change fires TextChanged, which parses the
    ''' completed number.
    ''' </summary>
    Private Sub txtImposedLoad_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtImposedLoad_10.Leave, _txtImposedLoad_8.Leave, _txtImposedLoad_7.Leave, _txtImposedLoad_6.Leave, _txtImposedLoad_4.Leave, _txtImposedLoad_3.Leave, _txtImposedLoad_2.Leave, _txtImposedLoad_1.Leave, _txtImposedLoad_5.Leave, _txtImposedLoad_9.Leave
        If Not InitializeCompositeInput Then Exit Sub
        Dim CtlName As String = "_txtImposedLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        If VB.Left(txtImposedLoad(Index).Text, 1) = "." Then txtImposedLoad(Index).Text = "0" & txtImposedLoad(Index).Text
    End Sub
    ''' <summary>
    ''' Follows the deflection-limit Validating pattern without a range check, since TextChanged
    ''' already rejects loads outside 0 to 50.
    ''' </summary>
    Private Sub txtImposedLoad_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtImposedLoad_10.Validating, _txtImposedLoad_8.Validating, _txtImposedLoad_7.Validating, _txtImposedLoad_6.Validating, _txtImposedLoad_4.Validating, _txtImposedLoad_3.Validating, _txtImposedLoad_2.Validating, _txtImposedLoad_1.Validating, _txtImposedLoad_5.Validating, _txtImposedLoad_9.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CtlName As String = "_txtImposedLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        Dim i, result As Short


        On Error GoTo ErrHandler

        ' The first validation of any imposed-load box only sets NoImposedLoadChange to 1. That
        ' stops TextChanged mirroring, so later span-1 changes reach other spans only when the
        ' user answers Yes.
        If (NoImposedLoadChange = 1) And (Index = 1) And (NoofSpans > 1) Then
            If OldValue <> txtImposedLoad(Index).Text Then
                result = MsgBox("Do you want all imposed load values to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                Call ForceMouseUp()
                If result = MsgBoxResult.Yes Then
                    For i = 2 To NoofSpans
                        txtImposedLoad(i).Text = txtImposedLoad(1).Text
                    Next i
                End If
            End If
        Else
            NoImposedLoadChange = 1
        End If

        GoTo EventExitSub

ErrHandler: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo EventExitSub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

EventExitSub: 
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Follows the imposed-load TextChanged pattern for kcs, accepting 0 to 2. It does not touch
    ''' the load or reinforcement frames.
    ''' </summary>
    Private Sub txtkcs_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtkcs_10.TextChanged, _txtkcs_9.TextChanged, _txtkcs_8.TextChanged, _txtkcs_7.TextChanged, _txtkcs_6.TextChanged, _txtkcs_5.TextChanged, _txtkcs_4.TextChanged, _txtkcs_3.TextChanged, _txtkcs_2.TextChanged, _txtkcs_1.TextChanged
        If Not InitializeCompositeInput Then Exit Sub

		Dim CtlName As String = "_txtkcs_"
		Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        On Error GoTo ErrHandler

		Dim i As Short
        If Len(txtkcs(Index).Text) > 0 Then
            If (txtkcs(Index).Text = "-") Then
                msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtkcs(Index).Text = ""
                txtkcs(Index).Focus()
                If (Index = 1) And (NokcsChange = False) Then
                    For i = 2 To NoofSpans
                        txtkcs(i).Text = ""
                    Next i
                End If
            ElseIf Not IsNumeric(txtkcs(Index).Text) And txtkcs(Index).Text <> "." Then
                msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtkcs(Index).Text = ""
                txtkcs(Index).Focus()
                If (Index = 1) And (NokcsChange = False) Then
                    For i = 2 To NoofSpans
                        txtkcs(i).Text = ""
                    Next i
                End If
            Else
                ' The CSng round trip normalises the entry, e.g. "01.50" becomes "1.5". It is
                ' skipped while the text ends in "." or is a decimal ending in "0", so that "1." and
                ' "1.0" can still be typed before the further decimals.
                If txtkcs(Index).Text <> "." And VB.Right(txtkcs(Index).Text, 1) <> "." And Not (InStr(txtkcs(Index).Text, ".") > 0 And VB.Right(txtkcs(Index).Text, 1) = "0") Then txtkcs(Index).Text = CStr(CSng(txtkcs(Index).Text))
                ' As with the load, the value is stored before the range check. An out-of-range
                ' entry is then cleared, and the empty branch resets kcs to 0.
                If txtkcs(Index).Text <> "." Then kcs(Index) = CSng(txtkcs(Index).Text)
                If txtkcs(Index).Text <> "." Then
                    If kcs(Index) >= 0 And kcs(Index) <= 2 Then
                        ' Mirroring happens once: NokcsChange is set to 1 straight after the copy.
                        ' Typing "1.5" in span 1 copies 1 to every span on the first keystroke,
                        ' and "1." and "1.5" then change span 1 only.
                        If (Index = 1) And (NokcsChange = False) And ExistingProjectComp = False Then
                            For i = 2 To NoofSpans
                                kcs(i) = kcs(1)
                                ' The CSng round trip gives the copies the same normalised form
                                ' the span-1 box gets.
                                txtkcs(i).Text = CStr(CSng(txtkcs(1).Text))
                            Next i
                            NokcsChange = 1
                        End If
                    Else
                        ' The message refers to the inclusive range, so 0 and 2 are both accepted.
                        msg = MsgBox("Value must be between 0 and 2", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtkcs(Index).Text = ""
                        txtkcs(Index).Focus()
                        If (Index = 1) And (NokcsChange = False) Then
                            For i = 2 To NoofSpans
                                txtkcs(i).Text = ""
                            Next i
                        End If
                    End If
                End If
            End If
        Else
            ' An empty kcs box counts as zero.
            kcs(Index) = 0
            ' Clearing span 1 clears the other spans while mirroring is still on.
            If (Index = 1) And (NokcsChange = False) Then
                For i = 2 To NoofSpans
                    txtkcs(i).Text = ""
                Next i
            End If
        End If

        Exit Sub

ErrHandler: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' Records the text for comparison like the imposed-load Enter handler. An empty box leaves
    ''' OldValue unchanged.
    ''' </summary>
    Private Sub txtkcs_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtkcs_10.Enter, _txtkcs_9.Enter, _txtkcs_8.Enter, _txtkcs_7.Enter, _txtkcs_6.Enter, _txtkcs_5.Enter, _txtkcs_4.Enter, _txtkcs_3.Enter, _txtkcs_2.Enter, _txtkcs_1.Enter
        Dim CtlName As String = "_txtkcs_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        If Len(txtkcs(Index).Text) > 0 Then OldValue = txtkcs(Index).Text
    End Sub
    ''' <summary>
    ''' Turns Enter into a Tab in the same way as the imposed-load boxes.
    ''' </summary>
    Private Sub txtkcs_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtkcs_10.KeyPress, _txtkcs_9.KeyPress, _txtkcs_8.KeyPress, _txtkcs_7.KeyPress, _txtkcs_6.KeyPress, _txtkcs_5.KeyPress, _txtkcs_4.KeyPress, _txtkcs_3.KeyPress, _txtkcs_2.KeyPress, _txtkcs_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim CtlName As String = "_txtkcs_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This handler has no InitializeCompositeInput guard, so the "0" prefix is added even while
    ''' that flag is False.
    ''' </summary>
    Private Sub txtkcs_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtkcs_10.Leave, _txtkcs_9.Leave, _txtkcs_8.Leave, _txtkcs_7.Leave, _txtkcs_6.Leave, _txtkcs_5.Leave, _txtkcs_4.Leave, _txtkcs_3.Leave, _txtkcs_2.Leave, _txtkcs_1.Leave
        Dim CtlName As String = "_txtkcs_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))

        ' A leading "." gets a "0" in front, e.g. ".75" becomes "0.75", which re-enters
        ' TextChanged.
        If VB.Left(txtkcs(Index).Text, 1) = "." Then txtkcs(Index).Text = "0" & txtkcs(Index).Text
        ' Leaving span 1 with any text sets NokcsChange. After that, span-1 kcs edits are no
        ' longer copied to the other spans.
        If Index = 1 And Len(txtkcs(Index).Text) > 0 Then
            NokcsChange = 1
        End If
    End Sub
End Class
