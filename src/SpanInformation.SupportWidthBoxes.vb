' Validates and stores the support widths typed into eleven indexed support-width boxes, where
' each box's number is parsed from its control name and support n sits at the left end of span n,
' so NoofSpans spans use NoofSpans+1 boxes. TextChanged is the core: it rejects bad text, writes
' SupportWidth, marks end spans as cantilevers when an end support is 0 and hides their
' deck-overhang boxes, and on a fresh form copies the first width into the other boxes. Enter
' redraws the input picture once every input is complete and records OldValue, KeyPress turns the
' Enter key into Tab, and Leave only acts after InitializeSpanInformation is set. Module-level
' flags such as FormStart, NoSupportWidthChange, PrintSpanInfo and MoveProps steer all of them,
' and each error handler except KeyPress's saves the project after reporting.
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

	Private Sub txtSupportWidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSupportWidth_1.TextChanged, _txtSupportWidth_2.TextChanged, _txtSupportWidth_3.TextChanged, _txtSupportWidth_4.TextChanged, _txtSupportWidth_5.TextChanged, _txtSupportWidth_6.TextChanged, _txtSupportWidth_7.TextChanged, _txtSupportWidth_8.TextChanged, _txtSupportWidth_9.TextChanged, _txtSupportWidth_10.TextChanged, _txtSupportWidth_11.TextChanged
		'------------------------------------------------------------------------------------
		'     Triggers when data modified in Text box but doesn't check if the data is
		' .   of the correct type
		'------------------------------------------------------------------------------------
		Dim Index As Short = eventSender.name.substring(Len("_txtSupportWidth_"), eventSender.name.length - Len("_txtSupportWidth_"))
		' The box number comes from the name suffix: "_txtSupportWidth_" is 17 characters, so
		' "_txtSupportWidth_10" gives Substring(17, 2) = "10" and Index 10.
		On Error GoTo TextChanged_Err

		' Non-empty text is validated here, while an emptied box goes to the final Else, which
		' treats the width as 0 without marking a cantilever.
		If Len(txtSupportWidth(Index).Text) > 0 Then
			SpanInputChanged = True
			If FmwkInputChanged Or SpanInputChanged Then
				CompositeInput.Visible = False
			End If

			' A lone minus sign gets its own message before the numeric test, and clearing the box
			' re-raises TextChanged with empty text, so the empty-text branch then resets
			' SupportWidth.
			If txtSupportWidth(Index).Text = "-" Then
				msg = MsgBox("Width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtSupportWidth(Index).Text = ""
				If Index = 1 Then
					lblIsCantilever(1).Text = ""
					If NoSupportWidthChange = 0 Then
						' During FormStart the later boxes are cleared along with the first, but
						' otherwise only span labels whose right-hand support box is empty are
						' blanked.
						For n = 2 To NoofSpans
							If FormStart = 1 Then
								txtSupportWidth(n).Text = ""
								If n = NoofSpans Then txtSupportWidth(n + 1).Text = ""
								lblIsCantilever(n).Text = ""
							End If
							If txtSupportWidth(n + 1).Text = "" Then
								lblIsCantilever(n).Text = ""
							End If
						Next n
					End If
				End If
				If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
			ElseIf Not IsNumeric(txtSupportWidth(Index).Text) Then
				msg = MsgBox("Width must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				txtSupportWidth(Index).Text = ""
				If Index = 1 Then
					lblIsCantilever(1).Text = ""
					If FormStart = 1 And NoSupportWidthChange = 0 Then txtSupportWidth(2).Text = ""
					If NoSupportWidthChange = 0 Then
						For n = 2 To NoofSpans
							If FormStart = 1 Then txtSupportWidth(n).Text = ""
							If FormStart = 1 Then txtSupportWidth(NoofSpans + 1).Text = ""
							If FormStart = 1 Or txtSupportWidth(n + 1).Text = "" Then lblIsCantilever(n).Text = ""
						Next n
					End If
				End If
				If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
			ElseIf NoofSpans = 1 And Index = 1 And txtSupportWidth(Index).Text = "0" Then
				If PrintSpanInfo = 0 Then msg = MsgBox("Warning - A single span cannot be a cantilever with 0 support width. Decking will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				SupportWidth(Index) = CSng(txtSupportWidth(Index).Text)
				If lblCantilever.Text = "" Then lblCantilever.Text = "Is span a cantilever?"

				lblIsCantilever(Index).Text = "YES"
				txtLHSDeckOverhang(Index).Visible = False
				txtLHSDeckOverhang(Index).Text = ""
				If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
			ElseIf NoofSpans = 1 And Index = (NoofSpans + 1) And txtSupportWidth(Index).Text = "0" Then
				If PrintSpanInfo = 0 Then msg = MsgBox("Warning - A single span cannot be a cantilever with 0 support width. Decking will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				SupportWidth(Index) = CSng(txtSupportWidth(Index).Text)
				ConfigureToolbar(0)
				If lblCantilever.Text = "" Then lblCantilever.Text = "Is span a cantilever?"
				lblIsCantilever(Index - 1).Text = "YES"
				txtRHSDeckOverhang(Index - 1).Visible = False
				txtRHSDeckOverhang(Index - 1).Text = ""
				If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
			ElseIf Index = 1 And txtSupportWidth(1).Text = "0" And RHSDeckEnd(1) = 1 Then
				If PrintSpanInfo = 0 Then msg = MsgBox("Warning - A single span cannot be a cantilever at one end with 0 support width. Deck will be propped", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
				If txtBandBeamDepth(Index).Visible = True Then
					txtBandBeamDepth(Index).Visible = False
					BandBeamDepth(Index) = SlabDepth(Index)
				End If
				If MoveProps = True Then
					' The text is compared with the stored width, so re-entering the same value
					' keeps MoveProps, while a real change clears it and sets NoofBlocks to 0.
					If txtSupportWidth(Index).Text <> SupportWidth(Index) Then
						MoveProps = False
						If MoveProps = False Then NoofBlocks = 0
					End If
				End If
				SupportWidth(Index) = CSng(txtSupportWidth(Index).Text)
				ConfigureToolbar(0)
				If lblCantilever.Text = "" Then lblCantilever.Text = "Is span a cantilever?"

				lblIsCantilever(Index).Text = "YES"
				txtLHSDeckOverhang(Index).Visible = False
				txtLHSDeckOverhang(Index).Text = ""

			ElseIf (Index = (NoofSpans + 1) And txtSupportWidth(NoofSpans + 1).Text = "0") And RHSDeckEnd(NoofSpans - 1) = 1 Then
				If PrintSpanInfo = 0 Then msg = MsgBox("Warning - A single span cannot be a cantilever at one end with 0 support width. Deck will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
				If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
				If txtBandBeamDepth(NoofSpans + 1).Visible = True Then
					txtBandBeamDepth(NoofSpans + 1).Visible = False
					BandBeamDepth(NoofSpans + 1) = SlabDepth(NoofSpans)
				End If
				If MoveProps = True Then
					If txtSupportWidth(Index).Text <> SupportWidth(Index) Then
						MoveProps = False
						If MoveProps = False Then NoofBlocks = 0
					End If
				End If
				SupportWidth(Index) = CSng(txtSupportWidth(Index).Text)
				ConfigureToolbar(0)
				If lblCantilever.Text = "" Then lblCantilever.Text = "Is span a cantilever?"
				lblIsCantilever(Index - 1).Text = "YES"
				txtRHSDeckOverhang(Index - 1).Visible = False
				txtRHSDeckOverhang(Index - 1).Text = ""
			Else
				If MoveProps = True Then
					If txtSupportWidth(Index).Text <> SupportWidth(Index) Then
						MoveProps = False
						If MoveProps = False Then NoofBlocks = 0
					End If
				End If
				SupportWidth(Index) = CSng(txtSupportWidth(Index).Text)
				ConfigureToolbar(0)
				If lblCantilever.Text = "" Then lblCantilever.Text = "Is span a cantilever?"

				' Widths from 0 to 3000 inclusive are accepted, and anything outside that range is
				' cleared with a message in the Else below.
				If SupportWidth(Index) >= 0 And SupportWidth(Index) <= 3000 Then
					If Index = 1 Then
						lblCantilever.Visible = True
						lblIsCantilever(1).Visible = True
						' A 0 first support makes span 1 a cantilever at its left end, so its left
						' overhang is hidden and zeroed, while any positive width shows the
						' overhang box again.
						If SupportWidth(1) = 0 Then
							lblIsCantilever(1).Text = "YES"
							txtLHSDeckOverhang(1).Visible = False
							LHSDeckOverhang(1) = 0
							txtLHSDeckOverhang(1).Text = ""
						Else
							lblIsCantilever(1).Text = "No"
							txtLHSDeckOverhang(1).Visible = True
						End If
						If SupportWidth(1) > 0 Then
							' On a fresh form for a new project, the first width is copied into
							' every other support box; for example, with 3 spans, typing 200 in
							' box 1 fills boxes 2, 3 and 4 with 200, and each copy fires this
							' handler for its own box.
							If FormStart = 1 And NoSupportWidthChange = 0 And ExistingProject = 0 Then txtSupportWidth(Index + 1).Text = txtSupportWidth(1).Text
							If NoSupportWidthChange = 0 Then
								For n = 2 To NoofSpans
									If FormStart = 1 And ExistingProject = 0 Then txtSupportWidth(n).Text = txtSupportWidth(1).Text
									If FormStart = 1 And ExistingProject = 0 Then txtSupportWidth(NoofSpans + 1).Text = txtSupportWidth(1).Text
									' The label for span n is set by its right-hand support n+1:
									' "0" marks a cantilever, empty leaves it blank and any other
									' value gives "No".
									If txtSupportWidth(n + 1).Text = "0" Then
										lblIsCantilever(n).Text = "YES"
										txtRHSDeckOverhang(n).Visible = False
										txtRHSDeckOverhang(n).Text = ""
									ElseIf txtSupportWidth(n + 1).Text = "" Then
										lblIsCantilever(n).Text = ""
									Else
										lblIsCantilever(n).Text = "No"
									End If
								Next n
							End If
						End If
					Else
						' Boxes beyond the last support (NoofSpans+1) do not belong to any span,
						' so their value is stored but no label changes.
						If Index > (NoofSpans + 1) Then
						Else
							If SupportWidth(Index) = 0 Then
								' A 0 width is only allowed at the two ends, so an interior
								' support is rejected and cleared.
								If Index < (NoofSpans + 1) And Index > 1 Then
									msg = MsgBox("Cantilever must be at ends not centre of spans", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
									txtSupportWidth(Index).Text = ""
									If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
								Else
									' A 0 last support makes the final span a cantilever at its
									' right end, so its right overhang is hidden and zeroed.
									lblIsCantilever(Index - 1).Text = "YES"
									txtRHSDeckOverhang(Index - 1).Visible = False
									txtRHSDeckOverhang(Index - 1).Text = ""
									RHSDeckOverhang(Index - 1) = 0
								End If
							Else
								' Support 2 leaves span 1's label alone because support 1 sets
								' that label, and only the last support re-shows the right
								' overhang box.
								If Index > 2 Then lblIsCantilever(Index - 1).Text = "No"
								If Index = NoofSpans + 1 Then txtRHSDeckOverhang(Index - 1).Visible = True
							End If
						End If
					End If
				Else
					' Clearing the box re-raises TextChanged with empty text, which sets the
					' stored width to 0.
					msg = MsgBox("Support width must be between 0 and 3000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					txtSupportWidth(Index).Text = ""
					If PrintSpanInfo = 0 Then txtSupportWidth(Index).Focus()
					If Index = 1 Then
						lblIsCantilever(1).Text = ""
						If FormStart = 1 And NoSupportWidthChange = 0 Then txtSupportWidth(2).Text = ""
						If NoSupportWidthChange = 0 Then
							For n = 2 To NoofSpans
								If FormStart = 1 Then txtSupportWidth(n).Text = ""
								If FormStart = 1 Then txtSupportWidth(NoofSpans + 1).Text = ""
								If FormStart = 1 Or txtSupportWidth(n + 1).Text = "" Then lblIsCantilever(n).Text = ""
							Next n
						End If
					End If
				End If
			End If

		Else
			' An emptied box counts as a width change only if the stored width was not already 0.
			If MoveProps = True Then
				If SupportWidth(Index) <> 0 Then
					MoveProps = False
					If MoveProps = False Then NoofBlocks = 0
				End If
			End If
			SupportWidth(Index) = 0
			If Index = 1 Then
				lblIsCantilever(1).Text = ""
				If FormStart = 1 And NoSupportWidthChange = 0 Then txtSupportWidth(2).Text = ""
				If NoSupportWidthChange = 0 Then
					For n = 2 To NoofSpans
						If FormStart = 1 Then txtSupportWidth(n).Text = ""
						If FormStart = 1 Then txtSupportWidth(NoofSpans + 1).Text = ""
						If FormStart = 1 Or txtSupportWidth(n + 1).Text = "" Then lblIsCantilever(n).Text = ""
					Next n
				End If
			End If
		End If
		Exit Sub

TextChanged_Err:
		' Any error other than the "Cancel was selected." text is shown to the user, and then the
		' project is saved.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		End If
		SaveProject()
		Exit Sub
	End Sub

	Private Sub txtSupportWidth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSupportWidth_1.Enter, _txtSupportWidth_2.Enter, _txtSupportWidth_3.Enter, _txtSupportWidth_4.Enter, _txtSupportWidth_5.Enter, _txtSupportWidth_6.Enter, _txtSupportWidth_7.Enter, _txtSupportWidth_8.Enter, _txtSupportWidth_9.Enter, _txtSupportWidth_10.Enter, _txtSupportWidth_11.Enter
		'------------------------------------------------------------------------------------
		'     Flags current span
		'------------------------------------------------------------------------------------
		Dim Index As Short = eventSender.name.substring(Len("_txtSupportWidth_"), eventSender.name.length - Len("_txtSupportWidth_"))
		On Error GoTo GotFocus_Err
		' Support widths depend on the span count, so focus is sent back to the span count box
		' until it has a value.
		If txtNoofSpans.Text = "" Then
			msg = MsgBox("No of spans must be entered first", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
			If PrintSpanInfo = 0 Then txtNoofSpans.Focus()

		ElseIf LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
			If txtBandBeamDepth(1).Visible = True Then
				If NoBandBeamDepthChange = 1 Then
					Dim TestOK As Boolean = True
					For n = 1 To NoofSpans
						If Len(txtBandBeamDepth(n).Text) = 0 Then TestOK = False
						If Len(txtRHSDeckOverhang(n).Text) = 0 Then TestOK = False
						If Len(txtLHSDeckOverhang(n).Text) = 0 Then TestOK = False
					Next n
					If TestOK = True Then DrawInput()
				ElseIf NoBandBeamDepthChange = 0 Then
					Dim TestOK As Boolean = True
					For n = 1 To NoofSpans
						If Len(txtBandBeamDepth(n).Text) = 0 Then TestOK = False
						If Len(txtRHSDeckOverhang(n).Text) = 0 Then TestOK = False
						If Len(txtLHSDeckOverhang(n).Text) = 0 Then TestOK = False
					Next n
					If TestOK = True Then
						DrawInput()
					Else
						' Only while NoBandBeamDepthChange is 0 does an incomplete input clear the
						' picture, and otherwise the old drawing stays.
						Picture1.Image = Nothing
					End If
				End If
			Else
				DrawInput()
			End If

		End If

		' OldValue keeps the width as it was on entry, and it is left unchanged when the box is
		' empty.
		If Len(txtSupportWidth(Index).Text) > 0 Then OldValue = CSng(txtSupportWidth(Index).Text)
		Exit Sub

GotFocus_Err:
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		End If
		SaveProject()
		Exit Sub
	End Sub

	Private Sub txtSupportWidth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSupportWidth_1.KeyPress, _txtSupportWidth_2.KeyPress, _txtSupportWidth_3.KeyPress, _txtSupportWidth_4.KeyPress, _txtSupportWidth_5.KeyPress, _txtSupportWidth_6.KeyPress, _txtSupportWidth_7.KeyPress, _txtSupportWidth_8.KeyPress, _txtSupportWidth_9.KeyPress, _txtSupportWidth_10.KeyPress, _txtSupportWidth_11.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = eventSender.name.substring(Len("_txtSupportWidth_"), eventSender.name.length - Len("_txtSupportWidth_"))
		' Pressing Enter sends a Tab to move to the next control, and setting KeyAscii to 0 marks
		' the key as handled so the Enter character is never inserted.
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{tab}")
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtSupportWidth_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSupportWidth_1.Leave, _txtSupportWidth_2.Leave, _txtSupportWidth_3.Leave, _txtSupportWidth_4.Leave, _txtSupportWidth_5.Leave, _txtSupportWidth_6.Leave, _txtSupportWidth_7.Leave, _txtSupportWidth_8.Leave, _txtSupportWidth_9.Leave, _txtSupportWidth_10.Leave, _txtSupportWidth_11.Leave
		'------------------------------------------------------------------------------------
		'         Checks when data input to Text box is Lost
		'------------------------------------------------------------------------------------
		If InitializeSpanInformation = False Then Exit Sub
		Dim Index As Short = eventSender.name.substring(Len("_txtSupportWidth_"), eventSender.name.length - Len("_txtSupportWidth_"))
		On Error GoTo LostFocus_Err
		If Index = 1 And Len(txtSupportWidth(Index).Text) > 0 Then
		End If
		Exit Sub
LostFocus_Err:
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		End If
		SaveProject()
		Exit Sub
	End Sub
End Class
