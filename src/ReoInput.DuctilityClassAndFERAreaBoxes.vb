' Handles scaling the form's controls on resize, blinking an info box on a timer, and the per-span
' text boxes for ductility class (boxes 2 to 10) and fire reinforcement area (boxes 1 to 10). Each
' box's TextChanged handler normalises and range-checks its text and stores it in NegReoDuctility
' or FERArea by span. While the shared flags NoNegReoDuctilityChange and NoFERAreaChange are 0,
' the first box of each set copies its value to spans up to NoofSpans. Enter saves the shared
' OldValue, Leave sets the flags, and Validating then asks whether to copy a changed first-box
' value to all spans. Every error handler ignores the cancel error, and for any other error shows
' it and calls SaveProject.
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Scales controls by the ratio of the new size to the last recorded size. It does nothing
	''' until InitializeReoInput is true, and the formHeight check avoids dividing by zero.
	''' </summary>
	Private Sub ReoInput_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		If InitializeReoInput = False Or formHeight = 0 Then Exit Sub
		
        ' Example: formHeight 600 and a new Height of 660 give scalingY = 1.1, so the controls
        ' grow 10% vertically.
        Dim scalingY As Double = CDbl(Me.Height) / CDbl(formHeight)
        Dim scalingX As Double = CDbl(Me.Width) / CDbl(formWidth)
        Call ScaleControls(Me, scalingX, scalingY)
        ' Recording the new size makes the next resize scale relative to the current layout.
        ' Without it, controls already scaled would be scaled again by the full ratio against the
        ' old base.
        formHeight = Me.Height
        formWidth = Me.Width
		
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		On Error GoTo LocalErrorHandler

        ' nTime is only incremented here, so the blinking runs for a fixed number of ticks after
        ' nTime was last set elsewhere.
        nTime = nTime + 1
        ' Example: ticks 1 to 15 flip visibility each time, so the box blinks; from tick 16 on it
        ' stays visible.
        If nTime <= 15 Then
            txtInputInfo.Visible = Not txtInputInfo.Visible
        Else
            txtInputInfo.Visible = True
        End If


		Exit Sub
		
