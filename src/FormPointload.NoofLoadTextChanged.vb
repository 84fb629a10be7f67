' Checks a typed load width against the span system and slab edges, and shows or hides up to ten
' rows of load input controls as the load count changes. The row controls are zero-based control
' arrays, while the per-load data (LoadWidth, Wheel, PointLoadValue and the rest) is indexed from
' 1, so row k pairs with data index k+1. The width check reads TotalLength and the SpanInputCheck
' slab depths, then recomputes TotalLength and the load's area from the span arrays. The count
' handler fills each shown row from the stored data and sets NoofPointloads.
Option Strict Off
Option Explicit On
Partial Public Class FormPointload
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' One handler serves all ten width boxes; it works out which row fired from the sender's name.
	''' </summary>
	Private Sub txtloadwidth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtloadwidth_0.Validating, _txtloadwidth_1.Validating, _txtloadwidth_2.Validating, _txtloadwidth_3.Validating, _txtloadwidth_4.Validating, _txtloadwidth_5.Validating, _txtloadwidth_6.Validating, _txtloadwidth_7.Validating, _txtloadwidth_8.Validating, _txtloadwidth_9.Validating
		' Cancel is kept locally and written back at ExitSub, so every path, including the error
		' path, reports the result; a true value keeps focus in the width box.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim PointNo As String 
		Dim i As Short
		Dim j As Short

		PointNo = "_txtloadwidth_"
		' The row index is the text after the "_txtloadwidth_" prefix, so "_txtloadwidth_3" gives
		' i = 3.
		i = CInt(eventSender.name.substring(PointNo.length, eventSender.name.length - PointNo.length))

		On Error GoTo SysErr
		
		If Len(txtloadwidth(i).Text) > 0 Then
			' When a visible x-coordinate is filled in, the load is centred on it; otherwise the
			' start and end points further down are checked.
			If Len(txtxcoordinate(i).Text) > 0 And txtxcoordinate(i).Visible = True And Len(txtloadwidth(i).Text) > 0 And txtloadwidth(i).Visible = True Then
				' The load spans x - width/2 to x + width/2 and must lie within 0..TotalLength,
				' with 0.001 of slack at the far end. Example: x = 500 and width = 200 cover
				' 400..600, which fails if TotalLength is 550.
				If Val(txtxcoordinate(i).Text) - Val(txtloadwidth(i).Text) / 2 < 0 Or Val(txtxcoordinate(i).Text) + Val(txtloadwidth(i).Text) / 2 > TotalLength + 0.001 Then
					Call MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					Cancel = True
					txtloadwidth(i).Text = ""
					txtloadwidth(i).Focus()
				Else
					' This also needs the first span's slab depth clear of the start and the last
					' span's slab depth clear of the end. Example: 400..600 with depths of 150 at
					' both ends needs 400 - 150 >= 0 and 600 + 150 <= TotalLength + 0.001.
					If Val(txtxcoordinate(i).Text) - Val(txtloadwidth(i).Text) / 2 - SpanInputCheck.SlabDepth(1) < 0 Or Val(txtxcoordinate(i).Text) + Val(txtloadwidth(i).Text) / 2 + SpanInputCheck.SlabDepth(SpanInputCheck.NoofSpans) > TotalLength + 0.001 Then
						Call MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						Cancel = True
						txtloadwidth(i).Text = ""
						txtloadwidth(i).Focus()
					End If
				End If
			Else
				' This branch applies when a start or end point is shown. Both points are checked
				' in turn, so if the start check clears the width, the end check runs with a width
				' of zero.
				If Len(txtstartpoint(i).Text) > 0 And txtstartpoint(i).Visible = True Or Len(txtendpoint(i).Text) > 0 And txtendpoint(i).Visible = True Then
					If Len(txtstartpoint(i).Text) > 0 And txtstartpoint(i).Visible = True Then
						If Val(txtstartpoint(i).Text) - Val(txtloadwidth(i).Text) / 2 < 0 Or Val(txtstartpoint(i).Text) + Val(txtloadwidth(i).Text) / 2 > TotalLength + 0.001 Then
							Call MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							Cancel = True
							txtloadwidth(i).Text = ""
							txtloadwidth(i).Focus()
						Else
							' And binds tighter than Or, so the load-length edge checks apply only
							' when Wheel is set for this load.
							If Val(txtstartpoint(i).Text) - Val(txtloadwidth(i).Text) / 2 - SpanInputCheck.SlabDepth(1) < 0 Or Val(txtstartpoint(i).Text) + Val(txtloadwidth(i).Text) / 2 + SpanInputCheck.SlabDepth(SpanInputCheck.NoofSpans) > TotalLength + 0.001 Or Wheel(i + 1) = True And Val(txtstartpoint(i).Text) - Val(txtloadlength(i).Text) / 2 - SpanInputCheck.SlabDepth(1) < 0 Or (Wheel(i + 1) = True And Val(txtstartpoint(i).Text) + Val(txtloadlength(i).Text) / 2 + SpanInputCheck.SlabDepth(SpanInputCheck.NoofSpans) > TotalLength + 0.001) Then
								Call MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
								Cancel = True
								txtloadwidth(i).Text = ""
								txtloadwidth(i).Focus()
							End If
						End If
					End If
					
					' The end point gets the same span and edge checks as the start point.
					If Len(txtendpoint(i).Text) > 0 And txtendpoint(i).Visible = True Then
						If Val(txtendpoint(i).Text) - Val(txtloadwidth(i).Text) / 2 < 0 Or Val(txtendpoint(i).Text) + Val(txtloadwidth(i).Text) / 2 > TotalLength + 0.001 Then
							Call MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							Cancel = True
							txtloadwidth(i).Text = ""
							txtloadwidth(i).Focus()
						Else
							If Val(txtendpoint(i).Text) - Val(txtloadwidth(i).Text) / 2 - SpanInputCheck.SlabDepth(1) < 0 Or Val(txtendpoint(i).Text) + Val(txtloadwidth(i).Text) / 2 + SpanInputCheck.SlabDepth(SpanInputCheck.NoofSpans) > TotalLength + 0.001 Or Wheel(i + 1) = True And Val(txtendpoint(i).Text) - Val(txtloadlength(i).Text) / 2 - SpanInputCheck.SlabDepth(1) < 0 Or (Wheel(i + 1) = True And Val(txtendpoint(i).Text) + Val(txtloadlength(i).Text) / 2 + SpanInputCheck.SlabDepth(SpanInputCheck.NoofSpans) > TotalLength + 0.001) Then
								Call MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
								Cancel = True
								txtloadwidth(i).Text = ""
								txtloadwidth(i).Focus()
							End If
						End If
					End If
				End If
			End If
		End If
		
		' This reads the stored per-load arrays, not the text boxes, and runs only for static
		' loads whose width and length are both above zero.
		If LoadWidth(i + 1) > 0 And LoadLength(i + 1) > 0 And StaticLoad(i + 1) = True Then
			TotalLength = 0
			StartSlabDepth = 0
			EndSlabDepth = 0
			For j = 1 To NoofSpans
				' TotalLength holds the running start of span j. An edge matches the span when it
				' lies in (start, start + length], with 0.00001 of slack. If an edge falls in no
				' span, its depth stays 0. After the loop, TotalLength is the sum of all span
				' lengths.
				If xcoordinate(i + 1) - LoadWidth(i + 1) / 2 > TotalLength - 0.00001 And xcoordinate(i + 1) - LoadWidth(i + 1) / 2 <= TotalLength + SpanLength(j) + 0.00001 Then
					StartSlabDepth = SlabDepth(j)
				End If
				If xcoordinate(i + 1) + LoadWidth(i + 1) / 2 > TotalLength - 0.00001 And xcoordinate(i + 1) + LoadWidth(i + 1) / 2 <= TotalLength + SpanLength(j) + 0.00001 Then
					EndSlabDepth = SlabDepth(j)
				End If
				TotalLength = TotalLength + SpanLength(j)
			Next j
			' The width is widened by 2 * (depth - 55) and then multiplied by the load length.
			' Example: width 200, length 300 and start depth 150 give (200 + 190) * 300 = 117000.
			LoadArea(i + 1) = (LoadWidth(i + 1) + 2 * (StartSlabDepth - 55)) * LoadLength(i + 1)
			' The smaller of the two edge depths wins. With an end depth of 120, the area becomes
			' (200 + 130) * 300 = 99000.
			If EndSlabDepth < StartSlabDepth Then
				LoadArea(i + 1) = (LoadWidth(i + 1) + 2 * (EndSlabDepth - 55)) * LoadLength(i + 1)
			End If
		End If
		GoTo ExitSub
SysErr: 
		' Errors whose text is "Cancel was selected." exit quietly; any other error is shown, and
		' then SaveProject is called.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			GoTo ExitSub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			Call SaveProject()
		End If
ExitSub: 
		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' Each edit of the count box rebuilds which rows are visible and fills them from the stored
	''' per-load data.
	''' </summary>
	Private Sub txtnoofload_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtnoofload.TextChanged
		Dim i As Short
		Dim j As Short
		Dim ii As Short

		On Error GoTo SysErr

		' Any change to the count hides the drawing, as a click in the box also does.
		picDraw.Visible = False
		
		If Len(txtnoofload.Text) > 0 Then
			' A lone minus sign is rejected straight away, because IsNumeric would also reject it
			' and the message here is clearer.
			If txtnoofload.Text = "-" Then
				Call MsgBox("No of loads must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtnoofload.Text = ""
				txtnoofload.Focus()
			Else
				If Not IsNumeric(txtnoofload.Text) Then
					Call MsgBox("No of loads must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					txtnoofload.Text = ""
					txtnoofload.Focus()
				Else
					' Only exact matches in 1..10 reach the row loop. Values above 10 or below 0
					' give the range message, and exactly 0 hides every row.
					If Val(txtnoofload.Text) >= 1 And Val(txtnoofload.Text) <= 10 Then
						For j = 1 To 10
							' The count is rounded to a whole number, so it matches the j that is
							' stored below.
							If CShort(txtnoofload.Text) = j Then
								For i = 1 To j
									cmbLoadType(i - 1).Visible = True
									' A load with none of the point, moving or line flags set
									' defaults to type index 0.
									If PointLoad(i) = False And MovingLoad(i) = False And LineLoad(i) = False Then
										cmbLoadType(i - 1).SelectedIndex = 0
									End If
									' For an existing selection, the flags are applied in order,
									' so a later true flag overrides an earlier one: line (2)
									' beats moving (1), which beats static point (0).
									If cmbLoadType(i - 1).SelectedIndex = -1 Then
										cmbLoadType(i - 1).SelectedIndex = 0
									Else
										If StaticLoad(i) = True And PointLoad(i) = True Then
											cmbLoadType(i - 1).SelectedIndex = 0
										End If
										If MovingLoad(i) = True Then
											cmbLoadType(i - 1).SelectedIndex = 1
										End If
										If LineLoad(i) = True Then
											cmbLoadType(i - 1).SelectedIndex = 2
										End If
										
										' The wheel combo is set only on this branch: index 0 when
										' Wheel is set, 1 otherwise.
										If Wheel(i) = True Then
											cmbWheel(i - 1).SelectedIndex = 0
										Else
											cmbWheel(i - 1).SelectedIndex = 1
										End If
									End If
									ibiload(i - 1).Visible = True
									txtloadvalue(i - 1).Visible = True
									' A zero stored load value is shown as an empty box. The
									' coordinate and moving-load boxes also use PointLoadValue = 0
									' as the sign of an unfilled row.
									If PointLoadValue(i) = 0 Then
										txtloadvalue(i - 1).Text = ""
									Else
										txtloadvalue(i - 1).Text = CStr(PointLoadValue(i))
									End If
									' Moving loads (index 1) have no single x-coordinate; they use
									' start and end points instead.
									If cmbLoadType(i - 1).SelectedIndex <> 1 Then
										txtxcoordinate(i - 1).Visible = True
										If PointLoadValue(i) = 0 Then
											txtxcoordinate(i - 1).Text = ""
										Else
											txtxcoordinate(i - 1).Text = CStr(xcoordinate(i))
										End If
									Else
										txtxcoordinate(i - 1).Visible = False
									End If
									
									txtLoadClassification(i - 1).Visible = True
									txtLoadClassification(i - 1).Text = LoadClass(i)
									' Line loads (index 2) swap the width and length boxes for a
									' single line-load width box.
									If cmbLoadType(i - 1).SelectedIndex <> 2 Then
										txtloadwidth(i - 1).Visible = True
										txtloadlength(i - 1).Visible = True
										If LoadWidth(i) = 0 Then
											txtloadwidth(i - 1).Text = ""
										Else
											txtloadwidth(i - 1).Text = CStr(LoadWidth(i))
										End If
										If LoadLength(i) = 0 Then
											txtloadlength(i - 1).Text = ""
										Else
											txtloadlength(i - 1).Text = CStr(LoadLength(i))
										End If
										txtlineloadwidth(i - 1).Visible = False
										
									Else
										txtloadwidth(i - 1).Visible = False
										txtloadlength(i - 1).Visible = False
										txtlineloadwidth(i - 1).Visible = True
										If LineLoadWidth(i) = 0 Then
											txtlineloadwidth(i - 1).Text = ""
										Else
											txtlineloadwidth(i - 1).Text = CStr(LineLoadWidth(i))
										End If
									End If
									
									' Only moving loads show start, end, txtanalpos and, when
									' Wheel is set, the wheel size boxes.
									If cmbLoadType(i - 1).SelectedIndex = 1 Then
										txtstartpoint(i - 1).Visible = True
										txtendpoint(i - 1).Visible = True
										txtanalpos(i - 1).Visible = True
										If Wheel(i) = True Then
											txtWheelWidth(i - 1).Visible = True
											txtWheelLength(i - 1).Visible = True
										Else
											txtWheelWidth(i - 1).Visible = False
											txtWheelLength(i - 1).Visible = False
										End If
										If PointLoadValue(i) = 0 Then
											txtstartpoint(i - 1).Text = ""
										Else
											txtstartpoint(i - 1).Text = CStr(StartPoint(i))
										End If
										If PointLoadValue(i) = 0 Then
											txtendpoint(i - 1).Text = ""
										Else
											txtendpoint(i - 1).Text = CStr(EndPoint(i))
										End If
										If PointLoadValue(i) = 0 Then
											txtanalpos(i - 1).Text = ""
										Else
											txtanalpos(i - 1).Text = CStr(MovLdAnalPos(i))
										End If
										If PointLoadValue(i) = 0 Then
											txtWheelWidth(i - 1).Text = ""
										Else
											txtWheelWidth(i - 1).Text = CStr(WheelWidth(i))
										End If
										If PointLoadValue(i) = 0 Then
											txtWheelLength(i - 1).Text = ""
										Else
											txtWheelLength(i - 1).Text = CStr(WheelLength(i))
										End If
									Else
										txtstartpoint(i - 1).Visible = False
										txtendpoint(i - 1).Visible = False
										txtanalpos(i - 1).Visible = False
										txtWheelWidth(i - 1).Visible = False
										txtWheelLength(i - 1).Visible = False
										cmbWheel(i - 1).Visible = False
									End If
								Next i
								' Rows beyond the chosen count are hidden but keep their text.
								For ii = j + 1 To 10
									ibiload(ii - 1).Visible = False
									txtloadvalue(ii - 1).Visible = False
									txtxcoordinate(ii - 1).Visible = False
									txtLoadClassification(ii - 1).Visible = False
									txtloadwidth(ii - 1).Visible = False
									txtloadlength(ii - 1).Visible = False
									txtstartpoint(ii - 1).Visible = False
									txtendpoint(ii - 1).Visible = False
									txtanalpos(ii - 1).Visible = False
									txtlineloadwidth(ii - 1).Visible = False
									cmbLoadType(ii - 1).Visible = False
									cmbWheel(ii - 1).Visible = False
									txtWheelWidth(ii - 1).Visible = False
									txtWheelLength(ii - 1).Visible = False
								Next ii
							End If
						Next j
						' This stores the same rounded count that picked the row loop's j.
						NoofPointloads = CShort(txtnoofload.Text)
					Else
						If Val(txtnoofload.Text) > 10 Or Val(txtnoofload.Text) < 0 Then
							Call MsgBox("No of load must be between 1 and 10", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
							txtnoofload.Text = ""
							txtnoofload.Focus()
						Else
							' A count of zero clears NoofPointloads and hides all ten rows.
							If Val(txtnoofload.Text) = 0 Then
								NoofPointloads = 0
								For ii = 1 To 10
									ibiload(ii - 1).Visible = False
									txtloadvalue(ii - 1).Visible = False
									txtxcoordinate(ii - 1).Visible = False
									txtLoadClassification(ii - 1).Visible = False
									txtloadwidth(ii - 1).Visible = False
									txtloadlength(ii - 1).Visible = False
									txtstartpoint(ii - 1).Visible = False
									txtendpoint(ii - 1).Visible = False
									txtanalpos(ii - 1).Visible = False
									txtlineloadwidth(ii - 1).Visible = False
									cmbLoadType(ii - 1).Visible = False
									cmbWheel(ii - 1).Visible = False
									txtWheelWidth(ii - 1).Visible = False
									txtWheelLength(ii - 1).Visible = False
								Next ii
							End If
						End If
					End If
				End If
			End If
		Else
			' An empty box only zeroes the count; the row controls keep their current visibility.
			NoofPointloads = 0
		End If
		Exit Sub
SysErr: 
		' The "Cancel was selected." case is ignored. Any other error is shown, followed by a call
		' to SaveProject.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			Call SaveProject()
			Return
		End If
	End Sub

	Private Sub txtnoofload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtnoofload.Click
		picDraw.Visible = False
	End Sub

	Private Sub txtNoofload_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofload.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter (13) is turned into a Tab keystroke, so focus moves to the next control.
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		' A zeroed key is written back and marked handled, so the Enter character never reaches
		' the box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
