' Collects design extremes for a continuous composite slab, one span at a time, over several
' factored load patterns and one self-weight-only pattern. The extremes are support-face hogging
' moments, shear at critical sections near each support, shear-bond reactions and the peak
' positive moment for each pattern. For span n it reads the end moments and shears already stored
' per pattern in NegMomSlabLHS/RHS and ShearSlabLHS/RHS, rebuilds the three-zone distributed loads
' W1C, W2C and W3C split at ChangeDist1 and ChangeDist2, and adds the point loads on that span.
' Results go into module-level arrays as running extremes, reset on pattern 1 only when
' StartMoving is set. After the last span it calls ShortTermPosMoments and then MINDesignValue; a
' runtime error ends in messages and a project save, unless the error text is the cancel message.
Option Strict Off


Partial Module CompositeCalculations
    ''' <summary>
    ''' Takes no arguments and works only through module state. NoofSpans, the per-span geometry and
    ''' load arrays, and the stored end moments and shears for pattern rows 1 to NoofSpans+2 and row
    ''' 2*NoofSpans+11 must all be filled before the call, because every section reads them without
    ''' checking.
    ''' </summary>
    Public Sub MAXDesignValue()
        ' SOC(n) and RHS(n) hold, for the span being processed, the moment at the section Asup
        ' away from the left support and from the right support. These local arrays run from 0 to
        ' 10, so a span index above 10 raises an out-of-range error and control passes to MyERR.
        Dim SOC(10), RHS(10), reostart(10), NegSupMom(10, 10), NegMou(10, 10), CP(11), LHS(11), LoadedSpan(11), NegReoPos(11) As Double
        Dim ReduceSpanMom As Double
        ' FP and FP2 are the trial left and right shears at the critical sections for the current
        ' pattern. ReoShorter and ShearLength are the trial left and right shear-bond reactions
        ' for that pattern. They are Single, so values computed in Double are narrowed when
        ' stored.
        Dim FP, FP2, ReoShorter, ShearLength, BendBase, NegReoDepthLHS, NegReoDepthRHS As Single
        ' n1 counts the entries in the sorted LimitPos/LimitLoadValue list. m1 and q1 walk that
        ' list while entries are shifted. o1 is the index of the first point load that acts in the
        ' current pattern.
        Dim m1, n1, o1, q1 As Short

        ' An error here or in any routine called below (FindMaxPosPoint, ShortTermPosMoments,
        ' MINDesignValue) jumps to MyERR. The remaining spans are then skipped, and values already
        ' written to the module arrays stay as they are.
        On Error GoTo MyERR

        ' Each span is handled on its own. Span n reads support index n on its left and support
        ' index n+1 on its right, so arrays indexed by support (SupportWidth, NegReoCentre, Asup)
        ' need NoofSpans+1 entries.
        For n = 1 To NoofSpans
            ' BendBase is SlabDepth less one of four fixed amounts, chosen by exact match on BMT.
            ' If BMT matches none of the four values, BendBase is not reassigned and keeps what
            ' the previous span left, or zero on the first span.
            If BMT = 0.6 Then
                BendBase = SlabDepth(n) - 15.2
            ElseIf BMT = 0.75 Then
                BendBase = SlabDepth(n) - 15.29
            ElseIf BMT = 0.9 Then
                BendBase = SlabDepth(n) - 15.36
            ElseIf BMT = 1 Then
                BendBase = SlabDepth(n) - 15.41
            End If

            ' Effective depths of the hogging reinforcement at the left and right supports of this
            ' span. For example, SlabDepth 150 with NegReoCentre 25 gives 125. These are the
            ' default critical-section distances used in the shear block.
            NegReoDepthLHS = SlabDepth(n) - NegReoCentre(n)
            NegReoDepthRHS = SlabDepth(n) - NegReoCentre(n + 1)

            ' Pattern loop over rows 1 to NoofSpans+2; for 3 spans that is rows 1 to 5.
            ' SlabLoad(TRY_Renamed, n) = 1 means imposed load acts on span n in that pattern.
            ' Every block inside reads the same pattern row of the stored end moments and shears.
            For TRY_Renamed = 1 To 3 + NoofSpans - 1

                ' Each pass resets the zone loads from the unfactored dead loads, so factors never
                ' compound across patterns. Zone 1 runs from the left support to ChangeDist1, zone
                ' 2 to ChangeDist2, and zone 3 to the span end. Example: dead 3, imposed 2,
                ' DeadLoadFacMax 1.2, LiveLoadFac 1.5 gives 6.6 on a loaded span and 3.6
                ' otherwise.
                W1C = SlabDeadLoad1(n)
                W2C = SlabDeadLoad2(n)
                W3C = SlabDeadLoad3(n)

                If (SlabLoad(TRY_Renamed, n) = 1) Then
                    W1C = W1C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                    W2C = W2C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                    W3C = W3C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                Else
                    W1C = W1C * DeadLoadFacMax
                    W2C = W2C * DeadLoadFacMax
                    W3C = W3C * DeadLoadFacMax
                End If

                'Negative Moments and Shear
                If PointLoadExists = False Or TryBendingShear = 1 Then

                    ' With no point loads every block runs on each call. With point loads, the two
                    ' bending blocks run only when TryBendingShear is 1 and the shear block only
                    ' when it is 2. The first span has no left-support section and the last span
                    ' has no right-support section, so those ends are skipped.
                    If n > 1 Then
                        ' Moment at Asup(n) from the left end: end moment, plus left shear times
                        ' distance, less the moment of whichever zones lie left of the section.
                        ' Lengths are divided by 1000 to match the load units. Example: NegMom
                        ' -20, shear 30, Asup 500, ChangeDist1 1000, W1C 10 gives -20 + 15 - 1.25
                        ' = -6.25.
                        SOC(n) = NegMomSlabLHS(TRY_Renamed, n) + ShearSlabLHS(TRY_Renamed, n) * Asup(n) / 1000
                        If Asup(n) <= ChangeDist1(n) Then
                            SOC(n) = SOC(n) - W1C * (Asup(n) / 1000) ^ 2 / 2
                        ElseIf Asup(n) <= ChangeDist2(n) Then
                            ' Section inside zone 2: all of zone 1 acts as the resultant
                            ' W1C*ChangeDist1 at ChangeDist1/2, plus a squared partial term for
                            ' zone 2. Example: ChangeDist1 1000, Asup 1500 gives W1C*1*(1.5-0.5) +
                            ' W2C*0.5^2/2.
                            SOC(n) = SOC(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (Asup(n) / 1000 - ChangeDist1(n) / 1000) ^ 2 / 2
                        Else
                            SOC(n) = SOC(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (Asup(n) / 1000 - ChangeDist2(n) / 1000) ^ 2 / 2
                        End If
                        ' Only point loads strictly left of the section count; each subtracts its
                        ' factored value times its lever arm to the section. Dead loads always
                        ' count with DeadLoadFacMax, live loads only on a loaded span with
                        ' LiveLoadFac, and any other LoadClass text is ignored.
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Asup(n) > PtLPosOnSpan(n, Ln) Then
                                        SOC(n) = SOC(n) - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If (SlabLoad(TRY_Renamed, n) = 1) Then
                                        If Asup(n) > PtLPosOnSpan(n, Ln) Then
                                            SOC(n) = SOC(n) - LiveLoadFac * PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                    If n < NoofSpans Then
                        ' Mirror of SOC measured from the right support: end moment, less right
                        ' shear times Asup(n+1), plus the distributed-load moments. The zones are
                        ' reversed, so W3C is nearest the right end, with boundaries at
                        ' SpanLength-ChangeDist2 and SpanLength-ChangeDist1. Example: span 4000,
                        ' ChangeDist2 3000 and Asup(n+1) 500 falls in the first case and adds
                        ' W3C*0.125.
                        RHS(n) = NegMomSlabRHS(TRY_Renamed, n) - ShearSlabRHS(TRY_Renamed, n) * Asup(n + 1) / 1000
                        If Asup(n + 1) <= SpanLength(n) - ChangeDist2(n) Then
                            RHS(n) = RHS(n) + W3C * (Asup(n + 1) / 1000) ^ 2 / 2
                        ElseIf Asup(n + 1) <= SpanLength(n) - ChangeDist1(n) Then
                            RHS(n) = RHS(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) + W2C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000) ^ 2 / 2
                        Else
                            RHS(n) = RHS(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) + W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) + W1C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist1(n)) / 1000) ^ 2 / 2
                        End If
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    ' A point load's distance from the right end is SpanLength
                                    ' minus its position. It contributes only when that distance
                                    ' is less than Asup(n+1). Example: span 4000, load at 3800
                                    ' lies 200 from the right end, so with Asup 500 it adds the
                                    ' factored load times 0.3.
                                    If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then
                                        RHS(n) = RHS(n) + DeadLoadFacMax * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                                    End If
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If (SlabLoad(TRY_Renamed, n) = 1) Then
                                        If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then
                                            RHS(n) = RHS(n) + LiveLoadFac * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' The left-support extreme keeps the smallest (most negative) SOC over
                    ' patterns, while the right-support extreme keeps the largest RHS, following
                    ' the opposite signs of the two expressions. On pattern 1 with StartMoving the
                    ' stored value is overwritten instead of compared; without StartMoving,
                    ' earlier contents take part in the comparison.
                    If TRY_Renamed = 1 And n > 1 And StartMoving Then
                        MaxSlabDesNegMomLHS(n) = SOC(n)
                    ElseIf n > 1 Then
                        If SOC(n) < MaxSlabDesNegMomLHS(n) Then
                            MaxSlabDesNegMomLHS(n) = SOC(n)
                        End If
                    End If

                    If TRY_Renamed = 1 And n < NoofSpans And StartMoving Then
                        MaxSlabDesNegMomRHS(n) = RHS(n)
                    ElseIf n < NoofSpans Then
                        If RHS(n) > MaxSlabDesNegMomRHS(n) Then
                            MaxSlabDesNegMomRHS(n) = RHS(n)
                        End If
                    End If


                End If

                ' Negative Shear , Shear Bond and Shear bridging Critical Sections
                If PointLoadExists = False Or TryBendingShear = 2 Then

                    ' By default the critical shear section lies one hogging-reinforcement depth
                    ' in from the support face.
                    dShearLHS(n) = NegReoDepthLHS

                    'If negative moment is >0, there is no negative reo, and for design check with no negative bending is appied on check shear and shear bond at sections close to support 
                    If MaxSlabDesNegMomLHS(n) >= -0.00001 And SupportWidth(n) > 0 Then
                        dShearLHS(n) = BendBase
                    End If

                    ' The right-end test uses <= 1e-6 because right-end hogging is tracked as
                    ' positive. Both tests read the running extremes, so they depend on the
                    ' patterns already processed for this span. For the first span the left
                    ' extreme is never written here, so whatever it already holds decides the
                    ' choice.
                    dShearRHS(n) = NegReoDepthRHS
                    If MaxSlabDesNegMomRHS(n) <= 0.000001 And SupportWidth(n + 1) > 0 Then
                        dShearRHS(n) = BendBase
                    End If

                    ' Band beams and zero-width supports both put the critical section at distance
                    ' zero. The zero-width test runs last, so it holds whatever the earlier
                    ' choices were.
                    If BandBeam = 1 Then
                        dShearLHS(n) = 0
                        dShearRHS(n) = 0
                    End If

                    If SupportWidth(n) = 0 Then dShearLHS(n) = 0
                    If SupportWidth(n + 1) = 0 Then dShearRHS(n) = 0


                    ' First pattern with StartMoving: shear at the critical section is the end
                    ' shear, less W1C over half the support width, less W2C over the distance d.
                    ' Example: shear 40, W1C 10, SupportWidth 200, W2C 8, d 100 gives 40 - 1 - 0.8
                    ' = 38.2. Max and Min start equal, so later patterns widen the range.
                    If TRY_Renamed = 1 And StartMoving Then
                        MaxSlabDesShearLHS(n) = ShearSlabLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                        MaxSlabDesShearRHS(n) = ShearSlabRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                        MinSlabDesShearLHS(n) = MaxSlabDesShearLHS(n)
                        MinSlabDesShearRHS(n) = MaxSlabDesShearRHS(n)
                        ' Shear-bond base is half the total distributed load between support
                        ' centrelines: W1C over the left half-support, W2C between the support
                        ' faces, and W3C over the right half-support. Example: span 4000, both
                        ' supports 200, W1C = W3C = 10, W2C 8 gives (1 + 30.4 + 1)/2 = 16.2.
                        MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2
                        MaxShearBondRHS(n) = MaxShearBondLHS(n)

                        ' A point load within SupportWidth/2 + d of an end lowers that end's
                        ' critical shear by its factored value. In this branch each acting point
                        ' load also resets both shear-bond values to the base plus that one full
                        ' factored load, so with several loads the last acting one in list order
                        ' sets the result.
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                        MaxSlabDesShearLHS(n) = MaxSlabDesShearLHS(n) - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                        MinSlabDesShearLHS(n) = MaxSlabDesShearLHS(n)
                                    End If
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                        MaxSlabDesShearRHS(n) = MaxSlabDesShearRHS(n) - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                        MinSlabDesShearRHS(n) = MaxSlabDesShearRHS(n)
                                    End If
                                    MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2 + DeadLoadFacMax * PTLOnSpan(n, Ln)
                                    MaxShearBondRHS(n) = MaxShearBondLHS(n)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If (SlabLoad(TRY_Renamed, n) = 1) Then
                                        If PtLPosOnSpan(n, Ln) < dShearLHS(n) + SupportWidth(n) / 2 Then
                                            MaxSlabDesShearLHS(n) = MaxSlabDesShearLHS(n) - LiveLoadFac * PTLOnSpan(n, Ln)
                                            MinSlabDesShearLHS(n) = MaxSlabDesShearLHS(n)
                                        End If
                                        If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                            MaxSlabDesShearRHS(n) = MaxSlabDesShearRHS(n) - LiveLoadFac * PTLOnSpan(n, Ln)
                                            MinSlabDesShearRHS(n) = MaxSlabDesShearRHS(n)
                                        End If
                                        MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2 + LiveLoadFac * PTLOnSpan(n, Ln)
                                        MaxShearBondRHS(n) = MaxShearBondLHS(n)
                                    End If
                                End If
                            Next
                        End If
                        ' A zero-width support gives zero shear bond at that end, overriding the
                        ' value just computed.
                        If SupportWidth(n) = 0 Then MaxShearBondLHS(n) = 0
                        If SupportWidth(n + 1) = 0 Then MaxShearBondRHS(n) = 0
                    Else
                        ' Later patterns build trial values the same way and merge them into the
                        ' stored extremes below instead of overwriting them.
                        FP = ShearSlabLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                        FP2 = ShearSlabRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                        ' Both shear-bond trials start from the half-total distributed load. Each
                        ' acting point load then adds its simply-supported reaction share:
                        ' P(L-a)/L to the left and Pa/L to the right. Example: P 10 at 1000 on a
                        ' 4000 span adds 7.5 left and 2.5 right. A zero SpanLength would divide by
                        ' zero and reach MyERR.
                        ReoShorter = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2
                        ShearLength = ReoShorter
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                        FP = FP - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                    End If
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                        FP2 = FP2 - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                    End If
                                    ReoShorter = ReoShorter + DeadLoadFacMax * PTLOnSpan(n, Ln) / SpanLength(n) * (SpanLength(n) - PtLPosOnSpan(n, Ln))
                                    ShearLength = ShearLength + DeadLoadFacMax * PTLOnSpan(n, Ln) / SpanLength(n) * (PtLPosOnSpan(n, Ln))
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If (SlabLoad(TRY_Renamed, n) = 1) Then
                                        If PtLPosOnSpan(n, Ln) < dShearLHS(n) + SupportWidth(n) / 2 Then
                                            FP = FP - LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                            FP2 = FP2 - LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        ReoShorter = ReoShorter + LiveLoadFac * PTLOnSpan(n, Ln) / SpanLength(n) * (SpanLength(n) - PtLPosOnSpan(n, Ln))
                                        ShearLength = ShearLength + LiveLoadFac * PTLOnSpan(n, Ln) / SpanLength(n) * (PtLPosOnSpan(n, Ln))
                                    End If
                                End If
                            Next
                        End If

                        ' Merge into the extremes: the Max shears keep the highest trial, the Min
                        ' shears keep the lowest, and the shear-bond values keep the highest per
                        ' end. The zero-width rule is then applied again.
                        If FP > MaxSlabDesShearLHS(n) Then MaxSlabDesShearLHS(n) = FP
                        If FP2 > MaxSlabDesShearRHS(n) Then MaxSlabDesShearRHS(n) = FP2

                        If FP < MinSlabDesShearLHS(n) Then MinSlabDesShearLHS(n) = FP
                        If FP2 < MinSlabDesShearRHS(n) Then MinSlabDesShearRHS(n) = FP2

                        If ReoShorter > MaxShearBondLHS(n) Then MaxShearBondLHS(n) = ReoShorter
                        If ShearLength > MaxShearBondRHS(n) Then MaxShearBondRHS(n) = ShearLength

                        If SupportWidth(n) = 0 Then MaxShearBondLHS(n) = 0
                        If SupportWidth(n + 1) = 0 Then MaxShearBondRHS(n) = 0

                    End If
                End If
                'Negative Shear End


                ' Calculate positive Bending moment and Shear at Change of Section positions
                If PointLoadExists = False Or TryBendingShear = 1 Then

                    ' Each pattern row starts at -1000, so the first candidate above that becomes
                    ' the row's maximum. Rows are per pattern, so no cross-pattern comparison
                    ' happens here.
                    PosMomSlab(TRY_Renamed, n) = -1000
                    ' PosShear1 to PosShear3 are module-level values set from the left-end shear
                    ' and the zone loads up to ChangeDist1 and ChangeDist2. This method does not
                    ' read them again.
                    PosShear1 = ShearSlabLHS(TRY_Renamed, n)
                    PosShear2 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                    PosShear3 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000
                    ' n1 is the number of entries in the position list built below, kept in
                    ' ascending LimitPos order with the matching load in LimitLoadValue.
                    n1 = 0

                    If PointLoadExists = True Then
                        ' o1 is the first point load that acts in this pattern: a dead load, or a
                        ' live load on a loaded span. The list is seeded from that load even when
                        ' load 1 does not act. If no load acts, o1 stays 1, nothing is seeded and
                        ' n1 stays 0.
                        o1 = 1
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                o1 = Ln
                                Exit For
                            End If
                        Next
                        ' Insertion into the sorted list. A position at or before the head shifts
                        ' every entry up one slot; a position at or after the tail is appended;
                        ' anything else goes after the first entry it is not below. Example: loads
                        ' at 2000, 500, 1200 give [2.0], then [0.5, 2.0], then [0.5, 1.2, 2.0],
                        ' with n1 = 3.
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                If Ln = 1 Or Ln = o1 Then
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    n1 = 1
                                ElseIf LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                    For m1 = n1 To 1 Step -1
                                        LimitPos(m1 + 1) = LimitPos(m1)
                                        LimitLoadValue(m1 + 1) = LimitLoadValue(m1)
                                    Next
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    n1 = n1 + 1
                                ElseIf LimitPos(n1) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                    LimitPos(n1 + 1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(n1 + 1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(n1 + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    n1 = n1 + 1
                                Else
                                    For m1 = 1 To n1 - 1
                                        If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(m1) And PtLPosOnSpan(n, Ln) / 1000 < LimitPos(m1 + 1) Then
                                            For q1 = n1 To m1 + 1 Step -1
                                                LimitPos(q1 + 1) = LimitPos(q1)
                                                LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                                            Next
                                            LimitPos(m1 + 1) = PtLPosOnSpan(n, Ln) / 1000
                                            LimitLoadValue(m1 + 1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(m1 + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                            n1 = n1 + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If

                    ' The zone-change positions join the list tagged with load values 1000000 and
                    ' 2000000, where point-load entries hold their factored loads. With no acting
                    ' point loads the list is just the two change positions and n1 = 2.
                    If n1 = 0 Then
                        LimitPos(1) = ChangeDist1(n) / 1000
                        LimitLoadValue(1) = 1000000
                        LimitLoadValue(2) = 2000000
                        LimitPos(2) = ChangeDist2(n) / 1000
                        n1 = 2
                    Else
                        ' ChangeDist1 is inserted with the same three-way rule, then ChangeDist2
                        ' into the updated list. Example: [0.5, 1.2, 2.0] with ChangeDist1 1000
                        ' becomes [0.5, 1.0, 1.2, 2.0]; ChangeDist2 3000 is then appended, giving
                        ' n1 = 5.
                        If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                            For q1 = n1 To 1 Step -1
                                LimitPos(q1 + 1) = LimitPos(q1)
                                LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                            Next
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            n1 = n1 + 1
                        ElseIf ChangeDist1(n) / 1000 >= LimitPos(n1) Then
                            LimitPos(n1 + 1) = ChangeDist1(n) / 1000
                            LimitLoadValue(n1 + 1) = 1000000
                            n1 = n1 + 1
                        Else
                            For m1 = 1 To n1 - 1
                                If ChangeDist1(n) / 1000 >= LimitPos(m1) And ChangeDist1(n) / 1000 < LimitPos(m1 + 1) Then
                                    For q1 = n1 To m1 + 1 Step -1
                                        LimitPos(q1 + 1) = LimitPos(q1)
                                        LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                                    Next
                                    LimitPos(m1 + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(m1 + 1) = 1000000
                                    n1 = n1 + 1
                                    Exit For
                                End If
                            Next
                        End If
                        If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                            For q1 = n1 To 1 Step -1
                                LimitPos(q1 + 1) = LimitPos(q1)
                                LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                            Next
                            LimitPos(1) = ChangeDist2(n) / 1000
                            LimitLoadValue(1) = 2000000
                            n1 = n1 + 1
                        ElseIf ChangeDist2(n) / 1000 >= LimitPos(n1) Then
                            LimitPos(n1 + 1) = ChangeDist2(n) / 1000
                            LimitLoadValue(n1 + 1) = 2000000
                            n1 = n1 + 1
                        Else
                            For m1 = 1 To n1 - 1
                                If ChangeDist2(n) / 1000 >= LimitPos(m1) And ChangeDist2(n) / 1000 < LimitPos(m1 + 1) Then
                                    For q1 = n1 To m1 + 1 Step -1
                                        LimitPos(q1 + 1) = LimitPos(q1)
                                        LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                                    Next
                                    LimitPos(m1 + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(m1 + 1) = 2000000
                                    n1 = n1 + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    ' MaxLimitsPos takes the entry count, and the slot after the last entry is set
                    ' to the span length, so the list closes at the right support before
                    ' FindMaxPosPoint is called. That call comes first; the loop below then reads
                    ' PosMomPos, DeductPoints and AddPointMom for indexes 1 to NoofMaxPoints.
                    MaxLimitsPos = n1
                    LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000
                    FindMaxPosPoint()
                    ReduceSpanMom = 0

                    ' Each candidate moment is the left-end moment plus shear times x1, less the
                    ' zone loads to the left, less DeductPoints times x1, plus AddPointMom.
                    ' Example: shear 30, W1C 10, x1 1.5 inside zone 1, NegMom -20, no point terms
                    ' gives 45 - 11.25 - 20 = 13.75. A position on a zone boundary takes the first
                    ' branch it satisfies.
                    For m1 = 1 To NoofMaxPoints

                        x1 = PosMomPos(m1)

                        If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                            ReduceSpanMom = ReduceSpanMom - DeductPoints(m1) * x1 + AddPointMom(m1)
                        ElseIf x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                            ReduceSpanMom = ReduceSpanMom - DeductPoints(m1) * x1 + AddPointMom(m1)
                        ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                            ReduceSpanMom = ReduceSpanMom - DeductPoints(m1) * x1 + AddPointMom(m1)
                        End If

                        'Added to rectify Rounding Error
                        If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                            ReduceSpanMom = 0
                        End If

                        ' Whenever a candidate raises this pattern's maximum, LoadSpanPosMom(n)
                        ' records that pattern's SlabLoad flag for the span.
                        If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If

                    Next

                    ' Without a band beam, the end moments are also candidates, the right one
                    ' negated to match its reversed sign. With a band beam, only the zone-2 branch
                    ' above can run, so the moments exactly at ChangeDist1 and ChangeDist2 are
                    ' evaluated directly.
                    If BandBeam = 0 Then
                        If NegMomSlabLHS(TRY_Renamed, n) > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                        If -NegMomSlabRHS(TRY_Renamed, n) > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = -NegMomSlabRHS(TRY_Renamed, n)
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    Else
                        ' Moment at ChangeDist1 from the zone-1 load and the point loads strictly
                        ' to its left. Example: shear 30, W1C 10, ChangeDist1 1000, NegMom -20 and
                        ' no point loads gives 30 - 5 - 20 = 5.
                        x1 = ChangeDist1(n) / 1000
                        ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ReduceSpanMom = ReduceSpanMom - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If (SlabLoad(TRY_Renamed, n) = 1) Then
                                            ReduceSpanMom = ReduceSpanMom - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                            ReduceSpanMom = 0
                        End If
                        If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If

                        ' Same check at ChangeDist2, with zone 1 as a resultant and zone 2 as a
                        ' partial squared term. Zone 3 is not involved because nothing beyond
                        ' ChangeDist2 lies to the left.
                        x1 = ChangeDist2(n) / 1000
                        ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ReduceSpanMom = ReduceSpanMom - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If (SlabLoad(TRY_Renamed, n) = 1) Then
                                            ReduceSpanMom = ReduceSpanMom - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                            ReduceSpanMom = 0
                        End If
                        If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    End If

                    ' Moment directly under each point load. n1 is reused as the loop index, which
                    ' is allowed because its count was already copied into MaxLimitsPos. The
                    ' strict < excludes the load at x1 itself. A load placed beyond the span
                    ' length gets no distributed-load term.
                    If PointLoadExists = True Then
                        For n1 = 1 To NoofPtloadonSpan(n)

                            x1 = PtLPosOnSpan(n, n1) / 1000
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 + NegMomSlabLHS(TRY_Renamed, n)

                            If x1 <= ChangeDist1(n) / 1000 Then
                                ReduceSpanMom = ReduceSpanMom - W1C * x1 ^ 2 / 2
                            ElseIf x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                ReduceSpanMom = ReduceSpanMom - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                            ElseIf x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                                ' Zone 2 acts as its resultant W2C*(ChangeDist2-ChangeDist1) at
                                ' the zone midpoint (ChangeDist1+ChangeDist2)/2. This gives the
                                ' same value as the zone-3 expression in the candidate loop above.
                                ReduceSpanMom = ReduceSpanMom - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                            End If

                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ReduceSpanMom = ReduceSpanMom - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If (SlabLoad(TRY_Renamed, n) = 1) Then
                                            ReduceSpanMom = ReduceSpanMom - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next

                            If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                                ReduceSpanMom = 0
                            End If

                            If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                                PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                            End If

                        Next
                    End If
                End If

            Next

            'For selfwt in SLS
            For TRY_Renamed = 2 * NoofSpans + 11 To 2 * NoofSpans + 11

                ' The self-weight pass runs once, for row 2*NoofSpans+11; for 3 spans that is row
                ' 17. It uses DeadLoadFac instead of DeadLoadFacMax and adds no imposed load.
                W1C = SlabDeadLoad1(n) * DeadLoadFac
                W2C = SlabDeadLoad2(n) * DeadLoadFac
                W3C = SlabDeadLoad3(n) * DeadLoadFac


                'Negative Moments and Shear
                If PointLoadExists = False Or TryBendingShear = 1 Then

                    ' Same support-face moment as in the factored passes, but only dead point
                    ' loads count here, scaled by DeadLoadFac.
                    If n > 1 Then
                        SOC(n) = NegMomSlabLHS(TRY_Renamed, n) + ShearSlabLHS(TRY_Renamed, n) * Asup(n) / 1000
                        If Asup(n) <= ChangeDist1(n) Then
                            SOC(n) = SOC(n) - W1C * (Asup(n) / 1000) ^ 2 / 2
                        ElseIf Asup(n) <= ChangeDist2(n) Then
                            SOC(n) = SOC(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (Asup(n) / 1000 - ChangeDist1(n) / 1000) ^ 2 / 2
                        Else
                            SOC(n) = SOC(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (Asup(n) / 1000 - ChangeDist2(n) / 1000) ^ 2 / 2
                        End If
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Asup(n) > PtLPosOnSpan(n, Ln) Then
                                        SOC(n) = SOC(n) - DeadLoadFac * PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' Mirror from the right support with the same zone reversal as before. Live
                    ' point loads are left out here as well.
                    If n < NoofSpans Then
                        RHS(n) = NegMomSlabRHS(TRY_Renamed, n) - ShearSlabRHS(TRY_Renamed, n) * Asup(n + 1) / 1000
                        If Asup(n + 1) <= SpanLength(n) - ChangeDist2(n) Then
                            RHS(n) = RHS(n) + W3C * (Asup(n + 1) / 1000) ^ 2 / 2
                        ElseIf Asup(n + 1) <= SpanLength(n) - ChangeDist1(n) Then
                            RHS(n) = RHS(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) + W2C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000) ^ 2 / 2
                        Else
                            RHS(n) = RHS(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) + W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) + W1C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist1(n)) / 1000) ^ 2 / 2
                        End If
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then
                                        RHS(n) = RHS(n) + DeadLoadFac * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' The self-weight moments are compared against the extremes already built from
                    ' this span's factored patterns, so they replace those values only when more
                    ' extreme.
                    If TRY_Renamed = 1 And n > 1 And StartMoving Then
                        MaxSlabDesNegMomLHS(n) = SOC(n)
                    ElseIf n > 1 Then
                        If SOC(n) < MaxSlabDesNegMomLHS(n) Then
                            MaxSlabDesNegMomLHS(n) = SOC(n)
                        End If
                    End If

                    If TRY_Renamed = 1 And n < NoofSpans And StartMoving Then
                        MaxSlabDesNegMomRHS(n) = RHS(n)
                    ElseIf n < NoofSpans Then
                        If RHS(n) > MaxSlabDesNegMomRHS(n) Then
                            MaxSlabDesNegMomRHS(n) = RHS(n)
                        End If
                    End If


                End If

                ' Negative Shear , Shear Bond and Shear bridging Critical Sections
                If PointLoadExists = False Or TryBendingShear = 2 Then

                    ' The critical-section distances are chosen again from the current extremes,
                    ' which now include the self-weight moments.
                    dShearLHS(n) = NegReoDepthLHS

                    'If negative moment is >0, there is no negative reo, and for design check with no negative bending is appied on check shear and shear bond at sections close to support 
                    If MaxSlabDesNegMomLHS(n) >= -0.00001 And SupportWidth(n) > 0 Then
                        dShearLHS(n) = BendBase
                    End If

                    dShearRHS(n) = NegReoDepthRHS
                    If MaxSlabDesNegMomRHS(n) <= 0.000001 And SupportWidth(n + 1) > 0 Then
                        dShearRHS(n) = BendBase
                    End If

                    If BandBeam = 1 Then
                        dShearLHS(n) = 0
                        dShearRHS(n) = 0
                    End If

                    If SupportWidth(n) = 0 Then dShearLHS(n) = 0
                    If SupportWidth(n + 1) = 0 Then dShearRHS(n) = 0


                    ' In this pass point loads lower the critical shear and feed the shear-bond
                    ' values only when their class is Dead, scaled by DeadLoadFac.
                    If TRY_Renamed = 1 And StartMoving Then
                        MaxSlabDesShearLHS(n) = ShearSlabLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                        MaxSlabDesShearRHS(n) = ShearSlabRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                        MinSlabDesShearLHS(n) = MaxSlabDesShearLHS(n)
                        MinSlabDesShearRHS(n) = MaxSlabDesShearRHS(n)
                        MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2
                        MaxShearBondRHS(n) = MaxShearBondLHS(n)


                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                        MaxSlabDesShearLHS(n) = MaxSlabDesShearLHS(n) - DeadLoadFac * PTLOnSpan(n, Ln)
                                        MinSlabDesShearLHS(n) = MaxSlabDesShearLHS(n)
                                    End If
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                        MaxSlabDesShearRHS(n) = MaxSlabDesShearRHS(n) - DeadLoadFac * PTLOnSpan(n, Ln)
                                        MinSlabDesShearRHS(n) = MaxSlabDesShearRHS(n)
                                    End If
                                    MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2 + DeadLoadFac * PTLOnSpan(n, Ln)
                                    MaxShearBondRHS(n) = MaxShearBondLHS(n)
                                End If
                            Next

                        End If
                        If SupportWidth(n) = 0 Then MaxShearBondLHS(n) = 0
                        If SupportWidth(n + 1) = 0 Then MaxShearBondRHS(n) = 0
                    Else
                        ' Trial shears and simply-supported shear-bond reactions are built as in
                        ' the factored passes, with dead point loads only, and then merged as
                        ' maximum and minimum.
                        FP = ShearSlabLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                        FP2 = ShearSlabRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                        ReoShorter = (W1C * SupportWidth(n) / 2 / 1000 + W2C * (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 + W3C * SupportWidth(n + 1) / 2 / 1000) / 2
                        ShearLength = ReoShorter
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                        FP = FP - DeadLoadFac * PTLOnSpan(n, Ln)
                                    End If
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                        FP2 = FP2 - DeadLoadFac * PTLOnSpan(n, Ln)
                                    End If
                                    ReoShorter = ReoShorter + DeadLoadFac * PTLOnSpan(n, Ln) / SpanLength(n) * (SpanLength(n) - PtLPosOnSpan(n, Ln))
                                    ShearLength = ShearLength + DeadLoadFac * PTLOnSpan(n, Ln) / SpanLength(n) * (PtLPosOnSpan(n, Ln))
                                End If
                            Next
                        End If

                        If FP > MaxSlabDesShearLHS(n) Then MaxSlabDesShearLHS(n) = FP
                        If FP2 > MaxSlabDesShearRHS(n) Then MaxSlabDesShearRHS(n) = FP2

                        If FP < MinSlabDesShearLHS(n) Then MinSlabDesShearLHS(n) = FP
                        If FP2 < MinSlabDesShearRHS(n) Then MinSlabDesShearRHS(n) = FP2

                        If ReoShorter > MaxShearBondLHS(n) Then MaxShearBondLHS(n) = ReoShorter
                        If ShearLength > MaxShearBondRHS(n) Then MaxShearBondRHS(n) = ShearLength

                        If SupportWidth(n) = 0 Then MaxShearBondLHS(n) = 0
                        If SupportWidth(n + 1) = 0 Then MaxShearBondRHS(n) = 0

                    End If
                End If
                'Negative Shear End


                ' Calculate positive Bending moment and Shear at Change of Section positions
                If PointLoadExists = False Or TryBendingShear = 1 Then

                    ' Positive-moment search for the self-weight row. Dead point loads enter the
                    ' sorted list with DeadLoadFac. Live loads enter only if SlabLoad is 1 for
                    ' this row, and then with LiveLoadFac.
                    PosMomSlab(TRY_Renamed, n) = -1000
                    PosShear1 = ShearSlabLHS(TRY_Renamed, n)
                    PosShear2 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                    PosShear3 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000
                    n1 = 0

                    If PointLoadExists = True Then
                        o1 = 1
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                o1 = Ln
                                Exit For
                            End If
                        Next
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                If Ln = 1 Or Ln = o1 Then
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    n1 = 1
                                ElseIf LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                    For m1 = n1 To 1 Step -1
                                        LimitPos(m1 + 1) = LimitPos(m1)
                                        LimitLoadValue(m1 + 1) = LimitLoadValue(m1)
                                    Next
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    n1 = n1 + 1
                                ElseIf LimitPos(n1) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                    LimitPos(n1 + 1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(n1 + 1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(n1 + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    n1 = n1 + 1
                                Else
                                    For m1 = 1 To n1 - 1
                                        If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(m1) And PtLPosOnSpan(n, Ln) / 1000 < LimitPos(m1 + 1) Then
                                            For q1 = n1 To m1 + 1 Step -1
                                                LimitPos(q1 + 1) = LimitPos(q1)
                                                LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                                            Next
                                            LimitPos(m1 + 1) = PtLPosOnSpan(n, Ln) / 1000
                                            LimitLoadValue(m1 + 1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(m1 + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                            n1 = n1 + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If

                    ' With no acting point loads in this row, the list again holds only the two
                    ' change positions.
                    If n1 = 0 Then
                        LimitPos(1) = ChangeDist1(n) / 1000
                        LimitLoadValue(1) = 1000000
                        LimitLoadValue(2) = 2000000
                        LimitPos(2) = ChangeDist2(n) / 1000
                        n1 = 2
                    Else
                        If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                            For q1 = n1 To 1 Step -1
                                LimitPos(q1 + 1) = LimitPos(q1)
                                LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                            Next
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            n1 = n1 + 1
                        ElseIf ChangeDist1(n) / 1000 >= LimitPos(n1) Then
                            LimitPos(n1 + 1) = ChangeDist1(n) / 1000
                            LimitLoadValue(n1 + 1) = 1000000
                            n1 = n1 + 1
                        Else
                            For m1 = 1 To n1 - 1
                                If ChangeDist1(n) / 1000 >= LimitPos(m1) And ChangeDist1(n) / 1000 < LimitPos(m1 + 1) Then
                                    For q1 = n1 To m1 + 1 Step -1
                                        LimitPos(q1 + 1) = LimitPos(q1)
                                        LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                                    Next
                                    LimitPos(m1 + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(m1 + 1) = 1000000
                                    n1 = n1 + 1
                                    Exit For
                                End If
                            Next
                        End If
                        If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                            For q1 = n1 To 1 Step -1
                                LimitPos(q1 + 1) = LimitPos(q1)
                                LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                            Next
                            LimitPos(1) = ChangeDist2(n) / 1000
                            LimitLoadValue(1) = 2000000
                            n1 = n1 + 1
                        ElseIf ChangeDist2(n) / 1000 >= LimitPos(n1) Then
                            LimitPos(n1 + 1) = ChangeDist2(n) / 1000
                            LimitLoadValue(n1 + 1) = 2000000
                            n1 = n1 + 1
                        Else
                            For m1 = 1 To n1 - 1
                                If ChangeDist2(n) / 1000 >= LimitPos(m1) And ChangeDist2(n) / 1000 < LimitPos(m1 + 1) Then
                                    For q1 = n1 To m1 + 1 Step -1
                                        LimitPos(q1 + 1) = LimitPos(q1)
                                        LimitLoadValue(q1 + 1) = LimitLoadValue(q1)
                                    Next
                                    LimitPos(m1 + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(m1 + 1) = 2000000
                                    n1 = n1 + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    ' As before, the entry count and a closing span-end slot are set before
                    ' FindMaxPosPoint is called for this row.
                    MaxLimitsPos = n1
                    LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000
                    FindMaxPosPoint()
                    ReduceSpanMom = 0

                    ' Candidate moments for the self-weight row use the same zone expressions,
                    ' with W1C to W3C now holding only dead load times DeadLoadFac.
                    For m1 = 1 To NoofMaxPoints

                        x1 = PosMomPos(m1)

                        If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                            ReduceSpanMom = ReduceSpanMom - DeductPoints(m1) * x1 + AddPointMom(m1)
                        ElseIf x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                            ReduceSpanMom = ReduceSpanMom - DeductPoints(m1) * x1 + AddPointMom(m1)
                        ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                            ReduceSpanMom = ReduceSpanMom - DeductPoints(m1) * x1 + AddPointMom(m1)
                        End If

                        'Added to rectify Rounding Error
                        If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                            ReduceSpanMom = 0
                        End If

                        If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If

                    Next

                    ' End moments, or for band beams the moments at the two change positions, are
                    ' checked for this row in the same way.
                    If BandBeam = 0 Then
                        If NegMomSlabLHS(TRY_Renamed, n) > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                        If -NegMomSlabRHS(TRY_Renamed, n) > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = -NegMomSlabRHS(TRY_Renamed, n)
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    Else
                        x1 = ChangeDist1(n) / 1000
                        ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ReduceSpanMom = ReduceSpanMom - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If (SlabLoad(TRY_Renamed, n) = 1) Then
                                            ReduceSpanMom = ReduceSpanMom - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                            ReduceSpanMom = 0
                        End If
                        If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If

                        x1 = ChangeDist2(n) / 1000
                        ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabLHS(TRY_Renamed, n)
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ReduceSpanMom = ReduceSpanMom - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If (SlabLoad(TRY_Renamed, n) = 1) Then
                                            ReduceSpanMom = ReduceSpanMom - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                            ReduceSpanMom = 0
                        End If
                        If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    End If

                    ' The moment under each point load counts dead loads with DeadLoadFac. Live
                    ' loads count only where this row's SlabLoad flag is 1.
                    If PointLoadExists = True Then
                        For n1 = 1 To NoofPtloadonSpan(n)

                            x1 = PtLPosOnSpan(n, n1) / 1000
                            ReduceSpanMom = ShearSlabLHS(TRY_Renamed, n) * x1 + NegMomSlabLHS(TRY_Renamed, n)

                            If x1 <= ChangeDist1(n) / 1000 Then
                                ReduceSpanMom = ReduceSpanMom - W1C * x1 ^ 2 / 2
                            ElseIf x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                ReduceSpanMom = ReduceSpanMom - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                            ElseIf x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                                ReduceSpanMom = ReduceSpanMom - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                            End If

                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ReduceSpanMom = ReduceSpanMom - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If (SlabLoad(TRY_Renamed, n) = 1) Then
                                            ReduceSpanMom = ReduceSpanMom - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        End If
                                    End If
                                End If
                            Next

                            If ReduceSpanMom < 0.000001 And ReduceSpanMom > -0.000001 Then
                                ReduceSpanMom = 0
                            End If

                            If ReduceSpanMom > PosMomSlab(TRY_Renamed, n) Then
                                PosMomSlab(TRY_Renamed, n) = ReduceSpanMom
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                            End If

                        Next
                    End If
                End If

            Next

        Next n

        ' Reached only when every span finished without error. ShortTermPosMoments runs before
        ' MINDesignValue.
        ShortTermPosMoments()
        MINDesignValue()
        Exit Sub

MyERR:
        ' The error is matched by its message text. A cancel exits with no message and no save.
        ' Any other error shows its text, then an advice message, then saves the project through
        ' FileManagement.SaveProject, with whatever values were written before the failure.
        If ErrorToString(Err().Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        Call FileManagement.SaveProject()
        Exit Sub

    End Sub


End Module
