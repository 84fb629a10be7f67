' Handles the ten wheel-length and ten wheel-width text boxes of the point-load form, with each
' event wired to one shared handler that works out the box index from the digits after the control
' name prefix. Text changes check that the entry is a non-negative number no larger than the
' summed span lengths. Valid values are stored in the WheelLength or WheelWidth array one slot
' above the box index, and a value typed in box 0 is copied into the other visible boxes. Leaving
' a wheel-length box checks that the wheel footprint, centred on that row's x coordinate, start
' point or end point, stays inside the span system and clear of the end slab depths. Unexpected
' runtime errors show their message and save the project.
Option Strict Off
Option Explicit On
Partial Public Class FormPointload
	Inherits System.Windows.Forms.Form

	Private Sub txtWheelLength_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelLength_9.Click, _txtWheelLength_8.Click, _txtWheelLength_7.Click, _txtWheelLength_6.Click, _txtWheelLength_5.Click, _txtWheelLength_4.Click, _txtWheelLength_3.Click, _txtWheelLength_2.Click, _txtWheelLength_1.Click, _txtWheelLength_0.Click
		Dim NamePrefix As String = "_txtWheelLength_"
		' The index is the text after the prefix: "_txtWheelLength_7" has 16 prefix characters, so
		' the substring is "7" and Index is 7. A control whose name does not end in digits would
		' fail the CInt conversion.
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		' Clicking a wheel-length box hides the drawing picture.
		picDraw.Visible = False
	End Sub
	Private Sub txtWheelLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelLength_9.Enter, _txtWheelLength_8.Enter, _txtWheelLength_7.Enter, _txtWheelLength_6.Enter, _txtWheelLength_5.Enter, _txtWheelLength_4.Enter, _txtWheelLength_3.Enter, _txtWheelLength_2.Enter, _txtWheelLength_1.Enter, _txtWheelLength_0.Enter
		Dim NamePrefix As String = "_txtWheelLength_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		' Enter shows the wheel picture and Leave hides it, so it is visible only while a
		' wheel-length box has focus.
		PicWheel.Visible = True
	End Sub
	Private Sub txtWheelLength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtWheelLength_9.KeyPress, _txtWheelLength_8.KeyPress, _txtWheelLength_7.KeyPress, _txtWheelLength_6.KeyPress, _txtWheelLength_5.KeyPress, _txtWheelLength_4.KeyPress, _txtWheelLength_3.KeyPress, _txtWheelLength_2.KeyPress, _txtWheelLength_1.KeyPress, _txtWheelLength_0.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim NamePrefix As String = "_txtWheelLength_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		' A Return key press (code 13) is turned into a Tab, which moves focus to the next control
		' and so raises Leave and Validating on this box.
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		' Writing back code 0 and setting Handled stops the Return character from reaching the
		' text box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub txtWheelLength_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelLength_9.Leave, _txtWheelLength_8.Leave, _txtWheelLength_7.Leave, _txtWheelLength_6.Leave, _txtWheelLength_5.Leave, _txtWheelLength_4.Leave, _txtWheelLength_3.Leave, _txtWheelLength_2.Leave, _txtWheelLength_1.Leave, _txtWheelLength_0.Leave
		Dim NamePrefix As String = "_txtWheelLength_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		PicWheel.Visible = False
	End Sub
	Private Sub txtWheelLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtWheelLength_9.Validating, _txtWheelLength_8.Validating, _txtWheelLength_7.Validating, _txtWheelLength_6.Validating, _txtWheelLength_5.Validating, _txtWheelLength_4.Validating, _txtWheelLength_3.Validating, _txtWheelLength_2.Validating, _txtWheelLength_1.Validating, _txtWheelLength_0.Validating
		' Cancel is held locally and written back at EventExitSub. Every path reaches that line,
		' including the error handler, so a rejected entry keeps focus on the box.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim NamePrefix As String = "_txtWheelLength_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		On Error GoTo ErrHandler
		' An empty box is not checked, so clearing the length always lets focus leave.
		If Len(txtWheelLength(Index).Text) > 0 Then
			' The x coordinate is used when it is filled and visible. Otherwise the start point
			' and end point are used, and both are checked in turn.
			If Len(txtxcoordinate(Index).Text) > 0 And txtxcoordinate(Index).Visible = True Then
				' The footprint is the centre plus or minus half the wheel length. With a centre
				' of 0.2 and a length of 0.6, 0.2 − 0.3 = −0.1 < 0, so the load is rejected. The
				' 0.001 tolerance is compared with TotalLength as last summed by a TextChanged
				' handler.
				If Val(txtxcoordinate(Index).Text) - Val(txtWheelLength(Index).Text) / 2 < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtWheelLength(Index).Text) / 2 > TotalLength + 0.001 Then
					MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					Cancel = True
					txtWheelLength(Index).Text = ""
					txtWheelLength(Index).Focus()
				Else
					' This also keeps one slab depth clear at each end, using SlabDepth(1) at the
					' start and SlabDepth(NoofSpans) at the end. With a centre of 1.0, a length of
					' 0.6 and SlabDepth(1) = 0.2, 1.0 − 0.3 − 0.2 = 0.5, so the start side passes.
					If Val(txtxcoordinate(Index).Text) - Val(txtWheelLength(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtWheelLength(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
						MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						Cancel = True
						txtWheelLength(Index).Text = ""
						txtWheelLength(Index).Focus()
					End If
				End If
			Else
				' For a load given by start and end points, the footprint is checked around the
				' start point here and around the end point below.
				If Len(txtstartpoint(Index).Text) > 0 And txtstartpoint(Index).Visible = True Then
					If Val(txtstartpoint(Index).Text) - Val(txtWheelLength(Index).Text) / 2 < 0 Or Val(txtstartpoint(Index).Text) + Val(txtWheelLength(Index).Text) / 2 > TotalLength + 0.001 Then
						MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						Cancel = True
						txtWheelLength(Index).Text = ""
						txtWheelLength(Index).Focus()
					Else
						If Val(txtstartpoint(Index).Text) - Val(txtWheelLength(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtstartpoint(Index).Text) + Val(txtWheelLength(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
							MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							Cancel = True
							txtWheelLength(Index).Text = ""
							txtWheelLength(Index).Focus()
						End If
					End If
				End If
					' This check runs whether or not the start-point check failed. If the start
					' point failed, the box has already been cleared, so Val reads a length of
					' zero here.
					If Len(txtendpoint(Index).Text) > 0 And txtendpoint(Index).Visible = True Then
						If Val(txtendpoint(Index).Text) - Val(txtWheelLength(Index).Text) / 2 < 0 Or Val(txtendpoint(Index).Text) + Val(txtWheelLength(Index).Text) / 2 > TotalLength + 0.001 Then
							MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							Cancel = True
							txtWheelLength(Index).Text = ""
							txtWheelLength(Index).Focus()
						Else
							If Val(txtendpoint(Index).Text) - Val(txtWheelLength(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtendpoint(Index).Text) + Val(txtWheelLength(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
								MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
								Cancel = True
								txtWheelLength(Index).Text = ""
								txtWheelLength(Index).Focus()
							End If
						End If
					End If
			End If
		End If
		GoTo EventExitSub
ErrHandler: 
		' An error whose text is "Cancel was selected." is ignored. Any other error shows its
		' message, then saves the project, and control falls through to EventExitSub.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtWheelLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelLength_9.TextChanged, _txtWheelLength_8.TextChanged, _txtWheelLength_7.TextChanged, _txtWheelLength_6.TextChanged, _txtWheelLength_5.TextChanged, _txtWheelLength_4.TextChanged, _txtWheelLength_3.TextChanged, _txtWheelLength_2.TextChanged, _txtWheelLength_1.TextChanged, _txtWheelLength_0.TextChanged
		Dim NamePrefix As String = "_txtWheelLength_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		On Error GoTo ErrHandler
		' Any edit hides the drawing picture.
		picDraw.Visible = False
		If Len(txtWheelLength(Index).Text) > 0 Then
			' A lone minus sign, as left by starting to type a negative value, gets its own
			' message before the numeric test.
			If txtWheelLength(Index).Text = "-" Then
				MsgBox("Wheel length must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtWheelLength(Index).Text = ""
				txtWheelLength(Index).Focus()
			Else
				If Microsoft.VisualBasic.IsNumeric(txtWheelLength(Index).Text) = False Then
					MsgBox("Wheel length must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					txtWheelLength(Index).Text = ""
					txtWheelLength(Index).Focus()
				Else
					' TotalLength is shared state, rebuilt here from SpanLength(1..NoofSpans). For
					' example, spans of 3.0 and 4.5 give 7.5, so an entry of 7.6 is rejected. The
					' Validating handler relies on this value.
					TotalLength = 0
					Dim i As Short
					For i = 1 To NoofSpans
						TotalLength = TotalLength + SpanLength(i)
					Next i
					If Val(txtWheelLength(Index).Text) > TotalLength + 0.00001 Then
						MsgBox("Wheel length must be less than the total length of all spans", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						txtWheelLength(Index).Text = ""
						txtWheelLength(Index).Focus()
					Else
						' The value is stored before the sign test. With Option Strict Off the
						' text is converted implicitly. An entry such as "-0.5" passes IsNumeric,
						' so it is caught below and its slot is reset to 0.
						WheelLength(Index + 1) = txtWheelLength(Index).Text
						If Val(txtWheelLength(Index).Text) < 0 Then
							MsgBox("Wheel length must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							txtWheelLength(Index).Text = ""
							txtWheelLength(Index).Focus()
							WheelLength(Index + 1) = 0
						Else
							If WheelLength(Index + 1) > 0 Then
								' Box 0 acts as the master entry. A positive value typed there
								' fills boxes 1 to NoofPointloads−1 when they are visible, but
								' only while ExistProjectPointLoad is False.
								If Index = 0 Then
									For i = 2 To NoofPointloads
										If txtWheelLength(i - 1).Visible = True And ExistProjectPointLoad = False Then
											WheelLength(i - 1) = CSng(txtWheelLength(0).Text)
											' Assigning Text raises TextChanged on that box when
											' the text differs, so its own handler runs the checks
											' again and stores the value in its own slot.
											txtWheelLength(i - 1).Text = txtWheelLength(0).Text
										End If
									Next i
								End If
							End If
						End If
					End If
				End If
			End If
		Else
			' An empty box counts as zero in the array, not as missing.
			WheelLength(Index + 1) = 0
		End If
		Exit Sub
ErrHandler: 
		' The error handling matches the Validating handler, but with no Cancel to restore.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			
Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	Private Sub txtWheelWidth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelWidth_9.Click, _txtWheelWidth_8.Click, _txtWheelWidth_7.Click, _txtWheelWidth_6.Click, _txtWheelWidth_5.Click, _txtWheelWidth_4.Click, _txtWheelWidth_3.Click, _txtWheelWidth_2.Click, _txtWheelWidth_1.Click, _txtWheelWidth_0.Click
		Dim NamePrefix As String = "_txtWheelWidth_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		' Width boxes share the click, focus and key behaviour of the length boxes, including
		' hiding the drawing here and toggling the wheel picture on Enter and Leave.
		picDraw.Visible = False
	End Sub
	Private Sub txtWheelWidth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelWidth_9.Enter, _txtWheelWidth_8.Enter, _txtWheelWidth_7.Enter, _txtWheelWidth_6.Enter, _txtWheelWidth_5.Enter, _txtWheelWidth_4.Enter, _txtWheelWidth_3.Enter, _txtWheelWidth_2.Enter, _txtWheelWidth_1.Enter, _txtWheelWidth_0.Enter
		Dim NamePrefix As String = "_txtWheelWidth_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		PicWheel.Visible = True
	End Sub
	Private Sub txtWheelWidth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtWheelWidth_9.KeyPress, _txtWheelWidth_8.KeyPress, _txtWheelWidth_7.KeyPress, _txtWheelWidth_6.KeyPress, _txtWheelWidth_5.KeyPress, _txtWheelWidth_4.KeyPress, _txtWheelWidth_3.KeyPress, _txtWheelWidth_2.KeyPress, _txtWheelWidth_1.KeyPress, _txtWheelWidth_0.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim NamePrefix As String = "_txtWheelWidth_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		' Return becomes Tab, and the key is then swallowed as in the length handler.
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub txtWheelWidth_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelWidth_9.Leave, _txtWheelWidth_8.Leave, _txtWheelWidth_7.Leave, _txtWheelWidth_6.Leave, _txtWheelWidth_5.Leave, _txtWheelWidth_4.Leave, _txtWheelWidth_3.Leave, _txtWheelWidth_2.Leave, _txtWheelWidth_1.Leave, _txtWheelWidth_0.Leave
		Dim NamePrefix As String = "_txtWheelWidth_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		PicWheel.Visible = False
	End Sub
	''' <summary>
	''' Width entries follow the same rules as lengths. This includes being compared against the
	''' total span length, since no other width limit is applied here. There is no Validating
	''' handler for width, so position checks depend on length alone.
	''' </summary>
	Private Sub txtWheelWidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtWheelWidth_9.TextChanged, _txtWheelWidth_8.TextChanged, _txtWheelWidth_7.TextChanged, _txtWheelWidth_6.TextChanged, _txtWheelWidth_5.TextChanged, _txtWheelWidth_4.TextChanged, _txtWheelWidth_3.TextChanged, _txtWheelWidth_2.TextChanged, _txtWheelWidth_1.TextChanged, _txtWheelWidth_0.TextChanged
		Dim NamePrefix As String = "_txtWheelWidth_"
		Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
		On Error GoTo ErrHandler
		picDraw.Visible = False
		If Len(txtWheelWidth(Index).Text) > 0 Then
			If txtWheelWidth(Index).Text = "-" Then
				MsgBox("Wheel width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtWheelWidth(Index).Text = ""
				txtWheelWidth(Index).Focus()
			Else
				If Microsoft.VisualBasic.IsNumeric(txtWheelWidth(Index).Text) = False Then
					MsgBox("Wheel width must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					txtWheelWidth(Index).Text = ""
					txtWheelWidth(Index).Focus()
				Else
					TotalLength = 0
					Dim i As Short
					For i = 1 To NoofSpans
						TotalLength = TotalLength + SpanLength(i)
					Next i
					' The width is limited by the summed span lengths, with the same 0.00001
					' tolerance used for length.
					If Val(txtWheelWidth(Index).Text) > TotalLength + 0.00001 Then
						MsgBox("Wheel width must be less than the total length of all spans", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						txtWheelWidth(Index).Text = ""
						txtWheelWidth(Index).Focus()
					Else
						' As with length, the value is stored first and reset to 0 if negative.
						WheelWidth(Index + 1) = txtWheelWidth(Index).Text
						If Val(txtWheelWidth(Index).Text) < 0 Then
							MsgBox("Wheel width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							txtWheelWidth(Index).Text = ""
							txtWheelWidth(Index).Focus()
							WheelWidth(Index + 1) = 0
						Else
							If WheelWidth(Index + 1) > 0 Then
								If Index = 0 Then
									' Box 0 fills the other visible width boxes under the same
									' ExistProjectPointLoad condition, and each assignment
									' triggers that box's own TextChanged.
									For i = 2 To NoofPointloads
										If txtWheelWidth(i - 1).Visible = True And ExistProjectPointLoad = False Then
											WheelWidth(i - 1) = CSng(txtWheelWidth(0).Text)
											txtWheelWidth(i - 1).Text = txtWheelWidth(0).Text
										End If
									Next i
								End If
							End If
						End If
					End If
				End If
			End If
		Else
			' A cleared width box stores zero.
			WheelWidth(Index + 1) = 0
		End If
		Exit Sub
ErrHandler: 
		' An error whose text is "Cancel was selected." is ignored. Any other error is shown,
		' followed by a save of the project.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			
Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
End Class
