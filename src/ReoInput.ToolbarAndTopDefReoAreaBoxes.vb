Partial Public Class ReoInput
	Inherits System.Windows.Forms.Form

	Private Sub txtPosReoStrength_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoStrength_1.Leave, _txtPosReoStrength_2.Leave, _txtPosReoStrength_3.Leave, _txtPosReoStrength_4.Leave, _txtPosReoStrength_5.Leave, _txtPosReoStrength_6.Leave, _txtPosReoStrength_7.Leave, _txtPosReoStrength_8.Leave, _txtPosReoStrength_9.Leave, _txtPosReoStrength_10.Leave
		Dim NamePrefix As String = "_txtPosReoStrength_"
		' The span number comes from the control name. For "_txtPosReoStrength_10" the text after
		' the 19-character prefix is "10". It is converted to Short, so a control name must end in
		' its span number.
		Dim Index As Short = eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)
		'  *** If cancel is selected in then go back to the calling form
		On Error GoTo TxtPosReoStrength_Err
		' A leading point gets a zero, so ".5" becomes "0.5".
		If Microsoft.VisualBasic.Left(txtPosReoStrength(Index).Text, 1) = "." Then txtPosReoStrength(Index).Text = "0" & txtPosReoStrength(Index).Text
		' Once span 1 has a value, span 1 changes lead to the copy prompt, not the blanking of
		' other spans.
		If Index = 1 And Len(txtPosReoStrength(Index).Text) > 0 Then
			NoPosReoStrengthChange = 1
		End If
		Exit Sub