' The cancel case is found by comparing the error's message text, not its number. Any other error
' is shown and the project is saved.
LocalErrorHandler: 
		'User cancelled operation.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

	End Sub
	
	Private Sub txtDuctilityClass_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtDuctilityClass_10.TextChanged, _txtDuctilityClass_9.TextChanged, _txtDuctilityClass_8.TextChanged, _txtDuctilityClass_7.TextChanged, _txtDuctilityClass_6.TextChanged, _txtDuctilityClass_5.TextChanged, _txtDuctilityClass_4.TextChanged, _txtDuctilityClass_3.TextChanged, _txtDuctilityClass_2.TextChanged
		Dim prefix As String = "_txtDuctilityClass_"
		' The span index comes from the sender's control name, e.g. "_txtDuctilityClass_7" gives
		' 7. The same index addresses the txtDuctilityClass control array and NegReoDuctility.
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		Dim n As Short
		On Error GoTo LocalErrorHandler
		
        ' An empty box skips validation and falls through to the final block, which clears
        ' NegReoDuctility for that span.
        If Len(Me.txtDuctilityClass(Index).Text) >= 1 Then

            If DesignStandard = "AS" Then
                If Strings.Left(txtDuctilityClass(Index).Text, 1) = "l" Or Strings.Left(txtDuctilityClass(Index).Text, 1) = "L" Then
                    If MomRedist = 0 And FireResPeriod = 0 Then
                        ' The Len > 2 test holds back the warning until the text is expanded.
                        ' Typing "l" sets "Low" on the next line, which raises TextChanged again
                        ' with length 3, and that nested call shows the message.
                        If Standard = "Amended" And Len(Me.txtDuctilityClass(Index).Text) > 2 Then
                            msg = MsgBox("Moment capacity will be reduced by 20% for Low ductility reinforcement", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        End If
                        Me.txtDuctilityClass(Index).Text = "Low"
                        ' Once FormStartReoInput exceeds 1, setting the flag stops box 2 from
                        ' copying into the later spans.
                        If FormStartReoInput > 1 Then
                            NoNegReoDuctilityChange = 1
                        End If
                        ' Each assignment to a later box raises that box's own TextChanged, which
                        ' validates and stores it again.
                        If Index = 2 And NoNegReoDuctilityChange = 0 Then
                            For n = 3 To NoofSpans
                                NegReoDuctility(n) = txtDuctilityClass(2).Text
                                Me.txtDuctilityClass(n).Text = Me.txtDuctilityClass(2).Text
                            Next
                        End If
                    Else
                        ' Low is kept under moment redistribution only when Standard is "Amended";
                        ' every other combination with redistribution or fire design clears the
                        ' box.
                        If MomRedist = 1 And FireResPeriod = 0 Then 'moment redistribution
                            If Standard = "Amended" Then
                                If Len(Me.txtDuctilityClass(Index).Text) > 2 Then
                                    msg = MsgBox("Moment capacity will be reduced by 20% for Low ductility reinforcement", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                End If
                                ' A short entry such as "l" or "lo" is expanded to "Low". Text of
                                ' three or more characters starting with l is left as typed.
                                If Len(Me.txtDuctilityClass(Index).Text) < 3 Then
                                    Me.txtDuctilityClass(Index).Text = "Low"
                                End If
                            Else
                                msg = MsgBox("Ductility class must be Normal for moment redistribution", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                ' Clearing the text re-enters this handler with an empty box,
                                ' which resets NegReoDuctility for this span.
                                Me.txtDuctilityClass(Index).Text = ""
                            End If
                        End If
                        If MomRedist = 0 And FireResPeriod > 0 Then 'fire panels

                            msg = MsgBox("Ductility class must be Normal for fire design", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            Me.txtDuctilityClass(Index).Text = ""
                        End If
                        If MomRedist = 1 And FireResPeriod > 0 Then 'moment redistribution
                            If Standard = "Amended" Then
                                msg = MsgBox("Ductility class must be Normal for fire design", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                Me.txtDuctilityClass(Index).Text = ""
                            Else
                                msg = MsgBox("Ductility class must be Normal for moment redistribution and fire design", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                Me.txtDuctilityClass(Index).Text = ""
                            End If
                        End If
                    End If
                Else
                    ' Any text whose first letter is n or N becomes "Normal". Unlike the Low
                    ' branch, the flag is set only when DesignStandardChange is 0.
                    If Strings.Left(txtDuctilityClass(Index).Text, 1) = "n" Or Strings.Left(txtDuctilityClass(Index).Text, 1) = "N" Then
                        Me.txtDuctilityClass(Index).Text = "Normal"
                        If FormStartReoInput > 1 And DesignStandardChange = 0 Then
                            NoNegReoDuctilityChange = 1
                        End If
                        ' OldValue follows the automatic value only while copying is active, so
                        ' Validating later compares against the most recent copied value.
                        If NoNegReoDuctilityChange = 0 Then OldValue = Me.txtDuctilityClass(Index).Text
                        ' Unlike the Low branch, copying from box 2 also requires
                        ' ExistingProjectReo = 0.
                        If Index = 2 And NoNegReoDuctilityChange = 0 And ExistingProjectReo = 0 Then
                            For n = 3 To NoofSpans
                                NegReoDuctility(n) = txtDuctilityClass(2).Text
                                Me.txtDuctilityClass(n).Text = Me.txtDuctilityClass(2).Text
                            Next
                        End If
                    Else
                        ' Any first letter other than l, L, n or N is rejected and the box is
                        ' cleared.
                        msg = MsgBox("Input must be Low or Normal", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Me.txtDuctilityClass(Index).Text = ""
                    End If
                End If
            End If
        End If
        ' The value is stored only under the AS standard, but an empty box always clears its array
        ' entry whatever the standard.
        If Len(Me.txtDuctilityClass(Index).Text) > 0 Then
            If DesignStandard = "AS" Then
                NegReoDuctility(Index) = Me.txtDuctilityClass(Index).Text
            End If
        Else
            NegReoDuctility(Index) = ""
        End If
		
		Exit Sub
		
LocalErrorHandler: 
		'User cancelled operation.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

	End Sub
	
	''' <summary>
	''' Saves the text on entry for comparison in Validating. An empty box leaves the earlier
	''' OldValue in place. OldValue is shared with the fire area boxes.
	''' </summary>
	Private Sub txtDuctilityClass_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtDuctilityClass_10.Enter, _txtDuctilityClass_9.Enter, _txtDuctilityClass_8.Enter, _txtDuctilityClass_7.Enter, _txtDuctilityClass_6.Enter, _txtDuctilityClass_5.Enter, _txtDuctilityClass_4.Enter, _txtDuctilityClass_3.Enter, _txtDuctilityClass_2.Enter
		Dim prefix As String = "_txtDuctilityClass_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		If Len(Me.txtDuctilityClass(Index).Text) > 0 Then OldValue = Me.txtDuctilityClass(Index).Text
	End Sub
	
	Private Sub txtDuctilityClass_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtDuctilityClass_10.KeyPress, _txtDuctilityClass_9.KeyPress, _txtDuctilityClass_8.KeyPress, _txtDuctilityClass_7.KeyPress, _txtDuctilityClass_6.KeyPress, _txtDuctilityClass_5.KeyPress, _txtDuctilityClass_4.KeyPress, _txtDuctilityClass_3.KeyPress, _txtDuctilityClass_2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim prefix As String = "_txtDuctilityClass_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		
		' Enter (13) is turned into a Tab keystroke to move to the next control. Setting the
		' character to 0 and Handled = True stops the original key from reaching the box.
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Leaving any ductility box that holds text sets the flag, not just box 2, so after that box 2
	''' no longer copies automatically.
	''' </summary>
	Private Sub txtDuctilityClass_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtDuctilityClass_10.Leave, _txtDuctilityClass_9.Leave, _txtDuctilityClass_8.Leave, _txtDuctilityClass_7.Leave, _txtDuctilityClass_6.Leave, _txtDuctilityClass_5.Leave, _txtDuctilityClass_4.Leave, _txtDuctilityClass_3.Leave, _txtDuctilityClass_2.Leave
		Dim prefix As String = "_txtDuctilityClass_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		
        If Len(Me.txtDuctilityClass(Index).Text) > 0 Then
            NoNegReoDuctilityChange = 1
        End If

	End Sub
	
	''' <summary>
	''' WinForms raises Leave before Validating, so the flag set in Leave is already 1 when this
	''' runs on the same exit. Cancel is written back unchanged, so focus is never held.
	''' </summary>
	Private Sub txtDuctilityClass_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDuctilityClass_10.Validating, _txtDuctilityClass_9.Validating, _txtDuctilityClass_8.Validating, _txtDuctilityClass_7.Validating, _txtDuctilityClass_6.Validating, _txtDuctilityClass_5.Validating, _txtDuctilityClass_4.Validating, _txtDuctilityClass_3.Validating, _txtDuctilityClass_2.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim prefix As String = "_txtDuctilityClass_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		On Error GoTo LocalErrorHandler
		
        If Len(Me.txtDuctilityClass(Index).Text) >= 1 Then
            ' The prompt applies only to box 2, and only when there is more than one span.
            If NoNegReoDuctilityChange = 1 And Index = 2 And NoofSpans > 1 Then
                Dim response As Short
                ' OldValue is captured on Enter, and by TextChanged only while box 2 still
                ' copies. The prompt appears only when the text differs from it.
                If OldValue <> Me.txtDuctilityClass(Index).Text Then
                    response = MsgBox("Do you want all ductility classes to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    ' 6 is the Yes result of a YesNo message box.
                    If response = 6 Then
                        ' The loop starts at 2, so box 2 is assigned its own text. Each later
                        ' assignment raises TextChanged, which normalises the text and stores it
                        ' in NegReoDuctility.
                        For n = 2 To NoofSpans
                            Me.txtDuctilityClass(n).Text = Me.txtDuctilityClass(2).Text
                        Next n
                    End If
                End If
            End If
        End If
		
		GoTo EventExitSub
		
LocalErrorHandler: 
		'User cancelled operation.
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
	''' Validates fire area boxes 1 to 10. A lone "-" is rejected, non-numeric text is rejected
	''' except a lone ".", and numbers must lie from 0 to 5000. Box 1 copies to the later spans
	''' while NoFERAreaChange is 0, and when box 1 is rejected the later boxes are cleared too.
	''' </summary>
	Private Sub txtFERArea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFERArea_10.TextChanged, _txtFERArea_9.TextChanged, _txtFERArea_8.TextChanged, _txtFERArea_7.TextChanged, _txtFERArea_6.TextChanged, _txtFERArea_5.TextChanged, _txtFERArea_4.TextChanged, _txtFERArea_3.TextChanged, _txtFERArea_2.TextChanged, _txtFERArea_1.TextChanged
		Dim prefix As String = "_txtFERArea_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		Dim n As Short
		On Error GoTo LocalErrorHandler
		
		If Len(Me.txtFERArea(Index).Text) > 0 Then
			' A lone "-" gets its own message before the IsNumeric test, which would also reject
			' it.
			If Me.txtFERArea(Index).Text = "-" Then
                msg = MsgBox("Area must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                Me.txtFERArea(Index).Text = ""
				Me.txtFERArea(Index).Focus()
                If Index = 1 And NoFERAreaChange = 0 Then
                    For n = 2 To NoofSpans
                        Me.txtFERArea(n).Text = ""
                    Next n
                End If
            Else
                ' A lone "." is let through as a partial number but not stored, so FERArea keeps
                ' its previous value.
                If IsNumeric(Me.txtFERArea(Index).Text) = False And Me.txtFERArea(Index).Text <> "." Then
                    msg = MsgBox("Area must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Me.txtFERArea(Index).Text = ""
                    Me.txtFERArea(Index).Focus()
                    If Index = 1 And NoFERAreaChange = 0 Then
                        For n = 2 To NoofSpans
                            Me.txtFERArea(n).Text = ""
                        Next n
                    End If
                Else
                    If Me.txtFERArea(Index).Text <> "." Then
                        ' Example: "12.5" stores 12.5. The value is stored before the range check,
                        ' so an out-of-range number is briefly held in FERArea.
                        FERArea(Index) = CSng(Me.txtFERArea(Index).Text)
                    End If
                    ' Example: "6000" is stored at 6000 and then fails here. Clearing the box
                    ' re-enters the handler with empty text, which resets FERArea to 0. "-5"
                    ' passes IsNumeric but fails the lower bound in the same way.
                    If Me.txtFERArea(Index).Text <> "." And FERArea(Index) >= 0 And FERArea(Index) <= 5000 Then
                        If NoFERAreaChange = 0 Then OldValue = txtFERArea(Index).Text
                        ' Box 1 copies its parsed value and text only when ExistingProjectReo is
                        ' 0.
                        If Index = 1 And NoFERAreaChange = 0 And ExistingProjectReo = 0 Then
                            For n = 2 To NoofSpans
                                FERArea(n) = CSng(Me.txtFERArea(1).Text)
                                Me.txtFERArea(n).Text = Me.txtFERArea(1).Text
                            Next n
                        End If
					Else
                        If Me.txtFERArea(Index).Text <> "." Then
                            msg = MsgBox("Area must be between 0 and 5000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            Me.txtFERArea(Index).Text = ""
                            Me.txtFERArea(Index).Focus()
                            If Index = 1 And NoFERAreaChange = 0 Then
                                For n = 2 To NoofSpans
                                    Me.txtFERArea(n).Text = ""
                                Next n
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box means an area of 0. Emptying box 1 while copying is active also empties
            ' and zeroes every later span.
            FERArea(Index) = 0
            If Index = 1 And NoFERAreaChange = 0 Then
                For n = 2 To NoofSpans
                    Me.txtFERArea(n).Text = ""
                    FERArea(n) = 0
                Next n
            End If
            FERArea(Index) = 0
        End If
		
		Exit Sub
		
LocalErrorHandler: 
		'User cancelled operation.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

	End Sub
	
	Private Sub txtFERArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFERArea_10.Enter, _txtFERArea_9.Enter, _txtFERArea_8.Enter, _txtFERArea_7.Enter, _txtFERArea_6.Enter, _txtFERArea_5.Enter, _txtFERArea_4.Enter, _txtFERArea_3.Enter, _txtFERArea_2.Enter, _txtFERArea_1.Enter
		Dim prefix As String = "_txtFERArea_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
        ' Shares the same OldValue as the ductility boxes; it is read back in
        ' txtFERArea_Validating.
        If Len(Me.txtFERArea(Index).Text) > 0 Then OldValue = Me.txtFERArea(Index).Text
	End Sub
	
	Private Sub txtFERArea_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFERArea_10.KeyPress, _txtFERArea_9.KeyPress, _txtFERArea_8.KeyPress, _txtFERArea_7.KeyPress, _txtFERArea_6.KeyPress, _txtFERArea_5.KeyPress, _txtFERArea_4.KeyPress, _txtFERArea_3.KeyPress, _txtFERArea_2.KeyPress, _txtFERArea_1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim prefix As String = "_txtFERArea_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		
		' Turns the Enter key into a Tab, as the ductility boxes do.
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtFERArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFERArea_10.Leave, _txtFERArea_9.Leave, _txtFERArea_8.Leave, _txtFERArea_7.Leave, _txtFERArea_6.Leave, _txtFERArea_5.Leave, _txtFERArea_4.Leave, _txtFERArea_3.Leave, _txtFERArea_2.Leave, _txtFERArea_1.Leave
		Dim prefix As String = "_txtFERArea_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		On Error GoTo LocalErrorHandler
		
		' A leading "." is padded, e.g. ".5" becomes "0.5". This raises TextChanged again, which
		' parses and stores the padded text.
		If Strings.Left(Me.txtFERArea(Index).Text, 1) = "." Then Me.txtFERArea(Index).Text = "0" & Me.txtFERArea(Index).Text
		' Only box 1 sets NoFERAreaChange, unlike the ductility boxes, where leaving any box sets
		' its flag.
		If Index = 1 And Len(Me.txtFERArea(Index).Text) > 0 Then
			NoFERAreaChange = 1
		End If
		Exit Sub
		
LocalErrorHandler: 
		'User cancelled operation.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
		End If
	End Sub
	
	Private Sub txtFERArea_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtFERArea_10.Validating, _txtFERArea_9.Validating, _txtFERArea_8.Validating, _txtFERArea_7.Validating, _txtFERArea_6.Validating, _txtFERArea_5.Validating, _txtFERArea_4.Validating, _txtFERArea_3.Validating, _txtFERArea_2.Validating, _txtFERArea_1.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim prefix As String = "_txtFERArea_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		On Error GoTo LocalErrorHandler
		
		' Runs after Leave, so padded text such as "0.5" is what gets compared with OldValue.
		If Len(Me.txtFERArea(Index).Text) > 0 Then
            If NoFERAreaChange = 1 And Index = 1 And NoofSpans > 1 Then
                Dim response As Short
                Dim n As Short
                If OldValue <> Me.txtFERArea(Index).Text Then
                    response = MsgBox("Do you want all areas of fire reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    ' On Yes, each later box gets box 1's text, and its TextChanged handler
                    ' validates it and stores it in FERArea.
                    If response = 6 Then
                        For n = 2 To NoofSpans
                            Me.txtFERArea(n).Text = Me.txtFERArea(1).Text
                        Next n
                    End If
                End If
            End If
        End If
		
		GoTo EventExitSub
		
LocalErrorHandler: 
		'User cancelled operation.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			GoTo EventExitSub
		Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
		End If
EventExitSub:
		' Cancel is returned unchanged, so validation never keeps focus in the box.
		eventArgs.Cancel = Cancel
	End Sub

End Class
