' Works out minimum-dead-load design moments and shears for each span of a continuous slab by
' scanning a set of load cases per span. For every case it builds three zone load intensities.
' Depending on PointLoadExists and TryBendingShear, it then evaluates moments at the support
' offsets Asup, shears at the critical section next to each support, and the largest positive span
' moment at candidate positions. Candidate positions come from a sorted list of point-load
' positions and the two zone change points, placed in the module-level arrays LimitPos and
' LimitLoadValue before FindMaxPosPoint is called. A further service case is then checked per
' span, and FindDesMomentShearForEachSlab is called last, once every span has been processed.
Partial Friend Module CompositeCalculations
    ''' <summary>
    ''' Reads the end moments and end shears already stored per load case in NegMomSlabLHS/RHS and
    ''' ShearSlabLHS/RHS, so those must be filled for every case index used here before this runs.
    ''' Results go to PosMomSlab, LoadSpanPosMom, dShearLHS/RHS, the MaxSlabDesShear and
    ''' MinSlabDesShear envelopes and MaxShearBond. Each span has three zones: 0 to ChangeDist1,
    ''' ChangeDist1 to ChangeDist2, and ChangeDist2 to SpanLength. These carry W1C, W2C and W3C
    ''' respectively.
    ''' </summary>
    Public Sub MINDesignValue()

        ' MomentVal is set to zero only once per load case, before the candidate loop, so a
        ' candidate whose zone test fails leaves the previous value in place to be compared again.
        Dim MomentVal As Double, Alpha_d As Single
        ' Indexed by span number from 0 to 10; each holds the moment at distance Asup from one end
        ' of that span.
        Dim Const1(10) As Double, Const2(10) As Double
        Dim D_slabLHS As Single, D_slabRHS As Single, ShearVal2 As Single, ShearVal3 As Single, ShearVal As Single, ShearVal1 As Single
        Dim NoofLimits As Short, Lx As Short, Lk As Short, LdnoEdgeA As Short

        ' Any run-time error jumps to err_handler at the end, which reports it and saves the
        ' project rather than letting the error leave the routine.
        On Error GoTo err_handler

        ' Spans are numbered from 1, and per-support arrays such as NegReoCentre, SupportWidth and
        ' Asup are read at n and n + 1, so they need NoofSpans + 1 entries.
        For n = 1 To NoofSpans 'Start mainmom1 on 12/3/98
            ' Alpha_d is the slab depth less a fixed offset chosen by BMT. If BMT matches none of
            ' the four listed values, Alpha_d is not assigned here and keeps its value from the
            ' previous span, or zero on the first span.
            If BMT = 0.6 Then
                Alpha_d = SlabDepth(n) - 15.2
            ElseIf BMT = 0.75 Then
                Alpha_d = SlabDepth(n) - 15.29
            ElseIf BMT = 0.9 Then
                Alpha_d = SlabDepth(n) - 15.36
            ElseIf BMT = 1.0 Then
                Alpha_d = SlabDepth(n) - 15.41
            End If
            ' Effective depth at each end of the span is the slab depth less the negative
            ' reinforcement centre at that support: support n on the left and n + 1 on the right.
            D_slabLHS = SlabDepth(n) - NegReoCentre(n)
            D_slabRHS = SlabDepth(n) - NegReoCentre(n + 1)
            ' Scans NoofSpans + 2 load cases, from index NoofSpans + 5 to 2 * NoofSpans + 6; for
            ' three spans that is cases 8 to 12. Index NoofSpans + 4, just below this range, is
            ' used for the service case after the loop.
            For TRY_Renamed = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1
                ' Each case starts again from the unfactored dead loads of the three zones, so
                ' factors applied in the previous case never accumulate.
                W1C = SlabDeadLoad1(n)
                W2C = SlabDeadLoad2(n)
                W3C = SlabDeadLoad3(n)
                ' SlabLoad(case, span) = 1 marks the span as carrying imposed load in this case;
                ' otherwise only dead load factored by DeadLoadFacMin is applied. Example: dead 4,
                ' imposed 3, factors 0.9 and 1.5 give 4*0.9 + 3*1.5 = 8.1 when loaded and 3.6 when
                ' not.
                If SlabLoad(TRY_Renamed, n) = 1 Then
                    W1C = W1C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                    W2C = W2C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                    W3C = W3C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                Else
                    W1C = W1C * DeadLoadFacMin
                    W2C = W2C * DeadLoadFacMin
                    W3C = W3C * DeadLoadFacMin
                End If
                ' With point loads present, TryBendingShear selects which half of the work this
                ' call does. A value of 1 runs the moment parts (the Asup moments and the positive
                ' moments), and 2 runs the shear part. Without point loads both halves run.
                If (PointLoadExists = False Or TryBendingShear = 1) Then
                    If n > 1 Then
                        ' Moment at distance Asup(n) from the left support: left end moment plus
                        ' left shear times that distance, less the moment of the distributed load
                        ' over it. Distances are divided by 1000 before entering the formula, and
                        ' the first span is skipped by the n > 1 test.
                        Const1(n) = NegMomSlabLHS(TRY_Renamed, n) + ShearSlabLHS(TRY_Renamed, n) * Asup(n) / 1000.0#
                        ' The three branches depend on how many zones lie within Asup. Example:
                        ' ChangeDist1 = 1000, ChangeDist2 = 4000 and Asup = 1500 take the middle
                        ' branch. That branch subtracts W1C*1*(1.5 - 0.5) for the whole of zone 1
                        ' and W2C*0.5^2/2 for the part of zone 2.
                        If Asup(n) <= ChangeDist1(n) Then
                            Const1(n) = Const1(n) - W1C * (Asup(n) / 1000.0#) ^ 2 / 2.0#
                        ElseIf Asup(n) <= ChangeDist2(n) Then
                            ' Zone 1 acts as a resultant at its centre, ChangeDist1/2 from the
                            ' support; only the stretch of zone 2 up to Asup is treated as a
                            ' parabola.
                            Const1(n) = Const1(n) - W1C * ChangeDist1(n) / 1000.0# * (Asup(n) / 1000.0# - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (Asup(n) / 1000.0# - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0#
                        Else
                            ' With Asup beyond ChangeDist2, zones 1 and 2 both act as resultants
                            ' at their centres, and only the part of zone 3 up to Asup is added as
                            ' a parabola.
                            Const1(n) = Const1(n) - W1C * ChangeDist1(n) / 1000.0# * (Asup(n) / 1000.0# - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) * (Asup(n) / 1000.0# - ChangeDist1(n) / 1000.0! - (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) / 2.0!) - W3C * (Asup(n) / 1000.0# - ChangeDist2(n) / 1000.0!) ^ 2 / 2.0#
                        End If
                        ' Only point loads positioned before Asup add moment, each times its lever
                        ' arm to Asup. Live point loads count only when this case loads the span.
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Asup(n) > PtLPosOnSpan(n, Ln) Then
                                        Const1(n) = Const1(n) - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Asup(n) / 1000.0# - PtLPosOnSpan(n, Ln) / 1000.0!)
                                    End If
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If SlabLoad(TRY_Renamed, n) = 1 Then
                                        If Asup(n) > PtLPosOnSpan(n, Ln) Then
                                            Const1(n) = Const1(n) - LiveLoadFac * PTLOnSpan(n, Ln) * (Asup(n) / 1000.0# - PtLPosOnSpan(n, Ln) / 1000.0!)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' Mirror of the left-end calculation, measured from the right support over
                    ' distance Asup(n + 1) and skipped for the last span. Here the shear term is
                    ' subtracted and the distributed and point load terms are added.
                    If n < NoofSpans Then
                        Const2(n) = NegMomSlabRHS(TRY_Renamed, n) - ShearSlabRHS(TRY_Renamed, n) * Asup(n + 1) / 1000.0#
                        ' Measured from the right end, zone 3 covers the first SpanLength -
                        ' ChangeDist2, zone 2 runs on to SpanLength - ChangeDist1, and zone 1 lies
                        ' beyond.
                        If Asup(n + 1) <= SpanLength(n) - ChangeDist2(n) Then
                            Const2(n) = Const2(n) + W3C * (Asup(n + 1) / 1000.0#) ^ 2 / 2.0#
                        ElseIf Asup(n + 1) <= SpanLength(n) - ChangeDist1(n) Then
                            Const2(n) = Const2(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000.0# * (Asup(n + 1) / 1000.0# - (SpanLength(n) - ChangeDist2(n)) / 1000.0! / 2.0!) + W2C * (Asup(n + 1) / 1000.0# - (SpanLength(n) - ChangeDist2(n)) / 1000.0!) ^ 2 / 2.0#
                        Else
                            Const2(n) = Const2(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000.0# * (Asup(n + 1) / 1000.0# - (SpanLength(n) - ChangeDist2(n)) / 1000.0! / 2.0!) + W2C * (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) * (Asup(n + 1) / 1000.0# - (SpanLength(n) - ChangeDist2(n)) / 1000.0! - (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) / 2.0!) + W1C * (Asup(n + 1) / 1000.0# - (SpanLength(n) - ChangeDist1(n)) / 1000.0!) ^ 2 / 2.0#
                        End If
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    ' A point load's distance from the right support is SpanLength
                                    ' less its position; it adds moment only when that distance is
                                    ' below Asup(n + 1).
                                    If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then
                                        Const2(n) = Const2(n) + DeadLoadFacMin * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000.0# - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000.0!)
                                    End If
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If SlabLoad(TRY_Renamed, n) = 1 Then
                                        If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then
                                            Const2(n) = Const2(n) + LiveLoadFac * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000.0# - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000.0!)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
                ' Shear part: the critical section lies half the support width plus dShear away
                ' from each support centre.
                If PointLoadExists = False Or TryBendingShear = 2 Then
                    ' Starts from the end effective depth. The overrides below run in order, so a
                    ' band beam or a zero-width support always ends with a distance of zero,
                    ' whatever the moment tests gave.
                    dShearLHS(n) = D_slabLHS
                    ' Alpha_d replaces the effective depth when MaxSlabDesNegMomLHS is at least
                    ' -1e-5 and the left support has width.
                    If MaxSlabDesNegMomLHS(n) >= -10 ^ -5 And SupportWidth(n) > 0.0# Then
                        dShearLHS(n) = Alpha_d
                    End If
                    dShearRHS(n) = D_slabRHS
                    ' The right-hand test runs the other way with a different tolerance:
                    ' MaxSlabDesNegMomRHS at or below 1e-6.
                    If MaxSlabDesNegMomRHS(n) <= 10 ^ -6 And SupportWidth(n + 1) > 0.0# Then
                        dShearRHS(n) = Alpha_d
                    End If
                    If BandBeam = 1 Then
                        dShearLHS(n) = 0.0#
                        dShearRHS(n) = 0.0#
                    End If
                    If SupportWidth(n) = 0.0# Then
                        dShearLHS(n) = 0.0#
                    End If
                    If SupportWidth(n + 1) = 0.0# Then
                        dShearRHS(n) = 0.0#
                    End If
                    ' When TRY_Renamed is 1 and StartMoving is set, the envelopes are seeded
                    ' directly from this case. In every other case they change only by comparison,
                    ' so whatever they already hold takes part in that comparison.
                    If TRY_Renamed = 1 And StartMoving = True Then
                        ' Design shear at the left critical section is the left shear less zone 1
                        ' load over half the support width and zone 2 load over dShearLHS.
                        ' Example: V = 50, W1C = W2C = 10, support 400 and dShear 150 give 50 -
                        ' 10*0.2 - 10*0.15 = 46.5.
                        MaxSlabDesShearLHS(n) = ShearSlabLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2.0# / 1000.0# - W2C * dShearLHS(n) / 1000.0#
                        MaxSlabDesShearRHS(n) = ShearSlabRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2.0# / 1000.0# - W2C * dShearRHS(n) / 1000.0#
                        ' Half of the total distributed load, with zone 1 taken over half the left
                        ' support width, zone 3 over half the right one, and zone 2 over the span
                        ' between. Example: span 6000, supports 400 each and all loads 10 give
                        ' (10*0.2 + 10*5.6 + 10*0.2)/2 = 30. The right value starts equal to it.
                        MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2.0# / 1000.0# + W2C * (SpanLength(n) - SupportWidth(n) / 2.0! - SupportWidth(n + 1) / 2.0!) / 1000.0# + W3C * SupportWidth(n + 1) / 2.0# / 1000.0#) / 2.0#
                        MaxShearBondRHS(n) = MaxShearBondLHS(n)
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    ' A point load lying before the left critical section, that is
                                    ' within half the support width plus dShearLHS of the support,
                                    ' is taken out of the left design shear.
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2.0! + dShearLHS(n) Then
                                        MaxSlabDesShearLHS(n) = MaxSlabDesShearLHS(n) - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    End If
                                    ' The right-side test uses the load's distance from the right
                                    ' support, SpanLength less its position.
                                    If (SpanLength(n) - PtLPosOnSpan(n, Ln)) < dShearRHS(n) + SupportWidth(n + 1) / 2.0! Then
                                        MaxSlabDesShearRHS(n) = MaxSlabDesShearRHS(n) - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    End If
                                    ' Each dead point load recomputes this from the distributed
                                    ' part plus that one load's factored value. After the loop,
                                    ' only the last qualifying point load is reflected here.
                                    MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2.0# / 1000.0# + W2C * (SpanLength(n) - SupportWidth(n) / 2.0! - SupportWidth(n + 1) / 2.0!) / 1000.0# + W3C * SupportWidth(n + 1) / 2.0# / 1000.0#) / 2.0# + DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    MaxShearBondRHS(n) = MaxShearBondLHS(n)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If SlabLoad(TRY_Renamed, n) = 1 Then
                                        If PtLPosOnSpan(n, Ln) < dShearLHS(n) + SupportWidth(n) / 2.0! Then
                                            MaxSlabDesShearLHS(n) = MaxSlabDesShearLHS(n) - LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        If (SpanLength(n) - PtLPosOnSpan(n, Ln)) < dShearRHS(n) + SupportWidth(n + 1) / 2.0! Then
                                            MaxSlabDesShearRHS(n) = MaxSlabDesShearRHS(n) - LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        MaxShearBondLHS(n) = (W1C * SupportWidth(n) / 2.0# / 1000.0# + W2C * (SpanLength(n) - SupportWidth(n) / 2.0! - SupportWidth(n + 1) / 2.0!) / 1000.0# + W3C * SupportWidth(n + 1) / 2.0# / 1000.0#) / 2.0# + LiveLoadFac * PTLOnSpan(n, Ln)
                                        MaxShearBondRHS(n) = MaxShearBondLHS(n)
                                    End If
                                End If
                            Next
                        End If
                        ' A support of zero width gives no shear bond value at that end.
                        If SupportWidth(n) = 0.0# Then MaxShearBondLHS(n) = 0.0#
                        If SupportWidth(n + 1) = 0.0# Then MaxShearBondRHS(n) = 0.0#
                    Else
                        ' Same critical-section shears as the seeding branch, held in locals so
                        ' they can be compared against the envelope already stored.
                        ShearVal2 = ShearSlabLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2.0# / 1000.0# - W2C * dShearLHS(n) / 1000.0#
                        ShearVal3 = ShearSlabRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2.0# / 1000.0# - W2C * dShearRHS(n) / 1000.0#
                        ' ShearVal and ShearVal1 both start from half the distributed load. Point
                        ' loads are then shared by the lever rule: ShearVal gets P*(L - a)/L and
                        ' ShearVal1 gets P*a/L. Example: P = 20 at 1500 on a 6000 span adds 15 to
                        ' ShearVal and 5 to ShearVal1.
                        ShearVal = (W1C * SupportWidth(n) / 2.0# / 1000.0# + W2C * (SpanLength(n) - SupportWidth(n) / 2.0! - SupportWidth(n + 1) / 2.0!) / 1000.0# + W3C * SupportWidth(n + 1) / 2.0# / 1000.0#) / 2.0#
                        ShearVal1 = ShearVal
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2.0! + dShearLHS(n) Then
                                        ShearVal2 = ShearVal2 - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    End If
                                    If (SpanLength(n) - PtLPosOnSpan(n, Ln)) < dShearRHS(n) + SupportWidth(n + 1) / 2.0! Then
                                        ShearVal3 = ShearVal3 - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    End If
                                    ShearVal = ShearVal + (DeadLoadFacMin * PTLOnSpan(n, Ln) / SpanLength(n)) * (SpanLength(n) - PtLPosOnSpan(n, Ln))
                                    ShearVal1 = ShearVal1 + (DeadLoadFacMin * PTLOnSpan(n, Ln) / SpanLength(n)) * PtLPosOnSpan(n, Ln)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If SlabLoad(TRY_Renamed, n) = 1 Then
                                        If PtLPosOnSpan(n, Ln) < dShearLHS(n) + SupportWidth(n) / 2.0! Then
                                            ShearVal2 = ShearVal2 - LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        If (SpanLength(n) - PtLPosOnSpan(n, Ln)) < dShearRHS(n) + SupportWidth(n + 1) / 2.0! Then
                                            ShearVal3 = ShearVal3 - LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        ShearVal = ShearVal + (LiveLoadFac * PTLOnSpan(n, Ln) / SpanLength(n)) * (SpanLength(n) - PtLPosOnSpan(n, Ln))
                                        ShearVal1 = ShearVal1 + (LiveLoadFac * PTLOnSpan(n, Ln) / SpanLength(n)) * PtLPosOnSpan(n, Ln)
                                    End If
                                End If
                            Next
                        End If
                        ' Maximum and minimum envelopes of the critical-section shears are kept
                        ' separately for each end across all cases scanned.
                        If ShearVal2 > MaxSlabDesShearLHS(n) Then
                            MaxSlabDesShearLHS(n) = ShearVal2
                        End If
                        If ShearVal3 > MaxSlabDesShearRHS(n) Then
                            MaxSlabDesShearRHS(n) = ShearVal3
                        End If
                        If ShearVal2 < MinSlabDesShearLHS(n) Then
                            MinSlabDesShearLHS(n) = ShearVal2
                        End If
                        If ShearVal3 < MinSlabDesShearRHS(n) Then
                            MinSlabDesShearRHS(n) = ShearVal3
                        End If
                        ' ShearVal feeds the left shear bond value and ShearVal1 the right; only
                        ' increases are kept.
                        If ShearVal > MaxShearBondLHS(n) Then
                            MaxShearBondLHS(n) = ShearVal
                        End If
                        If ShearVal1 > MaxShearBondRHS(n) Then
                            MaxShearBondRHS(n) = ShearVal1
                        End If
                        ' The zero-width override runs after the comparison, so it wins over any
                        ' value a case produced.
                        If SupportWidth(n) = 0.0# Then MaxShearBondLHS(n) = 0.0#
                        If SupportWidth(n + 1) = 0.0# Then MaxShearBondRHS(n) = 0.0#
                    End If
                End If
                ' Moment part: finds the largest positive moment along the span for this case.
                If PointLoadExists = False Or TryBendingShear = 1 Then
                    ' Acts as a floor: any moment above -1000 evaluated below replaces it.
                    PosMomSlab(TRY_Renamed, n) = -1000.0#
                    ' Three values derived from the left-end shear and the zone loads at
                    ' ChangeDist1 and ChangeDist2, stored in module-level variables before
                    ' FindMaxPosPoint is called.
                    PosShear1 = ShearSlabLHS(TRY_Renamed, n)
                    PosShear2 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000.0# + W2C * ChangeDist1(n) / 1000.0#
                    PosShear3 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000.0# - W2C * (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) + W3C * ChangeDist2(n) / 1000.0#
                    ' LimitPos and LimitLoadValue are built as a list sorted by position, with
                    ' NoofLimits counting the entries.
                    NoofLimits = 0
                    If PointLoadExists = True Then
                        ' LdnoEdgeA finds the first point load active in this case (dead, or live
                        ' on a loaded span), so the list restarts at that load even when earlier
                        ' loads are inactive. It stays at 1 if none is active.
                        LdnoEdgeA = 1
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                LdnoEdgeA = Ln
                                Exit For
                            End If
                        Next
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                ' The first active load resets the list to a single entry. Later
                                ' active loads are inserted in position order: at the front if not
                                ' beyond the first entry, at the end if not before the last,
                                ' otherwise inside the gap they fall in. Example: loads at 2000,
                                ' 500 and 1200 give 0.5, 1.2, 2.0.
                                If Ln = 1 Or Ln = LdnoEdgeA Then
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                    LimitLoadValue(1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    ' Values default to DeadLoadFacMin times the load and switch
                                    ' to LiveLoadFac times the load for an active live load.
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                    NoofLimits = 1
                                Else
                                    ' Shifting runs from the last entry down to the first, so no
                                    ' entry is overwritten before it has been copied one place up.
                                    If LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000.0! Then
                                        For Lx = NoofLimits To 1 Step -1
                                            LimitPos(Lx + 1) = LimitPos(Lx)
                                            LimitLoadValue(Lx + 1) = LimitLoadValue(Lx)
                                        Next
                                        LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                        LimitLoadValue(1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                        NoofLimits = NoofLimits + 1
                                    ElseIf LimitPos(NoofLimits) <= PtLPosOnSpan(n, Ln) / 1000.0! Then
                                        LimitPos(NoofLimits + 1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                        LimitLoadValue(NoofLimits + 1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(NoofLimits + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                        NoofLimits = NoofLimits + 1
                                    Else
                                        ' Finds the gap where the position is at least
                                        ' LimitPos(Lx) and below LimitPos(Lx + 1), shifts every
                                        ' entry after that gap up one place, and inserts there.
                                        For Lx = 1 To NoofLimits - 1
                                            If PtLPosOnSpan(n, Ln) / 1000.0! >= LimitPos(Lx) And PtLPosOnSpan(n, Ln) / 1000.0! < LimitPos(Lx + 1) Then
                                                For Lk = NoofLimits To Lx + 1 Step -1
                                                    LimitPos(Lk + 1) = LimitPos(Lk)
                                                    LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                                                Next
                                                LimitPos(Lx + 1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                                LimitLoadValue(Lx + 1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                                If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then LimitLoadValue(Lx + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                                NoofLimits = NoofLimits + 1
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Next
                    End If
                    ' With no active point loads, the list is just the two zone change points;
                    ' otherwise each change point is inserted into the sorted list by the same
                    ' rules. The change points carry fixed load values of 1000000 and 2000000 in
                    ' place of a point-load value.
                    If NoofLimits = 0 Then
                        LimitPos(1) = ChangeDist1(n) / 1000.0!
                        LimitLoadValue(1) = 1000000.0!
                        LimitLoadValue(2) = 2000000.0!
                        LimitPos(2) = ChangeDist2(n) / 1000.0!
                        NoofLimits = 2
                    Else
                        ' ChangeDist1 is inserted before ChangeDist2, so the second insertion
                        ' searches a list that already holds the first.
                        If ChangeDist1(n) / 1000.0! <= LimitPos(1) Then
                            For Lk = NoofLimits To 1 Step -1
                                LimitPos(Lk + 1) = LimitPos(Lk)
                                LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                            Next
                            LimitPos(1) = ChangeDist1(n) / 1000.0!
                            LimitLoadValue(1) = 1000000.0!
                            NoofLimits = NoofLimits + 1
                        ElseIf ChangeDist1(n) / 1000.0! >= LimitPos(NoofLimits) Then
                            LimitPos(NoofLimits + 1) = ChangeDist1(n) / 1000.0!
                            LimitLoadValue(NoofLimits + 1) = 1000000.0!
                            NoofLimits = NoofLimits + 1
                        Else
                            For Lx = 1 To NoofLimits - 1
                                If ChangeDist1(n) / 1000.0! >= LimitPos(Lx) And ChangeDist1(n) / 1000.0! < LimitPos(Lx + 1) Then
                                    For Lk = NoofLimits To Lx + 1 Step -1
                                        LimitPos(Lk + 1) = LimitPos(Lk)
                                        LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                                    Next
                                    LimitPos(Lx + 1) = ChangeDist1(n) / 1000.0!
                                    LimitLoadValue(Lx + 1) = 1000000.0!
                                    NoofLimits = NoofLimits + 1
                                    Exit For
                                End If
                            Next
                        End If
                        If ChangeDist2(n) / 1000.0! <= LimitPos(1) Then
                            For Lk = NoofLimits To 1 Step -1
                                LimitPos(Lk + 1) = LimitPos(Lk)
                                LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                            Next
                            LimitPos(1) = ChangeDist2(n) / 1000.0!
                            LimitLoadValue(1) = 2000000.0!
                            NoofLimits = NoofLimits + 1
                        ElseIf ChangeDist2(n) / 1000.0! >= LimitPos(NoofLimits) Then
                            LimitPos(NoofLimits + 1) = ChangeDist2(n) / 1000.0!
                            LimitLoadValue(NoofLimits + 1) = 2000000.0!
                            NoofLimits = NoofLimits + 1
                        Else
                            For Lx = 1 To NoofLimits - 1
                                If ChangeDist2(n) / 1000.0! >= LimitPos(Lx) And ChangeDist2(n) / 1000.0! < LimitPos(Lx + 1) Then
                                    For Lk = NoofLimits To Lx + 1 Step -1
                                        LimitPos(Lk + 1) = LimitPos(Lk)
                                        LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                                    Next
                                    LimitPos(Lx + 1) = ChangeDist2(n) / 1000.0!
                                    LimitLoadValue(Lx + 1) = 2000000.0!
                                    NoofLimits = NoofLimits + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    ' The entry count is copied to the module-level MaxLimitsPos.
                    MaxLimitsPos = NoofLimits
                    ' The slot after the last entry is set to the span length, closing the list at
                    ' the right end before FindMaxPosPoint runs.
                    LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000.0!
                    FindMaxPosPoint()
                    MomentVal = 0
                    ' Each of the NoofMaxPoints positions in PosMomPos is evaluated with the
                    ' moment formula of the zone it falls in. DeductPoints and AddPointMom for
                    ' that position then adjust the value.
                    For Lx = 1 To NoofMaxPoints
                        x1 = PosMomPos(Lx)
                        ' For a band beam only the middle zone is evaluated here; the zone change
                        ' points are checked explicitly further down.
                        If x1 >= 0.0# And x1 <= ChangeDist1(n) / 1000.0! And BandBeam = 0 Then
                            MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n) 'Positive Moment following
                            MomentVal = MomentVal - DeductPoints(Lx) * x1 + AddPointMom(Lx)
                        ElseIf x1 >= ChangeDist1(n) / 1000.0! And x1 <= ChangeDist2(n) / 1000.0! Then
                            ' Middle zone: zone 1 acts as a resultant at its centre and zone 2 as
                            ' a parabola from ChangeDist1. Example: V = 30, end moment -20, W1C =
                            ' 10, W2C = 5, ChangeDist1 = 1000 and x1 = 2 give 60 - 10*1*1.5 -
                            ' 5*1/2 - 20 = 22.5.
                            MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (x1 - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                            MomentVal = MomentVal - DeductPoints(Lx) * x1 + AddPointMom(Lx)
                        ElseIf x1 >= ChangeDist2(n) / 1000.0! And x1 <= SpanLength(n) / 1000.0! And BandBeam = 0 Then
                            MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) * (x1 - ChangeDist1(n) / 1000.0! - (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) / 2.0!) - W3C * (x1 - ChangeDist2(n) / 1000.0!) ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                            MomentVal = MomentVal - DeductPoints(Lx) * x1 + AddPointMom(Lx)
                        End If
                        ' Values within 1e-6 of zero are snapped to zero before the comparison.
                        If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                        ' LoadSpanPosMom records the SlabLoad flag of the case that set the
                        ' current maximum.
                        If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = MomentVal
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    Next
                    ' For a slab that is not a band beam, the left end moment and the negated
                    ' right end moment also count as candidates, so the result is never below
                    ' either of them.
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
                        ' Band beam: the moment is checked at the two zone change points, with
                        ' point loads positioned strictly left of each point subtracted.
                        x1 = ChangeDist1(n) / 1000.0!
                        MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                        If PointLoadExists = True Then 'Start mainmom820
                            For Ln = 1 To NoofPtloadonSpan(n)
                                ' A load exactly at x1 is skipped; its lever arm would be zero
                                ' anyway.
                                If PtLPosOnSpan(n, Ln) / 1000.0! < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        MomentVal = MomentVal - DeadLoadFacMin * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If SlabLoad(TRY_Renamed, n) = 1 Then
                                            MomentVal = MomentVal - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                        If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = MomentVal
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                        x1 = ChangeDist2(n) / 1000.0!
                        MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (x1 - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                        If PointLoadExists = True Then 'Start mainmom810
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000.0! < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        MomentVal = MomentVal - DeadLoadFacMin * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If SlabLoad(TRY_Renamed, n) = 1 Then
                                            MomentVal = MomentVal - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                        If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = MomentVal
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    End If
                    If PointLoadExists = True Then
                        ' NoofLimits is reused as the loop counter over point loads. Its entry
                        ' count is no longer read after FindMaxPosPoint, and it is reset to zero
                        ' at the start of the next case.
                        For NoofLimits = 1 To NoofPtloadonSpan(n)
                            x1 = PtLPosOnSpan(n, NoofLimits) / 1000.0!
                            ' Moment taken directly at each point load position: the distributed
                            ' zones up to x1, then every load strictly to its left.
                            MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 + NegMomSlabLHS(TRY_Renamed, n)
                            If x1 <= ChangeDist1(n) / 1000.0! Then ' Start NewAug98
                                MomentVal = MomentVal - W1C * x1 ^ 2 / 2.0#
                            ElseIf x1 > ChangeDist1(n) / 1000.0! And x1 <= ChangeDist2(n) / 1000.0! Then
                                MomentVal = MomentVal - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (x1 - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0#
                            ElseIf x1 > ChangeDist2(n) / 1000.0! And x1 <= SpanLength(n) / 1000.0! Then
                                ' Zone 2 is written here as its resultant at the midpoint of
                                ' ChangeDist1 and ChangeDist2, which gives the same value as the
                                ' form used in the candidate loop.
                                MomentVal = MomentVal - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000.0# * (x1 - (ChangeDist2(n) / 1000.0! + ChangeDist1(n) / 1000.0!) / 2.0!) - W3C * (x1 - ChangeDist2(n) / 1000.0!) ^ 2 / 2.0#
                            End If  ' End NewAug98
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000.0! < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        MomentVal = MomentVal - DeadLoadFacMin * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If SlabLoad(TRY_Renamed, n) = 1 Then
                                            MomentVal = MomentVal - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                        End If
                                    End If
                                End If
                            Next
                            ' The same snapping and maximum tracking as for the candidate
                            ' positions.
                            If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                            If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                                PosMomSlab(TRY_Renamed, n) = MomentVal
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                            End If
                        Next
                    End If
                End If
            Next
            ' Service case at index NoofSpans + 4, evaluated once per span after the factored
            ' cases, with imposed load on the span whatever its SlabLoad flag.
            If PointLoadExists = False Or TryBendingShear = 1 Then
                TRY_Renamed = 3 + NoofSpans + 1
                ' Under the AS design standard the imposed load is scaled by the span's
                ' ShortTermFac; otherwise dead and imposed loads are added unfactored.
                If DesignStandard = "AS" Then
                    W1C = SlabDeadLoad1(n) + ShortTermFac(n) * ImposedLoad(n)
                    W2C = SlabDeadLoad2(n) + ShortTermFac(n) * ImposedLoad(n)
                    W3C = SlabDeadLoad3(n) + ShortTermFac(n) * ImposedLoad(n)
                Else
                    W1C = SlabDeadLoad1(n) + ImposedLoad(n)
                    W2C = SlabDeadLoad2(n) + ImposedLoad(n)
                    W3C = SlabDeadLoad3(n) + ImposedLoad(n)
                End If
                ' Same floor as in the factored cases, so any service moment above -1000 replaces
                ' it.
                PosMomSlab(TRY_Renamed, n) = -1000.0#
                PosShear1 = ShearSlabLHS(TRY_Renamed, n)
                PosShear2 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000.0# + W2C * ChangeDist1(n) / 1000.0#
                PosShear3 = ShearSlabLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000.0# - W2C * (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) + W3C * ChangeDist2(n) / 1000.0#
                NoofLimits = 0
                If PointLoadExists = True Then
                    For Ln = 1 To NoofPtloadonSpan(n)
                        ' Every Dead or Live point load takes part, with no SlabLoad test. Dead
                        ' loads enter at face value and live loads times ShortTermFac, whatever
                        ' the design standard. Only load 1 restarts the list here.
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Or LoadClass(PtLdNo(n, Ln)) = "Live" Then
                            If Ln = 1 Then
                                LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                LimitLoadValue(1) = PTLOnSpan(n, Ln)
                                If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                NoofLimits = 1
                            Else
                                If LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000.0! Then
                                    For Lx = NoofLimits To 1 Step -1
                                        LimitPos(Lx + 1) = LimitPos(Lx)
                                        LimitLoadValue(Lx + 1) = LimitLoadValue(Lx)
                                    Next
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                    LimitLoadValue(1) = PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                    NoofLimits = NoofLimits + 1
                                ElseIf LimitPos(NoofLimits) <= PtLPosOnSpan(n, Ln) / 1000.0! Then
                                    LimitPos(NoofLimits + 1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                    LimitLoadValue(NoofLimits + 1) = PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(NoofLimits + 1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                    NoofLimits = NoofLimits + 1
                                Else
                                    For Lx = 1 To NoofLimits - 1
                                        If PtLPosOnSpan(n, Ln) / 1000.0! >= LimitPos(Lx) And PtLPosOnSpan(n, Ln) / 1000.0! < LimitPos(Lx + 1) Then
                                            For Lk = NoofLimits To Lx + 1 Step -1
                                                LimitPos(Lk + 1) = LimitPos(Lk)
                                                LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                                            Next
                                            LimitPos(Lx + 1) = PtLPosOnSpan(n, Ln) / 1000.0!
                                            LimitLoadValue(Lx + 1) = PTLOnSpan(n, Ln)
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(Lx + 1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                            NoofLimits = NoofLimits + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
                ' Zone change points are merged into the list exactly as for the factored cases.
                If NoofLimits = 0 Then
                    LimitPos(1) = ChangeDist1(n) / 1000.0!
                    LimitLoadValue(1) = 1000000.0!
                    LimitLoadValue(2) = 2000000.0!
                    LimitPos(2) = ChangeDist2(n) / 1000.0!
                    NoofLimits = 2
                Else
                    If ChangeDist1(n) / 1000.0! <= LimitPos(1) Then
                        For Lk = NoofLimits To 1 Step -1
                            LimitPos(Lk + 1) = LimitPos(Lk)
                            LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                        Next
                        LimitPos(1) = ChangeDist1(n) / 1000.0!
                        LimitLoadValue(1) = 1000000.0!
                        NoofLimits = NoofLimits + 1
                    ElseIf ChangeDist1(n) / 1000.0! >= LimitPos(NoofLimits) Then
                        LimitPos(NoofLimits + 1) = ChangeDist1(n) / 1000.0!
                        LimitLoadValue(NoofLimits + 1) = 1000000.0!
                        NoofLimits = NoofLimits + 1
                    Else
                        For Lx = 1 To NoofLimits - 1
                            If ChangeDist1(n) / 1000.0! >= LimitPos(Lx) And ChangeDist1(n) / 1000.0! < LimitPos(Lx + 1) Then
                                For Lk = NoofLimits To Lx + 1 Step -1
                                    LimitPos(Lk + 1) = LimitPos(Lk)
                                    LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                                Next
                                LimitPos(Lx + 1) = ChangeDist1(n) / 1000.0!
                                LimitLoadValue(Lx + 1) = 1000000.0!
                                NoofLimits = NoofLimits + 1
                                Exit For
                            End If
                        Next
                    End If
                    If ChangeDist2(n) / 1000.0! <= LimitPos(1) Then
                        For Lk = NoofLimits To 1 Step -1
                            LimitPos(Lk + 1) = LimitPos(Lk)
                            LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                        Next
                        LimitPos(1) = ChangeDist2(n) / 1000.0!
                        LimitLoadValue(1) = 2000000.0!
                        NoofLimits = NoofLimits + 1
                    ElseIf ChangeDist2(n) / 1000.0! >= LimitPos(NoofLimits) Then
                        LimitPos(NoofLimits + 1) = ChangeDist2(n) / 1000.0!
                        LimitLoadValue(NoofLimits + 1) = 2000000.0!
                        NoofLimits = NoofLimits + 1
                    Else
                        For Lx = 1 To NoofLimits - 1
                            If ChangeDist2(n) / 1000.0! >= LimitPos(Lx) And ChangeDist2(n) / 1000.0! < LimitPos(Lx + 1) Then
                                For Lk = NoofLimits To Lx + 1 Step -1
                                    LimitPos(Lk + 1) = LimitPos(Lk)
                                    LimitLoadValue(Lk + 1) = LimitLoadValue(Lk)
                                Next
                                LimitPos(Lx + 1) = ChangeDist2(n) / 1000.0!
                                LimitLoadValue(Lx + 1) = 2000000.0!
                                NoofLimits = NoofLimits + 1
                                Exit For
                            End If
                        Next
                    End If
                End If 'End mainmom1 on 12/3/98
                MaxLimitsPos = NoofLimits
                LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000.0!
                ' Same candidate evaluation as in the factored cases, using the service zone
                ' loads.
                FindMaxPosPoint()
                For Lx = 1 To NoofMaxPoints
                    x1 = PosMomPos(Lx)
                    If x1 >= 0.0# And x1 <= ChangeDist1(n) / 1000.0! And BandBeam = 0 Then
                        MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n) 'Positive Moment following
                        MomentVal = MomentVal - DeductPoints(Lx) * x1 + AddPointMom(Lx)
                    ElseIf x1 >= ChangeDist1(n) / 1000.0! And x1 <= ChangeDist2(n) / 1000.0! Then
                        MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (x1 - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                        MomentVal = MomentVal - DeductPoints(Lx) * x1 + AddPointMom(Lx)
                    ElseIf x1 >= ChangeDist2(n) / 1000.0! And x1 <= SpanLength(n) / 1000.0! And BandBeam = 0 Then
                        MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) * (x1 - ChangeDist1(n) / 1000.0! - (ChangeDist2(n) / 1000.0! - ChangeDist1(n) / 1000.0!) / 2.0!) - W3C * (x1 - ChangeDist2(n) / 1000.0!) ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                        MomentVal = MomentVal - DeductPoints(Lx) * x1 + AddPointMom(Lx)
                    End If
                    If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                    If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                        PosMomSlab(TRY_Renamed, n) = MomentVal
                        LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                    End If
                Next
                ' End moments and band beam change points are checked as before, now under service
                ' loads.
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
                    x1 = ChangeDist1(n) / 1000.0!
                    MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                    If PointLoadExists = True Then 'Start mainmom820
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000.0! < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    ' Dead point loads are unfactored here, while live ones are
                                    ' scaled by ShortTermFac.
                                    MomentVal = MomentVal - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    MomentVal = MomentVal - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                End If
                            End If
                        Next
                    End If
                    If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                    If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                        PosMomSlab(TRY_Renamed, n) = MomentVal
                        LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                    End If
                    x1 = ChangeDist2(n) / 1000.0!
                    MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (x1 - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0# + NegMomSlabLHS(TRY_Renamed, n)
                    If PointLoadExists = True Then 'Start mainmom810
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000.0! < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    MomentVal = MomentVal - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    MomentVal = MomentVal - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                End If
                            End If
                        Next
                    End If
                    If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                    If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                        PosMomSlab(TRY_Renamed, n) = MomentVal
                        LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                    End If
                End If
                ' Point load positions are checked as in the factored cases, but with every dead
                ' and live load applied.
                If PointLoadExists = True Then ' Start NewAug98
                    For NoofLimits = 1 To NoofPtloadonSpan(n)
                        x1 = PtLPosOnSpan(n, NoofLimits) / 1000.0!
                        MomentVal = ShearSlabLHS(TRY_Renamed, n) * x1 + NegMomSlabLHS(TRY_Renamed, n)
                        If x1 <= ChangeDist1(n) / 1000.0! Then
                            MomentVal = MomentVal - W1C * x1 ^ 2 / 2.0#
                        ElseIf x1 > ChangeDist1(n) / 1000.0! And x1 <= ChangeDist2(n) / 1000.0! Then
                            MomentVal = MomentVal - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (x1 - ChangeDist1(n) / 1000.0!) ^ 2 / 2.0#
                        ElseIf x1 > ChangeDist2(n) / 1000.0! And x1 <= SpanLength(n) / 1000.0! Then
                            MomentVal = MomentVal - W1C * ChangeDist1(n) / 1000.0# * (x1 - ChangeDist1(n) / 1000.0! / 2.0!) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000.0# * (x1 - (ChangeDist2(n) / 1000.0! + ChangeDist1(n) / 1000.0!) / 2.0!) - W3C * (x1 - ChangeDist2(n) / 1000.0!) ^ 2 / 2.0#
                        End If  ' End NewAug98
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000.0! < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    MomentVal = MomentVal - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    MomentVal = MomentVal - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000.0!)
                                End If
                            End If
                        Next
                        If MomentVal < 10 ^ -6 And MomentVal > -10 ^ -6 Then MomentVal = 0.0#
                        If MomentVal > PosMomSlab(TRY_Renamed, n) Then
                            PosMomSlab(TRY_Renamed, n) = MomentVal
                            LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        End If
                    Next
                End If
            End If
        Next 'Mainmom1 on 12/3/98
        ' Runs once, after every span and case has been processed.
        FindDesMomentShearForEachSlab()
        Exit Sub
' A cancellation is recognised by its message text and ends the routine without further action.
' Any other error is shown, then an advice message, and then the project is saved.
err_handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice." & _
               " The project data will now be saved.")
        ' The save comes after both messages, so the user has seen them before it runs.
        Call SaveProject()
    End Sub

End Module
