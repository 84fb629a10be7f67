' Computes, span by span, the integration constants of a slab deflection curve whose stiffness
' changes at two points along each span, then hands them to a deflection routine. Each span is
' split at ChangeDist1 and ChangeDist2 into three segments with rigidities I1C, I2C and I3C. The
' slope and deflection jumps at those two points (AC, BC, CC, DC) and the end term Ec link the six
' constants CC1 to CC6. Ordinary spans finish in SlabDefSub. An end span whose outer support width
' is zero is treated as a cantilever and finishes in SlabDefSubCantlvr. A left cantilever takes
' its slope from span 2, computed in the same pass; a right cantilever reads C1previous. Every
' input and result passes through module-level arrays and variables, including the loop counter n,
' which the cantilever paths reassign partway through a pass.
Partial Module CompositeCalculations
    ''' <summary>
    ''' Takes no arguments and returns nothing. Every value it reads or writes is module-level, so
    ''' the calling routine must fill the load, moment, shear, section and span arrays before
    ''' calling it.
    ''' </summary>
    Private Sub CalcSlabDef()

        ' Any run-time error in the loop jumps to err_handler. The spans not yet processed keep
        ' whatever constants were left from earlier calls.
        On Error GoTo err_handler
        ' Set only in the AS point-load branches. With kcs(n) = 0.5 it becomes 1.5 for the "Total"
        ' criterion and 0.5 for anything else.
        Dim MomentOfInertiaFac As Single

        ' n is not declared here, so the deflection subroutines called below can see it. The
        ' cantilever branches change n partway through a pass and always restore it before Next,
        ' so no span index is skipped.
        For n = 1 To NoofSpans
            ' The three segment loads are cleared so that values from the previous span cannot
            ' leak into this one. SlabDeflection(n) is zeroed so the subroutines start this span
            ' from nothing.
            W1C = 0
            W2C = 0
            W3C = 0
            SlabDeflection(n) = 0

            'Chocka only
            If StartMoving And MaxDefSaved = False Then
                ' The max and min envelopes are cleared only while StartMoving is set and
                ' MaxDefSaved is False. Otherwise they keep their values across calls so that
                ' later results can be compared with them.
                MaxSlabDef(n) = 0
                MinSlabDef(n) = 0
            End If
            'End Chocka only

            IsCantilever = 0
            ' A zero support width at an outer support marks that end span as a cantilever. With a
            ' single span neither test passes, as the cantilever paths need a neighbouring span.
            If n = 1 And NoofSpans > 1 And SupportWidth(1) = 0 Then
                IsCantilever = 1 'Left Hand Side Cantilever
            End If
            ' With two spans and both outer widths zero, each of the two passes takes a cantilever
            ' branch.
            If n = NoofSpans And NoofSpans > 1 And SupportWidth(NoofSpans + 1) = 0 Then
                IsCantilever = 1 'Right hand Side Cantilever
            End If
            ' Deflection1 to Deflection4 are cleared for every span, whichever branch follows.
            Deflection1 = 0
            Deflection2 = 0
            Deflection3 = 0
            Deflection4 = 0
            If IsCantilever = 0 Then
                ' W1C, W2C and W3C are the distributed loads on the three segments. w keeps the
                ' first-segment load for non-BS designs.
                w = FdefSlab1(n)
                W1C = FdefSlab1(n)
                W2C = FdefSlab2(n)
                W3C = FdefSlab3(n)
                If DesignStandard = "BS" Then
                    ' For BS designs, each segment load is rebuilt as the slab dead load plus the
                    ' imposed load. The FdefSlab values read above are replaced, and w switches to
                    ' the middle segment.
                    W1C = SlabDeadLoad1(n) + ImposedLoad(n)
                    W2C = SlabDeadLoad2(n) + ImposedLoad(n)
                    W3C = SlabDeadLoad3(n) + ImposedLoad(n)
                    w = SlabDeadLoad2(n) + ImposedLoad(n)
                End If
                ' Span and change distances are scaled down by 1000 so that all the powers below
                ' use the same unit. A SpanLength of 6000 gives LC = 6.
                L = SpanLength(n) / 1000
                WC = w
                LC = L
                ' P1C and P2C mark where the stiffness changes: 0..P1C uses I1C, P1C..P2C uses
                ' I2C, and P2C..LC uses I3C. The formulas assume 0 <= P1C <= P2C <= LC.
                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000
                ' Row 3 + NoofSpans of the moment and shear tables is the row this routine reads
                ' its end moments and reactions from.
                M1C = NegMomSlabLHS(3 + NoofSpans, n)
                M2C = NegMomSlabRHS(3 + NoofSpans, n)
                R1C = ShearSlabRHS(3 + NoofSpans, n)
                ' The left-hand shear is the value R1C carries into every expression below.
                R1C = ShearSlabLHS(3 + NoofSpans, n)
                ' Each rigidity is the segment's second moment of area times the slab modulus. A
                ' zero ISlab gives a zero divisor in the expressions below, which sends control to
                ' err_handler.
                I1C(n) = ISlab1(n) * ESlab(n)
                I2C(n) = ISlab2(n) * ESlab(n)
                I3C(n) = ISlab3(n) * ESlab(n)
                If DesignStandard = "BS" Then
                    ' Under BS the steel modulus BSEsteel replaces ESlab for all three segments.
                    I1C(n) = ISlab1(n) * BSEsteel
                    I2C(n) = ISlab2(n) * BSEsteel
                    I3C(n) = ISlab3(n) * BSEsteel
                End If

                'Slope C
                AC = R1C * P1C ^ 2 / 2 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) -
                    (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))

                'Deflection C
                BC = R1C * P1C ^ 3 / 6 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) -
                     (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
                'Slope D
                CC = R1C * P2C ^ 2 / 2 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) -
                     (R1C * P2C ^ 2 / 2 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
                'Deflection D
                DC = R1C * P2C ^ 3 / 6 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) -
                     (R1C * P2C ^ 3 / 6 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))


                'Slope EnD
                Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

                ' AC and BC are the jumps in slope and in deflection at x = P1C between the
                ' segment-2 and segment-1 expressions; CC and DC are the same jumps at x = P2C
                ' between segments 3 and 2. Terms such as (P1C - P1C) ^ 3 are always zero, so the
                ' W2C load does not act at C. CC2 is the segment-1 deflection constant and is zero
                ' because the deflection is zero at the left support.
                CC2 = 0

                ' CC5, the slope constant of the third segment, comes from the span-end term Ec
                ' together with the jumps at C and D. CC6 = Ec - CC5 * LC, computed just below,
                ' completes the third segment.
                CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
                ' The segment-2 deflection constant matches the deflection across C, using AC and
                ' BC with CC2 = 0.
                CC4 = (AC * P1C - BC) * I2C(n)
                ' The slope constant is carried leftwards: CC1/I1C = AC + CC + CC5/I3C. That is
                ' the segment-3 constant with both slope jumps added back.
                CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
                ' CC3/I2C = CC + CC5/I3C, so the slope stays continuous at D.
                CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                'Def End
                CC6 = Ec - CC5 * LC

                'Additions for Slab Def Span Ration Limit Zone. 28/1/02
                If DesignStandard = "AS" And PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                    ' Only AS designs with point loads on this span replace the analytic
                    ' constants. Everything else keeps the values computed above.
                    If SlabDefCriterion(n) = "Total" Then
                        MomentOfInertiaFac = 1 + kcs(n)
                    Else
                        MomentOfInertiaFac = kcs(n)
                    End If
                    'adjust for pint load criteria
                    CC1 = C1MomDef(n, 1) * M1C + C1MomDef(n, 2) * M2C + MomentOfInertiaFac * C1SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C1SlabDefImpLd(n)
                    ' Each constant is rebuilt from the coefficient tables for this span, as the
                    ' end moments weighted by the MomDef coefficients, plus MomentOfInertiaFac
                    ' times the dead-load coefficient, plus the imposed-load part. With
                    ' ShortTermFac 0.7, kcs 2 and LongTermFac 0.4, the imposed load is scaled by
                    ' 0.7 + 0.8 = 1.5. SlabDefSub then runs with all these module-level values in
                    ' place.
                    CC2 = C2MomDef(n, 1) * M1C + C2MomDef(n, 2) * M2C + MomentOfInertiaFac * C2SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C2SlabDefImpLd(n)
                    CC3 = C3MomDef(n, 1) * M1C + C3MomDef(n, 2) * M2C + MomentOfInertiaFac * C3SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C3SlabDefImpLd(n)
                    CC4 = C4MomDef(n, 1) * M1C + C4MomDef(n, 2) * M2C + MomentOfInertiaFac * C4SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C4SlabDefImpLd(n)
                    CC5 = C5MomDef(n, 1) * M1C + C5MomDef(n, 2) * M2C + MomentOfInertiaFac * C5SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C5SlabDefImpLd(n)
                    CC6 = C6MomDef(n, 1) * M1C + C6MomDef(n, 2) * M2C + MomentOfInertiaFac * C6SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C6SlabDefImpLd(n)

                End If
                'end of add on for slab def criteria

                SlabDefSub()
            Else    'Loop if End Span is Cantilever
                ' Left-hand cantilever. The constants of span 2 are worked out first, because the
                ' cantilever's free end has no support condition of its own and needs the slope at
                ' the start of span 2.
                If n = 1 Then
                    ' Every load, length and section value in this block is taken from span n + 1,
                    ' the span beside the cantilever.
                    w = FdefSlab1(n + 1)
                    W1C = FdefSlab1(n + 1)
                    W2C = FdefSlab2(n + 1)
                    W3C = FdefSlab3(n + 1)
                    If DesignStandard = "BS" Then
                        w = SlabDeadLoad2(n + 1) + ImposedLoad(n + 1)
                        W1C = SlabDeadLoad1(n + 1) + ImposedLoad(n + 1)
                        W2C = SlabDeadLoad2(n + 1) + ImposedLoad(n + 1)
                        W3C = SlabDeadLoad3(n + 1) + ImposedLoad(n + 1)
                    End If
                    L = SpanLength(n + 1) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n + 1) / 1000
                    P2C = ChangeDist2(n + 1) / 1000
                    ' The end moment and reaction of span 2 go into the same M1C, M2C and R1C that
                    ' the non-cantilever path uses.
                    M1C = NegMomSlabLHS(3 + NoofSpans, n + 1)
                    M2C = NegMomSlabRHS(3 + NoofSpans, n + 1)
                    R1C = ShearSlabLHS(3 + NoofSpans, n + 1)
                    ' The rigidities are stored under index n + 1, so this block fills I1C(2),
                    ' I2C(2) and I3C(2).
                    I1C(n + 1) = ISlab1(n + 1) * ESlab(n + 1)
                    I2C(n + 1) = ISlab2(n + 1) * ESlab(n + 1)
                    I3C(n + 1) = ISlab3(n + 1) * ESlab(n + 1)
                    If DesignStandard = "BS" Then
                        I1C(n + 1) = ISlab1(n + 1) * BSEsteel
                        I2C(n + 1) = ISlab2(n + 1) * BSEsteel
                        I3C(n + 1) = ISlab3(n + 1) * BSEsteel
                    End If
                    'This is the part that calculates slope at start of Point Load or Varying Load
                    'Slope C
                    AC = R1C * P1C ^ 2 / 2 / I2C(n + 1) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n + 1) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n + 1) + M1C * P1C / I2C(n + 1) -
                        (R1C * P1C ^ 2 / 2 / I1C(n + 1) - W1C * P1C ^ 3 / 6 / I1C(n + 1) + M1C * P1C / I1C(n + 1))

                    'Deflection C
                    BC = R1C * P1C ^ 3 / 6 / I2C(n + 1) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n + 1) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n + 1) + M1C * P1C ^ 2 / 2 / I2C(n + 1) -
                         (R1C * P1C ^ 3 / 6 / I1C(n + 1) - W1C * P1C ^ 4 / 24 / I1C(n + 1) + M1C * P1C ^ 2 / 2 / I1C(n + 1))

                    'Slope D
                    CC = R1C * P2C ^ 2 / 2 / I3C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n + 1) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n + 1) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n + 1) + M1C * P2C / I3C(n + 1) -
                         (R1C * P2C ^ 2 / 2 / I2C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n + 1) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n + 1) + M1C * P2C / I2C(n + 1))

                    'Deflection D
                    DC = R1C * P2C ^ 3 / 6 / I3C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n + 1) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n + 1) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n + 1) + M1C * P2C ^ 2 / 2 / I3C(n + 1) -
                         (R1C * P2C ^ 3 / 6 / I2C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n + 1) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n + 1) + M1C * P2C ^ 2 / 2 / I2C(n + 1))

                    'Slope EnD
                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2
                    ' The constants for span 2 follow the same pin-ended scheme as the
                    ' non-cantilever path: zero deflection at its left support and continuity at C
                    ' and D.
                    CC2 = 0

                    ' Same expression as for an ordinary span, with every rigidity indexed n + 1.
                    CC5 = I3C(n + 1) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n + 1))
                    CC4 = (AC * P1C - BC) * I2C(n + 1)
                    CC1 = AC * I1C(n + 1) + CC * I1C(n + 1) + CC5 * I1C(n + 1) / I3C(n + 1)
                    CC3 = CC * I2C(n + 1) + CC5 * I2C(n + 1) / I3C(n + 1)
                    'Def End
                    CC6 = Ec - CC5 * LC
                    ' C1next is the slope at x = 0 of span 2, -CC1 divided by that span's
                    ' first-segment rigidity.
                    C1next = -CC1 / I1C(n + 1) 'natural constant used to find next span Moment Of Inertia
                    ' n is set to 2 so that the AS block below reads span 2's coefficient tables.
                    n = 2
                    'Additions for Slab Def Span Ration Limit Zone. 28/1/02
                    If DesignStandard = "AS" And PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                        If SlabDefCriterion(n) = "Total" Then
                            MomentOfInertiaFac = 1 + kcs(n)
                        Else
                            MomentOfInertiaFac = kcs(n)
                        End If
                        'adjust for pint load criteria
                        CC1 = C1MomDef(n, 1) * M1C + C1MomDef(n, 2) * M2C + MomentOfInertiaFac * C1SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C1SlabDefImpLd(n)
                        CC2 = C2MomDef(n, 1) * M1C + C2MomDef(n, 2) * M2C + MomentOfInertiaFac * C2SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C2SlabDefImpLd(n)
                        CC3 = C3MomDef(n, 1) * M1C + C3MomDef(n, 2) * M2C + MomentOfInertiaFac * C3SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C3SlabDefImpLd(n)
                        CC4 = C4MomDef(n, 1) * M1C + C4MomDef(n, 2) * M2C + MomentOfInertiaFac * C4SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C4SlabDefImpLd(n)
                        CC5 = C5MomDef(n, 1) * M1C + C5MomDef(n, 2) * M2C + MomentOfInertiaFac * C5SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C5SlabDefImpLd(n)
                        CC6 = C6MomDef(n, 1) * M1C + C6MomDef(n, 2) * M2C + MomentOfInertiaFac * C6SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C6SlabDefImpLd(n)
                        ' For span 2, SlabDefSub runs here only when the AS point-load block
                        ' applies. Otherwise span 2 gets its own ordinary pass on the next loop
                        ' iteration.
                        SlabDefSub()
                    End If
                    'end of add on for slab def criteria
                    n = 1
                    ' After n is restored to 1, the cantilever span itself is loaded with its own
                    ' loads, length and rigidities.
                    w = FdefSlab1(n)
                    W1C = FdefSlab1(n)
                    W2C = FdefSlab2(n)
                    W3C = FdefSlab3(n)
                    If DesignStandard = "BS" Then
                        W1C = SlabDeadLoad1(n) + ImposedLoad(n)
                        W2C = SlabDeadLoad2(n) + ImposedLoad(n)
                        W3C = SlabDeadLoad3(n) + ImposedLoad(n)
                        w = SlabDeadLoad2(n) + ImposedLoad(n)
                    End If
                    L = SpanLength(n) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000
                    ' The free end carries no moment and no reaction, so every R1C and M1C term
                    ' below drops out. Only M2C, the moment at the inner support, keeps a value.
                    M1C = 0
                    M2C = NegMomSlabRHS(3 + NoofSpans, n)
                    R1C = 0
                    I1C(n) = ISlab1(n) * ESlab(n)
                    I2C(n) = ISlab2(n) * ESlab(n)
                    I3C(n) = ISlab3(n) * ESlab(n)
                    If DesignStandard = "BS" Then
                        I1C(n) = ISlab1(n) * BSEsteel
                        I2C(n) = ISlab2(n) * BSEsteel
                        I3C(n) = ISlab3(n) * BSEsteel
                    End If
                    'This is the part that calculates slope at start of Point Load or Varying Load
                    'Slope C
                    AC = R1C * P1C ^ 2 / 2 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) -
                        (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))

                    'Deflection C
                    BC = R1C * P1C ^ 3 / 6 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) -
                         (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))

                    'Slope D
                    CC = R1C * P2C ^ 2 / 2 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) -
                         (R1C * P2C ^ 2 / 2 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))

                    'Deflection D
                    DC = R1C * P2C ^ 3 / 6 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) -
                         (R1C * P2C ^ 3 / 6 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
                    'Slope EnD  
                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

                    ' The slope at the cantilever's supported end must equal the slope C1next at
                    ' the start of span 2. CC5 is that slope scaled by I3C, with the integrated
                    ' load terms of the three segments evaluated at L.
                    CC5 = -I3C(n) * C1next + W1C * P1C / 2 * (L - P1C / 2) ^ 2 + W2C * (P2C - P1C) * (L - P1C - (P2C - P1C) / 2) ^ 2 / 2 + W3C * (L - P2C) ^ 3 / 6
                    'Def End
                    CC6 = Ec - CC5 * LC
                    ' With CC5 known, the constants are solved leftwards. CC3 comes from slope
                    ' continuity at D.
                    CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                    ' CC1/I1C = AC + CC3/I2C, so the slope stays continuous at C.
                    CC1 = AC * I1C(n) + CC3 * I1C(n) / I2C(n)
                    ' The segment-2 deflection constant comes from matching deflections at D, with
                    ' CC5 and CC6 scaled from I3C to I2C.
                    CC4 = DC * I2C(n) - CC3 * P2C + CC5 * P2C / I3C(n) * I2C(n) + CC6 / I3C(n) * I2C(n)
                    ' The segment-1 deflection constant follows in the same way at C. This
                    ' cantilever has no zero-deflection point at x = 0, so CC2 is generally not
                    ' zero.
                    CC2 = BC * I1C(n) - CC1 * P1C + CC3 * P1C / I2C(n) * I1C(n) + CC4 / I2C(n) * I1C(n)
                    'Additions for Slab Def Span Ration Limit Zone. 28/1/02
                    If DesignStandard = "AS" And PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                        ' Same AS point-load override as above, here using span 1's tables; then
                        ' SlabDefSubCantlvr runs.
                        If SlabDefCriterion(n) = "Total" Then
                            MomentOfInertiaFac = 1 + kcs(n)
                        Else
                            MomentOfInertiaFac = kcs(n)
                        End If
                        'adjust for pint load criteria
                        CC1 = C1MomDef(n, 1) * M1C + C1MomDef(n, 2) * M2C + MomentOfInertiaFac * C1SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C1SlabDefImpLd(n)
                        ' These overrides replace the back-substituted constants.
                        CC2 = C2MomDef(n, 1) * M1C + C2MomDef(n, 2) * M2C + MomentOfInertiaFac * C2SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C2SlabDefImpLd(n)
                        CC3 = C3MomDef(n, 1) * M1C + C3MomDef(n, 2) * M2C + MomentOfInertiaFac * C3SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C3SlabDefImpLd(n)
                        CC4 = C4MomDef(n, 1) * M1C + C4MomDef(n, 2) * M2C + MomentOfInertiaFac * C4SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C4SlabDefImpLd(n)
                        CC5 = C5MomDef(n, 1) * M1C + C5MomDef(n, 2) * M2C + MomentOfInertiaFac * C5SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C5SlabDefImpLd(n)
                        CC6 = C6MomDef(n, 1) * M1C + C6MomDef(n, 2) * M2C + MomentOfInertiaFac * C6SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C6SlabDefImpLd(n)
                    End If
                    'end of add on for slab def criteria
                    SlabDefSubCantlvr()
                Else
                    ' Right-hand cantilever. Loads, moments, shear and rigidities of span n - 1
                    ' are loaded first; of these, only the rigidities I1C(n - 1) to I3C(n - 1)
                    ' stay stored, since the scalars are overwritten below.
                    w = FdefSlab1(n - 1)
                    W1C = FdefSlab1(n - 1)
                    W2C = FdefSlab2(n - 1)
                    W3C = FdefSlab3(n - 1)
                    If DesignStandard = "BS" Then
                        W1C = SlabDeadLoad1(n - 1) + ImposedLoad(n - 1)
                        W2C = SlabDeadLoad2(n - 1) + ImposedLoad(n - 1)
                        W3C = SlabDeadLoad3(n - 1) + ImposedLoad(n - 1)
                        w = SlabDeadLoad2(n - 1) + ImposedLoad(n - 1)
                    End If
                    L = SpanLength(n - 1) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n - 1) / 1000
                    P2C = ChangeDist2(n - 1) / 1000
                    M1C = NegMomSlabLHS(3 + NoofSpans, n - 1)
                    M2C = NegMomSlabRHS(3 + NoofSpans, n - 1)
                    R1C = ShearSlabLHS(3 + NoofSpans, n - 1)
                    ' These stored rigidities for span n - 1 stay in the I1C, I2C and I3C arrays
                    ' after this branch.
                    I1C(n - 1) = ISlab1(n - 1) * ESlab(n - 1)
                    I2C(n - 1) = ISlab2(n - 1) * ESlab(n - 1)
                    I3C(n - 1) = ISlab3(n - 1) * ESlab(n - 1)
                    If DesignStandard = "BS" Then
                        I1C(n - 1) = ISlab1(n - 1) * BSEsteel
                        I2C(n - 1) = ISlab2(n - 1) * BSEsteel
                        I3C(n - 1) = ISlab3(n - 1) * BSEsteel
                    End If

                    n = NoofSpans - 1
                    ' From here on, the branch works with the cantilever span itself, n =
                    ' NoofSpans.
                    n = NoofSpans
                    w = FdefSlab1(n)
                    W1C = FdefSlab1(n)
                    W2C = FdefSlab2(n)
                    W3C = FdefSlab3(n)
                    If DesignStandard = "BS" Then
                        W1C = SlabDeadLoad1(n) + ImposedLoad(n)
                        W2C = SlabDeadLoad2(n) + ImposedLoad(n)
                        W3C = SlabDeadLoad3(n) + ImposedLoad(n)
                        w = SlabDeadLoad2(n) + ImposedLoad(n)
                    End If
                    L = SpanLength(n) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000
                    ' The moment and reaction at the cantilever's supported left end drive the
                    ' expressions below.
                    M1C = NegMomSlabLHS(3 + NoofSpans, n)
                    M2C = NegMomSlabRHS(3 + NoofSpans, n)
                    R1C = ShearSlabLHS(3 + NoofSpans, n)
                    I1C(n) = ISlab1(n) * ESlab(n)
                    I2C(n) = ISlab2(n) * ESlab(n)
                    I3C(n) = ISlab3(n) * ESlab(n)
                    If DesignStandard = "BS" Then
                        I1C(n) = ISlab1(n) * BSEsteel
                        I2C(n) = ISlab2(n) * BSEsteel
                        I3C(n) = ISlab3(n) * BSEsteel
                    End If
                    'This is the part that calculates slope at start of Point Load or Varying Load
                    'Slope C
                    AC = R1C * P1C ^ 2 / 2 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) -
                        (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))

                    'Deflection C
                    BC = R1C * P1C ^ 3 / 6 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) -
                         (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))

                    'Slope D
                    CC = R1C * P2C ^ 2 / 2 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) -
                         (R1C * P2C ^ 2 / 2 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))

                    'Deflection D
                    DC = R1C * P2C ^ 3 / 6 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) -
                         (R1C * P2C ^ 3 / 6 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))

                    'Slope EnD
                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

                    ' The supported left end does not deflect, so the segment-1 deflection
                    ' constant is zero.
                    CC2 = 0
                    ' CC4 comes from deflection continuity at C.
                    CC4 = (AC * P1C - BC) * I2C(n)
                    ' CC6 comes from deflection continuity at D.
                    CC6 = (CC * P2C + CC4 / I2C(n) - DC) * I3C(n)

                    ' C1previous is not assigned in this routine, so its value must already be in
                    ' place when this branch runs. It fixes the slope at the supported end, in
                    ' place of a right-support condition.
                    CC1 = -I1C(n) * C1previous 'natural constant used from previousslopeD(Cspan-1)
                    ' CC3/I2C = CC1/I1C - AC carries that slope across C.
                    CC3 = CC1 / I1C(n) * I2C(n) - AC * I2C(n)
                    ' CC5/I3C = CC3/I2C - CC carries it across D into the free-end segment.
                    CC5 = CC3 / I2C(n) * I3C(n) - CC * I3C(n)
                    'Additions for Slab Def Span Ration Limit Zone. 28/1/02
                    If DesignStandard = "AS" And PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                        ' AS point-load override for the right cantilever span, followed by
                        ' SlabDefSubCantlvr.
                        If SlabDefCriterion(n) = "Total" Then
                            MomentOfInertiaFac = 1 + kcs(n)
                        Else
                            MomentOfInertiaFac = kcs(n)
                        End If
                        'adjust for pint load criteria
                        CC1 = C1MomDef(n, 1) * M1C + C1MomDef(n, 2) * M2C + MomentOfInertiaFac * C1SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C1SlabDefImpLd(n)
                        ' Same coefficient form as in the other branches, with n = NoofSpans.
                        CC2 = C2MomDef(n, 1) * M1C + C2MomDef(n, 2) * M2C + MomentOfInertiaFac * C2SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C2SlabDefImpLd(n)
                        CC3 = C3MomDef(n, 1) * M1C + C3MomDef(n, 2) * M2C + MomentOfInertiaFac * C3SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C3SlabDefImpLd(n)
                        CC4 = C4MomDef(n, 1) * M1C + C4MomDef(n, 2) * M2C + MomentOfInertiaFac * C4SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C4SlabDefImpLd(n)
                        CC5 = C5MomDef(n, 1) * M1C + C5MomDef(n, 2) * M2C + MomentOfInertiaFac * C5SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C5SlabDefImpLd(n)
                        CC6 = C6MomDef(n, 1) * M1C + C6MomDef(n, 2) * M2C + MomentOfInertiaFac * C6SlabDefDeadLd(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n) * C6SlabDefImpLd(n)
                    End If
                    'end of add on for slab def criteria
                    SlabDefSubCantlvr()
                End If
            End If
StrtDefCheck:
        Next n
        ' Normal exit once every span has been processed, so that control does not fall into the
        ' handler.
        Exit Sub
err_handler:
        ' An error whose message is "Cancel was selected." ends the routine quietly, without a
        ' message box or a save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' Any other error shows its message. The remaining spans are not processed.
        MsgBox(ErrorToString(Err.Number))
        ' The project is saved after the message. Control then leaves the routine through End Sub.
        SaveProject()

    End Sub

End Module
