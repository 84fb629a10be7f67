' Validates and stores the entries typed into the ten load-length, load-width and load-value text
' boxes on the point-load form. Box number N is read from the control's name and maps to slot N+1
' of shared arrays such as LoadLength, LoadWidth and PointLoadValue. The TextChanged handlers
' reject non-numeric or negative input, store the value, and, when box 0 changes, copy the value
' to the other visible boxes unless ExistProjectPointLoad is set. Length validation uses the span
' layout (SpanLength, SlabDepth, NoofSpans) either to compute a load area or to reject a wheel
' footprint near or beyond the slab ends.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math

Partial Public Class FormPointload
	Inherits System.Windows.Forms.Form
	Private Sub txtloadlength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtloadlength_0.Validating, _txtloadlength_1.Validating, _txtloadlength_2.Validating, _txtloadlength_3.Validating, _txtloadlength_4.Validating, _txtloadlength_5.Validating, _txtloadlength_6.Validating, _txtloadlength_7.Validating, _txtloadlength_8.Validating, _txtloadlength_9.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim ii As Short
		Dim Index As Short
		Dim Span1 As Short
		Dim index1 As String = "_txtloadlength_"
		' The box number is the name's suffix after the prefix, so "_txtloadlength_3" gives Index
		' 3, which is array slot 4.
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		On Error GoTo ErrHandler
		If Len(txtloadlength(Index).Text) > 0 Then
			' A static load with a positive width and length gets an area, which depends on the
			' slab depth of the span holding each edge of its width.
			If LoadWidth(Index + 1) > 0 And LoadLength(Index + 1) > 0 And StaticLoad(Index + 1) = True Then
				TotalLength = 0
				StartSlabDepth = 0
				EndSlabDepth = 0
				
				For ii = 1 To NoofSpans
					' Each edge is tested against every span using a 0.00001 tolerance, and later
					' matches overwrite earlier ones, so an edge exactly on a boundary takes the
					' later span. With spans 3000 and 4000, a load centred at 2800 that is 400
					' wide has its start edge at 2600, in span 1, and its end edge at 3000, which
					' matches both spans and ends up with SlabDepth(2).
					If xcoordinate(Index + 1) - LoadWidth(Index + 1) / 2 > TotalLength - 0.00001 And xcoordinate(Index + 1) - LoadWidth(Index + 1) / 2 <= TotalLength + SpanLength(ii) + 0.00001 Then StartSlabDepth = SlabDepth(ii)
					If xcoordinate(Index + 1) + LoadWidth(Index + 1) / 2 > TotalLength - 0.00001 And xcoordinate(Index + 1) + LoadWidth(Index + 1) / 2 <= TotalLength + SpanLength(ii) + 0.00001 Then EndSlabDepth = SlabDepth(ii)
					TotalLength = TotalLength + SpanLength(ii)
				Next ii
				
				' The width is widened by 2 * (StartSlabDepth - 55) before being multiplied by the
				' length. With width 200, depth 150 and length 300 this gives (200 + 190) * 300 =
				' 117000.
				LoadArea(Index + 1) = (LoadWidth(Index + 1) + 2 * (StartSlabDepth - 55)) * LoadLength(Index + 1)
				If EndSlabDepth < StartSlabDepth Then
				End If
			ElseIf Wheel(Index + 1) And Len(txtstartpoint(Index).Text) > 0 And txtstartpoint(Index).Visible = True And Len(txtloadlength(Index).Text) > 0 And txtloadlength(Index).Visible = True Then 
				
				' SlabDepth(Span1) is the first span's depth and is used as the clearance needed
				' at the start of the span system.
				Span1 = 1
				
				
				' The footprint is centred on the start point. With start 100 and length 300 it
				' runs from -50 to 250, so it is rejected for starting before 0.
				If Val(txtstartpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 < 0 Or Val(txtstartpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 > TotalLength + 0.001 Then 
					
					MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					' Setting Cancel keeps focus in the length box once it has been cleared.
					Cancel = True
					txtloadlength(Index).Text = ""
					txtloadlength(Index).Focus()
				ElseIf Val(txtstartpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 - SlabDepth(Span1) < 0 Or Val(txtstartpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Or (Wheel(Index + 1) And Val(txtstartpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 - SlabDepth(Span1) < 0) Or (-(Wheel(Index + 1)) And (Val(txtstartpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 + SlabDepth(NoofSpans))) > TotalLength + 0.001 Then 
					
					' This branch is reached when the footprint fits but is closer than the first
					' span's depth to position 0, or closer than the last span's depth to
					' TotalLength. With start 300, length 300 and depth 200, 300 - 150 - 200 =
					' -50, so the load is rejected.
					MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					Cancel = True
					txtloadlength(Index).Text = ""
					txtloadlength(Index).Focus()
				End If
				' When the end-point box is visible and filled in, the same two checks are
				' repeated for a footprint centred on the end point.
				If Len(txtendpoint(Index).Text) > 0 And txtendpoint(Index).Visible = True Then 
					If Val(txtendpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 < 0 Or Val(txtendpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 > TotalLength + 0.001 Then 
						
						MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						Cancel = True
						txtloadlength(Index).Text = ""
						txtloadlength(Index).Focus()
					ElseIf Val(txtendpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 - SlabDepth(Span1) < 0 Or Val(txtendpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Or (Wheel(Index + 1) And Val(txtendpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 - SlabDepth(Span1) < 0) Or (-(Wheel(Index + 1)) And (Val(txtendpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 + SlabDepth(NoofSpans))) > TotalLength + 0.001 Then 
						
						MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						Cancel = True
						txtloadlength(Index).Text = ""
						txtloadlength(Index).Focus()
					End If
				End If
			End If
		End If
		GoTo EventExitSub
' An error whose text is "Cancel was selected." is ignored. Any other error is shown to the user
' and the project is then saved through SaveProject.
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then 
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			Call SaveProject()
		End If
EventExitSub: 
		' Copying Cancel back to the event arguments is what actually blocks focus from leaving
		' the box after a failed check.
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Validates each edit of a load value and stores it in PointLoadValue(Index + 1).
	''' </summary>
	Private Sub txtloadvalue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadvalue_9.TextChanged, _txtloadvalue_8.TextChanged, _txtloadvalue_7.TextChanged, _txtloadvalue_6.TextChanged, _txtloadvalue_5.TextChanged, _txtloadvalue_4.TextChanged, _txtloadvalue_3.TextChanged, _txtloadvalue_2.TextChanged, _txtloadvalue_1.TextChanged, _txtloadvalue_0.TextChanged
		Dim ii As Short
		Dim Index As Short
		Dim index1 As String = "_txtloadvalue_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		On Error GoTo ErrHandler
		' Hiding picDraw on every edit keeps a drawing from staying on screen after the data
		' behind it has changed.
		picDraw.Visible = False
		If Len(txtloadvalue(Index).Text) > 0 Then
			' A lone "-" is checked first so it gets the positive-value message rather than the
			' not-a-number message.
			If txtloadvalue(Index).Text = "-" Then
				MsgBox("Load value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtloadvalue(Index).Text = ""
				txtloadvalue(Index).Focus()
			ElseIf Not IsNumeric(txtloadvalue(Index).Text) Then 
				MsgBox("load value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtloadvalue(Index).Text = ""
				txtloadvalue(Index).Focus()
				
			Else
				' Even a numeric entry can be negative, so it is stored first and then reset to 0
				' if it is below zero.
				PointLoadValue(Index + 1) = CSng(txtloadvalue(Index).Text)
				If PointLoadValue(Index + 1) < 0 Then
					MsgBox("Load value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					txtloadvalue(Index).Text = ""
					txtloadvalue(Index).Focus()
					PointLoadValue(Index + 1) = 0
				Else
					' PL also receives the latest accepted value from any box.
					PL = CSng(txtloadvalue(Index).Text)
					If PointLoadValue(Index + 1) > 0 Then 
						' A positive value entered in the first box is copied into boxes 1 to
						' NoofPointloads - 1 and their slots. Setting their Text fires this
						' handler again for each of those boxes, but with a nonzero Index, so the
						' copying does not cascade.
						If Index = 0 Then 
							For ii = 2 To NoofPointloads
								If txtloadvalue(ii - 1).Visible = True And ExistProjectPointLoad = False Then 
									txtloadvalue(ii - 1).Text = txtloadvalue(0).Text
									PointLoadValue(ii) = CSng(txtloadvalue(0).Text)
								End If
							Next ii
						End If
					End If
				End If
			End If
		Else
			' Clearing a box resets its slot to 0.
			PointLoadValue(Index + 1) = 0
		End If
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		Call SaveProject()
	End Sub
	Private Sub txtloadvalue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadvalue_9.Click, _txtloadvalue_8.Click, _txtloadvalue_7.Click, _txtloadvalue_6.Click, _txtloadvalue_5.Click, _txtloadvalue_4.Click, _txtloadvalue_3.Click, _txtloadvalue_2.Click, _txtloadvalue_1.Click, _txtloadvalue_0.Click
		Dim Index As Short
		Dim index1 As String = "_txtloadvalue_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		' Clicking a value box hides the drawing, as an edit does.
		picDraw.Visible = False
	End Sub
	Private Sub txtloadvalue_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtloadvalue_9.KeyPress, _txtloadvalue_8.KeyPress, _txtloadvalue_7.KeyPress, _txtloadvalue_6.KeyPress, _txtloadvalue_5.KeyPress, _txtloadvalue_4.KeyPress, _txtloadvalue_3.KeyPress, _txtloadvalue_2.KeyPress, _txtloadvalue_1.KeyPress, _txtloadvalue_0.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short
		Dim index1 As String = "_txtloadvalue_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		' Enter (13) is turned into a Tab so the user moves to the next field. The key is then
		' swallowed by setting Handled, so no character is inserted.
		If KeyAscii = 13 Then
			'UPGRADE_WARNING: SendKeys can be unreliable on Microsoft Windows 95/98/ME.
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	''' <summary>
	''' Validates each edit of a load width and stores it in LoadWidth(Index + 1), following the
	''' same pattern as the load-value handler.
	''' </summary>
	Private Sub txtloadwidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadwidth_0.TextChanged, _txtloadwidth_1.TextChanged, _txtloadwidth_2.TextChanged, _txtloadwidth_3.TextChanged, _txtloadwidth_4.TextChanged, _txtloadwidth_5.TextChanged, _txtloadwidth_6.TextChanged, _txtloadwidth_7.TextChanged, _txtloadwidth_8.TextChanged, _txtloadwidth_9.TextChanged
		Dim ii As Short
		Dim Index As Short
		Dim index1 As String = "_txtloadwidth_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		On Error GoTo ErrHandler
		picDraw.Visible = False
		If Len(txtloadwidth(Index).Text) > 0 Then
			If txtloadwidth(Index).Text = "-" Then
				MsgBox("Load width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtloadwidth(Index).Text = ""
				txtloadwidth(Index).Focus()
			ElseIf Not IsNumeric(txtloadwidth(Index).Text) Then 
				MsgBox("load width must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtloadwidth(Index).Text = ""
				txtloadwidth(Index).Focus()
				
			Else
				' The total span length is recomputed here from SpanLength so the width check uses
				' the current layout.
				TotalLength = 0
				
				For ii = 1 To NoofSpans
					TotalLength = TotalLength + SpanLength(ii)
				Next ii
				
				' A width longer than all the spans together is rejected. With spans 3000 and
				' 4000, a width of 7500 fails because it exceeds 7000.00001.
				If CDbl(txtloadwidth(Index).Text) > TotalLength + 0.00001 Then 
					MsgBox("load width must be less than the total length of all spans", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					txtloadwidth(Index).Text = ""
					txtloadwidth(Index).Focus()
				Else
					LoadWidth(Index + 1) = CSng(txtloadwidth(Index).Text)
					If LoadWidth(Index + 1) < 0 Then
						MsgBox("Load width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
						txtloadwidth(Index).Text = ""
						txtloadwidth(Index).Focus()
						LoadWidth(Index + 1) = 0
					Else
						If LoadWidth(Index + 1) > 0 Then 
							If Index = 0 Then 
								' A positive width entered in the first box is copied to the other
								' visible boxes unless ExistProjectPointLoad is set. The slot is
								' assigned before Text, and the Text change then re-runs this
								' handler for that box.
								For ii = 2 To NoofPointloads
									If txtloadwidth(ii - 1).Visible = True And ExistProjectPointLoad = False Then 
										LoadWidth(ii) = CSng(txtloadwidth(0).Text)
										txtloadwidth(ii - 1).Text = txtloadwidth(0).Text
									End If
								Next ii
							End If
						End If
					End If
				End If
			End If
		Else
			' An empty width box sets its slot to 0. This is why the length check requires
			' LoadWidth above 0 before computing an area.
			LoadWidth(Index + 1) = 0
		End If
		Exit Sub
ErrHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		Call SaveProject()
	End Sub
	Private Sub txtloadwidth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadwidth_0.Click, _txtloadwidth_1.Click, _txtloadwidth_2.Click, _txtloadwidth_3.Click, _txtloadwidth_4.Click, _txtloadwidth_5.Click, _txtloadwidth_6.Click, _txtloadwidth_7.Click, _txtloadwidth_8.Click, _txtloadwidth_9.Click
		Dim Index As Short
		Dim index1 As String = "_txtloadwidth_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		picDraw.Visible = False
	End Sub
	Private Sub txtloadwidth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadwidth_0.Enter, _txtloadwidth_1.Enter, _txtloadwidth_2.Enter, _txtloadwidth_3.Enter, _txtloadwidth_4.Enter, _txtloadwidth_5.Enter, _txtloadwidth_6.Enter, _txtloadwidth_7.Enter, _txtloadwidth_8.Enter, _txtloadwidth_9.Enter
		Dim Index As Short
		Dim index1 As String = "_txtloadwidth_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		' PicLoadWidth is shown only while a width box has focus. The Leave handler hides it
		' again.
		PicLoadWidth.Visible = True
	End Sub
	Private Sub txtloadwidth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtloadwidth_0.KeyPress, _txtloadwidth_1.KeyPress, _txtloadwidth_2.KeyPress, _txtloadwidth_3.KeyPress, _txtloadwidth_4.KeyPress, _txtloadwidth_5.KeyPress, _txtloadwidth_6.KeyPress, _txtloadwidth_7.KeyPress, _txtloadwidth_8.KeyPress, _txtloadwidth_9.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short
		Dim index1 As String = "_txtloadwidth_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		' Enter moves focus on as Tab does, matching the load-value boxes.
		If KeyAscii = 13 Then
			'UPGRADE_WARNING: SendKeys can be unreliable on Microsoft Windows 95/98/ME.
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	
	Private Sub txtloadwidth_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadwidth_0.Leave, _txtloadwidth_1.Leave, _txtloadwidth_2.Leave, _txtloadwidth_3.Leave, _txtloadwidth_4.Leave, _txtloadwidth_5.Leave, _txtloadwidth_6.Leave, _txtloadwidth_7.Leave, _txtloadwidth_8.Leave, _txtloadwidth_9.Leave
		Dim Index As Short
		Dim index1 As String = "_txtloadwidth_"
		Index = CInt(eventSender.name.substring(index1.length, (eventSender.name.length - index1.length)))
		' Hiding the picture on Leave pairs with showing it on Enter.
		PicLoadWidth.Visible = False
	End Sub
	
End Class