TxtPosReoStrength_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

	End Sub
	Private Sub txtPosReoStrength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPosReoStrength_1.Validating, _txtPosReoStrength_2.Validating, _txtPosReoStrength_3.Validating, _txtPosReoStrength_4.Validating, _txtPosReoStrength_5.Validating, _txtPosReoStrength_6.Validating, _txtPosReoStrength_7.Validating, _txtPosReoStrength_8.Validating, _txtPosReoStrength_9.Validating, _txtPosReoStrength_10.Validating
		' Cancel is held locally and written back at TxtPosReoStrength_valid_Exit. Every path,
		' including the error path after SaveProject, must reach that label for a rejected entry
		' to keep focus.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim NamePrefix As String = "_txtPosReoStrength_"
		Dim Index As Short = eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)
		'  *** If cancel is selected in then go back to the calling form
		On Error GoTo TxtPosReoStrength_valid_Err
		Dim OKstrength As Short
		If Len(txtPosReoStrength(Index).Text) > 0 Then
			' Text that is not a number fails this conversion and goes to the error handler
			' instead of the range check.
			PosReoStrength(Index) = txtPosReoStrength(Index).Text
			' Accepted strength is 300 to 550 inclusive. An out-of-range value is blanked and
			' focus is kept.
			If PosReoStrength(Index) > 550 Or PosReoStrength(Index) < 300 Then
				msg = MsgBox("Strength must be between 300 and 550", MsgBoxStyle.OkOnly,
				  "Obsatra JalroLia® Slab Designer™")
				txtPosReoStrength(Index).Text = ""
				Cancel = True
				' If span 1 is rejected before it was ever accepted, the other spans are blanked
				' too.
				If Index = 1 And NoPosReoStrengthChange = 0 Then
					For i As Short = 2 To NoofSpans
						txtPosReoStrength(i).Text = ""
					Next i
				End If
			Else 'Strength is between 300 and 550 so ask about changing other strengths
				' The first valid span 1 entry only sets the flag. Later changes to span 1 that
				' differ from OldValue ask before copying to all spans.
				If NoPosReoStrengthChange = 1 And Index = 1 And NoofSpans > 1 Then

					If OldValue <> txtPosReoStrength(Index).Text Then
						OKstrength = MsgBox("Do you want all positive reo strengths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
						ForceMouseUp()
						If OKstrength = DialogResult.Yes Then
							For i As Short = 2 To NoofSpans
								txtPosReoStrength(i).Text = txtPosReoStrength(1).Text
							Next i
						End If
					End If
				Else
					If Index = 1 And Len(txtPosReoStrength(Index).Text) > 0 Then NoPosReoStrengthChange = 1
				End If
			End If
		End If
		GoTo TxtPosReoStrength_valid_Exit

' A "Cancel was selected." error ends quietly. Any other error is shown and the project is saved.
TxtPosReoStrength_valid_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			GoTo TxtPosReoStrength_valid_Exit
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

TxtPosReoStrength_valid_Exit:
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub toolSpanInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		'  *** If cancel is selected in then go back to the calling form
		On Error GoTo cmdSpanInput_Err
		' Moving focus to Button1 makes the text box being edited run its Validating and Leave
		' handlers before the reo values are checked. The empty If has no effect.
		Button1.Focus()
		If Button1.Focused Then
		Else
		End If
		' All "No...Change" flags are set to 1 so that validation fired while the form closes
		' cannot copy span 1 into, or clear, the other spans.
		toolItemClosed = True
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
		FntSize = 0
		CheckReoInput()
		' The form is left only when CheckReoInput leaves CheckedReo at 0.
		If CheckedReo = 0 Then
			Me.Close()
			If (NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0) Or (NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0) Then
			End If
			ReturnSpanInput()

		End If
		Exit Sub
cmdSpanInput_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

	End Sub
	Private Sub toolICS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		'  *** If cancel is selected in then go back to the calling form
		On Error GoTo imgICS_Err
		Button1.Focus()
		If Button1.Focused Then
		Else
		End If
		toolItemClosed = True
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
		FntSize = 0
		CheckReoInput()
		If CheckedReo = 0 Then
			' An existing composite input form is closed with InitializeCompositeInput cleared,
			' and a new instance replaces it.
			If CompositeInputForm IsNot Nothing Then
				InitializeCompositeInput = False
				CompositeInputForm.Close()
			End If
			Dim NewCompositeInput As New CompositeInput
			CompositeInputForm = NewCompositeInput
			CompositeInputForm.Show()
			If FormPointLoadForm IsNot Nothing Then
				InitializeFormPointload = False
				FormPointLoadForm.Close()
			End If
			Me.Close()
		End If
		Exit Sub
imgICS_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

	End Sub
	Private Sub toolFI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		'  *** If cancel is selected in then go back to the calling form
		On Error GoTo imgFI_Err
		Button1.Focus()
		If Button1.Focused Then
		Else
		End If
		toolItemClosed = True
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
		FntSize = 0
		CheckReoInput()
		If CheckedReo = 0 Then
			' An existing formwork form is shown again and its Load handler is rerun to refresh
			' it.
			If FormworkInputForm Is Nothing Then
				Dim NewFormworkInput As New FormworkInput
				FormworkInputForm = NewFormworkInput
				FormworkInputForm.Show()
				Me.Close()
			Else
				FormworkInputForm.Visible = True
				FormworkInputForm.FormworkInput_Load(Me, New System.EventArgs())
				Me.Close()
			End If
		End If
		Exit Sub
imgFI_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

	End Sub
	Private Sub toolPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPrint.Click
		Dim PrintedForms As String
		Button1.Focus()
		If Button1.Focused Then
		Else
		End If
		' The grey labels are printed white and reset to RGB 192,192,192 afterwards. The info box
		' is hidden only while printing.
		lblNegReoEffLHS.BackColor = System.Drawing.Color.White
		lblPosReoLHSDist.BackColor = System.Drawing.Color.White
		txtInputInfo.Visible = False
		lblProject.Focus()
		PrintedForms = ""
		' PrintedForms records whether BackToComposite was visible, so it is hidden for printing
		' and shown again only if it was visible before.
		If BackToComposite.Visible = True Then
			PrintedForms = PrintedForms & "1"
		End If
		If InStr(PrintedForms, "1") > 0 Then BackToComposite.Visible = False
		Print(Me)
		If InStr(PrintedForms, "1") > 0 Then BackToComposite.Visible = True
		lblNegReoEffLHS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		lblPosReoLHSDist.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		txtInputInfo.Visible = True
	End Sub

	Private Sub toolCompositeCalcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Span As Short

		On Error GoTo cmdAnalCalcs_Err
		Button1.Focus()
		If Button1.Focused Then
		Else

		End If
		' Only span 1 and the last span are checked for concrete density and strength.
		If NoofSpans > 0 Then 'Allows access with the previous project concrete density and strength still displayed
			If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then
				If ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then
					' With a fire period, the last span must have an FER strength.
					If FireResPeriod = 0 Or (FireResPeriod > 0 And FERStrength(NoofSpans) > 0) Then

						' The output form is created here if none exists, with
						' InitializeCompAnalOutput cleared first.
						If CompAnalOutputForm Is Nothing Then
							InitializeCompAnalOutput = False
							Dim NewCompAnalOutput As New CompAnalOutput
							CompAnalOutputForm = NewCompAnalOutput
						End If
						If NoofSpans > 1 Then
							' Negative reo is indexed by support. Only supports 2 and NoofSpans
							' are checked for completeness before the analysis runs.
							If NegReoStrength(2) > 0 And NegReoStrength(NoofSpans) > 0 And NegReoCentre(2) > 0 And NegReoCentre(NoofSpans) > 0 Then
								OKDuctility = 1
								If FireResPeriod > 0 Then
									'If Ductility class = low. not sut6able for Class 5
									For Span = 2 To NoofSpans
										If NegReoDuctility(Span) = "Low" Then OKDuctility = 0
									Next Span
								End If
								If OKDuctility = 1 Then
									ShowCompositeinput = 0
									CompositeCalculations.CALCkcs()
									' A support with zero width takes its negative reo values from
									' the nearest interior support. This happens after CALCkcs and
									' before AnalyseSlab, so the Neg arrays must hold NoofSpans +
									' 1 entries, one per support.
									If SupportWidth(1) = 0 Then 'Extrapolate 1st neg reo to inside face of support 0
										NegReoStrength(1) = NegReoStrength(2)
										NegReoDuctility(1) = NegReoDuctility(2)
										NegReoCentre(1) = NegReoCentre(2)
									End If
									If SupportWidth(NoofSpans + 1) = 0 Then 'Assume zero side support cantilever, therefore zero width, otherwise user must enter it
										NegReoStrength(NoofSpans + 1) = NegReoStrength(NoofSpans)
										NegReoDuctility(NoofSpans + 1) = NegReoDuctility(NoofSpans)
										NegReoCentre(NoofSpans + 1) = NegReoCentre(NoofSpans)
									End If


									BendingDesign = False 'Initialize for shear connectors
									PreparePictureTypes()
									CompositeCalculations.AnalyseSlab()
									Me.Close()
								Else
									msg = MsgBox("Ductility class of negative reinforcement must be Normal. Go to Composite Input and Choose Reinforcement Input", MsgBoxStyle.OkOnly,
							  "Obsatra JalroLia® Slab Designer™")
								End If
							Else
								msg = MsgBox("Reinforcement information not complete. Go to Composite Input and Choose Reinforcement Input", MsgBoxStyle.OkOnly,
							  "Obsatra JalroLia® Slab Designer™")
							End If
						Else
							ShowCompositeinput = 0
							CompositeCalculations.CALCkcs()
							BendingDesign = False 'Initialize for shear connectors
							PreparePictureTypes()
							CompositeCalculations.AnalyseSlab()
							Me.Close()
						End If
					Else
						msg = MsgBox("Fire reinforcement information not complete. Go to Composite Input and Choose Reinforcement Input", MsgBoxStyle.OkOnly,
							  "Obsatra JalroLia® Slab Designer™")
					End If
				Else
					msg = MsgBox("Composite slab information not complete. Go to Composite Input.", MsgBoxStyle.OkOnly,
							  "Obsatra JalroLia® Slab Designer™")
				End If
			Else
				msg = MsgBox("Concrete density not known. Go to Formwork Input.", MsgBoxStyle.OkOnly,
							  "Obsatra JalroLia® Slab Designer™")
			End If
		Else
			msg = MsgBox("Span information not complete. Enter details into the fields provided .", MsgBoxStyle.OkOnly,
			 "Obsatra JalroLia® Slab Designer™")
		End If
		' These steps run whether or not the analysis ran, including after a message.
		If CompAnalOutputForm IsNot Nothing Then
			CompAnalOutputForm.panelCover.Visible = False
			CompAnalOutputForm.Refresh()
		End If
		SpanInformationForm.Visible = False
		SpanInformationForm.SpanInformationFormClosing()
		Exit Sub
cmdAnalCalcs_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

	End Sub
	Private Sub txttopdefReoArea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtTopDefReoArea_1.TextChanged, _txtTopDefReoArea_2.TextChanged, _txtTopDefReoArea_3.TextChanged, _txtTopDefReoArea_4.TextChanged, _txtTopDefReoArea_5.TextChanged, _txtTopDefReoArea_6.TextChanged, _txtTopDefReoArea_7.TextChanged, _txtTopDefReoArea_8.TextChanged, _txtTopDefReoArea_9.TextChanged, _txtTopDefReoArea_10.TextChanged
		Dim NamePrefix As String = "_txtTopDefReoArea_"
		Dim Index As Short = eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)
		'  *** If cancel is selected in then go back to the calling form
		On Error GoTo txtTopDefReoArea_Err
		Dim i As Short
		If Len(txtTopDefReoArea(Index).Text) > 0 Then
			' A lone "-" is rejected at once. A lone "." is let through as the start of a decimal
			' and is not stored until a digit follows.
			If txtTopDefReoArea(Index).Text = "-" Then
				msg = MsgBox("Area must be positive", MsgBoxStyle.OkOnly,
	"Obsatra JalroLia® Slab Designer™")
				txtTopDefReoArea(Index).Text = ""
				txtTopDefReoArea(Index).Focus()
				If Index = 1 And NoTopDefReoAreaChange = 0 Then
					For i = 2 To NoofSpans
						txtTopDefReoArea(i).Text = ""
					Next i
				End If
			ElseIf Not IsNumeric(txtTopDefReoArea(Index).Text) And txtTopDefReoArea(Index).Text <> "." Then
				msg = MsgBox("Area must be a number", MsgBoxStyle.OkOnly,
	"Obsatra JalroLia® Slab Designer™")
				txtTopDefReoArea(Index).Text = ""
				txtTopDefReoArea(Index).Focus()
				If Index = 1 And NoTopDefReoAreaChange = 0 Then
					For i = 2 To NoofSpans
						txtTopDefReoArea(i).Text = ""
					Next i
				End If
			Else
				If txtTopDefReoArea(Index).Text <> "." Then TopDefReoArea(Index) = txtTopDefReoArea(Index).Text
				' Accepted area is 0 to 5000 inclusive.
				If txtTopDefReoArea(Index).Text <> "." And TopDefReoArea(Index) >= 0 And TopDefReoArea(Index) <= 5000 Then
					If NoTopDefReoAreaChange = 0 Then OldValue = txtTopDefReoArea(Index).Text
					' TextChanged fires on every keystroke, so span 1 is copied as it is typed.
					' Typing "12" writes "1" and then "12" to spans 2..NoofSpans. Each copy fires
					' that box's own TextChanged with an index other than 1, so the copy does not
					' recurse.
					If Index = 1 And NoTopDefReoAreaChange = 0 And ExistingProjectReo = 0 Then
						For i = 2 To NoofSpans
							TopDefReoArea(i) = txtTopDefReoArea(1).Text
							txtTopDefReoArea(i).Text = txtTopDefReoArea(1).Text
						Next i
					End If
				Else
					If txtTopDefReoArea(Index).Text <> "." Then
						msg = MsgBox("Area must be between 0 and 5000", MsgBoxStyle.OkOnly,
		"Obsatra JalroLia® Slab Designer™")
						txtTopDefReoArea(Index).Text = ""
						txtTopDefReoArea(Index).Focus()
						If Index = 1 And NoTopDefReoAreaChange = 0 Then
							For i = 2 To NoofSpans
								txtTopDefReoArea(i).Text = ""
							Next i
						End If
					End If
				End If
			End If
		Else
			' An empty box counts as zero area. Emptying span 1 before the flag is set also
			' empties and zeroes the other spans.
			TopDefReoArea(Index) = 0
			If Index = 1 And NoTopDefReoAreaChange = 0 Then
				For i = 2 To NoofSpans
					txtTopDefReoArea(i).Text = ""
					TopDefReoArea(i) = 0
				Next i
			End If
			TopDefReoArea(Index) = 0
		End If
		Exit Sub

