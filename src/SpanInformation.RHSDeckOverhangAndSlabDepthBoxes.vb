Option Strict Off
Option Explicit On
Partial Public Class SpanInformation
	Inherits System.Windows.Forms.Form

	Private a As Boolean
	
	' Validate the right hand side information entered
	Private Sub txtRHSDeckOverhang_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtRHSDeckOverhang_1.Validating, _txtRHSDeckOverhang_2.Validating, _txtRHSDeckOverhang_3.Validating, _txtRHSDeckOverhang_4.Validating, _txtRHSDeckOverhang_5.Validating, _txtRHSDeckOverhang_6.Validating, _txtRHSDeckOverhang_7.Validating, _txtRHSDeckOverhang_8.Validating, _txtRHSDeckOverhang_9.Validating, _txtRHSDeckOverhang_10.Validating
        ' Cancel is copied locally and written back at EventExitSub. The error path also falls
        ' through to it, so the write-back happens on every exit.
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The span number comes from the control name: "_txtRHSDeckOverhang_3" gives 3. Renaming
        ' these controls breaks the indexing.
        Dim index As Short = eventSender.name.substring(Len("_txtRHSDeckOverhang_"), CInt(eventSender.name.length - Len("_txtRHSDeckOverhang_")))
        Dim Answer As Short

        On Error GoTo ErrHandler
        RHSValid = True

        ' Check the user has actually entered a value
        If Len(txtRHSDeckOverhang(index).Text) > 0 Then

            ' If no distance beyond support entered
            If RHSDeckOverhang(index) < 0 And Math.Abs(RHSDeckOverhang(index)) > (SupportWidth(index + 1)) / 2 Then
                ' A negative overhang means the deck stops short of the support centreline. With a
                ' 200 wide support, -120 exceeds 100, so the value is cleared, stored as 0, and
                ' Cancel keeps focus here.
                msg = MsgBox("Distance cannot exceed half the support width.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtRHSDeckOverhang(index).Text = ""
                RHSDeckOverhang(index) = 0
                Cancel = True
                ForceMouseUp()
                If PrintSpanInfo = 0 Then txtRHSDeckOverhang(index).Focus()
            Else
                ' Check it is not too far - Deck must be propped if greater than half the support width less 25mm
                If RHSDeckOverhang(index) < 0 Then
                    ' With a 200 wide support, the limit is 75, so -80 gives a propping warning
                    ' but the value is kept.
                    If Math.Abs(RHSDeckOverhang(index)) > (SupportWidth(index + 1)) / 2 - 25 Then
                        msg = MsgBox("Distance cannot exceed half the support width less 25mm. Deck will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                    End If
                Else
                    ' Check it is not too little i.e. the deck bearing is not > 25mm. i.e. = additional component is less than 25
                    If RHSDeckOverhang(index) + (SupportWidth(index + 1)) / 2 < 25 Then
                        ' Bearing is the overhang plus half the support width. With a 200 wide
                        ' support, -80 gives a bearing of 20. A zero-width support with an
                        ' overhang of 10 also warns.
                        msg = MsgBox("Bearing less than 25mm. Deck will be propped.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        SpanInputChanged = True
                        ForceMouseUp()
                    End If
                End If

                ' If overhang has changed ask if LHS of next span (for firstoverhang, RHS of last support) should be same, if first overhang
                ' not equal to last as will be weird design!
                If OldOverhang <> RHSDeckOverhang(index) Then
                    SpanInputChanged = True

                    ' The last span's right overhang is offered to the first span's left overhang,
                    ' and only when that box is shown.
                    If index = NoofSpans Then
                        ' Ask if LHS of the first overhang should be equal
                        If txtLHSDeckOverhang(1).Visible Then
                            Answer = MsgBox("Do you want the first overhang length to be equal?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            Call ForceMouseUp()
                            If Answer = MsgBoxResult.Yes Then txtLHSDeckOverhang(1).Text = txtRHSDeckOverhang(NoofSpans).Text
                        End If
                    Else
                        Answer = MsgBox("Do you want the LHS overhang length to be equal?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        Call ForceMouseUp()
                        If Answer = MsgBoxResult.Yes Then txtLHSDeckOverhang(index + 1).Text = txtRHSDeckOverhang(index).Text
                    End If
                End If

                ' Give advice if the last overhang is large enough to treat as a cantilever span
                If index = NoofSpans Then
                    ' This advice is given when the deck runs more than 100 beyond the support
                    ' face. For a 200 wide support, that means an overhang over 200.
                    If RHSDeckOverhang(index) > (SupportWidth(index + 1)) / 2 + 100 Then
                        msg = MsgBox("Overhang is not negligible and should be treated as a separate cantilever span. An additional span should be added with a zero support width at the end. If this is not done, the overhang will be ignored in formwork and slab calculations.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Call ForceMouseUp()
                    End If
                End If

                ' If sum of the overhangs next to an internal support is < 20mm then internal support is not fixed in direction transverse to the ribs
                ' or a simply supported end span completed with a narrow tiny support width compared to others - set IntEndSup to fixed
                If index < NoofSpans Then
                    ' A negated sum above 20 means the two deck ends fall short of the support by
                    ' more than 20 combined. For example, overhangs of -15 and -10 give 25, which
                    ' releases a fixed internal support. If the support is already released, the
                    ' Else branch runs, but its 20mm test fails, so it stays released.
                    If -(LHSDeckOverhang(index + 1) + RHSDeckOverhang(index)) > 20 And IntEndSup(index + 1) = 1 Then
                        IntEndSup(index + 1) = 0
                    Else
                        ' If steel  & it is not rib attach
                        If FrameType = "Steel" And RibAttach = 0 Then
                            ' If interior continuity chosen and more than one span and majority deck run parallel to supports (acute angle)
                            If IntEndContinuity = 1 And NoofSpans > 1 And RHSDeckEnd(index) = 1 Then
                                ' If the overhangs next to the internal support sum to no more than 20mm
                                If -(LHSDeckOverhang(index + 1) + RHSDeckOverhang(index)) <= 20 Then
                                    ' If the support widths are not zero then make internal support fixed (else assume simply supported cantilever beam)
                                    If SupportWidth(index) > 0 And SupportWidth(index + 2) > 0 Then
                                        ' Supports index and index + 2 lie either side of internal
                                        ' support index + 1. A zero width on either side leaves
                                        ' the support unchanged.
                                        IntEndSup(index + 1) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' If all internal supports are not fixed in direction transverse to the ribs (simply supported beams or narrow overhangs
                ' then can't have HP Plus - set value to zero here so hides percentage on the screen
                TRY_Renamed = 0
                ' Only internal supports 2 to NoofSpans are scanned; the end supports never count
                ' towards HP Plus.
                For n = 2 To NoofSpans
                    If IntEndSup(n) = 1 Then TRY_Renamed = 1
                Next n
                If TRY_Renamed = 0 Then HPPlusExtra = 0
            End If
        End If

        ' If all data entered and the validation is successful against LHS for the previous span then draw in the validated value i.e. RHS of last overhang
        If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then

            ' If bandbeamdepth array element 1 is visible then depths to be considered
            If txtBandBeamDepth(1).Visible Then
                ' If all the band beam depths have not been changed, then redraw just the last overhang; otherwise do not redraw slab until all band beam depth values are entered
                If NoBandBeamDepthChange = 1 Then
                    ' If all the band beam depths have been entered then it is possible the whole diagram needs to be redrawn
                    Dim CompositeInput As Boolean = True
                    ' This local Boolean hides the CompositeInput button field for the rest of
                    ' this block. The diagram is redrawn only when every span has a band beam
                    ' depth and both overhangs entered.
                    For n = 1 To NoofSpans
                        If Len(txtBandBeamDepth(n).Text) = 0 Then CompositeInput = False
                        If Len(txtRHSDeckOverhang(n).Text) = 0 Then CompositeInput = False
                        If Len(txtLHSDeckOverhang(n).Text) = 0 Then CompositeInput = False
                    Next n
                    If CompositeInput Then
                        DrawInput()
                    End If
                Else
                    ' If the band beam depths have not been entered for existing data, then the whole diagram needs to be redrawn
                    If NoBandBeamDepthChange = 0 Then
                        Dim FmwkInput As Boolean = True
                        For n = 1 To NoofSpans
                            If Len(txtBandBeamDepth(n).Text) = 0 Then FmwkInput = False
                            If Len(txtRHSDeckOverhang(n).Text) = 0 Then FmwkInput = False
                            If Len(txtLHSDeckOverhang(n).Text) = 0 Then FmwkInput = False
                        Next n
                        If FmwkInput Then
                            DrawInput()
                        Else 'If none of the formwork data has been defined but band beam depths exist then delete the image
                            ' When band beam depths exist but overhang or depth entries are
                            ' incomplete, the diagram is cleared rather than drawn partially.
                            Picture1.Image = Nothing
                        End If
                    End If
                End If
            Else
                ' If no band beam information use just redraw from the last overhang
                DrawInput()
            End If
        End If

        GoTo EventExitSub
ErrHandler:
        ' User pressed Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            ' Cancel is recognised by its message text; any other error is shown and then the
            ' project is saved.
            GoTo EventExitSub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' After saving, execution falls through to EventExitSub, so Cancel is still written
            ' back.
            Call SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
	End Sub
	
	' Check slab depth 90 and 1000 only
	Private Sub txtSlabDepth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSlabDepth_1.TextChanged, _txtSlabDepth_2.TextChanged, _txtSlabDepth_3.TextChanged, _txtSlabDepth_4.TextChanged, _txtSlabDepth_5.TextChanged, _txtSlabDepth_6.TextChanged, _txtSlabDepth_7.TextChanged, _txtSlabDepth_8.TextChanged, _txtSlabDepth_9.TextChanged, _txtSlabDepth_10.TextChanged
        Dim index As Short = eventSender.name.substring(Len("_txtSlabDepth_"), CInt(eventSender.name.length - Len("_txtSlabDepth_")))

		On Error GoTo ErrHandler
		MsgBoxDisplayed = False
		' Check the user has actually entered a value
        If Len(txtSlabDepth(index).Text) > 0 Then

            ' Information is changed so delete composite input flag
            SpanInputChanged = True
            ' If span data or support data or formwork data has been changed make composite image invisible
            If FmwkInputChanged Or SpanInputChanged Then CompositeInput.Visible = False

            ' Check value is a dash - because will need to change back to a number
            If txtSlabDepth(index).Text = "-" Then
                ' A lone "-" is the first keystroke of a negative number, so it is rejected at
                ' once.
                msg = MsgBox("Slab depth must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSlabDepth(index).Text = ""
                If PrintSpanInfo = 0 Then txtSlabDepth(index).Focus()
                ' During initial entry, later spans were copied from span 1, so blanking span 1
                ' blanks them as well.
                If index = 1 And NoSlabDepthChange = 0 Then
                    For n = 2 To NoofSpans
                        txtSlabDepth(n).Text = ""
                    Next
                End If
            Else
                ' Check value is a number - because will need to change back to a number
                If Not IsNumeric(txtSlabDepth(index).Text) Then
                    msg = MsgBox("Slab depth must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtSlabDepth(index).Text = ""
                    If PrintSpanInfo = 0 Then txtSlabDepth(index).Focus()
                    If index = 1 And NoSlabDepthChange = 0 Then
                        For n = 2 To NoofSpans
                            txtSlabDepth(n).Text = ""
                        Next
                    End If
                Else
                    ' So is number but check there are > 2 digits in value
                    If Len(txtSlabDepth(index).Text) >= 2 Then
                        ' If props to be changed going from a 2 span to 3 span with same support widths (not usually automatically added) and the support depth has changed then ignore default props
                        If MoveProps Then
                            ' Once span depths differ, the default props no longer apply, so the
                            ' block count is reset.
                            If txtSlabDepth(index).Text <> SlabDepth(index) Then
                                MoveProps = False
                                If Not MoveProps Then NoofBlocks = 0
                            End If
                        End If

                        ' This runs on every keystroke, so while "150" is being typed, 15 is
                        ' stored at the second character. The range check below waits for three
                        ' characters so that partial entries like this are not rejected.
                        SlabDepth(index) = txtSlabDepth(index).Text
                        Call ConfigureToolbar(False)
                        ' Check range is suitable for typical slab depths
                        If Len(txtSlabDepth(index).Text) >= 3 Then
                            ' Text of three or more characters is checked here against 90 to
                            ' 1000, the same bounds that Validating applies.
                            If SlabDepth(index) > 1000 Or SlabDepth(index) < 90 Then
                                msg = MsgBox("Slab depth must be between 90 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                txtSlabDepth(index).Text = ""
                                If PrintSpanInfo = 0 Then txtSlabDepth(index).Focus()
                                If index = 1 And NoSlabDepthChange = 0 Then
                                    For n = 2 To NoofSpans
                                        txtSlabDepth(n).Text = ""
                                    Next
                                End If
                            End If
                        End If

                        ' If can change all slab depths if only one span has changed and allowed to change other values also
                        If SlabDepth(index) >= 90 And SlabDepth(index) <= 1000 Then
                            ' Clearing an out-of-range box at 230 sets Text again, which re-enters
                            ' this handler with empty text and zeroes SlabDepth(index). The
                            ' rejected value then fails the range test above, so it is not copied
                            ' to the other spans.
                            If index = 1 And NoSlabDepthChange = 0 And ExistingProject = 0 Then
                                For n = 2 To NoofSpans
                                    SlabDepth(n) = txtSlabDepth(1).Text
                                    txtSlabDepth(n).Text = txtSlabDepth(1).Text
                                Next n
                            End If
                        End If

                    End If
                End If
            End If
        Else
            ' Set internal slab depth variable to zero if blank
            SlabDepth(index) = 0
            ' Each blanked box fires this handler again with empty text, which zeroes its
            ' SlabDepth.
            If index = 1 And NoSlabDepthChange = 0 Then
                For n = 2 To NoofSpans
                    txtSlabDepth(n).Text = ""
                Next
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
	
	' Call SpanInput when slab depth is entered for first time
	Private Sub txtSlabDepth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSlabDepth_1.Enter, _txtSlabDepth_2.Enter, _txtSlabDepth_3.Enter, _txtSlabDepth_4.Enter, _txtSlabDepth_5.Enter, _txtSlabDepth_6.Enter, _txtSlabDepth_7.Enter, _txtSlabDepth_8.Enter, _txtSlabDepth_9.Enter, _txtSlabDepth_10.Enter
        Dim index As Short = eventSender.name.substring(Len("_txtSlabDepth_"), CInt(eventSender.name.length - Len("_txtSlabDepth_")))

		On Error GoTo ErrHandler

        ' When spans exist, the current depth is kept in OldValue on entry. Validating compares
        ' against it, so prompts and kcs resets happen only on a real change.
        If txtNoofSpans.Text = "" Then
            msg = MsgBox("No of spans must be entered first", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            If PrintSpanInfo = 0 Then txtNoofSpans.Focus()
        Else
            ' If all data entered and its not the first time into the routine and the validation is successful for slab depth then draw in the 
            ' validated value into the diagram. Also trigger the redrawing of the image otherwise when return without changing value, the images disappears.
            If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then

                ' If bandbeamdepth element 1 is visible then depths to be considered
                If txtBandBeamDepth(1).Visible Then
                    ' If all the band beam depths have not been changed, then redraw just the last overhang; otherwise do not redraw slab until all band beam depth values are entered
                    If NoBandBeamDepthChange = 1 Then
                        DrawInput()
                    End If
                Else
                    ' If no band beam information use just redraw from the last overhang
                    DrawInput()
                End If
            End If

            ' Set old value to look for change in value later on to compare height
            If Len(txtSlabDepth(index).Text) > 0 Then OldValue = txtSlabDepth(index).Text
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
	
	' Move to the next field when Enter is pressed
	Private Sub txtSlabDepth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSlabDepth_1.KeyPress, _txtSlabDepth_2.KeyPress, _txtSlabDepth_3.KeyPress, _txtSlabDepth_4.KeyPress, _txtSlabDepth_5.KeyPress, _txtSlabDepth_6.KeyPress, _txtSlabDepth_7.KeyPress, _txtSlabDepth_8.KeyPress, _txtSlabDepth_9.KeyPress, _txtSlabDepth_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim index As Short = eventSender.name.substring(Len("_txtSlabDepth_"), CInt(eventSender.name.length - Len("_txtSlabDepth_")))

        ' Enter (13) is turned into Tab to move to the next field. Setting KeyAscii to 0 marks the
        ' key as handled, so no character reaches the box.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
	
	' Validate the slab depth
    Private Sub txtSlabDepth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSlabDepth_1.Validating, _txtSlabDepth_2.Validating, _txtSlabDepth_3.Validating, _txtSlabDepth_4.Validating, _txtSlabDepth_5.Validating, _txtSlabDepth_6.Validating, _txtSlabDepth_7.Validating, _txtSlabDepth_8.Validating, _txtSlabDepth_9.Validating, _txtSlabDepth_10.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim index As Short = eventSender.name.substring(Len("_txtSlabDepth_"), CInt(eventSender.name.length - Len("_txtSlabDepth_")))
        Dim Answer As Short

        On Error GoTo ErrHandler

        ' Check the user has actually entered a value - if string length checked too when extra character added then only one character - so this prevents that
        If Len(txtSlabDepth(index).Text) > 0 Then
            ' TextChanged has already blanked non-numeric text, so non-empty text here is normally
            ' a number.
            SlabDepth(index) = txtSlabDepth(index).Text ' Assign Slab Depth value to array value

            ' The range is 90 to 1000 inclusive. For example, 85 is rejected, and Cancel keeps
            ' focus in the box.
            If (SlabDepth(index) > 1000 Or SlabDepth(index) < 90) Then ' Outside typical ranges for composite slabs or formwork
                msg = MsgBox("Slab depth must be between 90 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSlabDepth(index).Text = ""
                Cancel = True
                If index = 1 And NoSlabDepthChange = 0 Then
                    For n = 2 To NoofSpans
                        txtSlabDepth(n).Text = "" 'Blank the slab depths if only one span changed and all to be checked
                    Next
                End If
            Else
                ' Make change global by checking if 'OldValue' has already changed - will only trigger once
                If OldValue <> txtSlabDepth(index).Text Then

                    SpanInputChanged = True
                    ' The change resets kcs for recalculation even if the other spans are left
                    ' alone.
                    kcsChanged = 1  'Indicate information changed and kcs requires recalculation anyway

                    ' If can change all slab depths if only one span has changed and allowed to change other values also
                    If NoSlabDepthChange = 1 And index = 1 And NoofSpans > 1 Then
                        Answer = MsgBox("Do you want all slab depths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        Call ForceMouseUp()
                        If Answer = MsgBoxResult.Yes Then
                            kcs(1) = 0
                            For n = 2 To NoofSpans
                                ' Setting each Text fires TextChanged, which stores the new depth
                                ' in SlabDepth(n).
                                txtSlabDepth(n).Text = txtSlabDepth(1).Text
                                kcs(n) = 0
                            Next n
                        End If
                    Else
                        NoSlabDepthChange = 1
                        For n = 1 To NoofSpans
                            kcs(n) = 0
                        Next
                    End If
                End If

                ' If slab depth LHS < 105 & type of deck is BMT or LTB or steel deck is < 0.6 then depth is unsuitable for letting BMT or LTB or steel deck be used
                If (BMT = 0.6 Or BMT = 0.75) And SlabDepth(index) > 100 Or BMT = 0.9 And SlabDepth(index) > 170 Or BMT = 1.0 And SlabDepth(index) > 230 Then
                    ' And binds tighter than Or. The warning applies to BMT 0.6 or 0.75 over 100,
                    ' 0.9 over 170, and 1.0 over 230. For example, BMT 0.9 at 180 warns. This is a
                    ' warning only; the value is kept.
                    msg = MsgBox("Slab depth not suitable for exposed ceiling", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Call ForceMouseUp()
                End If

                ' This check applies only to steel frames: AS below 120 or BS below 105. For
                ' example, AS at 110 warns, while BS at 110 does not.
                If DesignStandard = "AS" And SlabDepth(index) < 120 And FrameType = "Steel" Or DesignStandard = "BS" And SlabDepth(index) < 105 And FrameType = "Steel" Then
                    ' When span 1 may drive all spans, the message omits the span number.
                    If NoSlabDepthChange = 1 And index = 1 And NoofSpans > 1 Then
                        msg = MsgBox("Slab depth not suitable for use with shear studs in composite beam construction", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Call ForceMouseUp()
                    Else
                        msg = "Slab depth in span " & CStr(index) & " not suitable for use with shear studs in composite beam construction"
                        msg = MsgBox(msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Call ForceMouseUp()
                    End If
                End If

                If SlabDepth(index) > 300 Then
                    ' A depth over 300 is kept; this is advice only.
                    msg = MsgBox("Slab may be too deep for use as a composite slab, but may be used as formwork only", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Call ForceMouseUp()
                End If
            End If
        End If

        ' If all data entered and its not the first time into the routine and the validation is successful for slab depth then draw in the 
        ' validated value into the diagram. Also trigger the redrawing of the image otherwise when return without changing value, the images disappears.
        If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then

            ' If bandbeamdepth element 1 is visible then depths to be considered
            If txtBandBeamDepth(1).Visible Then
                ' If all the band beam depths have not been changed, then redraw just the last overhang; otherwise do not redraw slab until all band beam depth values are entered
                If NoBandBeamDepthChange = 1 Then
                    DrawInput()
                End If
            Else
                ' If no band beam information use just redraw from the last overhang
                DrawInput()
            End If
        End If

        GoTo EventExitSub
ErrHandler:
        ' User pressed Cancel button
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
End Class
