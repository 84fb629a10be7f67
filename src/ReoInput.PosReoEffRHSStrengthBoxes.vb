' Handles the per-span positive reinforcement boxes on this form: the left-hand effective
' distance, the right-hand effective distance and the strength. Each handler gets the span number
' from the numeric suffix of the sender's control name, and uses it to index both the text box
' array and the matching value array. TextChanged checks every edit, stores valid numbers in
' PosReoEffRHS or PosReoStrength, and copies span 1 to spans 2 through NoofSpans until span 1 has
' been committed. Enter records OldValue. Leave pads a leading "." and sets the span-1 No…Change
' flag. Validating compares against OldValue and offers to copy a changed span-1 value, so the
' flags and OldValue depend on the Enter, TextChanged, Leave, Validating order.
Option Strict Off
Option Explicit On
Partial Public Class ReoInput
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs when focus leaves a left-hand distance box, before its Validating handler. Setting
	''' NoPosReoEffLHSChange here is what lets Validating treat later edits of span 1 as changes to
	''' a committed value.
	''' </summary>
	Private Sub txtPosReoEffLHS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffLHS_10.Leave, _txtPosReoEffLHS_9.Leave, _txtPosReoEffLHS_8.Leave, _txtPosReoEffLHS_7.Leave, _txtPosReoEffLHS_6.Leave, _txtPosReoEffLHS_5.Leave, _txtPosReoEffLHS_4.Leave, _txtPosReoEffLHS_3.Leave, _txtPosReoEffLHS_2.Leave, _txtPosReoEffLHS_1.Leave
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffLHS_"
		Dim Indx As String
		Indx = eventSender.name
		' The span number is the name text after the 17-character prefix, so "_txtPosReoEffLHS_10"
		' gives 10. This runs before On Error, so a name without a numeric suffix raises an
		' unhandled error rather than reaching ErrHandler.
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		On Error GoTo ErrHandler
		
		
		' A value such as ".25" becomes "0.25". Assigning Text raises the box's TextChanged again
		' with the padded value.
		If Microsoft.VisualBasic.Left(txtPosReoEffLHS(Index).Text, 1) = "." Then txtPosReoEffLHS(Index).Text = "0" & txtPosReoEffLHS(Index).Text
		If Index = 1 And Len(txtPosReoEffLHS(Index).Text) > 0 Then NoPosReoEffLHSChange = 1
		' Under the "AS" standard, leaving any box hides all four reinforcement pictures. Enter
		' shows the one picture that matches the box.
		If DesignStandard = "AS" Then
			PicReoNegLHS.Visible = False
			PicReoNegRHS.Visible = False
			PicReoPosLHS.Visible = False
			PicReoPosRHS.Visible = False
		End If
		
		Exit Sub
ErrHandler: 
		' A cancel error is ignored quietly. Any other error shows its text, then an advice
		' message, then saves the project through SaveProject.
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	Private Sub txtPosReoEffLHS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPosReoEffLHS_10.Validating, _txtPosReoEffLHS_9.Validating, _txtPosReoEffLHS_8.Validating, _txtPosReoEffLHS_7.Validating, _txtPosReoEffLHS_6.Validating, _txtPosReoEffLHS_5.Validating, _txtPosReoEffLHS_4.Validating, _txtPosReoEffLHS_3.Validating, _txtPosReoEffLHS_2.Validating, _txtPosReoEffLHS_1.Validating
		' Cancel is written back only on the error path. The normal path exits with
		' eventArgs.Cancel unchanged, so this handler does not hold focus in the box.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffLHS_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		
		On Error GoTo ErrHandler
		'code for length>0
		If Len(txtPosReoEffLHS(Index).Text) > 0 Then
			' The prompt needs all three: span 1 already committed by Leave, more than one span,
			' and text that differs from OldValue. For example, OldValue "150", new text "200" and
			' NoofSpans 3 give a prompt, and Yes writes "200" into boxes 2 and 3.
			If NoPosReoEffLHSChange = 1 And Index = 1 And NoofSpans > 1 Then
				If OldValue<>txtPosReoEffLHS(Index).Text 
					Dim YesNo As Short
					YesNo = MsgBox("Do you want all effective distances of positive reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
					ForceMouseUp()
					If YesNo = MsgBoxResult.Yes Then 
						Dim I As Short
						For I = 2 To NoofSpans
							txtPosReoEffLHS(I).Text = txtPosReoEffLHS(1).Text
						Next I
					End If
				End If
			End If
		End If
		
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
			
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Runs on every edit, so partial input is checked one character at a time. A lone "-" or a
	''' non-number is rejected, but a lone "." is let through as the start of a decimal. Numbers are
	''' stored and then checked against 0 to SpanLength(Index). Clearing the box re-enters this
	''' handler with empty text, and that path resets the stored value to 0.
	''' </summary>
	Private Sub txtPosReoEffRHS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffRHS_10.TextChanged, _txtPosReoEffRHS_9.TextChanged, _txtPosReoEffRHS_8.TextChanged, _txtPosReoEffRHS_7.TextChanged, _txtPosReoEffRHS_6.TextChanged, _txtPosReoEffRHS_5.TextChanged, _txtPosReoEffRHS_4.TextChanged, _txtPosReoEffRHS_3.TextChanged, _txtPosReoEffRHS_2.TextChanged, _txtPosReoEffRHS_1.TextChanged
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffRHS_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		Dim I As Short
		On Error GoTo ErrHandler
		If Len(txtPosReoEffRHS(Index).Text) > 0 Then
			If txtPosReoEffRHS(Index).Text = "-" Then
				msg = MsgBox("Distance must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtPosReoEffRHS(Index).Text = ""
				txtPosReoEffRHS(Index).Focus()
				' Until span 1 is committed, the other spans mirror it, so rejecting span 1 also
				' empties them.
				If Index = 1 And NoPosReoEffRHSChange = 0 Then
					For I = 2 To NoofSpans
						txtPosReoEffRHS(I).Text = ""
					Next I
				End If
			ElseIf Not ((IsNumeric(txtPosReoEffRHS(Index).Text)) Or txtPosReoEffRHS(Index).Text = ".") Then 
				msg = MsgBox("Distance must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtPosReoEffRHS(Index).Text = ""
				txtPosReoEffRHS(Index).Focus()
				If Index = 1 And NoPosReoEffRHSChange = 0 Then
					For I = 2 To NoofSpans
						txtPosReoEffRHS(I).Text = ""
					Next I
				End If
			Else
				' Assigned by implicit conversion, with Option Strict Off, before the range check.
				' An out-of-range value stays in PosReoEffRHS only until the clearing below
				' re-enters this handler and zeroes it.
				If txtPosReoEffRHS(Index).Text <> "." Then PosReoEffRHS(Index) = txtPosReoEffRHS(Index).Text
				' The range is inclusive. With SpanLength(2) at 4500, "4500" is accepted and
				' "5000" brings up the message and clears box 2.
				If (txtPosReoEffRHS(Index).Text <> ".") And (PosReoEffRHS(Index) >= 0.0#) And (PosReoEffRHS(Index) <= SpanLength(Index)) Then 
					' Once span 1 is committed, its OldValue keeps the value captured on Enter.
					' That keeps the comparison in Validating against the value before editing
					' began.
					If Index <> 1 Or NoPosReoEffRHSChange = 0 Then OldValue = txtPosReoEffRHS(Index).Text
					' Copying happens only for span 1 before commit and when ExistingProjectReo is
					' 0. Each Text assignment raises box I's own TextChanged, which validates the
					' copy against SpanLength(I).
					If Index = 1 And NoPosReoEffRHSChange = 0 And ExistingProjectReo = 0 Then
						For I = 2 To NoofSpans
							PosReoEffRHS(I) = txtPosReoEffRHS(1).Text
							txtPosReoEffRHS(I).Text = txtPosReoEffRHS(1).Text
						Next I
					End If
				Else
					If txtPosReoEffRHS(Index).Text <> "." Then 
						msg = MsgBox("Distance must be between 0 and span length", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						txtPosReoEffRHS(Index).Text = ""
						txtPosReoEffRHS(Index).Focus()
						If Index = 1 And NoPosReoEffRHSChange = 0 Then
							For I = 2 To NoofSpans
								txtPosReoEffRHS(I).Text = ""
							Next I
						End If
					End If
				End If
			End If
			
		Else
			' An empty box counts as distance 0. For uncommitted span 1, every other span is
			' emptied and zeroed as well.
			PosReoEffRHS(Index) = 0
			If Index = 1 And NoPosReoEffRHSChange = 0 Then
				For I = 2 To NoofSpans
					txtPosReoEffRHS(I).Text = ""
					PosReoEffRHS(I) = 0
				Next I
			End If
			PosReoEffRHS(Index) = 0
		End If
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	''' <summary>
	''' Captures the current text before the user edits it. Validating later compares against it to
	''' decide whether to offer copying to all spans.
	''' </summary>
	Private Sub txtPosReoEffRHS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffRHS_10.Enter, _txtPosReoEffRHS_9.Enter, _txtPosReoEffRHS_8.Enter, _txtPosReoEffRHS_7.Enter, _txtPosReoEffRHS_6.Enter, _txtPosReoEffRHS_5.Enter, _txtPosReoEffRHS_4.Enter, _txtPosReoEffRHS_3.Enter, _txtPosReoEffRHS_2.Enter, _txtPosReoEffRHS_1.Enter
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffRHS_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		If Len(txtPosReoEffRHS(Index).Text) > 0 Then OldValue = txtPosReoEffRHS(Index).Text
		If DesignStandard = "AS" Then
			PicReoNegLHS.Visible = False
			PicReoNegRHS.Visible = False
			PicReoPosLHS.Visible = False
			PicReoPosRHS.Visible = True
		End If
	End Sub
	Private Sub txtPosReoEffRHS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtPosReoEffRHS_10.KeyPress, _txtPosReoEffRHS_9.KeyPress, _txtPosReoEffRHS_8.KeyPress, _txtPosReoEffRHS_7.KeyPress, _txtPosReoEffRHS_6.KeyPress, _txtPosReoEffRHS_5.KeyPress, _txtPosReoEffRHS_4.KeyPress, _txtPosReoEffRHS_3.KeyPress, _txtPosReoEffRHS_2.KeyPress, _txtPosReoEffRHS_1.KeyPress
		' The Enter key is turned into a Tab through SendKeys and then swallowed: the character is
		' set to 0 and Handled is set to true. As a result, pressing Enter moves focus on and
		' fires Leave and Validating.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffRHS_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	Private Sub txtPosReoEffRHS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffRHS_10.Leave, _txtPosReoEffRHS_9.Leave, _txtPosReoEffRHS_8.Leave, _txtPosReoEffRHS_7.Leave, _txtPosReoEffRHS_6.Leave, _txtPosReoEffRHS_5.Leave, _txtPosReoEffRHS_4.Leave, _txtPosReoEffRHS_3.Leave, _txtPosReoEffRHS_2.Leave, _txtPosReoEffRHS_1.Leave
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffRHS_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		On Error GoTo ErrHandler
		If Microsoft.VisualBasic.Left(txtPosReoEffRHS(Index).Text, 1) = "." Then txtPosReoEffRHS(Index).Text = "0" & txtPosReoEffRHS(Index).Text
		' From here on, edits to span 1 no longer auto-copy in TextChanged and go through the
		' prompt in Validating instead.
		If Index = 1 And Len(txtPosReoEffRHS(Index).Text) > 0 Then NoPosReoEffRHSChange = 1
		If DesignStandard = "AS" Then
			PicReoNegLHS.Visible = False
			PicReoNegRHS.Visible = False
			PicReoPosLHS.Visible = False
			PicReoPosRHS.Visible = False
		End If
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	Private Sub txtPosReoEffRHS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPosReoEffRHS_10.Validating, _txtPosReoEffRHS_9.Validating, _txtPosReoEffRHS_8.Validating, _txtPosReoEffRHS_7.Validating, _txtPosReoEffRHS_6.Validating, _txtPosReoEffRHS_5.Validating, _txtPosReoEffRHS_4.Validating, _txtPosReoEffRHS_3.Validating, _txtPosReoEffRHS_2.Validating, _txtPosReoEffRHS_1.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoEffRHS_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		
		On Error GoTo ErrHandler
		'code for length>0
		If Len(txtPosReoEffRHS(Index).Text) > 0 Then
			' This is the same prompt as the left-hand validator. Answering Yes sets each box's
			' Text, so TextChanged range-checks every copied value against its own span length.
			If NoPosReoEffRHSChange = 1 And Index = 1 And NoofSpans > 1 Then
				If OldValue<>txtPosReoEffRHS(Index).Text 
					Dim YesNo As Short
					YesNo = MsgBox("Do you want all effective distances of positive reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
					ForceMouseUp()
					If YesNo = MsgBoxResult.Yes Then 
						Dim I As Short
						For I = 2 To NoofSpans
							txtPosReoEffRHS(I).Text = txtPosReoEffRHS(1).Text
						Next I
					End If
				End If
			Else
				' When span 1's right-hand distance does not lead to a prompt, a non-empty
				' strength box 1 is marked committed. After that, later strength edits in span 1
				' stop auto-copying to the other spans.
				If Index = 1 And Len(txtPosReoStrength(Index).Text) > 0 Then NoPosReoStrengthChange = 1
			End If
		End If
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
			
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Same checks as the distance boxes, but the value is converted to a whole number with CShort.
	''' The 300 to 550 range check waits until the text has at least 3 characters, so "3" and "30"
	''' pass silently while typing. "299" and "5000" are rejected. A value too large for CShort goes
	''' to ErrHandler.
	''' </summary>
	Private Sub txtPosReoStrength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoStrength_10.TextChanged, _txtPosReoStrength_9.TextChanged, _txtPosReoStrength_8.TextChanged, _txtPosReoStrength_7.TextChanged, _txtPosReoStrength_6.TextChanged, _txtPosReoStrength_5.TextChanged, _txtPosReoStrength_4.TextChanged, _txtPosReoStrength_3.TextChanged, _txtPosReoStrength_2.TextChanged, _txtPosReoStrength_1.TextChanged
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoStrength_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		Dim I As Short
		On Error GoTo ErrHandler
		If Len(txtPosReoStrength(Index).Text) > 0 Then
			If txtPosReoStrength(Index).Text = "-" Then
				msg = MsgBox("strength must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtPosReoStrength(Index).Text = ""
				txtPosReoStrength(Index).Focus()
				If Index = 1 And NoPosReoStrengthChange = 0 Then
					For I = 2 To NoofSpans
						txtPosReoStrength(I).Text = ""
					Next I
				End If
			ElseIf Not ((IsNumeric(txtPosReoStrength(Index).Text)) Or txtPosReoStrength(Index).Text = ".") Then 
				msg = MsgBox("strength must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtPosReoStrength(Index).Text = ""
				txtPosReoStrength(Index).Focus()
				If Index = 1 And NoPosReoStrengthChange = 0 Then
					For I = 2 To NoofSpans
						txtPosReoStrength(I).Text = ""
					Next I
				End If
			Else
				' Stored before the length test, so a one- or two-character entry such as "40"
				' stays in PosReoStrength as 40 without any range message.
				If txtPosReoStrength(Index).Text <> "." Then PosReoStrength(Index) = CShort(txtPosReoStrength(Index).Text)
				If Len(txtPosReoStrength(Index).Text) >= 3 Then
					If txtPosReoStrength(Index).Text <> "." And PosReoStrength(Index) >= 300 And PosReoStrength(Index) <= 550 Then 
						' Unlike the distance handler, OldValue is updated here only while the
						' strength flag is 0, for every span index, not just span 1.
						If NoPosReoStrengthChange = 0 Then OldValue = txtPosReoStrength(Index).Text
						If Index = 1 And NoPosReoStrengthChange = 0 And ExistingProjectReo = 0 Then
							For I = 2 To NoofSpans
								PosReoStrength(I) = CShort(txtPosReoStrength(1).Text)
								txtPosReoStrength(I).Text = txtPosReoStrength(1).Text
							Next I
						End If
					Else
						If txtPosReoStrength(Index).Text <> "." Then 
							msg = MsgBox("strength must be between 300 and 550", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							txtPosReoStrength(Index).Text = ""
							txtPosReoStrength(Index).Focus()
							If Index = 1 And NoPosReoStrengthChange = 0 Then
								For I = 2 To NoofSpans
									txtPosReoStrength(I).Text = ""
								Next I
							End If
						End If
					End If
				End If
			End If
		Else
			' An empty strength box gives strength 0. For uncommitted span 1, this also empties
			' and zeroes every other span.
			PosReoStrength(Index) = 0
			If Index = 1 And NoPosReoStrengthChange = 0 Then
				For I = 2 To NoofSpans
					txtPosReoStrength(I).Text = ""
					PosReoStrength(I) = 0
				Next I
			End If
			PosReoStrength(Index) = 0
		End If
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	''' <summary>
	''' Records OldValue only and, unlike the distance Enter handler, changes no picture visibility.
	''' </summary>
	Private Sub txtPosReoStrength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoStrength_10.Enter, _txtPosReoStrength_9.Enter, _txtPosReoStrength_8.Enter, _txtPosReoStrength_7.Enter, _txtPosReoStrength_6.Enter, _txtPosReoStrength_5.Enter, _txtPosReoStrength_4.Enter, _txtPosReoStrength_3.Enter, _txtPosReoStrength_2.Enter, _txtPosReoStrength_1.Enter
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoStrength_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		If Len(txtPosReoStrength(Index).Text) > 0 Then OldValue = txtPosReoStrength(Index).Text
	End Sub
	''' <summary>
	''' Same Enter-to-Tab handling as the distance boxes, so pressing Enter moves focus out and
	''' fires the Leave and Validating handlers.
	''' </summary>
	Private Sub txtPosReoStrength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtPosReoStrength_10.KeyPress, _txtPosReoStrength_9.KeyPress, _txtPosReoStrength_8.KeyPress, _txtPosReoStrength_7.KeyPress, _txtPosReoStrength_6.KeyPress, _txtPosReoStrength_5.KeyPress, _txtPosReoStrength_4.KeyPress, _txtPosReoStrength_3.KeyPress, _txtPosReoStrength_2.KeyPress, _txtPosReoStrength_1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short
		Dim Prefix As String = "_txtPosReoStrength_"
		Dim Indx As String
		Indx = eventSender.name
		Index = CShort(Indx.Substring(Prefix.Length, Indx.Length - Prefix.Length))
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
End Class
