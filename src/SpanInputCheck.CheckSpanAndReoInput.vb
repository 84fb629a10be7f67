' Validates the span input form and the reinforcement input form, showing a message box and
' focusing the offending box when an entry is missing or out of range. Each routine resets its
' flag (CheckedSpanInfo or CheckedReo) to 0 and sets it to 1 on any failure. It reads both the
' form's text boxes and module-level arrays such as SpanLength, SupportWidth and PosReoArea.
' Within each span loop the ordered If/ElseIf chain reports only the first failure and then leaves
' the loop, but the later loops still run and can add further messages. On success CheckSpanInput
' sets ExistingProject and CheckReoInput clears NewReoInfo and ShowCompositeinput and calls
' CALCkcs; on any error other than 1001 both show the error and call SaveProject.
Partial Module SpanInputCheck

    Sub CheckSpanInput()
        On Error GoTo PROC_ERR
        Dim i As Short
        Dim SumSph As Single
        ' CompDesDone is cleared as soon as the span input has changed, before any check runs, so
        ' it stays False even if validation then fails.
        If SpanInputChanged Then CompDesDone = False
        CheckedSpanInfo = 0
        ' A shown coating frame with neither option picked takes the default 2 (no coating); the
        ' checks below still run.
        If SpanInformationForm.FrmCoating.Visible And SpanInformationForm._optCoating_1.Checked = False And SpanInformationForm._optCoating_2.Checked = False Then Coating = 2

        ' The form-level checks form one ElseIf chain, so only the first missing item is reported,
        ' and the per-span loop in the Else branch runs only when all of them pass.
        If SpanInformationForm.txtProjectName.Text = "" Then
            msg = MsgBox("Check Project Name", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
            SpanInformationForm.txtProjectName.Focus()
            CheckedSpanInfo = 1
        ElseIf SpanInformationForm.FrameTypeCombo.SelectedIndex < 0 Or SpanInformationForm.FrameTypeCombo.SelectedIndex > 2 Then
            msg = MsgBox("Check frame type", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
            CheckedSpanInfo = 1
        ElseIf SpanInformationForm.txtNoofSpans.Text = "" Then
            msg = MsgBox("Check number of spans", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
            SpanInformationForm.txtNoofSpans.Focus()
            CheckedSpanInfo = 1
        ElseIf SpanInformationForm.cmbDeckThickness.SelectedIndex < 0 Or SpanInformationForm.cmbDeckThickness.SelectedIndex > 2 Then
            msg = MsgBox("Check decking thickness", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
            CheckedSpanInfo = 1
        ElseIf SpanInformationForm.cmbFRR.SelectedIndex < 0 Or SpanInformationForm.cmbFRR.SelectedIndex > 5 Then
            msg = MsgBox("Check fire resistance period", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
            CheckedSpanInfo = 1
        Else
            For i = 1 To NoofSpans
                ' Both the box text and the stored SpanLength value are tested, so a box that
                ' holds text while SpanLength(i) is 0 still fails.
                If SpanInformationForm.txtSpanLength(i).Text = "" Or SpanLength(i) = 0 Then
                    msg = MsgBox("Check span lengths", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtSpanLength(i).Focus()
                    CheckedSpanInfo = 1
                    Exit For
                ElseIf SpanInformationForm.txtSlabDepth(i).Text = "" Or SlabDepth(i) = 0 Then
                    msg = MsgBox("Check slab depths", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtSlabDepth(i).Focus()
                    CheckedSpanInfo = 1
                    Exit For
                ElseIf SpanInformationForm.txtSupportWidth(i).Text = "" Or SpanInformationForm.txtSupportWidth(i + 1).Text = "" Then
                    msg = MsgBox("Check support widths", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    If SpanInformationForm.txtSupportWidth(i).Text = "" Then SpanInformationForm.txtSupportWidth(i).Focus()
                    If SpanInformationForm.txtSupportWidth(i + 1).Text = "" Then SpanInformationForm.txtSupportWidth(i + 1).Focus()
                    CheckedSpanInfo = 1
                    Exit For
                ElseIf SpanInformationForm.txtRHSDeckEnd(i - 1).Text = "" Or SpanInformationForm.txtRHSDeckEnd(i).Text = "" Then
                    msg = MsgBox("Check deck termination", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    If SpanInformationForm.txtRHSDeckEnd(i - 1).Text = "" Then SpanInformationForm.txtRHSDeckEnd(i - 1).Focus()
                    If SpanInformationForm.txtRHSDeckEnd(i).Text = "" Then SpanInformationForm.txtRHSDeckEnd(i).Focus()
                    CheckedSpanInfo = 1
                    Exit For
                ElseIf SpanInformationForm.txtLHSDeckOverhang(i).Visible And SpanInformationForm.txtLHSDeckOverhang(i).Text = "" Then
                    msg = MsgBox("Check LHS deck overhang distances", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtLHSDeckOverhang(i).Focus()
                    CheckedSpanInfo = 1
                    Exit For
                ElseIf SpanInformationForm.txtRHSDeckOverhang(i).Visible And SpanInformationForm.txtRHSDeckOverhang(i).Text = "" Then
                    msg = MsgBox("Check RHS deck overhang distances", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtRHSDeckOverhang(i).Focus()
                    CheckedSpanInfo = 1
                    Exit For
                ElseIf BandBeam = 1 Then
                    ' With band beams on, depths at both supports of the span are checked only
                    ' when the left support width is above 0.
                    If SpanInformationForm.txtSupportWidth(i).Text > 0 Then
                        If SpanInformationForm.txtBandBeamDepth(i).Text = "" Or SpanInformationForm.txtBandBeamDepth(i + 1).Text = "" Or BandBeamDepth(i) = 0 Or BandBeamDepth(i + 1) = 0 Then
                            msg = MsgBox("Check band beam depths", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                            If SpanInformationForm.txtBandBeamDepth(i).Text = "" Or BandBeamDepth(i) = 0 Then SpanInformationForm.txtBandBeamDepth(i).Focus()
                            If SpanInformationForm.txtBandBeamDepth(i + 1).Text = "" Or BandBeamDepth(i + 1) = 0 Then SpanInformationForm.txtBandBeamDepth(i + 1).Focus()
                            CheckedSpanInfo = 1
                            Exit For
                        End If
                    End If
                End If
            Next i
        End If
        ' This loop has no Exit For and runs even after an earlier failure, so several warnings
        ' can appear, and span 1 can trigger both its own check and the general one.
        For i = 1 To NoofSpans
            If i = 1 Then
                ' Example: SupportWidth(1)=400 and SpanLength(1)=200 gives 200 <= 200, so it is
                ' flagged.
                If SpanLength(1) <= SupportWidth(1) / 2 Then
                    msg = MsgBox("First span length shorter or equal to half the support width. Please check", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtSpanLength(1).Focus()
                    CheckedSpanInfo = 1
                End If
            End If
            If i >= 1 And i <= NoofSpans Then
                ' Example: supports of 400 and 600 with a span of 500 give 500 <= 200 + 300, so
                ' span i is flagged.
                If SpanLength(i) <= SupportWidth(i) / 2 + SupportWidth(i + 1) / 2 Then
                    msg = MsgBox("Span length " + CStr(i) + " shorter or equal to half the support width on either side. Please check", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtSpanLength(i).Focus()
                    CheckedSpanInfo = 1
                End If
            End If
            If i = NoofSpans Then
                If SpanLength(i) <= SupportWidth(i + 1) / 2 Then
                    msg = MsgBox("Final span length shorter or equal to half the support width. Please check", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Obsatra JalroLia® Slab Designer™")
                    SpanInformationForm.txtSpanLength(i).Focus()
                    CheckedSpanInfo = 1
                End If
            End If
        Next i

        ' SumSph accumulates span lengths since the last deck termination and is reset whenever a
        ' span has RHSDeckEnd of 1.
        SumSph = 0
        For i = 1 To NoofSpans
            SumSph += SpanLength(i)
            ' The running total is tested only at spans whose RHSDeckEnd is 1. Example: spans
            ' 9000, 9000 and 9000 with a termination only at span 3 give 27000 > 25000, so the
            ' warning appears.
            If RHSDeckEnd(i) = 1 Then
                If SumSph > 25000 Then
                    msg = MsgBox("Warning - Deck lengths may be too long for transport. Do you want to check and terminate decking where required?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Obsatra JalroLia® Slab Designer™")
                    SumSph = 0
                    ' Answering No lets validation pass despite the warning; Yes marks it failed
                    ' and focuses the first deck-end box.
                    If msg = vbYes Then
                        SpanInformationForm.txtRHSDeckEnd(1).Focus()
                        CheckedSpanInfo = 1
                    End If
                Else
                    SumSph = 0
                End If
            End If
        Next

        ' ExistingProject is set only when every span check above has passed.
        If CheckedSpanInfo = 0 Then
            ExistingProject = 1
        End If

        Exit Sub
PROC_ERR:
        ' Error 1001 ends the routine silently, leaving whatever flag value was already set.
        If Err.Number = 1001 Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' On any other error the project is saved after the two messages are shown.
            SaveProject()
            Exit Sub
        End If
    End Sub

    Sub CheckReoInput()
        On Error GoTo PROC_ERR
        Dim i As Short
        Dim TopDefReoQty As Short
        CheckedReo = 0
        For i = 1 To NoofSpans
            ' Fire reo strength is required for every span whenever FireResPeriod is above 0, and
            ' it is checked first in the chain.
            If FireResPeriod > 0 And (ReoInputForm.txtFERStrength(i).Text = "" Or FERStrength(i) = 0) Then
                msg = MsgBox("Check yield strength of fire reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtFERStrength(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf PosReoArea(i) > 0 And (ReoInputForm.txtPosReoStrength(i).Text = "" Or PosReoStrength(i) = 0) Then
                msg = MsgBox("Check yield strength of positive reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtPosReoStrength(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf PosReoArea(i) > 0 And (ReoInputForm.txtPosReoDuctility(i).Text = "" Or PosReoDuctility(i) = "") Then
                msg = MsgBox("Check ductility class of positive reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtPosReoDuctility(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf PosReoArea(i) > 0 And (ReoInputForm.txtPosReoEffDepth(i).Text = "" Or PosReoEffDepth(i) = 0) Then
                msg = MsgBox("Check effective depth of positive reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtPosReoEffDepth(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf PosReoArea(i) > 0 And ReoInputForm.txtPosReoEffLHS(i).Text = "" Then
                msg = MsgBox("Check distance from support at which reo starts being effective", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtPosReoEffLHS(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf PosReoArea(i) > 0 And ReoInputForm.txtPosReoEffRHS(i).Text = "" Then
                msg = MsgBox("Check distance from support at which reo starts being effective", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtPosReoEffRHS(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf TopDefReoArea(i) > 0 And ReoInputForm.txtTopDefReoCentre(i).Text = "" Then
                msg = MsgBox("Check depth to centroid for top deflection reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                ReoInputForm.txtTopDefReoCentre(i).Focus()
                CheckedReo = 1
                Exit For
            ElseIf i > 1 Then
                ' Negative reo strength, ductility and depth are required for each span from 2,
                ' whatever its area; the two effective distances are required only when
                ' NegReoArea(i) is above 0.
                If ReoInputForm.txtNegReoStrength(i).Text = "" Or NegReoStrength(i) = 0 Then
                    msg = MsgBox("Check yield strength of negative reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    ReoInputForm.txtNegReoStrength(i).Focus()
                    CheckedReo = 1
                    Exit For
                ElseIf ReoInputForm.txtDuctilityClass(i).Text = "" Then
                    msg = MsgBox("Check negative reo ductility", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    ReoInputForm.txtDuctilityClass(i).Focus()
                    CheckedReo = 1
                    Exit For
                ElseIf ReoInputForm.txtNegReoCentre(i).Text = "" Or NegReoCentre(i) = 0 Then
                    msg = MsgBox("Check depth of negative reo", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    ReoInputForm.txtNegReoCentre(i).Focus()
                    CheckedReo = 1
                    Exit For
                ElseIf NegReoArea(i) > 0 And ReoInputForm.txtNegReoEffLHS(i).Text = "" Then
                    msg = MsgBox("Check distance from support where negative reo ceases to be effective", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    ReoInputForm.txtNegReoEffLHS(i).Focus()
                    CheckedReo = 1
                    Exit For
                ElseIf NegReoArea(i) > 0 And ReoInputForm.txtNegReoEffRHS(i).Text = "" Then
                    msg = MsgBox("Check distance from support where negative reo ceases to be effective", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    ReoInputForm.txtNegReoEffRHS(i).Focus()
                    CheckedReo = 1
                    Exit For
                End If
            End If
        Next i
        ' This block requires negative reo areas for spans 2 onward to be all zero or all
        ' non-zero. Example: NegReoArea(2)=300 and NegReoArea(3)=0 flags span 3.
        TopDefReoQty = 0
        For i = 2 To NoofSpans
            If NegReoArea(i) > 0 Then TopDefReoQty = 1
        Next
        ' This runs even when the per-span loop already failed, so a second message can follow.
        If TopDefReoQty = 1 Then
            For i = 2 To NoofSpans
                If NegReoArea(i) = 0 Then
                    msg = MsgBox("Either all negative reo areas or none must be given", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Obsatra JalroLia® Slab Designer™")
                    ReoInputForm.txtNegReoArea(i).Focus()
                    CheckedReo = 1
                    Exit For
                End If
            Next i
        End If
        ' The reo flags are cleared and CALCkcs is called only when every reo check has passed.
        If CheckedReo = 0 Then
            NewReoInfo = 0
            ShowCompositeinput = 0
            CALCkcs()
        End If

        Exit Sub
PROC_ERR:
        ' Error 1001 ends the routine silently, without saving and without calling CALCkcs.
        If Err.Number = 1001 Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' The project is saved after any other error, and CALCkcs is not called.
            SaveProject()
            Exit Sub
        End If
    End Sub

End Module
