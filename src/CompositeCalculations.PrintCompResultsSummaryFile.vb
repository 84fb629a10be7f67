' Prints the composite slab design summary from a print-page handler that may be called once per
' page and carries on where the previous page stopped. Each call first rebuilds the per-span and
' per-support working tables from shared design results. It also builds, for each span, a pass
' flag and a comma-separated list of the checks that failed. It then jumps to the label named by
' the shared PrintLineFile marker. Every printed row sets PrintLineFile to the following row
' before it calls a page check, and the call returns as soon as that check sets ThisNewPage, so
' the next call recomputes the tables and resumes at the saved row. Span summaries also keep
' Savedn, so a resumed call re-enters the span loop at the span that was in progress. Column
' positions are in Printerscalewidth units: support columns start at 40 and step by 5, and span
' columns sit 2.5 units to the right, halfway between supports.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Handles one page of the summary. All of the calculation and printing sits inside the
    ''' CompSummaryComplete = False branch; the footer call comes after that branch. Every Exit Sub
    ''' taken after a page break returns before that footer call. Any runtime error jumps to
    ''' Err_Handler. There a cancel message returns quietly, and any other error is shown and
    ''' followed by SaveProject.
    ''' </summary>
    Public Sub PrintCompResultsSummaryFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        '/// Purpose:       Printing composite margin information and verifying the print is within the printing boundary

        On Error GoTo Err_Handler

        ' Flag that is 1 when fire rows should be shown. It is reused with different tests: first
        ' any FERArea above zero, then any additional bottom reo of Normal ductility, then FERArea
        ' again at label line1500.
        Dim ShowSpanFire As Short
        ' Number of columns in the punching shear table: the point load count plus one for each
        ' wheel load, because a wheel adds a second entry. It is assigned only when NoofPointloads
        ' > 0, so it stays 0 otherwise.
        Dim TabPunchShr As Short
        ' Whole-number crack control requirement used to pick a default mesh label. The thresholds
        ' it is compared with are whole values, so Int(x + 1) rounding keeps the choice
        ' consistent, e.g. 354.2 becomes 355 and moves past the 354 threshold.
        Dim AsReqd As Integer
        Dim ShowPosReo As Integer
        ' Holds the midspan area reached from the left-side pass, so the right-side deduction can
        ' only raise or keep it and never lower it.
        Dim SaveAstNegMSpan As Single
        ' Width used to place a static load within a span. It is declared at procedure level, so a
        ' load with neither LoadWidth nor LineLoadWidth set reuses the width of the load before
        ' it, or 0 if none came before.
        Dim LoadWidthAbs As Single

        ' Loop variable for the span-number header rows. Its last value is not used after those
        ' loops.
        Dim SpanNo As Integer

        ' The heading fonts are only measured for their line heights at the top of each call. They
        ' are also drawn for section titles further down.
        Dim HeadingGeneralFont As New Font("Times New Roman", 12, FontStyle.Bold) 'General font for text
        Dim HeadingSectionFont As New Font("Times New Roman", 10, FontStyle.Bold) 'General font for text

        Dim HeadingStatus As SizeF
        Dim HeadingSection As SizeF

        ' NormalFont draws ordinary cells. WallNoFont draws the mesh cells, which carry a label in
        ' parentheses. WallNoFontBold draws every NOT OK cell and is also used to measure those
        ' cells, so they centre correctly.
        Dim NormalFont As New Font("Times New Roman", 10, FontStyle.Regular)
        Dim WallNoFont As New Font("Times New Roman", 8, FontStyle.Regular)
        Dim WallNoFontBold As New Font("Times New Roman", 8, FontStyle.Bold)

        ' Each call starts drawing at the left margin. PrinterCurrentY is left as the page check
        ' or the previous call set it.
        PrinterCurrentX = PrinterMarginLeft

        ' Only the Height of these two measurements is used, as line spacing for the rest of the
        ' call. The shared msg text only supplies something to measure, so the height does not
        ' depend on what it holds.
        HeadingStatus = e.Graphics.MeasureString(msg, HeadingGeneralFont) 'Get screen size for string
        HeadingSection = e.Graphics.MeasureString(msg, HeadingSectionFont) 'Get screen size for string

        ' Every local table built below is rebuilt on each page call. A call that resumes after a
        ' page break therefore recomputes the same values before it jumps to its saved row, and
        ' the printing rows rely on that instead of on stored results.
        If CompSummaryComplete = False Then 'Initial entry into this section of code

            ' Per-span pass flag and failure list, indexed 1 to NoofSpans. Each failing check
            ' below sets the flag False and appends its name after a comma, e.g. a span failing
            ' deflection and then slip ends with "Deflection, Deck slip". The flag and list are
            ' read when each span's verdict is printed at label line1710.
            Dim EarlyStrippingOK(NoofSpans) As Boolean
            Dim AllFlexDesOK(NoofSpans) As String
            For n = 1 To NoofSpans
                EarlyStrippingOK(n) = True
                AllFlexDesOK(n) = ""
            Next
            ' Set in the loops further down: ShowMinNegMesh when any span has a midspan top area,
            ' ShowMinPosMesh when any support has user-supplied top reo.
            Dim ShowMinNegMesh As Boolean = False
            Dim ShowMinPosMesh As Boolean = False

            ' The Agg arrays hold the support and midspan top areas to print after mesh
            ' deductions, one entry per span. The BB arrays are the band beam equivalents. Fixed
            ' bounds of 0 to 10 mean spans are indexed 1 to 10.
            Dim AstNegLHSAgg(10) As Single
            Dim AstNegRHSAgg(10) As Single
            Dim AstNegMSpanAgg(10) As Single
            Dim AstNegBBLHSAgg(10) As Single
            Dim AstNegBBRHSAgg(10) As Single
            ' Cleared by the positive moment and shear checks below. The deflection, slip, mesh,
            ' fire and midspan checks only clear the per-span flags.
            Dim AllSpansOK As Boolean = True

            ' Mesh label per span for the transverse reo row. Because it is local, each call
            ' starts from the preamble's choices. The rows at labels line1160 and line1220
            ' overwrite it only for the rest of the call that prints them.
            Dim TabSpan(10) As String
            Dim AstNegLHSTab(10) As Single
            Dim AstNegRHSTab(10) As Single
            Dim NegReoLHS(10) As Single
            Dim NegReoRHS(10) As Single
            Dim NegReoBandLHS(10) As Single
            Dim NegReoBandRHS(10) As Single
            Dim PosReoEffTab(10) As Single
            Dim PosReoAreaTab(10) As Single

            ' Static, so the bar text per support written at label line1280 survives into later
            ' page calls. There, label line1630 reads TabLineH(n) for the left end and TabLineH(n
            ' + 1) for the right end of span n. The bound of 11 covers up to 11 supports.
            Static TabLineH(11) As String

            ' Last mesh label chosen. When no branch of a selection below sets it, it keeps the
            ' previous span's label or stays empty.
            Dim MeshMsg As String = ""

            ' Used for the LHS, Midspan and RHS headings of the reinforcement summary and for each
            ' "Span n" title.
            Dim FontUnderline As New Font("Times New Roman", 10, FontStyle.Underline)

            ' Reset on every call. The continued title set at label line1120 or line1540 therefore
            ' holds only for the rest of the call that passes that label.
            MsgStatus = "SUMMARY OF COMPOSITE SLAB DESIGN RESULTS"
            ' Builds, for each span i, the top area at its left end (support i), at its right end
            ' (support i + 1) and at midspan. Where the user supplied reo at a support (NegReoArea
            ' > 0), that area is taken as it is. Otherwise the computed requirement is used, and
            ' under AS it is reduced by the shrinkage mesh contribution.
            For i As Integer = 1 To NoofSpans
                ' User reo at support i: its area becomes the span's left-end value, and its
                ' reaches into the neighbouring spans are recorded for the tables.
                If NegReoArea(i) > 0 Then
                    AstNegLHSAgg(i) = NegReoArea(i)
                    If BandBeam = 1 Then
                        AstNegBBLHSAgg(i) = NegReoArea(i)
                    End If
                    AstNegLHSTab(i) = NegReoArea(i)
                    NegReoLHS(i) = NegReoEffLHS(i)
                    NegReoRHS(i) = NegReoEffRHS(i)
                    If AstNegMidspan(i) > 0 Then
                        ' NegReoEffRHS(i) is the reach from span i's left support and
                        ' NegReoEffLHS(i + 1) the reach from its right support. When together they
                        ' cover the span, top reo runs its full length and midspan is credited.
                        ' E.g. SpanLength 6000 with reaches 3200 and 3000 gives 6200 ≥ 6000.
                        If NegReoEffRHS(i) + NegReoEffLHS(i + 1) >= SpanLength(i) Then
                            AstNegMSpanAgg(i) = NegReoArea(i)

                            'this awaits validation!
                            If NegReoArea(i) > 0 And NegReoArea(i + 1) > 0 Then
                                If NegReoArea(i + 1) < NegReoArea(i) Then
                                    AstNegMSpanAgg(i) = NegReoArea(i + 1)
                                End If
                            End If

                        Else
                            ' The two reaches leave a gap, so no midspan area is credited from
                            ' user reo.
                            AstNegMSpanAgg(i) = 0
                        End If

                    End If
                Else
                    ' No user reo at support i: the computed left-end requirement is used, and so
                    ' is the band beam requirement when a band beam is present.
                    AstNegLHSAgg(i) = AstnegLHS(i)
                    If BandBeam = 1 Then
                        AstNegBBLHSAgg(i) = AstNegBandBeamLHS(i)
                    End If
                    ' The computed midspan requirement is copied only when it is positive, so the
                    ' entry otherwise stays at its default of 0.
                    If AstNegMidspan(i) > 0 Then
                        AstNegMSpanAgg(i) = AstNegMidspan(i)
                    End If
                    AstNegLHSTab(i) = AstnegLHS(i)

                    ' Only the AS path subtracts the shrinkage mesh contribution (ASecNeg) from
                    ' the computed areas.
                    If DesignStandard = "AS" Then
                        If (NegReoDuctility(i) = "Low") And Standard = "Amended" Then
                            AstNegLHSAgg(i) = AstNegLHSAgg(i) / 1
                            If BandBeam = 1 Then
                                AstNegBBLHSAgg(i) = AstNegBBLHSAgg(i) / 1
                            End If
                        End If
                        ' The deduction is ASecNeg scaled by PhiNegReoAsecLHS / PhiNegReoLHS and
                        ' by 500 / NegReoStrength. E.g. ASecNeg 200 with equal phi factors and a
                        ' strength of 500 removes 200, so a requirement of 600 prints 400.
                        If ASecNeg(i) > 0 Then
                            ' VB's And binds tighter than Or, so the bracket reads: mesh ductility
                            ' Normal, or Current with no redistribution, or Amended with Low
                            ' ductility at this support. Outside the bracket, a positive
                            ' NegReoStrength is also required. Keep this grouping in mind before
                            ' adding conditions.
                            If (DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0 Or Standard = "Amended" And NegReoDuctility(i) = "Low") And NegReoStrength(i) > 0 Then
                                AstNegLHSAgg(i) = AstNegLHSAgg(i) - ASecNeg(i) * PhiNegReoAsecLHS(i) * 500 / NegReoStrength(i) / PhiNegReoLHS(i)
                            ElseIf (Standard = "Amended" And NegReoDuctility(i) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) And NegReoStrength(i) > 0 And DuctileMesh = "Low") Then
                                ' Second case: Amended, Normal support reo and Low mesh, with
                                ' either no redistribution or redistribution with ShrinkReoRedist
                                ' set. The deduction is the same as in the first case.
                                AstNegLHSAgg(i) = AstNegLHSAgg(i) - (PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i))
                            End If
                            ' The midspan area takes the left-side deduction whenever it is
                            ' positive, and is then floored at 0.
                            If AstNegMSpanAgg(i) > 0 Then
                                AstNegMSpanAgg(i) = AstNegMSpanAgg(i) - ((PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)))
                                If AstNegMSpanAgg(i) < 0 Then
                                    AstNegMSpanAgg(i) = 0
                                End If
                            End If
                            ' A mesh credit larger than the requirement would give a negative
                            ' area, so it is floored at 0 and prints as no extra reo.
                            If AstNegLHSAgg(i) < 0 Then
                                AstNegLHSAgg(i) = 0
                            End If

                            ' Band beam areas repeat the same two-case deduction against their own
                            ' starting value, and are floored the same way.
                            If BandBeam = 1 Then
                                If (DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0 Or Standard = "Amended" And NegReoDuctility(i) = "Low") And NegReoStrength(i) > 0 Then
                                    AstNegBBLHSAgg(i) = AstNegBBLHSAgg(i) - ((PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)))
                                ElseIf Standard = "Amended" And NegReoDuctility(i) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) And NegReoStrength(i) > 0 And DuctileMesh = "Low" Then
                                    AstNegBBLHSAgg(i) = AstNegBBLHSAgg(i) - ((PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)))
                                End If

                                If AstNegBBLHSAgg(i) < 0 Then
                                    AstNegBBLHSAgg(i) = 0
                                End If
                            End If

                        End If
                    End If
                End If

                ' The right end of span i comes from support i + 1. This block runs after the
                ' left-side block, so where user reo exists at support i + 1, its midspan result
                ' replaces the one set above.
                If NegReoArea(i + 1) > 0 Then
                    AstNegRHSAgg(i) = NegReoArea(i + 1)
                    If BandBeam = 1 Then
                        AstNegBBRHSAgg(i) = NegReoArea(i + 1)
                    End If
                    AstNegRHSTab(i) = NegReoArea(i + 1)
                    NegReoBandLHS(i) = NegReoEffLHS(i + 1)
                    NegReoBandRHS(i) = NegReoEffRHS(i + 1)
                    If AstNegMidspan(i) > 0 Then
                        ' Same overlap test as on the left. Starting from support i + 1's area and
                        ' switching to support i's when that is smaller gives the same minimum as
                        ' the left-side branch.
                        If NegReoEffRHS(i) + NegReoEffLHS(i + 1) >= SpanLength(i) Then
                            AstNegMSpanAgg(i) = NegReoArea(i + 1)
                            'this awaits validation!
                            If NegReoArea(i) > 0 And NegReoArea(i + 1) > 0 Then
                                If NegReoArea(i + 1) > NegReoArea(i) Then
                                    AstNegMSpanAgg(i) = NegReoArea(i)
                                End If
                            End If

                        Else
                            AstNegMSpanAgg(i) = 0
                        End If

                    End If
                Else
                    ' No user reo at support i + 1: the computed right-end requirement of span i
                    ' is used.
                    AstNegRHSAgg(i) = AstnegRHS(i)
                    If BandBeam = 1 Then
                        AstNegBBRHSAgg(i) = AstNegBandBeamRHS(i)
                    End If
                    AstNegRHSTab(i) = AstnegRHS(i)

                    If DesignStandard = "AS" Then
                        If (NegReoDuctility(i + 1) = "Low") And Standard = "Amended" Then
                            AstNegRHSAgg(i) = AstnegRHS(i) / 1
                            If BandBeam = 1 Then
                                AstNegBBRHSAgg(i) = AstNegBandBeamRHS(i) / 1
                            End If
                        End If
                        ' The right-end deduction uses span i's ASecNeg with support i + 1's
                        ' strength and ductility, and span i's right-side phi factors.
                        If ASecNeg(i) > 0 Then
                            ' SaveAstNegMSpan keeps any midspan area from the left pass. The
                            ' midspan value is then restarted from the raw AstNegMidspan, so the
                            ' right-side deduction applies to the undeducted requirement and not
                            ' to an already reduced one.
                            SaveAstNegMSpan = 0
                            If AstNegMSpanAgg(i) > 0 Then
                                SaveAstNegMSpan = AstNegMSpanAgg(i)
                                AstNegMSpanAgg(i) = AstNegMidspan(i)
                            End If

                            ' Same grouping as the left side: Normal mesh, or Current with no
                            ' redistribution, or Amended with Low ductility at support i + 1, each
                            ' also needing a positive strength.
                            If (DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0 Or Standard = "Amended" And NegReoDuctility(i + 1) = "Low") And NegReoStrength(i + 1) > 0 Then
                                AstNegRHSAgg(i) = AstNegRHSAgg(i) - (PhiNegReoAsecRHS(i) / PhiNegReoRHS(i)) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                            ElseIf Standard = "Amended" And NegReoDuctility(i + 1) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) And NegReoStrength(i + 1) > 0 And DuctileMesh = "Low" Then
                                AstNegRHSAgg(i) = AstNegRHSAgg(i) - (PhiNegReoAsecRHS(i) / PhiNegReoRHS(i)) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                            End If

                            'Save the uneffected bars in the midspan region between rebars
                            If AstNegMidspan(i) > 0 Then
                                ' Of the left-side result and the right-side result, the larger
                                ' one is kept. E.g. the left gave 150, and a raw 400 less a right
                                ' deduction of 300 gives 100, so 150 stays.
                                AstNegMSpanAgg(i) = AstNegMSpanAgg(i) - ((PhiNegReoAsecRHS(i) / PhiNegReoRHS(i)) * ASecNeg(i) * 500 / NegReoStrength(i + 1))
                                If AstNegMSpanAgg(i) < SaveAstNegMSpan Then
                                    AstNegMSpanAgg(i) = SaveAstNegMSpan
                                End If

                                ' Floors at 0 when both the saved value and the new result are
                                ' negative.
                                If AstNegMSpanAgg(i) < 0 Then
                                    AstNegMSpanAgg(i) = 0
                                End If
                            End If

                            ' Floors the right-end area at 0, as on the left.
                            If AstNegRHSAgg(i) < 0 Then
                                AstNegRHSAgg(i) = 0
                            End If

                            ' The band beam right end takes the same deduction against
                            ' AstNegBandBeamRHS and is floored at 0.
                            If BandBeam = 1 Then

                                If (DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0 Or Standard = "Amended" And NegReoDuctility(i + 1) = "Low") And NegReoStrength(i + 1) > 0 Then
                                    AstNegBBRHSAgg(i) = AstNegBBRHSAgg(i) - ((PhiNegReoAsecRHS(i) / PhiNegReoRHS(i)) * ASecNeg(i) * 500 / NegReoStrength(i + 1))
                                ElseIf Standard = "Amended" And NegReoDuctility(i + 1) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) And NegReoStrength(i + 1) > 0 And DuctileMesh = "Low" Then
                                    AstNegBBRHSAgg(i) = AstNegBBRHSAgg(i) - ((PhiNegReoAsecRHS(i) / PhiNegReoRHS(i)) * ASecNeg(i) * 500 / NegReoStrength(i + 1))
                                End If

                                If AstNegBBRHSAgg(i) < 0 Then
                                    AstNegBBRHSAgg(i) = 0
                                End If
                            End If
                        End If
                    End If
                End If

            Next

            ' Picks a default mesh label per span from the crack control level. Int(x + 1) rounds
            ' up and also adds one to whole values, e.g. 390.2 and 390 both become 391. With any
            ' other CrackControl text, AsReqd keeps its previous value.
            For n = 1 To NoofSpans
                If CrackControl = "Strong" Then
                    AsReqd = Int(AsecStr(n) + 1)
                ElseIf CrackControl = "Moderate" Then
                    AsReqd = Int(AsecMod(n) + 1)
                ElseIf CrackControl = "Minor" Then
                    AsReqd = Int(AsecLt(n) + 1)
                End If
                ' Under AS Amended with the Unrestrained method, the light requirement AsecLt
                ' applies whatever CrackControl says.
                If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                    AsReqd = Int(AsecLt(n) + 1)
                End If

                If DesignStandard = "AS" Then
                    ' Low ductility labels: AsReqd is tested against descending thresholds and the
                    ' first one exceeded decides the label. E.g. 400 exceeds 354 but not 454,
                    ' giving RL818; 141 or less gives SL62.
                    If DuctileMesh = "Low" Then

                        If AsReqd > 1112 Then
                            MeshMsg = "2RL1218"
                        ElseIf AsReqd > 709 Then    '<!-- RL1218   1112-->
                            MeshMsg = "RL1218"
                        ElseIf AsReqd > 454 Then    '<!-- RL1018    709-->
                            MeshMsg = "RL1018"
                        ElseIf AsReqd > 354 Then    '<!-- RL818    454-->
                            MeshMsg = "RL818"
                        ElseIf AsReqd > 290 Then    '<!-- SL102    354-->
                            MeshMsg = "SL102"
                        ElseIf AsReqd > 227 Then    '<!-- SL92    290.9-->
                            MeshMsg = "SL92"
                        ElseIf AsReqd > 179 Then    '<!-- SL82    227.7-->
                            MeshMsg = "SL82"
                        ElseIf AsReqd > 141 Then    '<!-- SL72    179.7-->
                            MeshMsg = "SL72"
                        Else
                            MeshMsg = "SL62"
                        End If
                    ElseIf DuctileMesh = "Normal" Then
                        ' Normal ductility labels: e.g. 500 exceeds 410 but not 545, giving
                        ' ARCN101.5, and anything above 1640 gives 3ARCN101. The final branch
                        ' catches all values of 410 or less.
                        If AsReqd > 1640 Then
                            MeshMsg = "3ARCN101"
                        ElseIf AsReqd > 820 Then    '<!-- 2ARCN101 (less than 820  -->
                            MeshMsg = "2ARCN101"
                        ElseIf AsReqd > 545 Then    '<!-- ARCN101(less than 545)-->
                            MeshMsg = "ARCN101"
                        ElseIf AsReqd > 410 Then    '<!-- ARCN101.5 (less than 410) -->
                            MeshMsg = "ARCN101.5"
                        ElseIf AsReqd <= 410 Then    '<!-- ARCN102 (410 or less) -->
                            MeshMsg = "ARCN102"
                        End If
                    End If
                End If

                ' A user choice overrides the computed label: ChosenMeshSize when no per-span size
                ' is set, SpanMeshSize(n) when no global size is set. When both are set, neither
                ' branch runs and the computed label is kept.
                If ChosenMeshSize = "" And SpanMeshSize(n) = "" Then
                Else
                    If ChosenMeshSize <> "" And SpanMeshSize(n) = "" Then
                        MeshMsg = ChosenMeshSize
                    ElseIf ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                        MeshMsg = SpanMeshSize(n)
                    End If
                End If
                ' Outside AS, no selection runs, so TabSpan takes whatever MeshMsg held last, or a
                ' user choice if one applies.
                TabSpan(n) = MeshMsg
            Next


            ' Positive moment check per span: a demand PosMomCCS above its capacity PosMomCapCCS
            ' fails the span and, unlike the later checks, also clears AllSpansOK.
            For n = 1 To NoofSpans
                If PosMomCCS(n) > PosMomCapCCS(n) Then
                    AllSpansOK = False
                    EarlyStrippingOK(n) = False
                    If AllFlexDesOK(n) <> "" Then
                        AllFlexDesOK(n) = AllFlexDesOK(n) & ", "
                    End If
                    AllFlexDesOK(n) = AllFlexDesOK(n) & "Pos mom"
                End If
            Next

            ' Verdicts per support, indexed 1 to NoofSpans + 1. Support n is checked against span
            ' n's left-end moment and span n - 1's right-end moment. The two end supports have
            ' only one span beside them and are marked OK without a check.
            Dim TabMNeg(NoofSpans + 1) As String
            Dim SpanMNeg As Double


            ' MomCap is assigned in this loop but its value is not read afterwards.
            For n = 1 To NoofSpans + 1
                Dim MomCap As String
                If n = 1 Or n = NoofSpans + 1 Then
                    TabMNeg(n) = "OK"
                Else
                    'Negative moment LCS
                    If MomRedist = 1 Then
                        ' MomRedist = 1 selects the redistributed envelope. The left-end value is
                        ' negated so that it compares as a positive number against MNegLHS.
                        SpanMNeg = -MaxSlabDesNegMomRedistLHS(n)
                    Else
                        SpanMNeg = -MaxSlabDesNegMomLHS(n)
                    End If
                    ' The check runs only where the user supplied reo at support n. Without it the
                    ' support reads OK, since the computed areas already meet the demand by
                    ' construction of the earlier tables.
                    If NegReoArea(n) > 0 Then
                        MomCap = MNegLHS(n)
                        If SpanMNeg <= MNegLHS(n) Then
                            TabMNeg(n) = "OK"
                        Else
                            TabMNeg(n) = "NOT OK"
                            EarlyStrippingOK(n) = False
                            If AllFlexDesOK(n) <> "" Then
                                AllFlexDesOK(n) = AllFlexDesOK(n) & ", "
                            End If
                            AllFlexDesOK(n) = AllFlexDesOK(n) & "Neg mom LHS"
                        End If
                    Else
                        TabMNeg(n) = "OK"

                    End If
                    'Negative moment RCS
                    If MomRedist = 1 Then
                        SpanMNeg = MaxSlabDesNegMomRedistRHS(n - 1)
                    Else
                        SpanMNeg = MaxSlabDesNegMomRHS(n - 1)
                    End If
                    If NegReoArea(n) > 0 Then
                        MomCap = MNegRHS(n - 1)
                        If SpanMNeg <= MNegRHS(n - 1) Then
                            ' A right-side pass keeps the left-side result, so a NOT OK from the
                            ' left survives.
                            If TabMNeg(n) = "" Then TabMNeg(n) = "OK"
                        Else
                            TabMNeg(n) = "NOT OK"
                            ' A right-side failure is charged to span n - 1, whose right end sits
                            ' on support n.
                            EarlyStrippingOK(n - 1) = False
                            If AllFlexDesOK(n - 1) <> "" Then
                                AllFlexDesOK(n - 1) = AllFlexDesOK(n - 1) & ", "
                            End If
                            AllFlexDesOK(n - 1) = AllFlexDesOK(n - 1) & "Neg mom RHS"
                        End If
                    Else
                        TabMNeg(n) = "OK"
                    End If
                End If
            Next

            ' Punching shear verdict per table column, filled at label line1390. Its bound of 10
            ' limits the number of columns.
            Dim TabVuC(10) As String
            Dim SpanVuC As Single

            ' Shear at each support: support i checks span i's left end and span i - 1's right
            ' end, using the redistributed envelope when MomRedist = 1. Each failure clears
            ' AllSpansOK and is charged to the span that owns that end.
            For i As Integer = 1 To NoofSpans + 1
                If i = 1 Then
                    SpanVuC = MaxSlabDesShearLHS(i)
                    If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistLHS(i)

                    If VucLHS(i) >= SpanVuC Then
                    Else
                        AllSpansOK = False
                        EarlyStrippingOK(i) = False
                        If AllFlexDesOK(i) <> "" Then
                            AllFlexDesOK(i) = AllFlexDesOK(i) & ", "
                        End If
                        AllFlexDesOK(i) = AllFlexDesOK(i) & "Shear LHS"
                    End If
                    If BandBeam = 1 Then
                        msg = msg & "(?)"
                    End If
                ElseIf i = (NoofSpans + 1) Then
                    SpanVuC = MaxSlabDesShearRHS(i - 1)
                    If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistRHS(i - 1)
                    If VucRHS(i - 1) >= SpanVuC Then
                    Else
                        AllSpansOK = False
                        ' The last support belongs to span NoofSpans, so the failure is charged
                        ' there.
                        EarlyStrippingOK(NoofSpans) = False
                        If AllFlexDesOK(NoofSpans) <> "" Then
                            AllFlexDesOK(NoofSpans) = AllFlexDesOK(NoofSpans) & ", "
                        End If
                        AllFlexDesOK(NoofSpans) = AllFlexDesOK(NoofSpans) & "Shear RHS"
                    End If
                    If BandBeam = 1 Then
                        msg = msg & "(?)"
                    End If
                    'Compare shear values and get smaller value
                Else

                    SpanVuC = MaxSlabDesShearLHS(i)
                    If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistLHS(i)
                    If VucLHS(i) >= SpanVuC Then
                    Else
                        AllSpansOK = False
                        EarlyStrippingOK(i) = False
                        If AllFlexDesOK(i) <> "" Then
                            AllFlexDesOK(i) = AllFlexDesOK(i) & ", "
                        End If
                        AllFlexDesOK(i) = AllFlexDesOK(i) & "Shear LHS"
                    End If

                    SpanVuC = MaxSlabDesShearRHS(i - 1)
                    If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistRHS(i - 1)

                    If VucRHS(i - 1) >= SpanVuC Then
                    Else
                        AllSpansOK = False
                        EarlyStrippingOK(i - 1) = False
                        If AllFlexDesOK(i - 1) <> "" Then
                            AllFlexDesOK(i - 1) = AllFlexDesOK(i - 1) & ", "
                        End If
                        AllFlexDesOK(i - 1) = AllFlexDesOK(i - 1) & "Shear RHS"
                    End If
                End If
            Next

            ' Deflection passes only when both the largest downward and the largest upward value
            ' stay strictly below SpanLength / SlabDefLimit. E.g. 6000 / 250 = 24, so deflections
            ' of -18 and 5 pass and a deflection of exactly 24 fails.
            For n = 1 To NoofSpans
                If SpanLength(n) / SlabDefLimit(n) > Math.Abs(MinSlabDef(n)) And SpanLength(n) / SlabDefLimit(n) > Math.Abs(MaxSlabDef(n)) Then
                Else
                    EarlyStrippingOK(n) = False

                    If AllFlexDesOK(n) <> "" Then
                        AllFlexDesOK(n) = AllFlexDesOK(n) & ", "
                    End If
                    AllFlexDesOK(n) = AllFlexDesOK(n) & "Deflection"
                End If

            Next

            ' Deck slip passes while PosMomDefCCS does not exceed PosMomDefCapCCS; equal values
            ' pass.
            For n = 1 To NoofSpans
                If PosMomDefCCS(n) <= PosMomDefCapCCS(n) Then
                Else
                    EarlyStrippingOK(n) = False

                    If AllFlexDesOK(n) <> "" Then
                        AllFlexDesOK(n) = AllFlexDesOK(n) & ", "
                    End If
                    AllFlexDesOK(n) = AllFlexDesOK(n) & "Deck slip"
                End If

            Next


            ' Crack control mesh check, run only when a mesh is set globally or for span 1. A
            ' per-span size set only on later spans does not start it.
            If ChosenMeshSize <> "" Or SpanMeshSize(1) <> "" Then
                For n = 1 To NoofSpans
                    ' Writes the shared AsecLt, AsecMod and AsecStr arrays, so later rows and
                    ' later page calls read these values. E.g. SlabDepth 120 gives 65 × 1750 /
                    ' 1000 = 113.75, 227.5 and 390.
                    AsecLt(n) = 1750.0 * (SlabDepth(n) - 55) / 1000
                    AsecMod(n) = 3500.0 * (SlabDepth(n) - 55) / 1000
                    AsecStr(n) = 6000 * (SlabDepth(n) - 55) / 1000

                    ' A variable declared inside a loop keeps its value between passes in VB. So
                    ' when CrackControl matches none of the three levels, the previous span's
                    ' requirement is used, or 0 for the first span.
                    Dim AsecReqd As Single
                    If CrackControl = "Minor" Then
                        AsecReqd = AsecLt(n)
                    End If
                    If CrackControl = "Moderate" Then
                        AsecReqd = AsecMod(n)
                    End If
                    If CrackControl = "Strong" Then
                        AsecReqd = AsecStr(n)
                    End If

                    ' Only a per-span size sets the mesh areas here. With a global ChosenMeshSize,
                    ' the shared ChosenMeshAreaSec is used as it already stands, and a label not
                    ' listed keeps the previous span's areas.
                    If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                        If SpanMeshSize(n) = "SL62" Then
                            ChosenMeshAreaPrim = 141
                            ChosenMeshAreaSec = 141
                        End If
                        If SpanMeshSize(n) = "SL72" Then
                            ChosenMeshAreaPrim = 179
                            ChosenMeshAreaSec = 179
                        End If
                        If SpanMeshSize(n) = "SL82" Then
                            ChosenMeshAreaPrim = 227
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "SL92" Then
                            ChosenMeshAreaPrim = 290
                            ChosenMeshAreaSec = 290
                        End If
                        If SpanMeshSize(n) = "SL102" Then
                            ChosenMeshAreaPrim = 354
                            ChosenMeshAreaSec = 354
                        End If
                        If SpanMeshSize(n) = "RL718" Then
                            ChosenMeshAreaPrim = 358
                            ChosenMeshAreaSec = 227
                        End If

                        If SpanMeshSize(n) = "RL818" Then
                            ChosenMeshAreaPrim = 454
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL918" Then
                            ChosenMeshAreaPrim = 581
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1018" Then
                            ChosenMeshAreaPrim = 709
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1118" Then
                            ChosenMeshAreaPrim = 899
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1218" Then
                            ChosenMeshAreaPrim = 1112
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "2 of RL1218" Then
                            ChosenMeshAreaPrim = 2224
                            ChosenMeshAreaSec = 454
                        End If

                        If SpanMeshSize(n) = "ARCN102" Then
                            ChosenMeshAreaPrim = 410
                            ChosenMeshAreaSec = 410
                        End If
                        If SpanMeshSize(n) = "ARCN101.5" Then
                            ChosenMeshAreaPrim = 545
                            ChosenMeshAreaSec = 545
                        End If
                        If SpanMeshSize(n) = "ARCN101" Then
                            ChosenMeshAreaPrim = 820
                            ChosenMeshAreaSec = 820
                        End If
                        If SpanMeshSize(n) = "2 of ARCN101" Then
                            ChosenMeshAreaPrim = 1640
                            ChosenMeshAreaSec = 1640
                        End If
                        If SpanMeshSize(n) = "3 of ARCN101" Then
                            ChosenMeshAreaPrim = 2460
                            ChosenMeshAreaSec = 2460
                        End If
                    End If

                    ' The secondary area is compared, not the primary one. E.g. a label with
                    ' secondary 227 fails a requirement of 390 even though its primary area is
                    ' larger.
                    If ChosenMeshAreaSec >= AsecReqd Then
                    Else
                        EarlyStrippingOK(n) = False
                        If AllFlexDesOK(n) <> "" Then
                            AllFlexDesOK(n) = AllFlexDesOK(n) & ", "
                        End If
                        AllFlexDesOK(n) = AllFlexDesOK(n) & "Crack control mesh"

                    End If
                Next
            End If

            'Fire resistant reo... if no fire reo required set ShowSpanFire to 0

            If FireResPeriod > 0 Then
                ' The fire check is charged to spans only when at least one span has fire reo
                ' provided (FERArea > 0). Each span whose FERArea is below AstPosFire then fails.
                ShowSpanFire = 0

                For n = 1 To NoofSpans
                    If FERArea(n) > 0 Then
                        ShowSpanFire = 1
                    End If
                Next
                If ShowSpanFire = 1 Then
                    For n = 1 To NoofSpans
                        If FERArea(n) < AstPosFire(n) Then
                            EarlyStrippingOK(n) = False
                            If AllFlexDesOK(n) <> "" Then
                                AllFlexDesOK(n) = AllFlexDesOK(n) & ", "
                            End If
                            AllFlexDesOK(n) = AllFlexDesOK(n) & "Fire reo"
                        End If
                    Next
                End If
            End If

            Dim j As Integer
            ' With no point loads, TabPunchShr keeps its default of 0 and the punching table has
            ' no columns.
            If NoofPointloads > 0 Then
                ' E.g. three point loads with one wheel give four columns.
                TabPunchShr = NoofPointloads
                For j = 1 To NoofPointloads
                    'This takes into account the wheel... there is a second identical load
                    If Wheel(j) = True Then
                        TabPunchShr = TabPunchShr + 1
                    End If
                Next
            End If

            ' ShowMinNegMesh becomes True when any span has a midspan top area, and ShowMinPosMesh
            ' when any support has user top reo. Both switch row wording and gate the midspan
            ' check.
            For n = 1 To NoofSpans
                If AstNegMSpanAgg(n) > 0 Then
                    ShowMinNegMesh = True
                End If
                If NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0 Then
                    ShowMinPosMesh = True
                End If
            Next

            'Negative moment check at midspan
            Dim TabLineHeight(NoofSpans) As String

            ' Midspan top reo check, run only when user reo exists at some support. The deduction
            ' is the larger of the two sides' mesh credits. The span passes when AstNegMidspan
            ' minus that deduction is no more than AstNegMSpanAgg, e.g. 400 required, 200 deducted
            ' and 250 available pass.
            For n = 1 To NoofSpans
                ' Reset to 0 only inside the ShowMinPosMesh branch. Outside that branch the value
                ' is not used, so the value left from an earlier span does no harm there.
                Dim MidspanDeduct As Single
                If ShowMinNegMesh Or AstNegMidspan(n) > 0 Then
                    If ShowMinPosMesh Then
                        MidspanDeduct = 0
                        If ASecNeg(n) > 0 Then
                            If NegReoStrength(n + 1) > 0 Then
                                MidspanDeduct = PhiNegReoAsecRHS(n) / PhiNegReoRHS(n) * ASecNeg(n) * 500 / NegReoStrength(n + 1)
                            End If
                            If NegReoStrength(n) > 0 Then
                                If MidspanDeduct < PhiNegReoAsecLHS(n) / PhiNegReoLHS(n) * ASecNeg(n) * 500 / NegReoStrength(n) Then
                                    MidspanDeduct = PhiNegReoAsecLHS(n) / PhiNegReoLHS(n) * ASecNeg(n) * 500 / NegReoStrength(n)
                                End If
                            End If
                        End If
                        ' Both deductions need a positive strength. A side with zero strength
                        ' contributes nothing, so only the other side's credit is used.
                        If AstNegMidspan(n) - MidspanDeduct <= AstNegMSpanAgg(n) Then
                            TabLineHeight(n) = "OK"
                        Else
                            TabLineHeight(n) = "NOT OK"
                            EarlyStrippingOK(n) = False
                            If AllFlexDesOK(n) = "" Then
                                AllFlexDesOK(n) = AllFlexDesOK(n) & "Neg mom midspan"
                            Else
                                AllFlexDesOK(n) = AllFlexDesOK(n) & ", Neg mom midspan"
                            End If
                        End If
                    Else
                        TabLineHeight(n) = "OK"
                    End If
                Else
                    TabLineHeight(n) = "OK"
                End If
            Next

            'Start Printing the file... main body

            If PrintLineFile < 1100 Then PrintLineFile = 1100
            ' PrintLineFile names the row to resume at. Values below 1100 start from the top, and
            ' a value matching no case also falls through to label line1100. Any value from 1570
            ' to 1720 enters the span loop, which dispatches again on the same marker.
            Select Case PrintLineFile
                Case 1100
                    GoTo line1100
                Case 1110
                    GoTo line1110
                Case 1120
                    GoTo line1120
                Case 1130
                    GoTo line1130
                Case 1140
                    GoTo line1140
                Case 1150
                    GoTo line1150
                Case 1160
                    GoTo line1160
                Case 1170
                    GoTo line1170
                Case 1180
                    GoTo line1180
                Case 1190
                    GoTo line1190
                Case 1200
                    GoTo line1200
                Case 1210
                    GoTo line1210
                Case 1220
                    GoTo line1220
                Case 1230
                    GoTo line1230
                Case 1240
                    GoTo line1240
                Case 1250
                    GoTo line1250
                Case 1260
                    GoTo line1260
                Case 1270
                    GoTo line1270
                Case 1280
                    GoTo line1280
                Case 1290
                    GoTo line1290
                Case 1300
                    GoTo line1300
                Case 1310
                    GoTo line1310
                Case 1320
                    GoTo line1320
                Case 1330
                    GoTo line1330
                Case 1340
                    GoTo line1340
                Case 1350
                    GoTo line1350
                Case 1360
                    GoTo line1360
                Case 1370
                    GoTo line1370
                Case 1380
                    GoTo line1380
                Case 1390
                    GoTo line1390
                Case 1400
                    GoTo line1400
                Case 1410
                    GoTo line1410
                Case 1420
                    GoTo line1420
                Case 1430
                    GoTo line1430
                Case 1440
                    GoTo line1440
                Case 1450
                    GoTo line1450
                Case 1460
                    GoTo line1460
                Case 1470
                    GoTo line1470
                Case 1480
                    GoTo line1480
                Case 1490
                    GoTo line1490
                Case 1500
                    GoTo line1500
                Case 1510
                    GoTo line1510
                Case 1520
                    GoTo line1520
                Case 1530
                    GoTo line1530
                Case 1540
                    GoTo line1540
                Case 1550
                    GoTo line1550
                Case 1560
                    GoTo line1560
                Case 1570 To 1720 'Part of the main body - a for loop
                    GoTo line1570
                Case 1730
                    GoTo line1730
                Case 1740
                    GoTo line1740
            End Select

line1100:
            'line1100:
            'Find out if print event has happened and this line is not to be printed or ignored to the end
            PrinterCurrentY = PrinterCurrentY + HeadingStatus.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            ' Each row sets the marker to the following row before its page check. If the check
            ' starts a new page, the next call resumes after this row instead of repeating it.
            ' Every later row keeps this order.
            PrintLineFile = 1110

            ' This row and the band beam bar row use CheckPageNewFile; every other row calls
            ' CheckPageNewCompositeFile.
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If
line1110:
            'line1110:
            'Printing to begin
            If ThisNewPage = False Then e.Graphics.DrawString(MsgStatus, HeadingGeneralFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' The title is drawn only when the page check did not just start a new page.
            PrintLineFile = 1120

            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

' From here MsgStatus holds the continued title for the rest of this call, while rows are printed
' in sequence.
line1120:
            'line1120:
            MsgStatus = "SUMMARY OF COMPOSITE SLAB DESIGN RESULTS (CONTINUED)" 'Change string specific to this line
            PrinterCurrentY = PrinterCurrentY + HeadingStatus.Height * 2
            PrinterCurrentX = PrinterMarginLeft


            PrintLineFile = 1130
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1130:
            'line1130:
            msg = "STRENGTH LIMIT STATE"
            ' The title is spaced with two heights of whatever PrintersSizeF holds, which may come
            ' from an earlier row or an earlier call.
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1140
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1140:
            'line1140:

            msg = "Span number"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            ' Span numbers are centred on their column: left margin plus (42.5 + 5(n - 1)) units,
            ' less half the text width. Span 1 sits at 42.5 and span 2 at 47.5, halfway between
            ' the support columns at 40, 45 and 50.
            For SpanNo = 1 To NoofSpans
                msg = SpanNo
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((SpanNo - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            Next
            ' Steps down by the height of the last span number measured, all of them in the same
            ' font.
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' PrintersSizeF.Height from above
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1150
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1150:
            'line1150:
            MessageformForm.lblsubmessage.Text = "Generating positive moment design results...."
            ' Progress text on the message form. thisstep counts section starts against MaxSteps,
            ' and Refresh makes the change visible during printing.
            MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            MessageformForm.Refresh()

            ' ShowPosReo flags additional bottom reo in any span. PosReoAreaTab copies the
            ' positive areas, though the printed row reads PosReoArea directly.
            ShowPosReo = 0
            For n = 1 To NoofSpans
                If PosReoArea(n) > 0 Then
                    ShowPosReo = 1
                    PosReoAreaTab(n) = PosReoArea(n)
                End If
            Next
            DontShowSpan = False
            ' The heading appears when span 1 has a bottom mesh area or any span has additional
            ' bottom reo. The vertical step is taken either way, so the layout keeps a gap even
            ' with no heading.
            If ASecPos(1) > 0 Or ShowPosReo = 1 Then
                msg = "Bottom reinforcement within span" 'Change string specific to this line()
                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If

            PrinterCurrentY = PrinterCurrentY + HeadingSection.Height
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1160
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1160:
            'line1160:
            If ASecPos(1) > 0 And DesignStandard = "AS" Then
                ' The marker for this row advances only inside the branch. When the row is
                ' skipped, execution falls through to label line1170 without a page check.
                DontShowSpan = False
                msg = "Area of bottom crack control reo (mm2/m)" 'Change string specific to this line()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)


                For n = 1 To NoofSpans
                    ' Int(x + 0.5) rounds to the nearest whole number, e.g. 226.6 shows 227 and
                    ' 226.4 shows 226.
                    msg = Int(ASecPos(n) + 0.5)

                    ' Repeats the preamble's mesh choice so that the label can be printed beside
                    ' the area in the same cell.
                    If CrackControl = "Strong" Then
                        AsReqd = Int(AsecStr(n) + 1)
                    ElseIf CrackControl = "Moderate" Then
                        AsReqd = Int(AsecMod(n) + 1)
                    ElseIf CrackControl = "Minor" Then
                        AsReqd = Int(AsecLt(n) + 1)
                    End If
                    If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                        AsReqd = Int(AsecLt(n) + 1)
                    End If

                    If DesignStandard = "AS" Then
                        If DuctileMesh = "Low" Then

                            If AsReqd > 1112 Then
                                MeshMsg = "2RL1218"
                            ElseIf AsReqd > 709 Then    '<!-- RL1218   1112-->
                                MeshMsg = "RL1218"
                            ElseIf AsReqd > 454 Then    '<!-- RL1018    709-->
                                MeshMsg = "RL1018"
                            ElseIf AsReqd > 354 Then    '<!-- RL818    454-->
                                MeshMsg = "RL818"
                            ElseIf AsReqd > 290 Then    '<!-- SL102    354-->
                                MeshMsg = "SL102"
                            ElseIf AsReqd > 227 Then    '<!-- SL92    290.9-->
                                MeshMsg = "SL92"
                            ElseIf AsReqd > 179 Then    '<!-- SL82    227.7-->
                                MeshMsg = "SL82"
                            ElseIf AsReqd > 141 Then    '<!-- SL72    179.7-->
                                MeshMsg = "SL72"
                            Else
                                MeshMsg = "SL62"
                            End If
                        ElseIf DuctileMesh = "Normal" Then
                            If AsReqd > 1640 Then
                                MeshMsg = "3ARCN101"
                            ElseIf AsReqd > 820 Then    '<!-- 2ARCN101 (less than 820  -->
                                MeshMsg = "2ARCN101"
                            ElseIf AsReqd > 545 Then    '<!-- ARCN101(less than 545)-->
                                MeshMsg = "ARCN101"
                            ElseIf AsReqd > 410 Then    '<!-- ARCN101.5 (less than 410) -->
                                MeshMsg = "ARCN101.5"
                            ElseIf AsReqd <= 410 Then    '<!-- ARCN102 (410 or less) -->
                                MeshMsg = "ARCN102"
                            End If
                        End If
                    End If

                    ' When both a global and a per-span size are set, no branch runs and the cell
                    ' shows the area without a label.
                    If ChosenMeshSize = "" And SpanMeshSize(n) = "" Then
                        msg = msg & "(" & MeshMsg & ")"
                    ElseIf ChosenMeshSize <> "" And SpanMeshSize(n) = "" Then
                        msg = msg & "(" & ChosenMeshSize & ")"
                        MeshMsg = ChosenMeshSize
                    ElseIf ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                        msg = msg & "(" & SpanMeshSize(n) & ")"
                        MeshMsg = SpanMeshSize(n)
                    End If

                    ' Measured in WallNoFont, the same font used to draw it, so the longer
                    ' area-and-label text centres on the span column.
                    PrintersSizeF = e.Graphics.MeasureString(msg, WallNoFont)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, WallNoFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' This overwrite lasts only for the rest of this call. A later page call reads
                    ' the preamble's label for the transverse reo row.
                    TabSpan(n) = MeshMsg
                Next
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft

                ' As with the bottom mesh row, a skipped row moves on to label line1170 without
                ' touching the marker.
                PrintLineFile = 1170
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If
            End If

line1170:
            'line1170:
            For n = 1 To NoofSpans
                ' Recomputed here because a resumed call may jump straight to this label, past the
                ' loop at label line1150.
                If PosReoArea(n) > 0 Then ShowPosReo = 1
            Next
            If ShowPosReo = 1 Then
                DontShowSpan = False
                msg = "Area of additional bottom reo (mm2/m)" 'Change string specific to this line()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                For SpanNo = 1 To NoofSpans
                    ' Rounds to two decimals, e.g. 312.456 becomes Int(31246.1) / 100 = 312.46.
                    msg = Int(PosReoArea(SpanNo) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((SpanNo - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1180
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If
            End If

line1180:
            'line1180:
            msg = "Pos mom & Partial Shear Connection check" 'Change string specific to this line()
            DontShowSpan = False
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                msg = "OK"
                ' Demand above capacity prints NOT OK, matching the preamble test that fails the
                ' span.
                If PosMomCCS(n) > PosMomCapCCS(n) Then
                    msg = "NOT OK"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                ' NOT OK is measured and drawn in the bold small font so that its width and
                ' centring match what is drawn.
                If msg = "NOT OK" Then PrintersSizeF = e.Graphics.MeasureString(msg, WallNoFontBold)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                If msg = "OK" Then
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Else
                    e.Graphics.DrawString(msg, WallNoFontBold, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If

            Next
            ' Advances by two section-heading heights, leaving a gap before the support tables.
            PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1190
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1190:
            'line1190:
            If NoofSpans > 1 Or CrackControlReoPos = "Top" Then

                ' Support rows print for continuous slabs, or for a single span when crack control
                ' reo sits on top. Labels line1200 to line1240 lie inside this block, so a resumed
                ' call jumps straight into it.
                DontShowSpan = True

                msg = "Top reinforcement at supports" 'Change string specific to this line
                ' Progress update for the support section; it runs only when this heading row is
                ' printed.
                MessageformForm.lblsubmessage.Text = "Generating negative reo requirements ...."
                MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep = thisstep + 1
                MessageformForm.Refresh()

                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)


                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1200

                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1200:
                'line1200:
                msg = "Support number" 'Change string specific to this line()
                ' Support numbers run 1 to NoofSpans + 1, one more column than the span rows.
                DontShowSpan = True
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                For n = 1 To NoofSpans + 1
                    msg = n
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    ' Support columns start at 40, 2.5 units left of span 1's column, so each span
                    ' number prints between its two supports.
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1210
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1210:
                'line1210:
                msg = "Span number" 'Change string specific to this line()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                For n = 1 To NoofSpans
                    msg = n
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    ' Span numbers printed again under the support numbers, on the offset span
                    ' columns.
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1220
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1220:
                'line1220: Top longitudinal crack control reinforcement
                If CrackControlReoPos = "Top" Then
                    ' Top mesh row, printed per span with the requirement and its label in the
                    ' smaller font.
                    DontShowSpan = True
                    msg = "Area of top crack control reo (mm2/m)" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    For n = 1 To NoofSpans

                        If CrackControl = "Strong" Then
                            AsReqd = Int(AsecStr(n) + 1)
                        ElseIf CrackControl = "Moderate" Then
                            AsReqd = Int(AsecMod(n) + 1)
                        ElseIf CrackControl = "Minor" Then
                            AsReqd = Int(AsecLt(n) + 1)
                        End If
                        ' The figure is captured before the Amended/Unrestrained override. In that
                        ' case the number follows CrackControl while the label follows AsecLt.
                        msg = AsReqd
                        If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                            AsReqd = Int(AsecLt(n) + 1)
                        End If

                        If DesignStandard = "AS" Then
                            If DuctileMesh = "Low" Then

                                If AsReqd > 1112 Then
                                    MeshMsg = "2RL1218"
                                ElseIf AsReqd > 709 Then    '<!-- RL1218   1112-->
                                    MeshMsg = "RL1218"
                                ElseIf AsReqd > 454 Then    '<!-- RL1018    709-->
                                    MeshMsg = "RL1018"
                                ElseIf AsReqd > 354 Then    '<!-- RL818    454-->
                                    MeshMsg = "RL818"
                                ElseIf AsReqd > 290 Then    '<!-- SL102    354-->
                                    MeshMsg = "SL102"
                                ElseIf AsReqd > 227 Then    '<!-- SL92    290.9-->
                                    MeshMsg = "SL92"
                                ElseIf AsReqd > 179 Then    '<!-- SL82    227.7-->
                                    MeshMsg = "SL82"
                                ElseIf AsReqd > 141 Then    '<!-- SL72    179.7-->
                                    MeshMsg = "SL72"
                                Else
                                    MeshMsg = "SL62"
                                End If
                            ElseIf DuctileMesh = "Normal" Then
                                If AsReqd > 1640 Then
                                    MeshMsg = "3ARCN101"
                                ElseIf AsReqd > 820 Then    '<!-- 2ARCN101 (less than 820  -->
                                    MeshMsg = "2ARCN101"
                                ElseIf AsReqd > 545 Then    '<!-- ARCN101(less than 545)-->
                                    MeshMsg = "ARCN101"
                                ElseIf AsReqd > 410 Then    '<!-- ARCN101.5 (less than 410) -->
                                    MeshMsg = "ARCN101.5"
                                ElseIf AsReqd <= 410 Then    '<!-- ARCN102 (410 or less) -->
                                    MeshMsg = "ARCN102"
                                End If
                            End If
                        End If

                        ' Same override order as the other mesh rows: a global size when no span
                        ' size is set, a span size when no global size is set, the computed label
                        ' otherwise.
                        If ChosenMeshSize = "" And SpanMeshSize(n) = "" Then
                            msg = msg & "(" & MeshMsg & ")"
                        ElseIf ChosenMeshSize <> "" And SpanMeshSize(n) = "" Then
                            MeshMsg = ChosenMeshSize
                            msg = msg & "(" & ChosenMeshSize & ")"
                        ElseIf ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                            MeshMsg = SpanMeshSize(n)
                            msg = msg & "(" & SpanMeshSize(n) & ")"
                        End If

                        PrintersSizeF = e.Graphics.MeasureString(msg, WallNoFont)
                        PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, WallNoFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        ' As at the bottom mesh row, this overwrite lasts only for the rest of
                        ' this call.
                        TabSpan(n) = MeshMsg

                    Next

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1230
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If
                End If

line1230:
                'line1230:
                msg = "Reinforcement bar area (mm2/m)" 'Change string specific to this line()

                ' Row text depends on crack reo position and band beam. The band beam wording is
                ' assigned last, so it wins when both apply.
                DontShowSpan = True
                If CrackControlReoPos = "Top" Then
                    msg = "Additional reo bar area at supports (mm2/m)"
                End If
                If BandBeam = 1 Then
                    msg = "Reo bar area in slab (mm2/m)"
                    If CrackControlReoPos = "Top" Then
                        msg = "Additional reo bar area at slab supports (mm2/m)"
                    End If
                End If
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                ' Each support shows one value. The ends show span 1's left end or the last span's
                ' right end. An interior support n shows the larger of span n's left end and span
                ' n - 1's right end.
                For n = 1 To NoofSpans + 1
                    If n = 1 Then
                        ' User reo prints truncated. Computed areas are rounded up with Int(x +
                        ' 1), which also adds one to whole values, e.g. 412.3 and 412 both show
                        ' 413. A zero area prints 0.
                        If NegReoArea(1) > 0 Then
                            msg = Int(AstNegLHSAgg(n))
                            ShowPosReo = 1
                        Else
                            If AstNegLHSAgg(n) > 0 Then
                                msg = Int(AstNegLHSAgg(n) + 1)
                            Else
                                msg = Int(AstNegLHSAgg(n))
                            End If
                        End If
                    ElseIf n = NoofSpans + 1 Then
                        If NegReoArea(n) > 0 Then
                            msg = Int(AstNegRHSAgg(n - 1))
                        Else
                            If AstNegRHSAgg(n - 1) > 0 Then
                                msg = Int(AstNegRHSAgg(n - 1) + 1)
                            Else
                                msg = Int(AstNegRHSAgg(n - 1))
                            End If
                        End If
                    Else
                        ' Truncation applies where user reo sits at the support or both sides are
                        ' zero. Otherwise the larger side is rounded up.
                        If (NegReoArea(n) > 0 Or ((AstNegLHSAgg(n) = 0) And (AstNegRHSAgg(n - 1) = 0))) Then
                            msg = Int(AstNegLHSAgg(n))
                            If AstNegRHSAgg(n - 1) > AstNegLHSAgg(n) Then
                                msg = Int(AstNegRHSAgg(n - 1))
                            End If
                            ShowPosReo = 1
                        Else
                            msg = Int(AstNegLHSAgg(n) + 1)
                            If AstNegRHSAgg(n - 1) > AstNegLHSAgg(n) Then
                                msg = Int(AstNegRHSAgg(n - 1) + 1)
                            End If
                        End If
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1240
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1240:
                'line1240:
                If BandBeam = 1 Then
                    ' Band beam row: same per-support rules as the slab row, applied to the band
                    ' beam areas.
                    msg = "Reo area across band beam(mm2/m)" 'Change string specific to this line()

                    DontShowSpan = True
                    If CrackControlReoPos = "Top" Then
                        msg = "Additional reo area across band beam(mm2/m)" 'Change string specific to this line()
                    End If
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    For n = 1 To NoofSpans + 1
                        If n = 1 Then
                            If NegReoArea(1) > 0 Then
                                msg = Int(AstNegBBLHSAgg(n))
                            Else
                                If AstNegBBLHSAgg(n) > 0 Then
                                    msg = Int(AstNegBBLHSAgg(n) + 1)
                                Else
                                    msg = Int(AstNegBBLHSAgg(n))
                                End If
                            End If
                        ElseIf n = NoofSpans + 1 Then
                            If NegReoArea(n) > 0 Then
                                msg = Int(AstNegBBRHSAgg(n - 1))
                            Else
                                If AstNegBBRHSAgg(n - 1) > 0 Then
                                    msg = Int(AstNegBBRHSAgg(n - 1) + 1)
                                Else
                                    msg = Int(AstNegBBRHSAgg(n - 1))
                                End If
                            End If
                        Else
                            ' As for the slab: truncated with user reo or two zero sides, rounded
                            ' up otherwise, always taking the larger side.
                            If (NegReoArea(n) > 0 Or ((AstNegBBLHSAgg(n) = 0) And (AstNegBBRHSAgg(n - 1) = 0))) Then
                                msg = Int(AstNegBBLHSAgg(n))
                                If AstNegBBRHSAgg(n - 1) > AstNegBBLHSAgg(n) Then
                                    msg = Int(AstNegBBRHSAgg(n - 1))
                                End If
                            Else
                                msg = Int(AstNegBBLHSAgg(n) + 1)
                                If AstNegBBRHSAgg(n - 1) > AstNegBBLHSAgg(n) Then
                                    msg = Int(AstNegBBRHSAgg(n - 1) + 1)
                                End If
                            End If
                        End If
                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1250
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If
                End If
            End If


line1250:
            'line1250:
            DontShowSpan = True

            ' Recomputes the preamble's two flags from the same inputs, so the result matches what
            ' the preamble found.
            For n = 1 To NoofSpans
                If AstNegMSpanAgg(n) > 0 Then
                    ShowMinNegMesh = True
                End If
                If NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0 Then
                    ShowMinPosMesh = True
                End If

            Next

            ' The midspan row prints only when some span has a midspan top area.
            If ShowMinNegMesh = True Then

                msg = "Top reo req'd at midspan (mm2/m)"

                If CrackControlReoPos = "Top" Then
                    msg = "Additional top reo req'd at midspan (mm2/m)"
                End If

                ' The label switches to "provided" when any span has user reo whose reaches cover
                ' the span and a positive midspan area. Exit For stops at the first such span.
                For n = 1 To NoofSpans
                    If ((NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0) And (NegReoEffRHS(n) + NegReoEffLHS(n + 1)) >= SpanLength(n)) And AstNegMSpanAgg(n) > 0 Then
                        msg = "Top reo prov'd at midspan (mm2/m)"
                        If ASecNeg(n) > 0 Then
                            msg = "Add'l top reo prov'd at midspan (mm2/m)"
                        End If
                        Exit For
                    End If
                Next n


                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                For n = 1 To NoofSpans
                    ' A zero area shows a dash. A positive area is rounded up, or truncated where
                    ' user reo covers the span.
                    If AstNegMSpanAgg(n) = 0 Then
                        msg = "-"
                    Else
                        msg = Int(AstNegMSpanAgg(n) + 1)
                    End If
                    If ((NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0) And (NegReoEffRHS(n) + NegReoEffLHS(n + 1)) >= SpanLength(n)) And AstNegMSpanAgg(n) > 0 Then
                        msg = Int(AstNegMSpanAgg(n))
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1260
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If
            End If

line1260:
            'line1260:
            DontShowSpan = True
            msg = "Design OK/NOT OK" 'Change string specific to this line()
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                ' A span is OK only when both of its supports (n and n + 1) and its midspan check
                ' are OK. Shear and positive moment appear in their own rows.
                If (TabMNeg(n) = "OK") And (TabMNeg(n + 1) = "OK") And (TabLineHeight(n) = "OK") Then
                    msg = "OK"
                Else
                    msg = "NOT OK"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                If msg = "NOT OK" Then PrintersSizeF = e.Graphics.MeasureString(msg, WallNoFontBold)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                If msg = "OK" Then
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Else
                    e.Graphics.DrawString(msg, WallNoFontBold, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1270
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1270:
            'line1270:
            If FlexCrackControl = 1 Then

                ' The flexural crack control heading and the rows at labels line1280 and line1290
                ' print only when FlexCrackControl = 1.
                DontShowSpan = True

                msg = "Minimum bar size and maximum spacing for flexural crack control"
                MessageformForm.lblsubmessage.Text = "Generating flexural crack control requirements ...."
                MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep = thisstep + 1
                MessageformForm.Refresh()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Steps down by the last measured PrintersSizeF height, not the height of this
                ' heading.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1280

                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1280:
                'line1280:
                msg = "Reo bar size and spacing in slab" 'Change string specific to this line()
                DontShowSpan = True
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                ' Bar text per support i: span i's left-end bar, replaced by span i - 1's
                ' right-end bar when that bar gives more dia² × 1000 / spacing or span i has none.
                ' E.g. 12@200 gives 720 and 16@300 about 853, so 16@300 wins.
                For i As Integer = 1 To NoofSpans
                    If FlexBarDiaLHS(i) > 0 Then
                        ' Spacing is rounded down to a multiple of 5, e.g. 203 shows 200 and 199
                        ' shows 195.
                        msg = FlexBarDiaLHS(i) & "@" & Int(FlexBarSpacingLHS(i) / 5) * 5
                    Else
                        msg = "N/A"
                    End If

                    'If the LHS has been used for defining primary or secondary, RHS bar must be less than LHS section (check for end case)
                    If i > 1 Then
                        If FlexBarDiaRHS((i - 1)) > 0 Then
                            If FlexBarDiaLHS(i) > 0 Then
                                If (((FlexBarDiaLHS(i) ^ 2) * 1000) / FlexBarSpacingLHS(i)) < (((FlexBarDiaRHS(i - 1) ^ 2) * 1000) / FlexBarSpacingRHS(i - 1)) Then
                                    msg = FlexBarDiaRHS(i - 1) & "@" & Int(FlexBarSpacingRHS(i - 1) / 5) * 5
                                End If
                            Else
                                msg = FlexBarDiaRHS(i - 1) & "@" & Int(FlexBarSpacingRHS(i - 1) / 5) * 5
                            End If
                        End If
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((i - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Stored for the span summary at label line1630, which reads this support as a
                    ' span's left end.
                    TabLineH(i) = msg

                    'Print the RHS bar size for end case span only
                    If (i = NoofSpans) Then

                        ' The last support has no span to its right, so it takes the last span's
                        ' right-end bar and fills TabLineH(NoofSpans + 1).
                        If FlexBarDiaRHS(i) > 0 Then
                            msg = FlexBarDiaRHS(i) & "@" & Int(FlexBarSpacingRHS(i) / 5) * 5
                        Else
                            msg = "N/A"
                        End If

                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + ((40 + (i * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        ' Completes TabLineH for every support, so label line1630 can read index n
                        ' + 1 for the last span.
                        TabLineH(i + 1) = msg
                    End If
                Next

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height 'PrintersSizeF is from above
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1290
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1290:
                'line1290:

                If BandBeam = 1 Then

                    DontShowSpan = True
                    msg = "Reo bar size and spacing in band beam" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Band beam bars follow the same larger-of-two rule per support, but are not
                    ' stored for the span summary.
                    For i As Integer = 1 To NoofSpans
                        If FlexBarDiaBandBeamLHS(i) > 0 Then
                            msg = FlexBarDiaBandBeamLHS(i) & "@" & Int(FlexBarSpacingBandBeamLHS(i) / 5) * 5
                        Else
                            msg = "N/A"
                        End If
                        If i > 1 Then
                            If FlexBarDiaBandBeamRHS(i - 1) > 0 Then
                                If FlexBarDiaBandBeamLHS(i) > 0 Then
                                    If (((FlexBarDiaBandBeamLHS(i) ^ 2) * 1000) / FlexBarSpacingBandBeamLHS(i)) < (((FlexBarDiaBandBeamRHS(i - 1) ^ 2) * 1000) / FlexBarSpacingBandBeamRHS(i - 1)) Then
                                        msg = FlexBarDiaBandBeamRHS(i - 1) & "@" & Int(FlexBarSpacingBandBeamRHS(i - 1) / 5) * 5
                                    End If
                                Else
                                    msg = FlexBarDiaBandBeamRHS(i - 1) & "@" & Int(FlexBarSpacingBandBeamRHS(i - 1) / 5) * 5
                                End If
                            End If
                        End If

                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + ((40 + ((i - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        If (i = NoofSpans) Then
                            If FlexBarDiaBandBeamRHS(i) > 0 Then
                                msg = FlexBarDiaBandBeamRHS(i) & "@" & Int(FlexBarSpacingBandBeamRHS(i) / 5) * 5
                            Else
                                msg = "N/A"
                            End If

                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((40 + (i * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        End If
                    Next
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1300

                    ' Uses CheckPageNewFile, as the first row does, unlike the neighbouring rows.
                    CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If
                End If
            End If

line1300:
            'line1300:
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
            ' Reached whether or not the flexural crack rows printed, giving a gap before the
            ' shear section.
            PrinterCurrentX = PrinterMarginLeft


            PrintLineFile = 1310

            DontShowSpan = True

            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1310:
            'line1310:
            msg = "Check for Shear"

            DontShowSpan = True
            e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' The shear headings step down by the last measured PrintersSizeF height.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1320
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1320:
            'line1320:
            msg = "Vertical Shear"

            DontShowSpan = True
            e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1330
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1330:
            'line1330:
            msg = "Vertical shear check" 'Change string specific to this line()

            DontShowSpan = True
            MessageformForm.lblsubmessage.Text = "Generating vertical shear results...."
            MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            MessageformForm.Refresh()
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            ' Everything from here to label line1520 sits inside this AS-only block, including
            ' point loads, serviceability, crack control and fire. For other standards only the
            ' row title prints.
            If DesignStandard = "AS" Then
                ' Declared once for the AS block. Later rows reuse it to switch between regular
                ' text for OK and bold text for NOT OK.
                Dim NormalFont2 As Font

                'Use the information already captured:
                For i As Integer = 1 To NoofSpans + 1
                    ' Uses the same envelope and sides as the preamble shear loop, so each printed
                    ' verdict matches what was charged to the spans.
                    If i = 1 Then
                        SpanVuC = MaxSlabDesShearLHS(i)
                        If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistLHS(i)
                        If VucLHS(i) >= SpanVuC Then
                            msg = "OK"
                            NormalFont2 = NormalFont
                        Else
                            msg = "NOT OK"
                            NormalFont2 = WallNoFontBold
                        End If
                        If BandBeam = 1 Then
                            msg = msg & "(?)"
                        End If
                    ElseIf i = (NoofSpans + 1) Then
                        SpanVuC = MaxSlabDesShearRHS(i - 1)
                        If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistRHS(i - 1)
                        If VucRHS(i - 1) >= SpanVuC Then
                            msg = "OK"
                            NormalFont2 = NormalFont
                        Else
                            msg = "NOT OK"
                            NormalFont2 = WallNoFontBold
                        End If
                        If BandBeam = 1 Then
                            msg = msg & "(?)"
                        End If
                        'Compare shear values and get smaller value
                    Else
                        SpanVuC = MaxSlabDesShearLHS(i)
                        If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistLHS(i)
                        If VucLHS(i) >= SpanVuC Then
                            msg = "OK"
                            NormalFont2 = NormalFont
                        Else
                            msg = "NOT OK"
                            NormalFont2 = WallNoFontBold
                        End If
                        SpanVuC = MaxSlabDesShearRHS(i - 1)
                        If MomRedist = 1 Then SpanVuC = MaxSlabDesShearRedistRHS(i - 1)
                        ' Only a right-side failure changes the text. A right-side pass leaves the
                        ' left-side text as it is.
                        If VucRHS(i - 1) >= SpanVuC Then
                            'Don't change NOT OK
                            If msg = "" Then msg = "OK"
                            NormalFont2 = NormalFont
                        Else
                            msg = "NOT OK"
                            NormalFont2 = WallNoFontBold
                        End If
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont2)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((i - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont2, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                Next

                ' No page check between this row and the point load block, so execution runs
                ' straight on into label line1340.
                PrintLineFile = 1340

line1340:
                'line1340:

                If NoofPointloads > 0 Then

                    DontShowSpan = True
                    ' The punching section starts after a gap of two line heights, and only when
                    ' point loads exist.
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1350
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1350:
                    'line1350
                    msg = "Punching Shear" 'Change string specific to this line()

                    DontShowSpan = True
                    MessageformForm.lblsubmessage.Text = "Generating punching shear results...."
                    MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                    thisstep = thisstep + 1
                    MessageformForm.Refresh()
                    e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + HeadingSection.Height
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1360
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1360:
                    'line1360:
                    msg = "Point load no."

                    DontShowSpan = True
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    ' One column per entry in the punching table, with wheels counted twice,
                    ' placed on the support column grid from 40.
                    For i As Integer = 1 To TabPunchShr
                        msg = i
                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((i - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1370
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1370:
                    'line1370:
                    msg = "Secondary reo req'd within slab width (mm2/m)" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    DontShowSpan = True

                    For i As Integer = 1 To TabPunchShr
                        ' Each entry is either the text Reqd, printed as it is, or a number
                        ' rounded to two decimals.
                        If SecReoPtLd(i) = "Reqd" Then
                            msg = SecReoPtLd(i)
                        Else
                            msg = Int(SecReoPtLd(i) * 100 + 0.5) / 100
                        End If
                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((i - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1380
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1380:
                    'line1380:
                    msg = "Ductility class of secondary reo req'd" 'Change string specific to this line()

                    DontShowSpan = True
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    For i As Integer = 1 To TabPunchShr
                        msg = "Normal"
                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((i - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1390
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1390:
                    'line1390:
                    msg = "Design OK/NOT OK"  'Change string specific to this line()

                    DontShowSpan = True
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    For i As Integer = 1 To TabPunchShr
                        msg = "OK"
                        TabVuC(i) = "OK"
                        NormalFont2 = NormalFont
                        ' Fails when VuPunchShear is below MaxPunchShear; equal values pass.
                        ' TabVuC records the verdict per column.
                        If VuPunchShear(i) < MaxPunchShear(i) Then
                            msg = "NOT OK"
                            NormalFont2 = WallNoFontBold
                            TabVuC(i) = "NOT OK"
                        End If
                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont2)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((i - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont2, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next
                End If

                ' Runs whether or not point loads exist, giving the gap before the serviceability
                ' section.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1400
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1400:
                'line1400:
                msg = "SERVICEABILITY LIMIT STATE" 'Change string specific to this line()

                DontShowSpan = True
                MessageformForm.lblsubmessage.Text = "Generating deflection and slip results...."
                MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep = thisstep + 1
                MessageformForm.Refresh()
                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1410
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1410:
                'line1410:
                msg = "Long term deflection"

                DontShowSpan = True
                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1420
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1420:
                'line1420:
                msg = "Deflection OK?"

                DontShowSpan = True
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                For n = 1 To NoofSpans
                    ' Same test as the preamble deflection check, so the printed verdict matches
                    ' the span's failure list.
                    If SpanLength(n) / SlabDefLimit(n) > Math.Abs(MinSlabDef(n)) And SpanLength(n) / SlabDefLimit(n) > Math.Abs(MaxSlabDef(n)) Then
                        msg = "OK"
                        NormalFont2 = NormalFont
                    Else
                        msg = "NOT OK"
                        NormalFont2 = WallNoFontBold
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont2)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont2, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1430
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1430:
                'line1430:
                msg = "Deck slip under service conditions"

                DontShowSpan = True
                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1440
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1440:
                'line1440:
                msg = "Slip OK?"

                DontShowSpan = True
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                For n = 1 To NoofSpans
                    If PosMomDefCCS(n) <= PosMomDefCapCCS(n) Then
                        msg = "OK"
                        NormalFont2 = NormalFont
                    Else
                        msg = "NOT OK"
                        NormalFont2 = WallNoFontBold
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont2)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont2, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                Next
                ' With no mesh chosen globally or for span 1, the crack control rows are skipped
                ' and the fire section follows.
                If ChosenMeshSize = "" And SpanMeshSize(1) = "" Then GoTo line1470_1

                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1450
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1450:
                'line1450: Secondary mesh to shrinkage mesh
                msg = "Crack control for shrinkage and temperature effects " 'Change string specific to this line()

                DontShowSpan = True
                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 1
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1460
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1460:
                'line1460:
                msg = "Mesh size OK?"

                DontShowSpan = True
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                ' Repeats the preamble's crack check for printing. AsecLt, AsecMod and AsecStr are
                ' written to the shared arrays again, with the same values.
                For n = 1 To NoofSpans
                    ' Determine the reinforcement required to control crack widths

                    AsecLt(n) = 1750.0 * (SlabDepth(n) - 55) / 1000
                    AsecMod(n) = 3500.0 * (SlabDepth(n) - 55) / 1000
                    AsecStr(n) = 6000 * (SlabDepth(n) - 55) / 1000

                    ' As in the preamble, this requirement carries over between passes when
                    ' CrackControl matches no level.
                    Dim AsecReqd As Single
                    If CrackControl = "Minor" Then
                        AsecReqd = AsecLt(n)
                    End If
                    If CrackControl = "Moderate" Then
                        AsecReqd = AsecMod(n)
                    End If
                    If CrackControl = "Strong" Then
                        AsecReqd = AsecStr(n)
                    End If

                    ' Only per-span sizes refresh the mesh areas. With a global size,
                    ' ChosenMeshAreaSec is read as it already stands.
                    If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                        If SpanMeshSize(n) = "SL62" Then
                            ChosenMeshAreaPrim = 141
                            ChosenMeshAreaSec = 141
                        End If
                        If SpanMeshSize(n) = "SL72" Then
                            ChosenMeshAreaPrim = 179
                            ChosenMeshAreaSec = 179
                        End If
                        If SpanMeshSize(n) = "SL82" Then
                            ChosenMeshAreaPrim = 227
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "SL92" Then
                            ChosenMeshAreaPrim = 290
                            ChosenMeshAreaSec = 290
                        End If
                        If SpanMeshSize(n) = "SL102" Then
                            ChosenMeshAreaPrim = 354
                            ChosenMeshAreaSec = 354
                        End If
                        If SpanMeshSize(n) = "RL718" Then
                            ChosenMeshAreaPrim = 358
                            ChosenMeshAreaSec = 227
                        End If

                        If SpanMeshSize(n) = "RL818" Then
                            ChosenMeshAreaPrim = 454
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL918" Then
                            ChosenMeshAreaPrim = 581
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1018" Then
                            ChosenMeshAreaPrim = 709
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1118" Then
                            ChosenMeshAreaPrim = 899
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1218" Then
                            ChosenMeshAreaPrim = 1112
                            ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "2 of RL1218" Then
                            ChosenMeshAreaPrim = 2224
                            ChosenMeshAreaSec = 454
                        End If

                        If SpanMeshSize(n) = "ARCN102" Then
                            ChosenMeshAreaPrim = 410
                            ChosenMeshAreaSec = 410
                        End If
                        If SpanMeshSize(n) = "ARCN101.5" Then
                            ChosenMeshAreaPrim = 545
                            ChosenMeshAreaSec = 545
                        End If
                        If SpanMeshSize(n) = "ARCN101" Then
                            ChosenMeshAreaPrim = 820
                            ChosenMeshAreaSec = 820
                        End If
                        If SpanMeshSize(n) = "2 of ARCN101" Then
                            ChosenMeshAreaPrim = 1640
                            ChosenMeshAreaSec = 1640
                        End If
                        If SpanMeshSize(n) = "3 of ARCN101" Then
                            ChosenMeshAreaPrim = 2460
                            ChosenMeshAreaSec = 2460
                        End If
                    End If

                    ' Compares the secondary mesh area, matching the preamble test that adds
                    ' "Crack control mesh" to the span's failures.
                    If ChosenMeshAreaSec >= AsecReqd Then
                        msg = "OK"
                        NormalFont2 = NormalFont
                    Else
                        msg = "NOT OK"
                        NormalFont2 = WallNoFontBold
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont2)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont2, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next

line1470_1:
                'line1470_1:


                If FireResPeriod > 0 Then 'Fire check wanted

                    ' Fire rows appear only when a fire resistance period is set.
                    MessageformForm.lblsubmessage.Text = "Generating fire design results...."
                    MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                    thisstep = thisstep + 1
                    MessageformForm.Refresh()

                    ' Zn is filled from a table keyed by FireResPeriod (60, 90, 120) and BMT
                    ' (0.75, 0.9, 1.0). Another period sets 0, and an unlisted BMT leaves the
                    ' empty string it starts with.
                    Dim Zn As String = ""
                    PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1470
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1470:
                    'line1470:
                    msg = "FIRE LIMIT STATE" 'Change string specific to this line()
                    DontShowSpan = True
                    e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1480

                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1480:
                    'line1480:
                    'Printout deck reo req'd in span (additional to what the deck provides)
                    ShowSpanFire = 0
                    ' The fire rows set their own marker values, so a resumed call jumps straight
                    ' to the saved fire row.
                    DontShowSpan = True
                    ' ShowSpanFire is reused here: it flags any span with additional bottom reo of
                    ' Normal ductility.
                    For n = 1 To NoofSpans
                        If PosReoArea(n) > 0 And PosReoDuctility(n) = "Normal" Then
                            ShowSpanFire = 1
                        End If

                    Next
                    ' And binds tighter than Or: the row prints when such reo exists, or under AS
                    ' when span 1 has bottom mesh of Normal ductility.
                    If ShowSpanFire > 0 Or DesignStandard = "AS" And ASecPos(1) > 0 And DuctileMesh = "Normal" Then
                        msg = "Pos reo in span contributing to fire design (mm2/m)" 'Change string specific to this line()
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        For n = 1 To NoofSpans

                            ' Only Normal-ductility bottom reo counts toward this row; Low
                            ' ductility contributes 0.
                            If PosReoDuctility(n) = "Normal" Then
                                msg = PosReoArea(n)
                            Else
                                msg = 0
                            End If

                            ' Under AS the mesh area is added when the mesh is not Low
                            ' ductility. The blanking test that follows hides spans where
                            ' neither contributes.
                            If DesignStandard = "AS" And DuctileMesh <> "Low" Then
                                msg = CDbl(msg) + ASecPos(n)
                            End If

                            ' Non-zero totals round up, e.g. 300.4 of reo plus 200 of mesh gives
                            ' Int(501.4) = 501.
                            If msg <> "0" Then
                                msg = Int(msg + 1) / 1
                            End If

                            ' A span with neither contributing reo nor contributing mesh prints
                            ' blank, which overrides any value computed above.
                            If ((PosReoArea(n) = 0) Or (PosReoDuctility(n) = "Low")) And ((ASecPos(n) = 0) Or (DesignStandard = "AS" And DuctileMesh = "Low" And ASecPos(n) > 0)) Then
                                msg = ""
                            End If
                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        Next

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft

                        PrintLineFile = 1490

                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If
                    End If

line1490:
                    'line1490:
                    If DeckIncluded = 0 Then
                        DontShowSpan = True
                        ' The label says "Bottom reo" when nothing is contributed from reo or
                        ' mesh, and "Additional" otherwise.
                        If ShowSpanFire = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                            msg = "Bottom reo req'd in span (mm2/m)" 'Change string specific to this line()
                        Else
                            msg = "Additional bottom reo req'd in span (mm2/m)" 'Change string specific to this line()
                        End If
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        For n = 1 To NoofSpans
                            ' A zero prints "0"; anything else is rounded up with Int(x + 1).
                            msg = SaveAstPosFire(n)

                            If SaveAstPosFire(n) = 0 Then
                                msg = "0"
                            Else
                                msg = Int(msg + 1) / 1
                            End If
                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        Next

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft

                        PrintLineFile = 1500
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If
                    Else

                        ' Only the branch with DeckIncluded not 0 fills Zn; its value is not
                        ' printed in the rows shown here.
                        If FireResPeriod = 60 Then
                            If BMT = 0.75 Then
                                Zn = 266
                            ElseIf BMT = 0.9 Then
                                Zn = 319
                            ElseIf BMT = 1.0 Then
                                Zn = 354
                            End If
                        ElseIf FireResPeriod = 90 Then
                            If BMT = 0.75 Then
                                Zn = 179
                            ElseIf BMT = 0.9 Then
                                Zn = 215
                            ElseIf BMT = 1.0 Then
                                Zn = 239
                            End If
                        ElseIf FireResPeriod = 120 Then
                            If BMT = 0.75 Then
                                Zn = 183
                            ElseIf BMT = 0.9 Then
                                Zn = 220
                            ElseIf BMT = 1.0 Then
                                Zn = 244
                            End If
                        Else
                            Zn = 0
                        End If

                        ' The wording steps up one level when the deck is included: "Additional"
                        ' without contributing reo, "after deck contribution" with it.
                        If ShowSpanFire = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                            msg = "Additional bottom reo req'd in span (mm2/m)" 'Change string specific to this line()
                        Else
                            msg = "Addnl bottom reo req'd after deck contribtn (mm2/m)" 'Change string specific to this line()
                        End If
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        For n = 1 To NoofSpans
                            ' AstPosFire prints 0 or is rounded up, e.g. 233.2 shows 234.
                            msg = AstPosFire(n)
                            If AstPosFire(n) = 0 Then
                                msg = "0"
                            Else
                                msg = Int(msg * 1 + 1) / 1
                            End If
                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        Next

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft

                        PrintLineFile = 1500
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If
                    End If

line1500:
                    'line1500:
                    ShowSpanFire = 0
                    DontShowSpan = True
                    ' Recomputed here because a resumed call may reach this label directly, past
                    ' the earlier uses of ShowSpanFire.
                    For n = 1 To NoofSpans
                        If FERArea(n) > 0 Then
                            ShowSpanFire = 1
                        End If
                    Next
                    If ShowSpanFire = 1 Then

                        msg = "Fire reo provided in span (mm2/m)" 'Change string specific to this line()
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        For n = 1 To NoofSpans
                            msg = FERArea(n)
                            ' Rounds to the nearest whole number, e.g. 452.5 shows 453.
                            msg = Int(msg * 1 + 0.5) / 1
                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        Next

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft

                        PrintLineFile = 1510
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If

line1510:
                        'line1510:
                        msg = "Design OK?" 'Change string specific to this line()

                        DontShowSpan = True
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        For n = 1 To NoofSpans
                            msg = "OK"
                            NormalFont2 = NormalFont
                            ' Fails when the fire reo provided is less than AstPosFire, the same
                            ' test that charged "Fire reo" to the span earlier.
                            If FERArea(n) < AstPosFire(n) Then
                                msg = "NOT OK"
                                NormalFont2 = WallNoFontBold
                            End If
                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont2)
                            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont2, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        Next
                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft

                        PrintLineFile = 1520
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If
                    End If
                End If
            End If

line1520:
            'line1520:
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 3
            ' Spacing before the divider and reinforcement summary, printed for every standard.
            DontShowSpan = True
            PrinterCurrentX = PrinterMarginLeft
            ' The marker moves past the divider before the page check. After a page break here,
            ' the next call resumes at label line1530 and does not draw the divider.
            PrintLineFile = 1530

            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

            'Insert the line here:
            Dim PenType As Pen = Pens.Black
            Dim LineX1 As Single
            Dim LineY1 As Single

            ' The divider runs across from 5 to 95 scale units at the current height.
            LineX1 = PrinterMarginLeft + (5 * Printerscalewidth)
            LineY1 = PrinterCurrentY

            DrawLine(e.Graphics, PenType, LineX1, LineY1, PrinterMarginLeft + (95 * Printerscalewidth), LineY1)

line1530:
            'line1530:
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 3
            PrinterCurrentX = PrinterMarginLeft


            PrintLineFile = 1540
            DontShowSpan = True

            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If


line1540:
            'line1540:
            msg = "REINFORCEMENT SUMMARY" 'Change string specific to this line()
            ' Sets the continued title for the rest of this call.
            MsgStatus = "REINFORCEMENT SUMMARY (CONTINUED)" 'Change string specific to this line()
            e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 1
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1550
            DontShowSpan = True

            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1550:
            'line1550: Neg, pos & secondary rft summary for each span
            'First print is LHS, midspan & RHS
            If NoofSpans > 1 Then

                ' With several spans the summary has LHS, Midspan and RHS columns at 45, 65 and 85
                ' units.
                DontShowSpan = True

                msg = "LHS" 'Change string specific to this line()
                PrintersSizeF = e.Graphics.MeasureString(msg, FontUnderline)
                PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontUnderline, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                msg = "Midspan" 'Change string specific to this line()
                PrintersSizeF = e.Graphics.MeasureString(msg, FontUnderline)
                PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontUnderline, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                msg = "RHS" 'Change string specific to this line()
                PrintersSizeF = e.Graphics.MeasureString(msg, FontUnderline)
                PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontUnderline, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ElseIf NoofSpans = 1 Then

                ' A single span gets only the Midspan heading, though its rows can still fill the
                ' LHS and RHS columns.
                msg = "Midspan" 'Change string specific to this line()
                PrintersSizeF = e.Graphics.MeasureString(msg, FontUnderline)
                PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontUnderline, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            End If
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrinterCurrentX = PrinterMarginLeft

            PrintLineFile = 1560
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                Exit Sub
            End If

line1560:
            'line1560:
            'Span summary writeup start here

            Dim SpanZeroLHS As Single = 0
            ' Ends of the current span measured along the slab, used to decide which loads touch
            ' it.
            Dim SpanZeroRHS As Single
            DontShowSpan = True

            MessageformForm.lblsubmessage.Text = "Generating reo summary for spans ...."
            MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps

            thisstep = thisstep + 1

            ' Savedn names the span the loop must start from. It begins at 1 here and is advanced
            ' after each finished span.
            Savedn = 1
            MessageformForm.Refresh()
            ' Set before the loop so that its dispatch matches no inner row and prints the first
            ' span heading.
            PrintLineFile = 1570

line1570:
            'line1570:
            For n = 1 To NoofSpans
                DontShowSpan = True
                ' On a resumed call the loop jumps to Savedn, the span in progress. E.g. after
                ' spans 1 and 2 are finished, Savedn is 3 and n moves from 1 to 3.
                If Savedn > n Then
                    n = Savedn
                End If

                ' SpanZeroLHS is the sum of the earlier span lengths. E.g. spans of 5000, 6000 and
                ' 4000 put span 3 between 11000 and 15000.
                If n > 1 Then
                    SpanZeroLHS = 0
                    For PrevSpan As Integer = 1 To n - 1
                        SpanZeroLHS = SpanZeroLHS + SpanLength(PrevSpan)
                    Next
                End If
                SpanZeroRHS = SpanZeroLHS + SpanLength(n)

                ' Set while span rows print and cleared at label line1720.
                SpanSummary = True
                ' Resumes inside the span at the saved row. A marker of 1570 matches nothing and
                ' prints the span heading.
                If PrintLineFile = 1580 Then
                    GoTo line1580
                ElseIf PrintLineFile = 1590 Then
                    GoTo line1590
                ElseIf PrintLineFile = 1600 Then
                    GoTo line1600
                ElseIf PrintLineFile = 1610 Then
                    GoTo line1610
                ElseIf PrintLineFile = 1620 Then
                    GoTo line1620
                ElseIf PrintLineFile = 1630 Then
                    GoTo line1630
                ElseIf PrintLineFile = 1640 Then
                    GoTo line1640
                ElseIf PrintLineFile = 1650 Then
                    GoTo line1650
                ElseIf PrintLineFile = 1660 Then
                    GoTo line1660
                ElseIf PrintLineFile = 1670 Then
                    GoTo line1670
                ElseIf PrintLineFile = 1680 Then
                    GoTo line1680
                ElseIf PrintLineFile = 1690 Then
                    GoTo line1690
                ElseIf PrintLineFile = 1700 Then
                    GoTo line1700
                ElseIf PrintLineFile = 1710 Then
                    GoTo line1710
                ElseIf PrintLineFile = 1720 Then
                    GoTo line1720
                Else
                    ' Span heading in underlined text; its step uses the last measured height.
                    msg = "Span " & n
                    e.Graphics.DrawString(msg, FontUnderline, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 1580

                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If


                End If

line1580:
                'line1580: TOP Reinforcement
                msg = "Top Reo required for flexure" 'Change string specific to this line()
                ' "provided" replaces "required" when any support has user top reo.
                If ShowMinPosMesh = True Then
                    msg = "Top Reo provided for flexure"
                End If
                If BandBeam = 1 Then msg = msg & " - slab" 'Change string specific to this line()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Left end of the span: user reo prints truncated, computed reo rounded up. Grade
                ' and ductility class come from support n.
                If AstNegLHSAgg(n) > 0 Then
                    msg = Int(AstNegLHSAgg(n) + 1) & "mm2/m"
                    If NegReoArea(n) > 0 Then
                        msg = Int(AstNegLHSAgg(n)) & "mm2/m"
                    End If
                    msg = msg & " " & NegReoStrength(n) & "MPa "
                    If NegReoDuctility(n) = "Normal" Then
                        msg = msg & "Class N"
                    End If
                    If NegReoDuctility(n) = "Low" Then
                        msg = msg & "Class L"
                    End If
                Else
                    msg = "-"
                End If

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' The midspan column appears only when there is a raw midspan requirement.
                If AstNegMidspan(n) > 0 Then
                    msg = Int(AstNegMSpanAgg(n) + 1) & "mm2/m"
                    ' A zero midspan area shows "0mm2/m" rather than a dash while the raw
                    ' requirement is positive.
                    If AstNegMSpanAgg(n) = 0 Then
                        msg = Int(AstNegMSpanAgg(n)) & "mm2/m"
                    End If
                    If AstNegMSpanAgg(n) > 0 Then

                        ' Where user reo covers the whole span, the area prints truncated like the
                        ' support values.
                        If (NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0) And (NegReoEffRHS(n) + NegReoEffLHS(n + 1)) >= SpanLength(n) Then
                            msg = Int(AstNegMSpanAgg(n)) & "mm2/m"
                        End If
                        ' Grade and class follow the support with the larger NegReoCentre, e.g.
                        ' centres of 30 at support n and 40 at support n + 1 take support n + 1's
                        ' values.
                        If NegReoCentre(n + 1) > NegReoCentre(n) Then
                            msg = msg & " " & NegReoStrength(n + 1) & "MPa "
                            If NegReoDuctility(n + 1) = "Normal" Then
                                msg = msg & "Class N"
                            End If
                            If NegReoDuctility(n + 1) = "Low" Then
                                msg = msg & "Class L"
                            End If
                        Else
                            msg = msg & " " & NegReoStrength(n) & "MPa "
                            If NegReoDuctility(n) = "Normal" Then
                                msg = msg & "Class N"
                            End If
                            If NegReoDuctility(n) = "Low" Then
                                msg = msg & "Class L"
                            End If
                        End If
                    End If
                Else
                    msg = "-"

                End If

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)


                ' Right end of the span: support n + 1's grade and ductility class.
                If AstNegRHSAgg(n) > 0 Then
                    msg = Int(AstNegRHSAgg(n) + 1) & "mm2/m"
                    ' Truncated when support n + 1 has user reo, otherwise rounded up.
                    If NegReoArea(n + 1) > 0 Then
                        msg = Int(AstNegRHSAgg(n)) & "mm2/m"
                    End If
                    msg = msg & " " & NegReoStrength(n + 1) & "MPa "
                    If NegReoDuctility(n + 1) = "Normal" Then
                        msg = msg & "Class N"
                    End If
                    If NegReoDuctility(n + 1) = "Low" Then
                        msg = msg & "Class L"
                    End If
                Else
                    msg = "-"
                End If

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1590
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If


line1590:
                'line1590:
                If BandBeam = 1 Then
                    ' Band beam version of the top reo row. It has only LHS and RHS columns, with
                    ' no midspan cell.
                    msg = "Top Reo req'd for flexure - across band beam" 'Change string specific to this line()

                    If ShowMinPosMesh = True Then
                        msg = "Top Reo prov'd for flexure - across band beam" 'Change string specific to this line()
                    End If
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If AstNegBBLHSAgg(n) > 0 Then
                        msg = Int(AstNegBBLHSAgg(n) + 1) & "mm2/m"
                        If NegReoArea(n) > 0 Then
                            msg = Int(AstNegBBLHSAgg(n)) & "mm2/m"
                        End If
                        msg = msg & " " & NegReoStrength(n) & "MPa "
                        If NegReoDuctility(n) = "Normal" Then
                            msg = msg & "Class N"
                        End If
                        If NegReoDuctility(n) = "Low" Then
                            msg = msg & "Class L"
                        End If
                    Else
                        msg = "-"
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If AstNegBBRHSAgg(n) > 0 Then
                        msg = Int(AstNegBBRHSAgg(n) + 1) & "mm2/m"
                        If NegReoArea(n + 1) > 0 Then
                            msg = Int(AstNegBBRHSAgg(n)) & "mm2/m"
                        End If
                        msg = msg & " " & NegReoStrength(n + 1) & "MPa "
                        If NegReoDuctility(n + 1) = "Normal" Then
                            msg = msg & "Class N"
                        End If
                        If NegReoDuctility(n + 1) = "Low" Then
                            msg = msg & "Class L"
                        End If
                    Else
                        msg = "-"
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1600
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If
                End If

line1600:
                'line1600:
                PrinterCurrentX = PrinterMarginLeft + (5 * Printerscalewidth)
                msg = "Depth to top reo" 'Change string specific to this line()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Depth to top reo at support n, shown only when the span has a left-end area.
                If AstNegLHSAgg(n) > 0 Then
                    msg = NegReoCentre(n) & "mm"
                Else
                    msg = "-"
                End If

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Midspan depth is the smaller positive NegReoCentre of the two supports, e.g. 30
                ' and 25 show 25mm.
                If AstNegMidspan(n) > 0 And AstNegMSpanAgg(n) > 0 Then
                    msg = NegReoCentre(n) & "mm"
                    If NegReoCentre(n + 1) > 0 Then
                        If NegReoCentre(n + 1) < NegReoCentre(n) Then
                            msg = NegReoCentre(n + 1) & "mm"
                        End If
                    End If
                Else
                    msg = "-"
                End If

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                ' Depth at support n + 1 for the right end.
                If AstNegRHSAgg(n) > 0 Then
                    msg = NegReoCentre(n + 1) & "mm"
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1610
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1610:
                'line1610:
                Dim dimReoEffL As Boolean = False
                ' The reach row prints when span n has a left-support reach (only for n > 1) or a
                ' right-support reach (only for n < NoofSpans). The outer ends of the slab never
                ' trigger it on their own.
                If n > 1 Then
                    'True when reo is provided in the previous span
                    If NegReoEffRHS(n) > 0 Then dimReoEffL = True
                End If

                If n < NoofSpans Then
                    'True when reo is provided in current span
                    If NegReoEffLHS(n + 1) > 0 Then dimReoEffL = True
                End If

                If dimReoEffL Then

                    PrinterCurrentX = PrinterMarginLeft + ((5) * Printerscalewidth)
                    msg = "Top reo effective up to" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    'LHS RHS
                    If AstNegLHSAgg(n) > 0 Then
                        ' NegReoEffRHS(n) is measured into span n from its left support, the same
                        ' value used in the preamble overlap test.
                        msg = NegReoEffRHS(n) & "mm from LHS support"
                    Else
                        msg = "-"
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' "between points of contraflexure" is shown only when the span has a positive
                    ' midspan area.
                    If AstNegMidspan(n) > 0 And AstNegMSpanAgg(n) > 0 Then
                        msg = "betn pts of cntraflex"
                    Else
                        msg = "-"
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    If AstNegRHSAgg(n) > 0 Then
                        msg = NegReoEffLHS(n + 1) & "mm from RHS support"
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If

                ' Y advances even when the reach row was not printed, so the summary keeps a blank
                ' line in its place.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1620
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1620:
                'line1620:
                If TopDefReoArea(n) > 0 Then
                    ' Printed only when the span has a top deflection reo area; the area and its
                    ' depth go in the midspan column.
                    msg = "Top midspan reo for def control" 'Change string specific to this line()

                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    msg = TopDefReoArea(n) & "mm2/m" & " at depth of " & (TopDefReoCentre(n)) & "mm"

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1630
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If
                End If

line1630:
                'line1630, if required:
                If FlexCrackControl = 1 Then
                    ' Flexural crack bars from the support table. When span 1 has shrinkage mesh,
                    ' the label notes that they are in addition to it.
                    msg = "Min. req'd for flex crack control" 'Change string specific to this line()
                    If ASecNeg(1) > 0 Then
                        msg = msg & " (in addition to shrinkage mesh)"
                    End If
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    ' TabLineH comes from label line1280 on this call or an earlier one. N/A stays
                    ' without a unit.
                    If TabLineH(n) = "N/A" Then
                        msg = TabLineH(n)
                    Else
                        msg = TabLineH(n) & "mm"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    If TabLineH(n + 1) = "N/A" Then
                        msg = TabLineH(n + 1)
                    Else
                        msg = TabLineH(n + 1) & "mm"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above

                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1640

                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If
                End If

line1640:
                'line1640: Bottom reinforcement
                If PosReoArea(n) > 0 Then
                    ' Additional bottom reo rows print only when the span has some.
                    msg = "Bottom reo for flexure" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Area, grade and ductility class in the midspan column.
                    msg = PosReoArea(n) & "mm2/m " & PosReoStrength(n) & "MPa "
                    If PosReoDuctility(n) = "Normal" Then
                        msg = msg & "Class N"
                    End If
                    If PosReoDuctility(n) = "Low" Then
                        msg = msg & "Class L"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1650
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1650:
                    'line1650
                    PrinterCurrentX = PrinterMarginLeft + (5 * Printerscalewidth)
                    msg = "Effective depth" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Effective depth of the bottom reo, in the midspan column.
                    msg = PosReoEffDepth(n) & "mm" 'Change string specific to this line()
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1660

                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

line1660:
                    'line1660
                    PrinterCurrentX = PrinterMarginLeft + (5 * Printerscalewidth)
                    msg = "Reo effective between" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Both ends are measured from the left support, e.g. span 6000 with reaches of
                    ' 500 and 700 gives "500mm and 5300mm".
                    msg = PosReoEffLHS(n) & "mm and " & SpanLength(n) - PosReoEffRHS(n) & "mm from LHS support"
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height ' PrintersSizeF.Height from above
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1670

                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

                End If

line1670:
                'line1670:
                'Bottom reo for fire
                If FERArea(n) > 0 Then

                    ' With fire reo provided, its area and strength are shown with class N.
                    msg = "Bottom reo for fire" 'Change string specific to this line()
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    msg = FERArea(n) & "mm2/m " & FERStrength(n) & "MPa "
                    msg = msg & "Class N"

                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft


                    PrintLineFile = 1680
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                        Exit Sub
                    End If

                Else
                    ' Without fire reo provided, a positive requirement prints rounded up with a
                    ' fixed grade and class.
                    If AstPosFire(n) > 0 Then
                        msg = "Bottom reo req'd for fire" 'Change string specific to this line()
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        msg = "" & Int(AstPosFire(n) + 1) & "mm2/m 500MPa "
                        msg = msg & "Class N"

                        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                        PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft

                        PrintLineFile = 1680
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If

                    End If
                End If
line1680:
                'line1680
                msg = "Transverse reo - shrinkage & temp." 'Change string specific to this line()
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' The span's mesh label is repeated under LHS, Midspan and RHS.
                msg = TabSpan(n)
                ' Suffix by position: " at top" for Top, " on deck" for Bottom, nothing otherwise.
                If CrackControlReoPos = "Top" Then
                    msg = msg & " at top"
                End If
                If CrackControlReoPos = "Bottom" Then
                    msg = msg & " on deck"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((45) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((85) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft


                PrintLineFile = 1690
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1690:
                'line1690: Point or line load
                If NoofPointloads > 0 Then
                    ' Per-span collection of loads touching span n. PtlTank lists load indices (at
                    ' most 10), PtlCountTank(n) counts them and CtRef is the fill position. All of
                    ' these restart for each span.
                    Dim ShowPtLdLH As Boolean = False
                    Dim PtlTank(10) As Short
                    Dim PtlCountTank(NoofSpans) As Short
                    Dim CtRef As Short = 0
                    ' Static loads, moving loads and loads next to a wheel each have their own
                    ' test for touching the span.
                    For k As Integer = 1 To NoofPointloads

                        If MovingLoad(k) = False Then
                            ' LineLoadWidth is assigned last, so it wins when both widths are set.
                            If LoadWidth(k) > 0 Then LoadWidthAbs = LoadWidth(k)
                            If LineLoadWidth(k) > 0 Then LoadWidthAbs = LineLoadWidth(k)
                            ' A static load belongs to the span when xcoordinate plus half its
                            ' width lies within the span, ends included. E.g. 5500 + 200 = 5700
                            ' falls within 5000 to 11000.
                            If (xcoordinate(k) + LoadWidthAbs / 2 >= SpanZeroLHS) And (xcoordinate(k) + LoadWidthAbs / 2 <= SpanZeroRHS) Then
                                CtRef = CtRef + 1
                                PtlTank(CtRef) = k
                                ShowPtLdLH = True
                                PtlCountTank(n) = PtlCountTank(n) + 1
                            End If
                        Else
                            'For each load
                            If Wheel(k) = False Then
                                ' A moving load is left out only when both its start and end,
                                ' minus half the width, are at or beyond the span's right end, or
                                ' when both, plus half the width, are at or before its left end.
                                If (StartPoint(k) - (LoadWidth(k) / 2) >= SpanZeroRHS And EndPoint(k) - (LoadWidth(k) / 2) >= SpanZeroRHS) Or (StartPoint(k) + (LoadWidth(k) / 2) <= SpanZeroLHS And EndPoint(k) + (LoadWidth(k) / 2) <= SpanZeroLHS) Then
                                Else
                                    ShowPtLdLH = True
                                    PtlCountTank(n) = PtlCountTank(n) + 1
                                    CtRef = CtRef + 1
                                    PtlTank(CtRef) = k
                                End If

                            Else
                                'This is a load length adjacent to a wheel load

                                If ((EndPoint(k) + WheelWidth(k) / 2 + LoadWidth(k) / 2 <= SpanZeroLHS) Or (StartPoint(k) - WheelWidth(k) / 2 - LoadWidth(k) / 2 >= SpanZeroRHS)) And ((EndPoint(k) + WheelLength(k) / 2 + LoadLength(k) / 2 <= SpanZeroLHS) Or (StartPoint(k) - WheelLength(k) / 2 - LoadLength(k) / 2 >= SpanZeroRHS)) Then
                                    'Not in the width of the adjacent load to wheel......
                                Else

                                    ' A load next to a wheel is left out only when it clears the
                                    ' span on both the width-based and the length-based extents.
                                    ShowPtLdLH = True
                                    PtlCountTank(n) = PtlCountTank(n) + 1
                                    CtRef = CtRef + 1
                                    PtlTank(CtRef) = k

                                End If

                            End If
                        End If

                    Next k

                    ' The page check runs before the title, with the marker still at 1690. A page
                    ' break here makes the next call collect the loads again and start this table
                    ' on the new page.
                    If ShowPtLdLH = True Then

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrintLineFile = 1690
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If
                        msg = "Point/Line/Moving load number"

                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        ' Load numbers go in columns stepping by 5 units from 45, one per load
                        ' touching the span.
                        For k As Integer = 1 To PtlCountTank(n)

                            msg = PtlTank(k)

                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((45 + ((k - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        Next

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft


                        PrintLineFile = 1700
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If

line1700:
                        'line1700:
                        msg = "Transverse reo req'd"

                        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        For k As Integer = 1 To PtlCountTank(n)
                            'PtlTank holds the point load order as input in the list; wheels before it add an extra entry
                            Dim PtlOrder As Short
                            PtlOrder = PtlTank(k)
                            Dim l As Short
                            ' SecReoPtLd has an extra entry after each wheel, so one is added per
                            ' earlier wheel load. E.g. with load 1 a wheel, load 3 reads
                            ' SecReoPtLd(4).
                            For l = 1 To (PtlTank(k) - 1)
                                If Wheel(l) Then PtlOrder = PtlOrder + 1
                            Next
                            msg = SecReoPtLd(PtlOrder)
                            PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                            PrinterCurrentX = PrinterMarginLeft + ((45 + ((k - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                        Next

                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft


                        PrintLineFile = 1710
                        CheckPageNewCompositeFile(sender, e)
                        If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                            Exit Sub
                        End If
                    End If

                End If

line1710:
                'line1710, Ok or ?? writing done by EarlyStrippingOK(n)
                msg = "Design OK/NOT OK?"
                e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' A failure shows every check charged to the span, e.g. "NOT OK(Pos mom,
                ' Deflection)".
                If EarlyStrippingOK(n) = True Then
                    msg = "OK"
                Else
                    msg = "NOT OK(" & AllFlexDesOK(n) & ")"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((65) * Printerscalewidth) - (PrintersSizeF.Width / 2)

                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                PrinterCurrentX = PrinterMarginLeft

                PrintLineFile = 1720
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

line1720:
                'line1720:
                SpanSummary = False 'turn off span print option
                ' Divider after each span, drawn from 5 to 95 units like the one above the
                ' summary.
                LineX1 = PrinterMarginLeft + (5 * Printerscalewidth)

                LineY1 = PrinterCurrentY
                PenType = Pens.Black

                DrawLine(e.Graphics, PenType, LineX1, LineY1, PrinterMarginLeft + (95 * Printerscalewidth), LineY1)

                PrinterCurrentY = PrinterCurrentY + HeadingSection.Height * 2
                PrinterCurrentX = PrinterMarginLeft


                ' The marker is still 1720 at this check. A page break here makes the next call
                ' resume at label line1720 and draw the divider again.
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage = True Then 'This is a new page and the printing is to begin at the top of the next page
                    Exit Sub
                End If

                ' After the last span the marker points at the end banner. Otherwise it returns to
                ' 1570 so that the next span prints its heading.
                PrintLineFile = 1730
                If n < NoofSpans Then
                    PrintLineFile = 1570
                End If
                ' Savedn moves past the finished span so that a resumed call does not print it
                ' again.
                Savedn = n + 1
            Next
line1730:
            'line1730:
            PrintLineFile = 1740
line1740:
            'line1740:
            msg = "  END OF COMPOSITE SLAB DESIGN SUMMARY  " 'Change string specific to this line
            ' The banner is wrapped in asterisks, one on each side per pass, until it is at least
            ' 100 scale units wide.
            PrintersSizeF = e.Graphics.MeasureString(msg, HeadingSectionFont) 'Get screen size for string
            Do While PrintersSizeF.Width < (100 * Printerscalewidth)
                msg = "*" & msg & "*" 'Change string, pad out the print line
                PrintersSizeF = e.Graphics.MeasureString(msg, HeadingSectionFont)
            Loop
            e.Graphics.DrawString(msg, HeadingSectionFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        End If
        'Now print the footer
        PrintingFooterPageNoFile(sender, e)

        ' Keeps the normal path from running into Err_Handler.
        Exit Sub
Err_Handler:
        ' The error text is compared, not the number. A cancel returns without drawing the footer.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error is shown, followed by a second notice, and then the project is
            ' saved.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub


End Module
