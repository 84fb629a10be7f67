' Runs one design pass for a composite slab on steel decking. It first sets the drawing scale and
' the decking constants. It then finds the bending, shear-bond and vertical shear capacities per
' span, the top reinforcement over supports and at midspan, and cracked and gross second moments.
' After that it builds the load combinations and hands them to the deflection, drawing and fire
' routines. All data moves through module-level arrays indexed by span 1..NoofSpans or by support
' 1..NoofSpans+1, so each called routine reads what the earlier steps wrote, and the order of
' steps is part of the logic. The output form is switched to a waiting state at the start and
' restored at the end or in the error handler.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Module CompositeCalculations

    ''' <summary>
    ''' Expects every span array to be sized and filled before the call, including NegReoCentre,
    ''' NegReoArea, Asup and SupportWidth at index NoofSpans+1. BMT must match one of the four
    ''' gauges below, or B1, Dn and ConcAvail stay at zero.
    ''' </summary>
    Public Sub SlabDesignBS()
        'Slab design calculations - British Standard BS 5950
        'D - depth of concrete

        On Error GoTo Err_Handler
        '*****Initialisation


        CompAnalOutputForm.CompDesignButton.Visible = False
        ' Results stay hidden and the wait text shows until the calculations below finish or stop on an error.
        CompAnalOutputForm.TabResults.Visible = False
        CompAnalOutputForm.txtWait.Visible = True
        Composite = 0
        CompAnalOutputForm.LinePosMom.BorderColor = Color.Magenta
        CompAnalOutputForm.lblPosMom.Text = "BM for Deflctn Loads"
        Dim J As Short
        ' D is reused throughout as an effective depth in mm. It is either measured to the decking
        ' centroid (SlabDepth − Dn) or to the top bars (SlabDepth − NegReoCentre). C holds the
        ' top-bar depth, or the gross neutral axis in the deflection part.
        Dim D, Dn, C, SpanLengthc As Single
        Dim B1, ConcAvail, BMT1 As Single
        Dim TotalLength As Single
        Dim Ct As Single
        ' An empty ZoomSpan draws the whole slab. Otherwise only that span is drawn, and the
        ' string is converted to an index by late binding under Option Strict Off.
        If ZoomSpan = "" Then
            For n = 1 To NoofSpans
                If n = 1 Then
                    ' Each free end adds the larger of half the end support width and the deck
                    ' overhang. Example: spans of 3000 and 3500 with 100 wide supports, a 40 left
                    ' overhang and an 80 right overhang give 50 + 6500 + 80 = 6630.
                    If SupportWidth(1) / 2 > LHSDeckOverhang(1) Then
                        TotalLength = TotalLength + SupportWidth(1) / 2
                    Else
                        TotalLength = TotalLength + LHSDeckOverhang(1)
                    End If
                End If
                TotalLength = TotalLength + SpanLength(n)
                If n = NoofSpans Then
                    If SupportWidth(n + 1) / 2 > RHSDeckOverhang(n) Then
                        TotalLength = TotalLength + SupportWidth(n + 1) / 2
                    Else
                        TotalLength = TotalLength + RHSDeckOverhang(n)
                    End If
                End If
            Next n
            ' Pixels per unit length, after reserving a margin of 40/669 of the picture width. A
            ' 669-pixel picture with the 6630 example gives (669 − 40) / 6630 ≈ 0.095.
            ScaleDrawLength = (CompAnalOutputForm.picDeflection.ClientRectangle.Width - 40 / 669 * CompAnalOutputForm.picDeflection.ClientRectangle.Width) / TotalLength
        Else
            TotalLength = TotalLength + SpanLength(ZoomSpan)
            If SupportWidth(ZoomSpan) / 2 > LHSDeckOverhang(ZoomSpan) Then
                TotalLength = TotalLength + SupportWidth(ZoomSpan) / 2
            Else
                TotalLength = TotalLength + LHSDeckOverhang(ZoomSpan)
            End If
            If SupportWidth(ZoomSpan + 1) / 2 > RHSDeckOverhang(ZoomSpan) Then
                TotalLength = TotalLength + SupportWidth(ZoomSpan + 1) / 2
            Else
                TotalLength = TotalLength + RHSDeckOverhang(ZoomSpan)
            End If
            ScaleDrawLength = (CompAnalOutputForm.picDeflection.ClientRectangle.Width - 40 / 669 * CompAnalOutputForm.picDeflection.ClientRectangle.Width) / TotalLength
        End If

        '*****Existing Reinforcement
        For n = 1 To NoofSpans
            ' Nominal bar areas scale with the depth above 55 mm, using ratios chosen by Standard.
            ' Any other Standard value leaves the arrays as they were. Example, depth 150:
            ' "Amended" AsecLt = 1750 × 95 / 1000 = 166.25, and "Current" gives 700 × 95 / 450 ≈
            ' 147.8.
            If Standard = "Amended" Then
                AsecLt(n) = 1750 * (SlabDepth(n) - 55) / 1000
                AsecMod(n) = 3500 * (SlabDepth(n) - 55) / 1000
                AsecStr(n) = 6000 * (SlabDepth(n) - 55) / 1000
            ElseIf Standard = "Current" Then
                AsecLt(n) = 700 * (SlabDepth(n) - 55) / 450
                AsecMod(n) = 1400 * (SlabDepth(n) - 55) / 450
                AsecStr(n) = 2500 * (SlabDepth(n) - 55) / 450
            End If
        Next n
        '***** Decking cross-section properties
        If BMT = 0.6 Then
            ' Per gauge, these set the decking steel term B1, the centroid height Dn, the
            ' available stress term ConcAvail and the decking second moment Ideck. Ideck is
            ' module-level, so an unmatched BMT leaves its earlier value in place.
            B1 = 968.8 : Dn = 15.2 : ConcAvail = 412.5 : Ideck = 3.904 * 100000
        ElseIf BMT = 0.75 Then
            B1 = 1211 : Dn = 15.29 : ConcAvail = 412.5 : Ideck = 4.88 * 100000
        ElseIf BMT = 0.9 Then
            B1 = 1456 : Dn = 15.36 : ConcAvail = 511.5 : Ideck = 5.83 * 100000
        ElseIf BMT = 1 Then
            B1 = 1620 : Dn = 15.41 : ConcAvail = 511.5 : Ideck = 6.47 * 100000
        End If

        '*****Positive Moment Capacity (BS5950) (Ductile)
        For n = 1 To NoofSpans
            ' Depth of the concrete stress block needed to balance the decking force B1 ×
            ' ConcAvail over a 1000 mm width at 0.45 fcu. Example: gauge 0.75 with fcu 30 gives
            ' 1211 × 412.5 / 0.45 / 30 / 1000 ≈ 37.0.
            x1 = B1 * ConcAvail / 0.45 / ConcStrength(n) / 1000
            D = SlabDepth(n) - Dn
            ' The lever arm is taken from the decking centroid to mid-block. Continuing the
            ' example with depth 150: D = 134.71 and Ct ≈ 116.2. That lies between 0.775D ≈ 104.4
            ' and 0.95D ≈ 128.0, so the Else branch applies and gives a capacity of about 58.1.
            Ct = D - 0.5 * x1
            'code (a) Limit acc to 0.9% Ceq on assumed stress block=0.45*f(ck)
            If Ct > 0.95 * D Then
                ' When the arm is capped at 0.95D, the full decking force is still used with the
                ' shorter arm.
                Ct = 0.95 * D
                PosMomCapCCS(n) = B1 * ConcAvail * Ct / 1000 / 1000
            ElseIf Ct < 0.775 * D Then
                'code (b)  Total compressive force limited to limit acc. to 0.9% Ceq assuming strain in compression is 0.00145
                Ct = 0.775 * D
                ' When the arm would fall below 0.775D, it is fixed there and the block depth is
                ' recomputed from it. The capacity then comes from the concrete force 0.45 fcu ×
                ' x1 instead of the decking force.
                x1 = (D - Ct) / 0.5
                PosMomCapCCS(n) = 0.45 * x1 * ConcStrength(n) * 1000 * Ct / 1000 / 1000
            Else
                PosMomCapCCS(n) = B1 * ConcAvail * Ct / 1000 / 1000
            End If
            ' Keeps the design positive moment next to its capacity for the output stage.
            PosMomCCS(n) = MaxSlabPosMom(n)
        Next n

        '***** Composite calculations
        Dim Ah, Ao As Single
        ' Ao and Ah are the two shear-bond constants. VBondCap uses them with the shear span,
        ' which is taken as a quarter of the span.
        Ao = 217
        Ah = 0.02

        For n = 1 To NoofSpans
            D = SlabDepth(n) - Dn
            SpanLengthc = SpanLength(n) / 4
            ' Example: D 134.71, B1 1211, span 3000 (shear span 750), fcu 30. The terms are 217 ×
            ' 1.211 / 750 ≈ 0.350 and 0.02 × √30 ≈ 0.110. That gives 134.71 / 1.25 × 0.460 ≈ 49.6.
            VBondCap(n) = 1000 * D / 1.25 * (Ao * B1 / 1000 / SpanLengthc + Ah * Sqrt(ConcStrength(n))) / 1000
        Next n

        For n = 1 To NoofSpans
            ' Left end of every span except the first, in continuous design only. The bars come
            ' from the support at that end, index n.
            If n > 1 And CompDesMtd = "Continuous" Then
                C = SlabDepth(n) - NegReoCentre(n)

                ' Builds the factor K = M / (1000 C² fcu). The left-hand design moment is negated
                ' so that K is positive for a hogging moment.
                BMT1 = -MaxSlabDesNegMomLHS(n) * 1000 * 1000 / 1000
                BMT1 = BMT1 / (C * C) 'divided by 1000/1000 to give moment in Nm
                BMT1 = BMT1 / ConcStrength(n)
                ' K must stay below 0.156 for tension-only design. Above that limit the routine
                ' warns and zeroes the area, the neutral axis and the capacity for this end.
                If BMT1 < 0.156 Then
                    ' Lever arm z = C(0.5 + √(0.25 − K/0.9)), capped at 0.95C. Example: 20 kNm, C
                    ' 120, fcu 30 gives K ≈ 0.046 and z ≈ 113.5. With 500 grade bars the area is
                    ' 20e6 / (0.95 × 500 × 113.5) ≈ 371.
                    Ct = C * (0.5 + Sqrt(0.25 - BMT1 / 0.9))
                    If Ct > 0.95 * C Then Ct = 0.95 * C
                    AstnegLHS(n) = -MaxSlabDesNegMomLHS(n) * 1000 * 1000 / (0.95 * NegReoStrength(n) * Ct)
                    x1 = (C - Ct) / 0.45
                    SaveKuNegLHS(n) = x1
                    ' The minimum area is 1.3 × depth, which is 0.13% of a 1000 mm wide section. A
                    ' depth of 150 gives 195.
                    If AstnegLHS(n) < 1.3 * SlabDepth(n) Then
                        AstnegLHS(n) = 1.3 * SlabDepth(n)
                    End If
                Else
                    msg = MsgBox("Compression reinforcement needed at support" & n & ". Increase slab depth/concrete strength or reduce span/load and try again.", , "Obsatra JalroLia® Slab Designer™")
                    SaveKuNegLHS(n) = 0
                    AstnegLHS(n) = 0
                    MNegLHS(n) = 0
                End If

                ' Bars the user has entered replace the computed area. This happens only when
                ' Asup(n) does not exceed NegReoEffRHS(n); otherwise the end gets zero steel and
                ' zero capacity.
                If NegReoArea(n) > 0 Then
                    If Asup(n) <= NegReoEffRHS(n) Then
                        AstnegLHS(n) = NegReoArea(n)
                        If NegReoArea(n) < 1.3 * SlabDepth(n) Then
                            msg = MsgBox("Negative reinforcement less than the minimum of 0.13% or concrete area", , "Obsatra JalroLia® Slab Designer™")
                        End If
                        ' Neutral axis depth from bar force equals concrete force over a 0.9x
                        ' block. Example: 393 mm² at 500 with fcu 30 gives 186675 / 12150 ≈ 15.4,
                        ' and Ct ≈ 113.1.
                        x1 = 0.95 * NegReoStrength(n) * NegReoArea(n) / (0.45 * ConcStrength(n) * 1000 * 0.9)
                        Ct = C - 0.9 * x1 / 2
                        ' x1 is kept at or below 0.45C and Ct at or below 0.95C. Each cap
                        ' recomputes the other quantity so that the pair stays consistent.
                        If x1 > 0.45 * C Then
                            x1 = 0.45 * C
                            Ct = C - 0.9 * x1 / 2
                        End If
                        If Ct > 0.95 * C Then
                            Ct = 0.95 * C
                            x1 = (C - Ct) / 0.45
                        End If
                        ' Capacity is concrete force × lever arm, converted to kNm. The 393 mm²
                        ' example gives about 21.1.
                        MNegLHS(n) = 0.45 * ConcStrength(n) * 1000 * 0.9 * x1 * Ct / 1000 / 1000
                        SaveKuNegLHS(n) = x1
                    Else
                        msg = MsgBox("Negative reinforcement ineffective where needed. Increase length of reinforcement.", , "Obsatra JalroLia® Slab Designer™")
                        SaveKuNegLHS(n) = 0
                        AstnegLHS(n) = 0
                        MNegLHS(n) = 0
                    End If
                End If

            End If

        Next n

        ' Mirror of the left-end loop for the right end of spans 1..NoofSpans−1. It uses support
        ' n+1 for the bar position, strength and area, but span n for depth and concrete strength.
        For n = 1 To NoofSpans - 1
            If CompDesMtd = "Continuous" Then
                C = SlabDepth(n) - NegReoCentre(n + 1)
                ' The right-hand design moment enters K with its stored sign; the left-hand one is
                ' negated.
                BMT1 = MaxSlabDesNegMomRHS(n) * 1000 * 1000 / 1000
                BMT1 = BMT1 / (C * C) 'divided by 1000/1000 to give moment in Nm
                BMT1 = BMT1 / ConcStrength(n)
                If BMT1 < 0.156 Then
                    Ct = C * (0.5 + Sqrt(0.25 - BMT1 / 0.9))
                    If Ct > 0.95 * C Then Ct = 0.95 * C
                    AstnegRHS(n) = MaxSlabDesNegMomRHS(n) * 1000 * 1000 / (0.95 * NegReoStrength(n + 1) * Ct)
                    x1 = (C - Ct) / 0.45
                    SaveKuNegRHS(n) = x1
                    If AstnegRHS(n) < 1.3 * SlabDepth(n) Then
                        AstnegRHS(n) = 1.3 * SlabDepth(n)
                    End If
                Else
                    msg = MsgBox("Compression reinforcement needed at support" & n + 1 & ". Increase slab depth/concrete strength or reduce span/load and try again.", , "Obsatra JalroLia® Slab Designer™")
                    SaveKuNegRHS(n) = 0
                    AstnegRHS(n) = 0
                    MNegRHS(n) = 0
                End If

                If NegReoArea(n + 1) > 0 Then
                    If Asup(n + 1) <= NegReoEffLHS(n + 1) Then
                        AstnegRHS(n) = NegReoArea(n + 1)
                        If NegReoArea(n + 1) < 1.3 * SlabDepth(n) Then
                            msg = MsgBox("Negative reinforcement less than the minimum of 0.13% or concrete area", , "Obsatra JalroLia® Slab Designer™")
                        End If
                        x1 = 0.95 * NegReoStrength(n + 1) * NegReoArea(n + 1) / (0.45 * ConcStrength(n) * 1000 * 0.9)
                        Ct = C - 0.9 * x1 / 2
                        If x1 > 0.45 * C Then
                            x1 = 0.45 * C
                            Ct = C - 0.9 * x1 / 2
                        End If
                        If Ct > 0.95 * C Then
                            Ct = 0.95 * C
                            x1 = (C - Ct) / 0.45
                        End If
                        MNegRHS(n) = 0.45 * ConcStrength(n) * 1000 * 0.9 * x1 * Ct / 1000 / 1000
                        SaveKuNegRHS(n) = x1
                    Else
                        msg = MsgBox("Negative reinforcement ineffective where needed. Increase length of reinforcement.", , "Obsatra JalroLia® Slab Designer™")
                        SaveKuNegRHS(n) = 0
                        AstnegRHS(n) = 0
                        MNegRHS(n) = 0
                    End If
                End If
            End If
        Next n

        For n = 1 To NoofSpans
            ' A negative minimum span moment means hogging at midspan, so top steel is designed
            ' there. This is done only for continuous multi-span slabs.
            If MinSlabPosMom(n) < 0 Then 'if the min slab mom is negative we need to design the bottom redo
                If NoofSpans > 1 And CompDesMtd = "Continuous" Then
                    ' Uses the smaller effective depth of the two supports' bars, which is the
                    ' conservative one. This reads NegReoCentre(NoofSpans + 1) for the last span.
                    C = SlabDepth(n) - NegReoCentre(n + 1)
                    If C > SlabDepth(n) - NegReoCentre(n) Then
                        C = SlabDepth(n) - NegReoCentre(n)
                    End If
                    BMT1 = -MinSlabPosMom(n) * 1000 * 1000 / 1000
                    BMT1 = BMT1 / (C * C)
                    BMT1 = BMT1 / ConcStrength(n)
                    If BMT1 < 0.156 Then
                        Ct = C * (0.5 + Sqrt(0.25 - BMT1 / 0.9))
                        If Ct > 0.95 * C Then Ct = 0.95 * C
                        AstNegMidspan(n) = -MinSlabPosMom(n) * 1000 * 1000 / (0.95 * NegReoStrength(n) * Ct)
                        ' The bar strength is taken from whichever support has the deeper bar
                        ' centre, matching the depth chosen above.
                        If NegReoCentre(n + 1) > NegReoCentre(n) Then
                            AstNegMidspan(n) = -MinSlabPosMom(n) * 1000 * 1000 / (0.95 * NegReoStrength(n + 1) * Ct)
                        End If
                        If AstNegMidspan(n) < 1.3 * SlabDepth(n) Then
                            AstNegMidspan(n) = 1.3 * SlabDepth(n)
                        End If
                        x1 = (C - Ct) / 0.45
                        SaveKuNegMidspan(n) = x1
                    Else
                        msg = MsgBox("Compression reinforcement needed at bottom of slab in span " & n & ". Increase slab depth/concrete strength or reduce span/load and try again.", , "Obsatra JalroLia® Slab Designer™")
                        SaveKuNegMidspan(n) = 0
                        AstNegMidspan(n) = 0
                    End If
                End If
            End If

        Next n

        ' In non-continuous design, support ends get a display-only nominal area of 1 × depth
        ' (0.1%). The continuous results above are left untouched.
        For n = 1 To NoofSpans - 1
            If CompDesMtd <> "Continuous" Then 'for viewing purposes, gives the minimum allowance for area of steel if reinforcement is required for a cont slab
                AstnegRHS(n) = 1 * SlabDepth(n)
            End If
        Next n
        For n = 2 To NoofSpans
            If CompDesMtd <> "Continuous" Then 'for viewing purposes, gives the minimum allowance for area of steel if reinforcement is required for a cont slab
                AstnegLHS(n) = 1 * SlabDepth(n)
            End If
        Next n

        '*****Standard Shear

        For n = 1 To NoofSpans
            ' End spans, or every end in single-span design, use the decking itself as tension
            ' steel. Its ratio is 100 × B1 / 1000 / D. Example: B1 1211 and D 134.71 give a ratio
            ' ≈ 0.90 and a depth factor (400/D)^¼ ≈ 1.31, so the value is ≈ 107.9 before the
            ' strength factor.
            If n = 1 Or CompDesMtd = "Single" Then
                D = SlabDepth(n) - Dn
                VucLHS(n) = 0.79 * ((100 * B1 / 1000 / D) ^ (1 / 3)) * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                ' A steel ratio above 3 switches to a fixed coefficient, so the ratio term stops
                ' growing.
                If (100 * B1 / 1000 / D) > 3 Then
                    VucLHS(n) = 1.1393771605428527 * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                End If
                ' Depths over 400 mm divide the depth factor back out, so it becomes 1.
                If (400 / D) < 1 Then
                    VucLHS(n) = VucLHS(n) / ((400 / D) ^ (1 / 4))
                End If
                ' Strength factor (fcu/25)^⅓ for 25 < fcu ≤ 40, held at its 40 value above that.
                ' No factor applies at or below 25. With fcu 30 the 107.9 example becomes about
                ' 114.7.
                If ConcStrength(n) > 25 And ConcStrength(n) <= 40 Then
                    VucLHS(n) = VucLHS(n) * ((ConcStrength(n) / 25) ^ (1 / 3))
                ElseIf ConcStrength(n) > 40 Then
                    VucLHS(n) = VucLHS(n) * ((40 / 25) ^ (1 / 3))
                End If
            End If
            If n = NoofSpans Or CompDesMtd = "Single" Then
                D = SlabDepth(n) - Dn
                VucRHS(n) = 0.79 * ((100 * B1 / 1000 / D) ^ (1 / 3)) * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                If (100 * B1 / 1000 / D) > 3 Then
                    VucRHS(n) = 1.1393771605428527 * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                End If
                If (400 / D) < 1 Then
                    VucRHS(n) = VucRHS(n) / ((400 / D) ^ (1 / 4))
                End If
                If ConcStrength(n) > 25 And ConcStrength(n) <= 40 Then
                    VucRHS(n) = VucRHS(n) * ((ConcStrength(n) / 25) ^ (1 / 3))
                ElseIf ConcStrength(n) > 40 Then
                    VucRHS(n) = VucRHS(n) * ((40 / 25) ^ (1 / 3))
                End If
            End If
            ' Interior ends in continuous design overwrite the decking-based values. They use the
            ' top steel area and the depth to the bar centre found earlier, so the negative-steel
            ' loops must run first.
            If n > 1 And CompDesMtd = "Continuous" Then
                'calculations are for reinforced concrete slabs LHS

                D = SlabDepth(n) - NegReoCentre(n)
                VucLHS(n) = 0.79 * ((100 * AstnegLHS(n) / 1000 / D) ^ (1 / 3)) * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                If (100 * AstnegLHS(n) / 1000 / D) > 3 Then
                    VucLHS(n) = 1.1393771605428527 * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                End If
                If (400 / D) < 1 Then
                    VucLHS(n) = VucLHS(n) / ((400 / D) ^ (1 / 4))
                End If
                If ConcStrength(n) > 25 And ConcStrength(n) <= 40 Then
                    VucLHS(n) = VucLHS(n) * ((ConcStrength(n) / 25) ^ (1 / 3))
                ElseIf ConcStrength(n) > 40 Then
                    VucLHS(n) = VucLHS(n) * ((40 / 25) ^ (1 / 3))
                End If
            End If
            If n < NoofSpans And CompDesMtd = "Continuous" Then
                'calculations are for reinforced concrete slabs RHS
                D = SlabDepth(n) - NegReoCentre(n + 1)
                VucRHS(n) = 0.79 * ((100 * AstnegRHS(n) / 1000 / D) ^ (1 / 3)) * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                If (100 * AstnegRHS(n) / 1000 / D) > 3 Then
                    VucRHS(n) = 1.1393771605428527 * ((400 / D) ^ (1 / 4)) / 1.25 * 1 * D
                End If
                If (400 / D) < 1 Then
                    VucRHS(n) = VucRHS(n) / ((400 / D) ^ (1 / 4))
                End If
                If ConcStrength(n) > 25 And ConcStrength(n) <= 40 Then
                    VucRHS(n) = VucRHS(n) * ((ConcStrength(n) / 25) ^ (1 / 3))
                ElseIf ConcStrength(n) > 40 Then
                    VucRHS(n) = VucRHS(n) * ((40 / 25) ^ (1 / 3))
                End If
            End If
        Next n

        '******* Composite Deflection

        For n = 1 To NoofSpans
            D = SlabDepth(n) - Dn
            ' Cracked neutral axis from b x² / (2α) = B1(D − x) over a 1000 mm width. The root is
            ' taken of (1000 / (2αB1)) x² + x − D = 0. If the discriminant is negative, a warning
            ' is shown and Ct keeps its last value.
            If 1 + 4 * (1000 / (2 * Alpha(n) * B1) * D) >= 0 Then
                Ct = (-1 + Sqrt(1 + 4 * (1000 / (2 * Alpha(n) * B1) * D))) / (1000 / Alpha(n) / B1)
            Else
                msg = MsgBox("Error in deflection design. Check input parameters.", , "Obsatra JalroLia® Slab Designer™")
            End If
            ' Cracked second moment: the transformed concrete block about its base, plus the
            ' decking area term, plus the decking's own Ideck.
            IcrPos(n) = (1000 * Ct ^ 3 / 3) / Alpha(n) + B1 * (D - Ct) ^ 2 + Ideck


            ' Gross neutral axis depth from the top. It is the area-weighted centroid of the full
            ' transformed concrete depth and the decking at depth D.
            C = (1000 * SlabDepth(n) / Alpha(n) * SlabDepth(n) / 2 + B1 * D) / _
            (1000 * SlabDepth(n) / Alpha(n) + B1)
            ' Parallel-axis sum about the top fibre, less the total area × C², which gives the
            ' gross second moment about the centroid.
            IgrPos(n) = 1000 * SlabDepth(n) ^ 3 / 12 / Alpha(n) + Ideck + _
            1000 * SlabDepth(n) / Alpha(n) * (SlabDepth(n) / 2) ^ 2 + _
            B1 * D ^ 2 - (1000 * SlabDepth(n) / Alpha(n) + B1) * C ^ 2
            ' The effective stiffness is the mean of cracked and gross. All three ISlab sets start
            ' from this value.
            IeffSlab(n) = (IcrPos(n) + IgrPos(n)) / 2

            ISlab1(n) = IeffSlab(n)
            ISlab2(n) = IeffSlab(n)
            ISlab3(n) = IeffSlab(n)
        Next n

        '*****Bending Moments and Shear on Composite Slab

        TRY_Renamed = 3
        ' Rows 1..NoofSpans+2 of the slab result arrays hold load patterns. Row 3+NoofSpans
        ' collects the full dead-plus-imposed case.
        TRY_Renamed = TRY_Renamed + NoofSpans
        ' Single-span design treats each span as simply supported. All support moments are zero,
        ' and row J of each influence array is nonzero only for span J, through SpanLoad.
        If CompDesMtd = "Single" Then
            For J = 1 To NoofSpans
                For n = 1 To NoofSpans
                    NegativeMomentLiveLoadLHS(J, n) = 0
                    NegativeMomentLiveLoadRHS(J, n) = 0
                    NegativeMomentDeadLoadLHS(J, n) = 0
                    NegativeMomentDeadLoadRHS(J, n) = 0
                    If J = n Then
                        SpanLoad(n) = 1
                    Else
                        SpanLoad(n) = 0
                    End If
                    ' The shear from a unit imposed load is half the span in metres at each end.
                    ShearForceLiveLoadLHS(J, n) = (SpanLoad(n) * SpanLength(n) / 1000 / 2)
                    ShearForceLiveLoadRHS(J, n) = (SpanLoad(n) * SpanLength(n) / 1000 / 2)

                    ' Left reaction from moments about the right end, over the three dead-load
                    ' zones split at ChangeDist1 and ChangeDist2. The end-moment term is zero
                    ' here. The right reaction is the total load minus the left reaction.
                    ShearForceDeadLoadLHS(J, n) = (-1 * (NegativeMomentDeadLoadLHS(J, n) + NegativeMomentDeadLoadRHS(J, n)) / SpanLength(n) * 1000 + (SlabDeadLoad1(n) * ChangeDist1(n) / 1000 * (SpanLength(n) - ChangeDist1(n) / 2) / SpanLength(n) + SlabDeadLoad2(n) * (ChangeDist2(n) - _
                ChangeDist1(n)) / 1000 * (SpanLength(n) - ChangeDist1(n) - (ChangeDist2(n) - _
                ChangeDist1(n)) / 2) / SpanLength(n) + SlabDeadLoad3(n) * _
                (SpanLength(n) - ChangeDist2(n)) / 1000 * (SpanLength(n) - ChangeDist2(n)) / 2 / SpanLength(n))) * SpanLoad(n)
                    ShearForceDeadLoadRHS(J, n) = ((SlabDeadLoad1(n) * ChangeDist1(n) + SlabDeadLoad2(n) * (ChangeDist2(n) - _
             ChangeDist1(n)) + SlabDeadLoad3(n) * (SpanLength(n) - ChangeDist2(n))) * SpanLoad(n)) / 1000 - ShearForceDeadLoadLHS(J, n)
                Next n
            Next J
        Else
            ' Continuous design leaves the influence arrays read below to these two analysis
            ' routines.
            Analyse1kPa()
            AnalyseDeadLoad()
        End If

        TRY_Renamed = 3
        TRY_Renamed = TRY_Renamed + NoofSpans
        For n = 1 To NoofSpans
            NegMomSlabLHS(TRY_Renamed, n) = 0
            NegMomSlabRHS(TRY_Renamed, n) = 0
            ShearSlabLHS(TRY_Renamed, n) = 0
            ShearSlabRHS(TRY_Renamed, n) = 0
        Next n
        For J = 1 To NoofSpans
            x1 = 1
            For n = 1 To NoofSpans
                ' Sums every span's dead-load row, scaled by x1 = 1, into the full-load row.
                NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + _
                NegativeMomentDeadLoadLHS(J, n) * x1
                NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + _
                NegativeMomentDeadLoadRHS(J, n) * x1

                ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + _
                ShearForceDeadLoadLHS(J, n) * x1
                ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + _
                ShearForceDeadLoadRHS(J, n) * x1
            Next n
        Next J

        For n = 1 To NoofSpans
            For J = 1 To NoofSpans
                x1 = 1
                ' Adds the imposed load of every span, each scaled by its own ImposedLoad, to the
                ' same row.
                NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * NegativeMomentLiveLoadLHS(J, n)
                NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * NegativeMomentLiveLoadRHS(J, n)

                ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * ShearForceLiveLoadLHS(J, n)
                ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * ShearForceLiveLoadRHS(J, n)
            Next J
        Next n

        ' Deflection under the full load row just assembled.
        CalcSlabDef()

        x1 = 1

        TRY_Renamed = 3
        ' Row 3+NoofSpans+1 holds the imposed-only case.
        TRY_Renamed = TRY_Renamed + NoofSpans + 1
        For n = 1 To NoofSpans
            NegMomSlabLHS(TRY_Renamed, n) = 0
            NegMomSlabRHS(TRY_Renamed, n) = 0
            ShearSlabLHS(TRY_Renamed, n) = 0
            ShearSlabRHS(TRY_Renamed, n) = 0
        Next n
        For J = 1 To NoofSpans
            ' Setting x1 to 0 cancels the dead-load terms, so this row ends up with imposed load
            ' alone.
            x1 = 0
            For n = 1 To NoofSpans
                NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + _
                NegativeMomentDeadLoadLHS(J, n) * x1
                NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + _
                NegativeMomentDeadLoadRHS(J, n) * x1

                ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + _
                ShearForceDeadLoadLHS(J, n) * x1
                ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + _
                ShearForceDeadLoadRHS(J, n) * x1
            Next n
        Next J

        For n = 1 To NoofSpans
            For J = 1 To NoofSpans
                x1 = 1
                NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * NegativeMomentLiveLoadLHS(J, n)
                NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * NegativeMomentLiveLoadRHS(J, n)
                ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * ShearForceLiveLoadLHS(J, n)
                ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + _
                ImposedLoad(J) * x1 * ShearForceLiveLoadRHS(J, n)
            Next J
        Next n

        ' Deflection under the imposed-only row.
        CalcSlabDefImpLd()

        ' One pass per pattern row 1..NoofSpans+2. Each pass combines the SlabDeadLoad2 dead case
        ' with imposed load on the spans that SlabLoad(PatternNo, J) flags as loaded.
        For PatternNo = 1 To 3 + NoofSpans - 1
            For n = 1 To NoofSpans
                NegMomSlabDefLHS(n) = 0
                NegMomSlabDefRHS(n) = 0
                ShearSlabDefLHS(n) = 0
                ShearSlabDefRHS(n) = 0
                SlabLoadDef(n) = 0
            Next n
            For J = 1 To NoofSpans
                SlabLoadDef(J) = SlabDeadLoad2(J)
                For n = 1 To NoofSpans
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(J, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(J, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(J, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(J, n)
                Next n
            Next J
            For J = 1 To NoofSpans
                If SlabLoad(PatternNo, J) = 1 Then
                    SlabLoadDef(J) = SlabLoadDef(J) + ImposedLoad(J)
                End If
                For n = 1 To NoofSpans
                    If SlabLoad(PatternNo, J) = 1 Then
                        NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + ImposedLoad(J) * NegativeMomentLiveLoadLHS(J, n)
                        NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + ImposedLoad(J) * NegativeMomentLiveLoadRHS(J, n)
                        ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ImposedLoad(J) * ShearForceLiveLoadLHS(J, n)
                        ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ImposedLoad(J) * ShearForceLiveLoadRHS(J, n)
                    End If
                Next n
            Next J
            MaxImpLoadDef = 0
            CalcSlabDefBSPattern()
        Next PatternNo
        ' Repeats the patterns with the dead-load terms scaled by 1e-6, so each pattern is
        ' effectively imposed load only. MaxImpLoadDef is 0 for the first pass and 1 for this one.
        For PatternNo = 1 To 3 + NoofSpans - 1
            For n = 1 To NoofSpans
                NegMomSlabDefLHS(n) = 0
                NegMomSlabDefRHS(n) = 0
                ShearSlabDefLHS(n) = 0
                ShearSlabDefRHS(n) = 0
                SlabLoadDef(n) = 0
            Next n
            For J = 1 To NoofSpans
                SlabLoadDef(J) = SlabDeadLoad2(J) / 1000000
                For n = 1 To NoofSpans
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(J, n) / 1000000
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(J, n) / 1000000
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(J, n) / 1000000
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(J, n) / 1000000
                Next n
            Next J
            For J = 1 To NoofSpans
                If SlabLoad(PatternNo, J) = 1 Then
                    SlabLoadDef(J) = SlabLoadDef(J) + ImposedLoad(J)
                End If
                For n = 1 To NoofSpans
                    If SlabLoad(PatternNo, J) = 1 Then
                        NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + ImposedLoad(J) * NegativeMomentLiveLoadLHS(J, n)
                        NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + ImposedLoad(J) * NegativeMomentLiveLoadRHS(J, n)
                        ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ImposedLoad(J) * ShearForceLiveLoadLHS(J, n)
                        ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ImposedLoad(J) * ShearForceLiveLoadRHS(J, n)
                    End If
                Next n
            Next J
            MaxImpLoadDef = 1
            CalcSlabDefBSPattern()
        Next PatternNo

        ' Only FlexCrackControl 4 runs the additional cracked-dead-load deflection routine.
        If FlexCrackControl = 4 Then
            'deflection calculations under cracked dead load, covering possibility that slope may be affected by first peak under cracked live load
            'following code based on CalcSlabDefBSPattern()
            CalcDefBSAccurate()

        End If

        x1 = 1
        Q = 1200

        ' Drawn after every deflection routine has run, so the plot reflects all of them.
        DrawSlabDef()

        'Overstresses (Loading Standard)
        For n = 1 To NoofSpans
            ' AsecLt is overwritten here with 1 × (depth − 55). For any positive depth 1.3 × depth
            ' is larger, so continuous spans always end at 1.3 × SlabDepth; a depth of 150 gives
            ' 195.
            If CompDesMtd = "Single" Then
                'single spans
                AsecLt(n) = 1 * (SlabDepth(n) - 55)

            Else
                'continuous spans
                'reinforcement
                AsecLt(n) = 1 * (SlabDepth(n) - 55)
                If 1.3 * SlabDepth(n) > AsecLt(n) Then
                    AsecLt(n) = 1.3 * SlabDepth(n)
                End If
            End If

        Next n
        ' Fire design runs only when a fire resistance period is set.
        If FireResPeriod > 0 Then
            FireDesignBS()
        End If
        ' Only a pass with no error reaches here and reveals the results and the back button.
        CompAnalOutputForm.txtWait.Visible = False
        CompAnalOutputForm.CompDesignButton.Visible = True
        CompAnalOutputForm.BacktoAnalysis.Visible = True
        CompAnalOutputForm.TabResults.Visible = True

        Exit Sub
' On error the wait text is hidden and the design button restored, but the results tab stays
' hidden.
Err_Handler:
        CompAnalOutputForm.txtWait.Visible = False
        CompAnalOutputForm.CompDesignButton.Visible = True
        ' A cancel is recognised by its message text and ends quietly. Any other error is shown
        ' and followed by a project save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
End Module
