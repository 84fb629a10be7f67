' Handles the left-hand deck overhang boxes for spans 1 to 10 and the right-hand deck-end boxes on
' the span input form, checking each entry against the support width and keeping the diagram in
' step. Enter saves the box's current value in OldOverhang, and Validating later compares against
' it to tell whether the overhang changed before offering to copy it to matching overhangs.
' Validating can clear a bad entry and cancel the focus change, and it switches the internal end
' support flag for the span on or off. Each handler redraws through SpanInputCheck.DrawInput only
' when the shared LHSValid, RHSValid and "No...Change" flags all say the inputs are settled.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class SpanInformation
	Inherits System.Windows.Forms.Form
	
	Private Sub txtLHSDeckOverhang_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLHSDeckOverhang_10.Enter, _txtLHSDeckOverhang_9.Enter, _txtLHSDeckOverhang_8.Enter, _txtLHSDeckOverhang_7.Enter, _txtLHSDeckOverhang_6.Enter, _txtLHSDeckOverhang_5.Enter, _txtLHSDeckOverhang_4.Enter, _txtLHSDeckOverhang_3.Enter, _txtLHSDeckOverhang_2.Enter, _txtLHSDeckOverhang_1.Enter
		
		Dim VBRtnName As String = "_txtLHSDeckOverhang_"
		' The span number comes from the control name after the 20-character prefix, so
		' "_txtLHSDeckOverhang_7" gives 7; the same parsing is repeated in every handler below.
		Dim Index As Short = CInt(eventSender.name.substring(VBRtnName.length, eventSender.name.length - VBRtnName.length))
		
		On Error GoTo ErasePanelError
		' Nothing can be drawn until the number of spans is known, so the user is sent back to
		' that box unless the form is printing span information.
		If txtNoofSpans.Text = "" Then
			SpanInputCheck.msg = VB.MsgBox("No of spans must be entered first", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
			If SpanInputCheck.PrintSpanInfo = 0 Then
				txtNoofSpans.Focus()
			End If
		ElseIf Len(txtLHSDeckOverhang(Index).Text) = 0 Then
			Picture1.Image = Nothing
			If Index = 1 Then
				DrawEndLeft()
			Else
				DrawIntLeft()
			End If
		Else
			If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
				SpanInputCheck.SpanInputChanged = True
				
				' With band beams shown, the full deck is drawn only once every span has a band
				' beam depth and both overhangs filled in. An incomplete set leaves the picture as
				' it is when NoBandBeamDepthChange is 1, and clears it when that flag is 0.
				If txtBandBeamDepth(1).Visible = True Then
					If NoBandBeamDepthChange = 1 Then
						Dim CanDrawDeck As Boolean
						CanDrawDeck = True
						For spanNo As Integer = 1 To SpanInputCheck.NoofSpans
							If Len(txtBandBeamDepth(spanNo).Text) = 0 Then CanDrawDeck = False
							If Len(txtRHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
							If Len(txtLHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
						Next 
						If CanDrawDeck Then SpanInputCheck.DrawInput()
					ElseIf NoBandBeamDepthChange = 0 Then 
						Dim CanDrawDeck As Boolean
						CanDrawDeck = True
						For spanNo As Integer = 1 To SpanInputCheck.NoofSpans
							If Len(txtBandBeamDepth(spanNo).Text) = 0 Then CanDrawDeck = False
							If Len(txtRHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
							If Len(txtLHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
						Next 
						If CanDrawDeck Then
							SpanInputCheck.DrawInput()
						Else
							Picture1.Image = Nothing
						End If
					End If
					
				Else
					SpanInputCheck.DrawInput()
				End If
			Else
				If Index = 1 Then
					DrawEndLeft()
				Else
					DrawIntLeft()
				End If
			End If
			
		End If
		
		' Remembered so Validating can tell whether the user changed the overhang while the box
		' had focus.
		If Len(txtLHSDeckOverhang(Index).Text) > 0 Then
			OldOverhang = CSng(txtLHSDeckOverhang(Index).Text)
		End If
		
		Exit Sub
ErasePanelError: 
		' A "Cancel was selected." error is ignored; any other runtime error is shown to the user,
		' and then the project is saved.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			FileManagement.SaveProject()
		End If
	End Sub
	
	Private Sub txtLHSDeckOverhang_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtLHSDeckOverhang_10.KeyPress, _txtLHSDeckOverhang_9.KeyPress, _txtLHSDeckOverhang_8.KeyPress, _txtLHSDeckOverhang_7.KeyPress, _txtLHSDeckOverhang_6.KeyPress, _txtLHSDeckOverhang_5.KeyPress, _txtLHSDeckOverhang_4.KeyPress, _txtLHSDeckOverhang_3.KeyPress, _txtLHSDeckOverhang_2.KeyPress, _txtLHSDeckOverhang_1.KeyPress
		' Enter is turned into a Tab so the cursor moves to the next box. The key is then cleared
		' to Chr(0) and marked handled, so no character reaches the text box.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim VBRtnName As String = "_txtLHSDeckOverhang_"
		Dim Index As Short = CInt(eventSender.name.substring(VBRtnName.length, eventSender.name.length - VBRtnName.length))
		If KeyAscii = 13 Then
			SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtLHSDeckOverhang_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLHSDeckOverhang_10.Leave, _txtLHSDeckOverhang_9.Leave, _txtLHSDeckOverhang_8.Leave, _txtLHSDeckOverhang_7.Leave, _txtLHSDeckOverhang_6.Leave, _txtLHSDeckOverhang_5.Leave, _txtLHSDeckOverhang_4.Leave, _txtLHSDeckOverhang_3.Leave, _txtLHSDeckOverhang_2.Leave, _txtLHSDeckOverhang_1.Leave
		
		Dim VBRtnName As String = "_txtLHSDeckOverhang_"
		' An empty box and the first span's box both exit at once, and the other spans reach the
		' same exit.
		Dim Index As Short = CInt(eventSender.name.substring(VBRtnName.length, eventSender.name.length - VBRtnName.length))
		
		On Error GoTo ErasePanelError
		If Len(txtLHSDeckOverhang(Index).Text) > 0 Then
			If Index = 1 Then
				Exit Sub
			End If
		Else
			Exit Sub
		End If
		Exit Sub
ErasePanelError: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			FileManagement.SaveProject()
		End If
	End Sub
	
	Private Sub txtLHSDeckOverhang_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtLHSDeckOverhang_10.Validating, _txtLHSDeckOverhang_9.Validating, _txtLHSDeckOverhang_8.Validating, _txtLHSDeckOverhang_7.Validating, _txtLHSDeckOverhang_6.Validating, _txtLHSDeckOverhang_5.Validating, _txtLHSDeckOverhang_4.Validating, _txtLHSDeckOverhang_3.Validating, _txtLHSDeckOverhang_2.Validating, _txtLHSDeckOverhang_1.Validating
		' Cancel is copied out of the event arguments and written back at EventExitSub, so setting
		' it to True keeps focus in the rejected box.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim VBRtnName As String = "_txtLHSDeckOverhang_"
		Dim Index As Short = CInt(eventSender.name.substring(VBRtnName.length, eventSender.name.length - VBRtnName.length))
		
		On Error GoTo ErasePanelError
		' The LHS flag starts as valid on every validation. Only the redraw gate below reads it.
		LHSValid = True
		
		If Len(txtLHSDeckOverhang(Index).Text) > 0 Then
			' The checks read the stored SpanInputCheck.LHSDeckOverhang value, not the box text. A
			' negative overhang means the deck stops short of the support centre. With a support
			' width of 200, an overhang of -120 gives 120 > 100, so the entry is rejected, cleared
			' and zeroed.
			If SpanInputCheck.LHSDeckOverhang(Index) < 0 And System.Math.Abs(SpanInputCheck.LHSDeckOverhang(Index)) > SpanInputCheck.SupportWidth(Index) / 2 Then
				SpanInputCheck.msg = VB.MsgBox("Distance cannot exceed half the support width.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtLHSDeckOverhang(Index).Text = ""
				SpanInputCheck.LHSDeckOverhang(Index) = 0
				Cancel = True
				ForceMouseUp()
				If SpanInputCheck.PrintSpanInfo = 0 Then
					txtLHSDeckOverhang(Index).Focus()
				End If
			Else
				' Short of rejection, a negative overhang that leaves under 25 of bearing only
				' triggers a warning. With width 200, an overhang of -80 gives 80 > 75, so the
				' user is told the deck will be propped.
				If SpanInputCheck.LHSDeckOverhang(Index) < 0 Then
					If System.Math.Abs(SpanInputCheck.LHSDeckOverhang(Index)) > SpanInputCheck.SupportWidth(Index) / 2 - 25 Then
						SpanInputCheck.msg = VB.MsgBox("Distance cannot exceed half the support width - 25mm. Deck will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						ForceMouseUp()
					End If
				ElseIf SpanInputCheck.LHSDeckOverhang(Index) + SpanInputCheck.SupportWidth(Index) / 2 < 25 Then
					SpanInputCheck.msg = VB.MsgBox("Bearing less than 25mm. Deck will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					ForceMouseUp()
				End If
				
				Dim Response As Short
				If Index = 1 Then
					' Comparisons chain left to right, so this means (OldOverhang = value) =
					' False, which is true when the value changed. It is also true when the last
					' span's right-hand box is still empty. In that case the user is offered a
					' copy to that box so both end overhangs match.
					If OldOverhang = SpanInputCheck.LHSDeckOverhang(Index) = False Or Len(txtRHSDeckOverhang(SpanInputCheck.NoofSpans).Text) = 0 Then
						SpanInputCheck.SpanInputChanged = True
						If txtRHSDeckOverhang(SpanInputCheck.NoofSpans).Visible Then
							Response = VB.MsgBox("Do you want the end overhang length to be equal?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
							If Response = MsgBoxResult.Yes Then
								txtRHSDeckOverhang(SpanInputCheck.NoofSpans).Text = txtLHSDeckOverhang(1).Text
							End If
							ForceMouseUp()
						End If
					End If
				Else
					' For an internal span, the matching value is the previous span's right-hand
					' overhang at the same support. After copying it, the user may fill every
					' still-empty right-hand box whose RHSDeckEnd is 1, along with the left-hand
					' box of the next span.
					If OldOverhang = SpanInputCheck.LHSDeckOverhang(Index) = False Or Len(txtRHSDeckOverhang(Index - 1).Text) = 0 Then
						SpanInputCheck.SpanInputChanged = True
						Response = VB.MsgBox("Do you want the RHS overhang length to be equal?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
						ForceMouseUp()
						If Response = MsgBoxResult.Yes Then
							txtRHSDeckOverhang(Index - 1).Text = txtLHSDeckOverhang(Index).Text
							' TRY_Renamed works only as a flag here: it is 1 when at least one
							' deck-end right-hand box is still empty.
							TRY_Renamed = 0
							For n = 1 To SpanInputCheck.NoofSpans - 1
								If SpanInputCheck.RHSDeckEnd(n) = 1 And Len(txtRHSDeckOverhang(n).Text) = 0 Then TRY_Renamed = 1
							Next 
							If TRY_Renamed = 1 Then
								Response = VB.MsgBox("Do you want all the internal overhang length to be equal?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
								ForceMouseUp()
								If Response = MsgBoxResult.Yes Then
									For n = 1 To SpanInputCheck.NoofSpans - 1
										If SpanInputCheck.RHSDeckEnd(n) = 1 And Len(txtRHSDeckOverhang(n).Text) = 0 Then
											txtRHSDeckOverhang(n).Text = txtLHSDeckOverhang(Index).Text
											txtLHSDeckOverhang(n + 1).Text = txtLHSDeckOverhang(Index).Text
										End If
									Next 
								End If
							End If
						End If
					End If
				End If
				
				If Index = 1 Then
					' An end overhang more than 100 past half the support counts as a cantilever.
					' With width 200, any overhang above 200 shows the warning.
					If SpanInputCheck.LHSDeckOverhang(Index) > SpanInputCheck.SupportWidth(Index) / 2 + 100 Then
						SpanInputCheck.msg = VB.MsgBox("Overhang is not negligible and should be treated as a separate cantilever span. An additional span should be added with a zero support width at the end. If this is not done, the overhang will be ignored in formwork and slab calculations.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						ForceMouseUp()
					End If
				End If
				
				If Index > 1 Then
					' The negated sum is the gap between the two deck ends over this support. With
					' an LHS of -15 and a previous RHS of -10, the gap is 25 > 20, so the internal
					' end support is switched off.
					If -(SpanInputCheck.LHSDeckOverhang(Index) + SpanInputCheck.RHSDeckOverhang(Index - 1)) > 20 And SpanInputCheck.IntEndSup(Index) = 1 Then
						'Internal end support will be removed if overhangs are greater than 20
						SpanInputCheck.IntEndSup(Index) = 0
					ElseIf SpanInputCheck.IntEndContinuity = 1 And SpanInputCheck.FrameType = "Steel" And SpanInputCheck.NoofSpans > 1 And SpanInputCheck.RibAttach = 0 And SpanInputCheck.RHSDeckEnd(Index - 1) = 1 And -(SpanInputCheck.LHSDeckOverhang(Index) + SpanInputCheck.RHSDeckOverhang(Index - 1)) <= 20 And SpanInputCheck.SupportWidth(Index - 1) > 0 And SpanInputCheck.SupportWidth(Index + 1) > 0 Then 
						' The support is switched back on only for a continuous steel frame with
						' several spans and no rib attachment. The deck must also end at the
						' previous span, the gap must be 20 or less, and the supports on both
						' neighbouring spans must have non-zero width.
						SpanInputCheck.IntEndSup(Index) = 1
					End If
				End If
				
				'Reset
				TRY_Renamed = 0
				' HPPlusExtra is reset to 0 when no span from 2 upward still has an internal end
				' support.
				For n = 2 To SpanInputCheck.NoofSpans
					If SpanInputCheck.IntEndSup(n) = 1 Then TRY_Renamed = 1
				Next 
				If TRY_Renamed = 0 Then SpanInputCheck.HPPlusExtra = 0
			End If
		End If
		
		
		' This redraw gate matches the one in the Enter handler, so leaving the box refreshes the
		' diagram when every span's inputs are complete.
		If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
			If txtBandBeamDepth(1).Visible = True Then
				If NoBandBeamDepthChange = 1 Then
					Dim CanDrawDeck As Boolean
					CanDrawDeck = True
					For spanNo As Integer = 1 To SpanInputCheck.NoofSpans
						If Len(txtBandBeamDepth(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtRHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtLHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
					Next 
					If CanDrawDeck Then SpanInputCheck.DrawInput()
				ElseIf NoBandBeamDepthChange = 0 Then 
					Dim CanDrawDeck As Boolean
					CanDrawDeck = True
					For spanNo As Integer = 1 To SpanInputCheck.NoofSpans
						If Len(txtBandBeamDepth(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtRHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtLHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
					Next 
					If CanDrawDeck Then
						SpanInputCheck.DrawInput()
					Else
						Picture1.Image = Nothing
					End If
				End If
				
			Else
				SpanInputCheck.DrawInput()
			End If
		End If
		
		
		GoTo EventExitSub
ErasePanelError: 
		' A "Cancel was selected." error passes straight through to EventExitSub. Any other error
		' is reported and the project saved, and then Cancel is still written back.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			FileManagement.SaveProject()
		End If
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtRHSDeckEnd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtRHSDeckEnd_10.Validating, _txtRHSDeckEnd_9.Validating, _txtRHSDeckEnd_8.Validating, _txtRHSDeckEnd_7.Validating, _txtRHSDeckEnd_6.Validating, _txtRHSDeckEnd_5.Validating, _txtRHSDeckEnd_4.Validating, _txtRHSDeckEnd_3.Validating, _txtRHSDeckEnd_2.Validating, _txtRHSDeckEnd_1.Validating, _txtRHSDeckEnd_0.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim VBRtnName As String = "_txtRHSDeckEnd_"
		' The deck-end boxes run from index 0 to 10. In this handler, Cancel is only copied in and
		' back out unchanged, so it never holds focus.
		Dim Index As Short = CInt(eventSender.name.substring(VBRtnName.length, eventSender.name.length - VBRtnName.length))
		
		On Error GoTo ErasePanelError
		If txtRHSDeckEnd(Index).Text = "YES" Then
			' A support width of "0" at the far end marks a cantilever, so terminating the deck at
			' the first span or the span before the last only brings up a propping warning. The
			' width is compared as text, so a value such as "0.0" would not match.
			If Index = 1 And txtSupportWidth(1).Text = "0" Then
				SpanInputCheck.msg = VB.MsgBox("Deck cannot be terminated when other end is a cantilever - will be propped", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				ForceMouseUp()
			ElseIf (Index = SpanInputCheck.NoofSpans - 1 And txtSupportWidth(SpanInputCheck.NoofSpans + 1).Text = "0") Then 
				SpanInputCheck.msg = VB.MsgBox("Deck cannot be terminated when other end is a cantilever - will be propped", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				ForceMouseUp()
			End If
		End If
		
		' The same completeness gate as the overhang handlers decides whether the deck diagram is
		' redrawn after the deck-end choice changes.
		If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
			If txtBandBeamDepth(1).Visible = True Then
				If NoBandBeamDepthChange = 1 Then
					Dim CanDrawDeck As Boolean
					CanDrawDeck = True
					For spanNo As Integer = 1 To SpanInputCheck.NoofSpans
						If Len(txtBandBeamDepth(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtRHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtLHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
					Next 
					If CanDrawDeck Then SpanInputCheck.DrawInput()
				ElseIf NoBandBeamDepthChange = 0 Then 
					Dim CanDrawDeck As Boolean
					CanDrawDeck = True
					For spanNo As Integer = 1 To SpanInputCheck.NoofSpans
						If Len(txtBandBeamDepth(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtRHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
						If Len(txtLHSDeckOverhang(spanNo).Text) = 0 Then CanDrawDeck = False
					Next 
					If CanDrawDeck Then
						SpanInputCheck.DrawInput()
					Else
						Picture1.Image = Nothing
					End If
				End If
				
			Else
				SpanInputCheck.DrawInput()
			End If
		End If
		
		GoTo EventExitSub
ErasePanelError: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			FileManagement.SaveProject()
		End If
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
End Class