txtTopDefReoArea_Err:
		'If the error is due to a Cancel being selected in then Exit Sub, this does not use SpanInputError
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		End If
		'Other wise display the error message on the screen.
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()

	End Sub
	Private Sub txttopdefReoArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtTopDefReoArea_1.Enter, _txtTopDefReoArea_2.Enter, _txtTopDefReoArea_3.Enter, _txtTopDefReoArea_4.Enter, _txtTopDefReoArea_5.Enter, _txtTopDefReoArea_6.Enter, _txtTopDefReoArea_7.Enter, _txtTopDefReoArea_8.Enter, _txtTopDefReoArea_9.Enter, _txtTopDefReoArea_10.Enter
		Dim NamePrefix As String = "_txtTopDefReoArea_"
		Dim Index As Short = eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)
		' OldValue is only updated from a non-empty box, so an empty box leaves the previous value
		' in place.
		If Len(txtTopDefReoArea(Index).Text) > 0 Then OldValue = txtTopDefReoArea(Index).Text
	End Sub
	Private Sub txttopdefReoArea_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtTopDefReoArea_1.KeyPress, _txtTopDefReoArea_2.KeyPress, _txtTopDefReoArea_3.KeyPress, _txtTopDefReoArea_4.KeyPress, _txtTopDefReoArea_5.KeyPress, _txtTopDefReoArea_6.KeyPress, _txtTopDefReoArea_7.KeyPress, _txtTopDefReoArea_8.KeyPress, _txtTopDefReoArea_9.KeyPress, _txtTopDefReoArea_10.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim NamePrefix As String = "_txtTopDefReoArea_"
		Dim Index As Short = eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)
		' Return moves to the next field. KeyAscii 0 then marks the key handled so no character is
		' inserted.
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
