' Checks the load positions and widths typed into the point, line and moving load input form, and
' handles the form's action buttons. One handler serves all ten rows of each text-box array and
' gets the row index from the digits after the control's name prefix. The x-coordinate TextChanged
' handler recomputes TotalLength from SpanLength and stores each coordinate in xcoordinate at row
' index plus one. The Validating handlers use that TotalLength to keep a load, widened by half its
' width, inside the slab and clear of both ends by SlabDepth. Each button first runs
' CheckPointLoadInput and acts only when CheckedPtLoad is 0.
Option Strict Off
Option Explicit On
Partial Public Class FormPointload
	Inherits System.Windows.Forms.Form
	
	'******************************** txtWheelWidth **************************************
	
	Private Sub txtWheelWidth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtWheelWidth_9.Validating, _txtWheelWidth_8.Validating, _txtWheelWidth_7.Validating, _txtWheelWidth_6.Validating, _txtWheelWidth_5.Validating, _txtWheelWidth_4.Validating, _txtWheelWidth_3.Validating, _txtWheelWidth_2.Validating, _txtWheelWidth_1.Validating, _txtWheelWidth_0.Validating
		' Cancel is kept in a local so that every path, the error path included, writes it back to
		' eventArgs at EventExitSub.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim ControlPrefix As String = "_txtWheelWidth_"
        ' The row index is the text after the prefix: "_txtWheelWidth_7" has a 15-character
        ' prefix, so Substring(15, 1) gives "7" and Index is 7.
        Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        On Error GoTo ValidateError
        ' An empty wheel width skips every check, so clearing the box is always accepted.
        If Len(txtWheelWidth(Index).Text) > 0 Then
            ' The load centre comes from the x-coordinate box when it is filled and visible.
            ' Otherwise the start point and end point boxes are each tested on their own.
            If Len(txtxcoordinate(Index).Text) > 0 And txtxcoordinate(Index).Visible Then
                ' The load spans from centre minus half width to centre plus half width. With x
                ' 1.0, width 0.4 and TotalLength 3.0, the span is 0.8 to 1.2 and passes. The 0.001
                ' allowance lets a load end exactly at the slab end despite rounding.
                If Val(txtxcoordinate(Index).Text) - Val(txtWheelWidth(Index).Text) / 2 < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtWheelWidth(Index).Text) / 2 > TotalLength + 0.001 Then
                    MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Cancel = True
                    ' Clearing the text and setting Cancel together hold focus in this box until
                    ' the user enters a width that fits.
                    txtWheelWidth(Index).Text = ""
                    txtWheelWidth(Index).Focus()
                Else
                    ' This second test also needs clearance equal to the first span's SlabDepth at
                    ' the start and the last span's SlabDepth at the end. With x 0.3, width 0.4
                    ' and SlabDepth(1) 0.2, the result is 0.3 - 0.2 - 0.2 = -0.1, which is too
                    ' close.
                    If Val(txtxcoordinate(Index).Text) - Val(txtWheelWidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtWheelWidth(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                        MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Cancel = True
                        txtWheelWidth(Index).Text = ""
                        txtWheelWidth(Index).Focus()
                    End If
                End If
            Else
                ' Start point path: the same two tests as above, with the start point as the load
                ' centre.
                If Len(txtstartpoint(Index).Text) > 0 And txtstartpoint(Index).Visible Then
                    If Val(txtstartpoint(Index).Text) - Val(txtWheelWidth(Index).Text) / 2 < 0 Or Val(txtstartpoint(Index).Text) + Val(txtWheelWidth(Index).Text) / 2 > TotalLength + 0.001 Then
                        MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Cancel = True
                        txtWheelWidth(Index).Text = ""
                        txtWheelWidth(Index).Focus()
                    Else
                        If Val(txtstartpoint(Index).Text) - Val(txtWheelWidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtstartpoint(Index).Text) + Val(txtWheelWidth(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                            MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            Cancel = True
                            txtWheelWidth(Index).Text = ""
                            txtWheelWidth(Index).Focus()
                        End If
                    End If
                End If
                    ' The end point is tested whether or not the start point test failed. If the
                    ' width was just cleared, Val of the empty text is 0, so this test then checks
                    ' the bare end point.
                    If Len(txtendpoint(Index).Text) > 0 And txtendpoint(Index).Visible Then
                        If Val(txtendpoint(Index).Text) - Val(txtWheelWidth(Index).Text) / 2 < 0 Or Val(txtendpoint(Index).Text) + Val(txtWheelWidth(Index).Text) / 2 > TotalLength + 0.001 Then
                            MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            Cancel = True
                            txtWheelWidth(Index).Text = ""
                            txtWheelWidth(Index).Focus()
                        Else
                            If Val(txtendpoint(Index).Text) - Val(txtWheelWidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtendpoint(Index).Text) + Val(txtWheelWidth(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                                MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                Cancel = True
                                txtWheelWidth(Index).Text = ""
                                txtWheelWidth(Index).Focus()
                            End If
                        End If
                    End If
            End If
        End If
		GoTo EventExitSub
		
' Only the error message text is compared. A "Cancel was selected." error leaves quietly, and any
' other error is shown and the project is saved. Both then go on to write Cancel back.
ValidateError: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			GoTo EventExitSub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
		
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	
	'******************************** txtxcoordinate **************************************

	Private Sub txtxcoordinate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtxcoordinate_9.TextChanged, _txtxcoordinate_8.TextChanged, _txtxcoordinate_7.TextChanged, _txtxcoordinate_6.TextChanged, _txtxcoordinate_5.TextChanged, _txtxcoordinate_4.TextChanged, _txtxcoordinate_3.TextChanged, _txtxcoordinate_2.TextChanged, _txtxcoordinate_1.TextChanged, _txtxcoordinate_0.TextChanged
		Dim ControlPrefix As String = "_txtxcoordinate_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        On Error GoTo ChangeError
        ' Any edit hides the drawing, so a stale picture never stays on screen next to changed
        ' input.
        picDraw.Visible = False
        If Len(txtxcoordinate(Index).Text) > 0 Then
            ' A lone minus sign gets the "must be positive" message here, before the IsNumeric
            ' test would report it as not a number.
            If txtxcoordinate(Index).Text = "-" Then
                MsgBox("Load location must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtxcoordinate(Index).Text = ""
                txtxcoordinate(Index).Focus()
            ElseIf Not IsNumeric(txtxcoordinate(Index).Text) Then 
                MsgBox("Load location must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtxcoordinate(Index).Text = ""
                txtxcoordinate(Index).Focus()
            Else
                ' TotalLength is rebuilt on every accepted edit from spans 1 to NoofSpans. For
                ' spans of 3.0 and 4.5 it becomes 7.5. With no spans it stays 0, so any positive
                ' location is rejected.
                TotalLength = 0
                Dim i As Short
                For i = 1 To NoofSpans
                    TotalLength = TotalLength + SpanLength(i)
                Next i
                ' Under Option Strict Off, comparing the text with a number converts the text to
                ' Double, so this is a numeric test with a 0.00001 allowance.
                If txtxcoordinate(Index).Text > TotalLength + 0.00001 Then 
                    MsgBox("Load location outside the slab system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtxcoordinate(Index).Text = ""
                    txtxcoordinate(Index).Focus()
                Else
                    ' The xcoordinate array is one-based while the text boxes are numbered from 0,
                    ' so row 0 is stored in xcoordinate(1).
                    xcoordinate(Index + 1) = txtxcoordinate(Index).Text
                    ' Text such as "-2" passes IsNumeric, so negative values are caught here. The
                    ' stored value is then reset to 0.
                    If xcoordinate(Index + 1) < 0 Then 
                        MsgBox("Load location must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtxcoordinate(Index).Text = ""
                        txtxcoordinate(Index).Focus()
                        xcoordinate(Index + 1) = 0
                    Else
                        ' AA is updated only for a positive location. A value of exactly 0 is
                        ' stored in xcoordinate but leaves AA unchanged.
                        If xcoordinate(Index + 1) > 0 And Len(txtxcoordinate(Index).Text) > 0 Then 
                            AA = txtxcoordinate(Index).Text
                        End If
                    End If
                End If
            End If
        Else
            ' Emptying the box resets the stored coordinate to 0, so a removed load does not keep
            ' its old position.
            xcoordinate(Index + 1) = 0
        End If
        ' Exit Sub stops the normal path from falling into the error handler below.
        Exit Sub
		
ChangeError: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	
	

	''' <summary>
	''' Clicking into a location box hides the drawing, just as editing does.
	''' </summary>
	Private Sub txtxcoordinate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _txtxcoordinate_9.Click, _txtxcoordinate_8.Click, _txtxcoordinate_7.Click, _txtxcoordinate_6.Click, _txtxcoordinate_5.Click, _txtxcoordinate_4.Click, _txtxcoordinate_3.Click, _txtxcoordinate_2.Click, _txtxcoordinate_1.Click, _txtxcoordinate_0.Click
		
		Dim ControlPrefix As String = "_txtxcoordinate_"
		Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
		picDraw.Visible = False
		
	End Sub

	Private Sub txtxcoordinate_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _txtxcoordinate_9.Enter, _txtxcoordinate_8.Enter, _txtxcoordinate_7.Enter, _txtxcoordinate_6.Enter, _txtxcoordinate_5.Enter, _txtxcoordinate_4.Enter, _txtxcoordinate_3.Enter, _txtxcoordinate_2.Enter, _txtxcoordinate_1.Enter, _txtxcoordinate_0.Enter
		
		Dim ControlPrefix As String = "_txtxcoordinate_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        ' PicStatic is shown only while a location box has focus. The Leave handler hides it
        ' again.
        PicStatic.Visible = True
		
	End Sub
	
    Private Sub txtxcoordinate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtxcoordinate_9.KeyPress, _txtxcoordinate_8.KeyPress, _txtxcoordinate_7.KeyPress, _txtxcoordinate_6.KeyPress, _txtxcoordinate_5.KeyPress, _txtxcoordinate_4.KeyPress, _txtxcoordinate_3.KeyPress, _txtxcoordinate_2.KeyPress, _txtxcoordinate_1.KeyPress, _txtxcoordinate_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim ControlPrefix As String = "_txtxcoordinate_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        ' Enter is turned into a Tab keystroke, so focus moves on and Validating runs as if the
        ' user had tabbed away. KeyAscii 0 then marks the key as handled, so no carriage return
        ' reaches the box.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub txtxcoordinate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtxcoordinate_9.Leave, _txtxcoordinate_8.Leave, _txtxcoordinate_7.Leave, _txtxcoordinate_6.Leave, _txtxcoordinate_5.Leave, _txtxcoordinate_4.Leave, _txtxcoordinate_3.Leave, _txtxcoordinate_2.Leave, _txtxcoordinate_1.Leave, _txtxcoordinate_0.Leave

		Dim ControlPrefix As String = "_txtxcoordinate_"
		Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
		PicStatic.Visible = False
		
	End Sub
	
	
	''' <summary>
	''' Validates the load centre against the width already entered for the row, using the same two
	''' tests as the wheel-width handler.
	''' </summary>
	Private Sub txtxcoordinate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtxcoordinate_9.Validating, _txtxcoordinate_8.Validating, _txtxcoordinate_7.Validating, _txtxcoordinate_6.Validating, _txtxcoordinate_5.Validating, _txtxcoordinate_4.Validating, _txtxcoordinate_3.Validating, _txtxcoordinate_2.Validating, _txtxcoordinate_1.Validating, _txtxcoordinate_0.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ControlPrefix As String = "_txtxcoordinate_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        On Error GoTo ValidateError
        If Len(txtxcoordinate(Index).Text) > 0 Then
            ' The line-load width takes priority when it is filled and visible. The band-load
            ' width is used only otherwise, and with neither present the location is not
            ' range-checked here.
            If Len(txtlineloadwidth(Index).Text) > 0 And txtlineloadwidth(Index).Visible Then
                'line load
                If Val(txtxcoordinate(Index).Text) - Val(txtlineloadwidth(Index).Text) / 2 < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtlineloadwidth(Index).Text) / 2 > TotalLength + 0.001 Then
                    MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Cancel = True
                    txtxcoordinate(Index).Text = ""
                    txtxcoordinate(Index).Focus()
                Else
                    If Val(txtxcoordinate(Index).Text) - Val(txtlineloadwidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtlineloadwidth(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                        MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Cancel = True
                        txtxcoordinate(Index).Text = ""
                        txtxcoordinate(Index).Focus()
                    End If
                End If
            Else
                ' Band load: the same outside-span and edge-clearance tests, using the total load
                ' width.
                If Len(txtloadwidth(Index).Text) > 0 And txtloadwidth(Index).Visible Then
                    'Band load, total width
                    If Val(txtxcoordinate(Index).Text) - Val(txtloadwidth(Index).Text) / 2 < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtloadwidth(Index).Text) / 2 > TotalLength + 0.001 Then
                        MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Cancel = True
                        txtxcoordinate(Index).Text = ""
                        txtxcoordinate(Index).Focus()
                    Else
                        ' With a slab depth of 0.15 at the end and TotalLength 6.0, a 0.5-wide
                        ' band centred at 5.7 reaches 5.95 + 0.15 = 6.1 and is rejected.
                        If Val(txtxcoordinate(Index).Text) - Val(txtloadwidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtloadwidth(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                            MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            Cancel = True
                            txtxcoordinate(Index).Text = ""
                            txtxcoordinate(Index).Focus()
                        End If
                    End If
                End If
            End If
        End If
        GoTo EventExitSub

ValidateError:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo EventExitSub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

EventExitSub:
        eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Moving focus to Button1 first lets the focused text box run its Validating handler before
	''' CheckPointLoadInput reads the inputs. The form closes only when that check leaves
	''' CheckedPtLoad at 0.
	''' </summary>
	Private Sub toolComposite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		On Error GoTo ErrorHandler
        Button1.Focus()
		CheckPointLoadInput()
		If CheckedPtLoad = 0 Then
			Me.Close()
			InitializeFormPointload = False
		End If
		
		Exit Sub
		
ErrorHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	
	Private Sub toolDrawPointline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		On Error GoTo ErrorHandler
		
		Button1.Focus()
		' The hint pictures are all hidden so they do not cover the drawing that DrawPtLdInput
		' produces.
		PicLineWidth.Visible = False
		PicLoadLength.Visible = False
		PicLoadWidth.Visible = False
		PicStartEnd.Visible = False
		PicStatic.Visible = False
		PicWheel.Visible = False
		
		CheckPointLoadInput()
		If CheckedPtLoad = 0 Then
			DrawPtLdInput()
		End If
		
		Exit Sub
		
ErrorHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
	End Sub
	
	Private Sub toolPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPrint.Click
		' j records which buttons were visible before printing: "1" for BackToComposite and ",2"
		' for DrawPointLine, so both visible gives "1,2". Those buttons are hidden for the
		' printout and only they are shown again afterwards.
		Dim j As String
		
		Button1.Focus()
		
		PicLineWidth.Visible = False
		PicLoadLength.Visible = False
		PicLoadWidth.Visible = False
		PicStartEnd.Visible = False
		PicStatic.Visible = False
		PicWheel.Visible = False
		
		CheckPointLoadInput()
        If CheckedPtLoad = 0 Then
            DrawPtLdInput()
        End If

        j = ""
		
		If BackToComposite.Visible Then
			j = j & "1"
		End If
		
		If DrawPointLine.Visible Then
			j = j & ",2"
		End If
		
		If InStr(j, "1") > 0 Then
			BackToComposite.Visible = False
		End If
		
		If InStr(j, ",2") > 0 Then
			DrawPointLine.Visible = False
		End If

		' The form is printed as currently shown, with the input drawing refreshed and the hint
		' pictures and recorded buttons hidden.
		Printing.Print(Me)

        If InStr(j, "1") > 0 Then
            BackToComposite.Visible = True
        End If

        If InStr(j, ",2") > 0 Then
            DrawPointLine.Visible = True
        End If

    End Sub
	
	''' <summary>
	''' Returns to the composite input screen, but only when the point-load input passes
	''' CheckPointLoadInput.
	''' </summary>
	Private Sub BackToComposite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToComposite.Click
		
		On Error GoTo ErrorHandler
		
		Button1.Focus()
		
		CheckPointLoadInput()
		If CheckedPtLoad = 0 Then
			' OpenComposite and InitializeFormPointload are cleared as this form closes, then a
			' fresh CompositeInput form is built and shown.
			OpenComposite = False
			Me.Close()
			InitializeFormPointload = False
			' Any existing CompositeInputForm reference is dropped, and a new instance always
			' replaces it, so the composite screen starts from a fresh form.
			If CompositeInputForm IsNot Nothing Then
                InitializeCompositeInput = False
                CompositeInputForm = Nothing
            End If
            InitializeCompositeInput = False
            CompositeInputForm = New CompositeInput
            CompositeInputForm.Show()
        End If
		
		Exit Sub
		
ErrorHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
		
	End Sub
	
	''' <summary>
	''' Same sequence as the tool button: hide the hint pictures, check the input, and draw only
	''' when the check passes.
	''' </summary>
	Private Sub drawpointline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawPointLine.Click
		
		On Error GoTo ErrorHandler
		
		Button1.Focus()
		PicLineWidth.Visible = False
		PicLoadLength.Visible = False
		PicLoadWidth.Visible = False
		PicStartEnd.Visible = False
		PicStatic.Visible = False
		PicWheel.Visible = False
		
		CheckPointLoadInput()
		If CheckedPtLoad = 0 Then
			DrawPtLdInput()
		End If
		
		Exit Sub

ErrorHandler: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
			SaveProject()
		End If
		
	End Sub
	
	Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.Click
		
		' The shared help file name and title are set before HelpForm is shown, so they hold this
		' screen's values when it opens.
		ThisHelpFile = "PointLoadInfoHelp.rtf"
		ThisTitle = "Point/Line/Moving load input screen help tips"
		
		My.Forms.HelpForm.Show()
		
	End Sub
End Class
