Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    Private Sub FrameTypeCombo_SelectedIndexChanged(ByVal eventsender As System.Object, ByVal e As System.EventArgs) Handles FrameTypeCombo.SelectedIndexChanged

        On Error GoTo ErrHndlr
        'Frame type selection has changed

        'Changes have been made
        SpanInputChanged = True
        ' SpanInputChanged has just been set, so CompositeInput is always hidden here.
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
        End If

        'It is ok to copy properties from previous design if this field hasn't been changed, 
        'checking that it hasn't been changed is done in the CheckSpanInfo routine.
        If MoveProps = True Then
            'Don't copy properties if they aren't appropriate for this new design
            If FrameType <> "Steel" And FrameTypeCombo.SelectedIndex = 0 Then
                MoveProps = False
            End If
            If FrameType <> "Concrete" And FrameTypeCombo.SelectedIndex = 1 Then
                MoveProps = False
            End If
            If FrameType <> "Other" And FrameTypeCombo.SelectedIndex = 2 Then
                MoveProps = False
            End If
            'If you can't move props set the number of blocks to zero so that the move has no effect. (+ you can't copy
            'properties if the number of spans has been changed because if they have the number of blocks is set to zero.)
            If MoveProps = False Then
                NoofBlocks = 0
            End If
        End If

        'Frame type is steel
        If FrameTypeCombo.SelectedIndex = 0 Then
            'If frame type was changed to steel only accept change if steel was the previous frame type, 
            'or if this is a change from concrete to other concrete
            If FrameType <> "Steel" And MoveProps = True Then
                MoveProps = False
            End If
            FrameType = "Steel"
            If BandBeam = 1 Then
                'Steel frames and band beams are not compatible
                Msg = MsgBox("Frame type cannot be steel for band beam construction, concrete is being automatically chosen", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ' Setting Text to a listed item also changes the selection, which raises this
                ' handler again for the concrete case.
                FrameTypeCombo.Text = "Concrete"
                FrameTypeCombo.Refresh()
            End If
            'If propping line is between two simply supported spans then capacity can be increased by 
            'applying a negative moment for continuous construction.
            'Only do this if it's not already been checked (i.e. when ribattach has changed, 
            '  or if moveprops = true)
            If RibAttach = 0 And NoofSpans > 1 And IntEndContinuity = 1 Then
                Num = 0
                ' SupportWidth(n + 1) is read up to n = NoofSpans, so SupportWidth must hold
                ' NoofSpans + 1 entries.
                For n = 2 To NoofSpans
                    'Check if the spans are simply supported, supports have nonzero width and the total overhang is less than the span
                    If RHSDeckEnd(n - 1) = 1 And -(LHSDeckOverhang(n) + RHSDeckOverhang(n - 1)) <= SpanLength(n - 1) / 2 And SupportWidth(n - 1) > 0 And SupportWidth(n + 1) > 0 Then
                        Num = 1
                        ' IntEndSup is only ever set to 1 in this loop, so joints flagged earlier
                        ' keep their flag even when they no longer qualify.
                        IntEndSup(n) = 1
                    End If
                Next n
                ' HPPlusExtra is changed only when the condition above holds; otherwise it keeps
                ' its earlier value.
                If Num = 0 Then
                    HPPlusExtra = 0
                End If
                If Num = 1 Then
                    HPPlusExtra = 1
                End If
            End If
            Num = 0
            For n = 1 To NoofSpans
                'Composite construction can't be done for slab depth < 120 mm (AS) or < 105 mm (BS)
                If (DesignStandard = "AS" And SlabDepth(n) < 120) Or (DesignStandard = "BS" And SlabDepth(n) < 105) Then
                    Num = 1
                End If
            Next n
            If Num = 1 Then
                Msg = "Some or all slab depths not suitable for use with shear studs in composite beam construction"
                Msg = MsgBox(Msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
            End If

        End If

        'Frame type is concrete
        If FrameTypeCombo.SelectedIndex = 1 Then

            FrameType = "Concrete"
            'You can't increase capacity based on the wet concrete test results if the frame type is concrete
            WetConcRes = 0
            'You can't use JalroLia Plus in conjunction with concrete frames'
            HPPlusExtra = 0
            'No internal ends can be simply supported
            If NoofSpans > 0 Then
                ' With one span the loop from 2 To 1 would run zero times, so index 2 is cleared
                ' directly.
                If NoofSpans = 1 Then
                    IntEndSup(2) = 0
                Else
                    For n = 2 To NoofSpans
                        IntEndSup(n) = 0
                    Next n
                End If
            End If
            'Props sections with width > 4 are actually steel sections not concrete sections
            'concrete props shouldn't be wider than 4 (particularly L, 2 chans and H section props don't fit)
            If PropType = 2 And PropFrameWidth > 4 Then
                PropFrameWidth = 0
            End If
            'concrete blocks can only be used as proppoing if they are the correct width (lead in from the supports not considered)
            If PropType = 3 And (PropFrameWidth > 8 Or PropFrameWidth < 7) Then
                PropFrameWidth = 0
            End If

        End If

        'Frame type is other
        If FrameTypeCombo.SelectedIndex = 2 Then
            ' This branch repeats the concrete branch, so the two must be changed together.
            FrameType = "Other" 'Other is treated in the program as identical to the concrete condition
            'You can't use JalroLia Plus in conjunction with concrete frames
            HPPlusExtra = 0
            'You can't increase capacity based on the wet concrete test results if the frame type is concrete
            WetConcRes = 0
            'No internal ends can be simply supported
            If NoofSpans > 0 Then
                If NoofSpans = 1 Then
                    IntEndSup(2) = 0
                Else
                    For n = 2 To NoofSpans
                        IntEndSup(n) = 0
                    Next n
                End If
            End If
            'Props sections with width > 4 are actually steel sections not concrete sections
            'concrete props shouldn't be wider than 4 (particularly L, 2 chans and H section props don't fit)
            If PropType = 2 And PropFrameWidth > 4 Then
                PropFrameWidth = 0
            End If
            'concrete blocks can only be used as propping if they are the correct width (lead in from the supports not considered)
            If PropType = 3 And (PropFrameWidth > 8 Or PropFrameWidth < 7) Then
                PropFrameWidth = 0
            End If
        End If

        Exit Sub

ErrHndlr:
        ' The error text is compared, so a cancelled action exits without a message or a save, and
        ' any other error shows its text and then saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub cmbDeckThickness_SelectedIndexChanged(ByVal eventsender As System.Object, ByVal e As System.EventArgs) Handles cmbDeckThickness.SelectedIndexChanged

        ' While InitializeSpanInformation is False this handler does nothing, so filling the combo
        ' does not mark the span input as changed.
        If InitializeSpanInformation = False Then
            Exit Sub
        End If


        On Error GoTo ErrHndlr
        'User has changed existing value of deck thickness (changing deck thickness or including deck)


        'Changes have been made
        SpanInputChanged = True
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
        End If

        If cmbDeckThickness.SelectedIndex = 0 Then
            ' Change to 0.75mm bmt (HP75 and HP75 Belrera Plus)
            If BMT <> 0.75 Then
                'Don't move spans when deck is changed - this will change the span length
                If MoveProps = True Then
                    MoveProps = False
                End If
                ' kcs is reset only when the thickness actually changes, so picking the current
                ' thickness again keeps the existing values.
                kcsChanged = 1
                For n = 1 To NoofSpans
                    kcs(n) = 0
                Next n
            End If
            BMT = 0.75

            If WetConcRes = 1 Then
                'Shouldn't be able to have a WetConcRes with thin decking.
                'WetConcRes only output for shallow slabs and then selected using a msgbox, so this message shouldn't come up
                Msg = MsgBox("Decking capacity cannot be increased based on wet concrete test results for decking less than 0.9mm thick", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                WetConcRes = 0 'don't allow WetConcRes if thin decking
            End If

        End If

        If cmbDeckThickness.SelectedIndex = 1 Then
            ' Change to 0.9mm bmt (HP900)
            If BMT <> 0.9 Then
                'Don't move spans when deck is changed - this will change the span length
                If MoveProps = True Then
                    MoveProps = False
                End If
                kcsChanged = 1
                For n = 1 To NoofSpans
                    kcs(n) = 0
                Next n
            End If
            BMT = 0.9

        End If

        If cmbDeckThickness.SelectedIndex = 2 Then
            ' Change to 1.0mm bmt (HP1000)
            If BMT <> 1 Then
                'Don't move spans when deck is changed - this will change the span length
                If MoveProps = True Then
                    MoveProps = False
                End If
                kcsChanged = 1
                For n = 1 To NoofSpans
                    kcs(n) = 0
                Next n
            End If
            BMT = 1

        End If

        ' This also runs when MoveProps was already False, so the blocks are cleared on every
        ' thickness selection once copying is off.
        If MoveProps = False Then
            'Set noofblocks to zero and don't draw if you change deck specifications so that the blocks don't appear (warning not to copy them
            '- the value from the previous design is still in the array)
            NoofBlocks = 0
        End If

        'Change the MNegAcc setting if using steel beams, otherwise deck sizes might be too large
        If DesignStandard = "BS" Then
            ' Only BS designs reach here, and AS designs leave MPosAcc and MNegAcc unchanged. A
            ' 1.0 mm deck with Beams gives 1.35 and 1.31, and any other case gives 0.6 and 1.2.
            If BMT = 1 And (Standard = "Beams") Then
                MPosAcc = 1.35
                MNegAcc = 1.31
            Else
                MPosAcc = 0.6
                MNegAcc = 1.2
            End If
        Else

        End If

        Exit Sub

ErrHndlr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub cmbFRR_SelectedIndexChanged(ByVal eventsender As System.Object, ByVal e As System.EventArgs) Handles cmbFRR.SelectedIndexChanged

        On Error GoTo ErrHndlr
        'User has changed existing value of fire resistance period (including whether or not there is a fire resistance requirement)

        'Changes have been made
        SpanInputChanged = True

        'store new fire resistance period and fire slab depth

        If cmbFRR.SelectedIndex = 0 Then
            'no fire resistance requirement
            FireResPeriod = 0
        End If

        If cmbFRR.SelectedIndex = 1 Then
            'fire res period is 60 minutes
            FireResPeriod = 60
        End If

        If cmbFRR.SelectedIndex = 2 Then
            'fire res period is 90 minutes
            FireResPeriod = 90
        End If

        If cmbFRR.SelectedIndex = 3 Then
            'fire res period is 120 minutes
            FireResPeriod = 120
        End If

        If cmbFRR.SelectedIndex = 4 Then
            'fire res period is 180 minutes
            FireResPeriod = 180
        End If

        If cmbFRR.SelectedIndex = 5 Then
            'fire res period is 240 minutes
            FireResPeriod = 240
        End If

        ' The indices map to 0, 60, 90, 120, 180 and 240 minutes. The depth is 0, 100 (AS) or 90,
        ' 100, 120, 140 (AS) or 150, and 170.
        If cmbFRR.SelectedIndex = 0 Then
            'no fire res period indicates that this is not a fire checking design
            FireSlabDepth = 0
        End If
        If cmbFRR.SelectedIndex = 1 Then
            'not including decking values from Eurocode
            If DesignStandard = "AS" Then
                FireSlabDepth = 100
            Else
                FireSlabDepth = 90
            End If
        End If
        If cmbFRR.SelectedIndex = 2 Then
            FireSlabDepth = 100
        End If
        If cmbFRR.SelectedIndex = 3 Then
            FireSlabDepth = 120
        End If
        If cmbFRR.SelectedIndex = 4 Then
            'not including decking values from Eurocode
            If DesignStandard = "AS" Then
                FireSlabDepth = 140
            Else
                FireSlabDepth = 150
            End If
        End If
        If cmbFRR.SelectedIndex = 5 Then
            'not including decking values
            FireSlabDepth = 170
        End If

        ' Only indices 4 and 5 clear DeckIncluded. Choosing a shorter period later does not set it
        ' back.
        If FireResPeriod > 120 Then
            'can't include the deck in 3 or 4 hour fire resistance as deck has only been tested and approved to 120 minutes fire resistance
            DeckIncluded = 0
        End If

        If Not FireResPeriod = 0 Then
            ' The loop starts at 2, and Exit For limits the warning to a single message however
            ' many entries are low.
            For n = 2 To NoofSpans
                If NegReoDuctility(n) = "Low" Then
                    Msg = MsgBox("Low ductility reinforcement not recommended for fire design", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Exit For
                End If
            Next n
        End If

        Exit Sub

ErrHndlr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub cmbRibAttachment_SelectedIndexChanged(ByVal eventsender As System.Object, ByVal e As System.EventArgs) Handles cmbRibAttachment.SelectedIndexChanged

        On Error GoTo ErrHndlr

        'User has changed value of edge rib attachment

        'Changes have been made
        SpanInputChanged = True
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
        End If

        'Validate input

        If cmbRibAttachment.SelectedIndex = 0 Or cmbRibAttachment.SelectedIndex = 1 Then 'just been changed to a condition in which JalroLia Plus could be used
            ' HP Plus edges are accepted only when propping, band beams and wet concrete results
            ' are all off. Otherwise the selection is forced back to index 2, which raises this
            ' handler again.
            If ProvProp = 0 And BandBeam = 0 And WetConcRes = 0 Then
                'Don't need to turn off proping when deck is connected to the rib c/sec via a concrete section,
                'OK here because you can't use a concrete section for proping. (If proping was being considered the user wouldn't be allowed to 
                'change into a non-propped condition)
                RibAttach = 1
            Else
                If ProvProp = 1 Then
                    Msg = MsgBox("Use of Obsatra JalroLia Plus™ in propped construction is uneconomical. Change to unpropped condition first if Obsatra JalroLia Plus™ is to be used", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    'User needs to notice this msgbox
                    'force end dock attachment
                    cmbRibAttachment.SelectedIndex = 2
                End If
                If BandBeam = 1 Then
                    Msg = MsgBox("Use of Obsatra JalroLia Plus™ in propped construction with band beams is uneconomical and hence will not be used.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    'User needs to notice this msgbox
                    'force end dock attachment
                    cmbRibAttachment.SelectedIndex = 2
                End If
                If WetConcRes = 1 Then
                    Msg = MsgBox("Use of Obsatra JalroLia Plus™ in addition to design of decking from wet concrete test results is not permitted.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    'User needs to notice this msgbox
                    'force end dock attachment
                    cmbRibAttachment.SelectedIndex = 2
                End If
            End If
        End If


        ' Propped construction always ends on index 2, whatever was selected.
        If ProvProp = 1 Then
            cmbRibAttachment.SelectedIndex = 2
        End If

        'Record input values
        If cmbRibAttachment.SelectedIndex = 0 Then
            ' Index 0 sets HPPlusEnds to 1 except for a single span, where the next check sets it
            ' back to 0.
            HPPlusEnds = 1
        End If
        If cmbRibAttachment.SelectedIndex = 0 And NoofSpans = 1 Then
            HPPlusEnds = 0
        End If
        If cmbRibAttachment.SelectedIndex = 1 Then
            HPPlusEnds = 0
        End If
        If cmbRibAttachment.SelectedIndex = 2 Then
            ' RibAttach becomes 0 only for index 2. Indices 0 and 1 set it to 1 only when the
            ' validation above passes.
            RibAttach = 0
        End If

        'If you've removed the possibility to use JalroLia Plus then don't use if for the internal ends either,
        'even if this condition has just been set to one where JalroLia Plus was an option (and set off the print
        'out to consider using internal HP Plus if allowed.)
        If cmbRibAttachment.SelectedIndex = 0 Or cmbRibAttachment.SelectedIndex = 1 Then
            ' Clearing HPPlusExtra and the internal IntEndSup flags here matches the steel branch,
            ' which sets them only when RibAttach is 0.
            HPPlusExtra = 0
            If NoofSpans > 1 Then
                For n = 2 To NoofSpans
                    IntEndSup(n) = 0
                Next n
            End If
        End If

        'On form selecting a ribattach has been changed from not being defined to being defined, so 
        're-draw if everything else has been changed.
        If LHSValid = True And RHSValid = True And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
            ' This point is reached only when both edges are valid and the span, depth and support
            ' width flags are all 1. The band beam depth flag counts only while
            ' txtBandBeamDepth(1) is shown.
            If txtBandBeamDepth(1).Visible = True Then
                If NoBandBeamDepthChange = 1 Then
                    DrawInput()
                End If
            Else
                DrawInput()
            End If
        End If

        Exit Sub

ErrHndlr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub FmwkInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FmwkInput.Click

        On Error GoTo ErrHndlr

        Dim myObject As New ValidateEventArgs

        'Move the focus to Button2 so that the validation event occurs (form leave event) for this form
        Button2.Focus()

        If Button2.Focused Then

        End If

        'make sure this message comes up in every screen.
        If Not My.Forms.m_HelpForm Is Nothing Then
            ' m_HelpForm is tested instead of HelpForm because reading the My.Forms default
            ' instance would create the form just to close it.
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If

        myObject.FormName = "SpanInformationForm"
        myObject.OpenForm = "Formwork"



        ' FormName and OpenForm must be filled before this call. Only OpenForm differs between the
        ' Formwork and Composite buttons.
        ValidateSpanInfo(Me, myObject)

        Exit Sub

ErrHndlr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub CompositeInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompositeInput.Click


        Dim myObject As New ValidateEventArgs

        'Move the focus to Button2 so that the vaidation event occurs (form leave event) for this form
        Button2.Focus()

        If Button2.Focused Then

        End If

        'make sure this message comes up in every screen.
        If Not My.Forms.m_HelpForm Is Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If

        myObject.FormName = "SpanInformationForm"
        myObject.OpenForm = "Composite"

        ValidateSpanInfo(Me, myObject)

    End Sub

    Private Sub ToolHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolHelp.Click

        ' The file and title are set before Show so that they are in place when the help form
        ' opens.
        ThisHelpFile = "SpanInfoHelp.rtf"
        ThisTitle = "Span information screen help tips"
        My.Forms.HelpForm.Show()

    End Sub

    Private Sub DrawInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrawInput.Click

        On Error GoTo ErrHndlr

        If Not My.Forms.m_HelpForm Is Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If

        'Move the focus to Button2 so that the vaidation event occurs (form leave event) for this form
        Button2.Focus()

        If Button2.Focused Then

        End If

        CheckSpanInput()
        ' Drawing happens only when CheckSpanInput leaves CheckedSpanInfo at 0.
        If CheckedSpanInfo = 0 Then
            DrawInput()
        End If

        Exit Sub

ErrHndlr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripMenuItem.Click
        On Error GoTo ErrHndlr

        Dim bRet As Boolean = False
        Dim sTempString As String = ""

        If Not My.Forms.m_HelpForm Is Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If

        'Move the focus to Button2 so that the validation event occurs (form leave event) for this form
        Button2.Focus()

        If Button2.Focused Then

        End If

        'print span information screen
        If NoofSpans > 0 Then
            ' The layout is redrawn so the printout shows the current spans. With no spans nothing
            ' is drawn.
            Call DrawInput()
        End If

        ' bRet remembers whether Button1 was visible, so it is shown again after printing only in
        ' that case.
        If Button1.Visible = True Then
            bRet = True
            Button1.Visible = False
        End If

        ' The markers "1", ",2" and ",3" are distinct substrings, so each InStr below matches only
        ' its own button.
        If FmwkInput.Visible = True Then
            sTempString &= "1"
        End If
        If CompositeInput.Visible = True Then
            sTempString &= ",2"
        End If
        If cmdDrawInput.Visible = True Then
            sTempString &= ",3"
        End If
        If InStr(sTempString, "1") > 0 Then
            FmwkInput.Visible = False
        End If
        If InStr(sTempString, ",2") > 0 Then
            CompositeInput.Visible = False
        End If
        If InStr(sTempString, ",3") > 0 Then
            cmdDrawInput.Visible = False
        End If

        ' The buttons are hidden for the print and afterwards restored only where they were
        ' visible before.
        Printing.Print(Me)

        If InStr(sTempString, "1") > 0 Then
            FmwkInput.Visible = True
        End If
        If InStr(sTempString, ",2") > 0 Then
            CompositeInput.Visible = True
        End If
        If InStr(sTempString, ",3") > 0 Then
            cmdDrawInput.Visible = True
        End If

        If bRet Then
            Button1.Visible = True
        End If
        Exit Sub

ErrHndlr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Class
