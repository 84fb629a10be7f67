' Works through every span and every live-load pattern, rebuilding moments along each span from
' the left-end moment and shear stored for that pattern, three zone loads split at ChangeDist1 and
' ChangeDist2, and any point loads. For each pattern it records the moment at a set distance in
' from each inner support end, keeping the extreme value across patterns. It also records the
' largest positive moment with its position and the pattern's live-load flag, and on the AS branch
' the moment at half the span. Candidate peak positions come from a sorted list of point-load and
' zone-change positions in LimitPos. That list is filled just before FindMaxPosPoint is called,
' and the results are read back through NoofMaxPoints, PosMomPos, DeductPoints and AddPointMom. A
' second pass repeats the procedure on the ShortTerm1 arrays with a live factor of 1 when the
' amended AS crack-control option is on.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Nothing is returned; results go to shared arrays indexed by pattern and span, such as
    ''' ShortTermPosMom, MinShortTermPosMom, ShortTermPosMomPostn, ShortTermMidspanMoment,
    ''' MaxShortTermLiveLoad and the MaxSlabDesNegMomShortTerm pairs. The per-pattern end moments
    ''' and shears, the ShortTermLiveLoad switches, the zone loads and distances, and the point-load
    ''' tables must already be filled. Stored lengths are all divided by 1000 before they enter a
    ''' formula, so positions, Asup, ChangeDist and SpanLength share one stored unit.
    ''' </summary>
    Private Sub ShortTermPosMoments()
        ' The handler covers the whole routine, so a runtime error here or in a called procedure
        ' without its own handler unwinds to error_handler, leaving earlier spans and patterns
        ' already written.
        On Error GoTo error_handler
        Dim PosShortMoment As Double
        ' With point loads present the routine runs only when TryBendingShear is 1; with no point
        ' loads it always runs.
        If PointLoadExists = True And TryBendingShear <> 1 Then Exit Sub

        Dim i As Short
        Dim j As Short
        Dim k As Short
        ' TempStore counts the entries placed in LimitPos while the list is built, then is reused
        ' as the point-load loop counter further down, so its count is valid only until
        ' MaxLimitsPos copies it.
        Dim TempStore As Short

        ' These arrays are indexed directly by span number, so their bounds are 0 to 10 and a span
        ' number above 10 raises an index error that goes to error_handler. LHSNMoment(n) is set
        ' only for n > 1 and RHSNMoment(n) only for n < NoofSpans, so the outer ends of the first
        ' and last spans are skipped.
        Dim LHSNMoment(10) As Double
        Dim RHSNMoment(10) As Double

        For n = 1 To NoofSpans
            ' Each span is checked against NoofSpans + 2 patterns, for example 5 patterns for
            ' three spans. Pattern p takes its live-load switch from ShortTermLiveLoad(p, n) and
            ' its end moments and shears from row p of the ShortTerm arrays.
            For TRY_Renamed = 1 To 2 + 1 + NoofSpans - 1
                ' The zone loads are reset to the dead values on every pattern, so one pattern's
                ' live increment never carries into the next.
                W1C = SlabDeadLoad1(n)
                W2C = SlabDeadLoad2(n)
                W3C = SlabDeadLoad3(n)

                ' When the pattern loads this span, the same factored imposed load ImposedLoad(n)
                ' * ShortTermFac(n) is added to all three zones, so the zones differ only by their
                ' dead load.
                If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                    W1C = W1C + ImposedLoad(n) * ShortTermFac(n)
                    W2C = W2C + ImposedLoad(n) * ShortTermFac(n)
                    W3C = W3C + ImposedLoad(n) * ShortTermFac(n)
                End If

                If n > 1 Then
                    ' This gives the moment at distance Asup(n) in from the left end. It starts
                    ' from the left-end moment plus the left shear times that distance, then
                    ' subtracts the moment of the zone loads lying between the end and the
                    ' section. Asup and ChangeDist are compared unscaled because both use the same
                    ' stored unit.
                    LHSNMoment(n) = ShortTermNegMomLHS(TRY_Renamed, n) + ShortTermShearLHS(TRY_Renamed, n) * Asup(n) / 1000
                    If Asup(n) <= ChangeDist1(n) Then
                        ' Example: with Asup = 400 and ChangeDist1 = 1000 only zone 1 is crossed;
                        ' with W1C = 10 the load term is 10 * 0.4^2 / 2 = 0.8.
                        LHSNMoment(n) = LHSNMoment(n) - W1C * (Asup(n) / 1000) ^ 2 / 2
                    ElseIf Asup(n) <= ChangeDist2(n) Then
                        ' Example: with Asup = 1500 and ChangeDist1 = 1000, zone 1 is a full block
                        ' of length 1.0 whose centroid lies 1.5 - 0.5 = 1.0 from the section,
                        ' giving W1C * 1.0. Zone 2 covers the remaining 0.5, giving W2C * 0.125.
                        LHSNMoment(n) = LHSNMoment(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (Asup(n) / 1000 - ChangeDist1(n) / 1000) ^ 2 / 2
                    Else
                        ' When the section lies beyond ChangeDist2, zones 1 and 2 act as full
                        ' blocks, each taken as its length times the distance from its centroid to
                        ' the section. Zone 3 adds the quadratic term for the part past
                        ' ChangeDist2.
                        LHSNMoment(n) = LHSNMoment(n) _
                        - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) _
                        - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) _
                        - W3C * (Asup(n) / 1000 - ChangeDist2(n) / 1000) ^ 2 / 2
                    End If

                    ' Only point loads lying before the section (position less than Asup) subtract
                    ' load times lever arm. Live loads count only in patterns that load this span,
                    ' scaled by ShortTermFac(n), and loads of any other class are ignored.
                    If PointLoadExists Then
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                If Asup(n) > PtLPosOnSpan(n, Ln) Then LHSNMoment(n) = LHSNMoment(n) - PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                            ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                                    If Asup(n) > PtLPosOnSpan(n, Ln) Then LHSNMoment(n) = LHSNMoment(n) - ShortTermFac(n) * PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                                End If
                            End If
                        Next
                    End If
                End If
                If n < NoofSpans Then
                    ' This mirrors the left-hand calculation, measured from the right end, with
                    ' the shear term subtracted and the load terms added, the reverse of the signs
                    ' in the left-hand formula. Zone 3 is the zone nearest the right end, with
                    ' length SpanLength - ChangeDist2 from that end, so the branches test Asup(n +
                    ' 1) against SpanLength minus each change distance.
                    RHSNMoment(n) = ShortTermNegMomRHS(TRY_Renamed, n) - ShortTermShearRHS(TRY_Renamed, n) * Asup(n + 1) / 1000
                    If Asup(n + 1) <= SpanLength(n) - ChangeDist2(n) Then
                        RHSNMoment(n) = RHSNMoment(n) + W3C * (Asup(n + 1) / 1000) ^ 2 / 2
                    ElseIf Asup(n + 1) <= SpanLength(n) - ChangeDist1(n) Then
                        ' Example: with SpanLength = 6000, ChangeDist2 = 5000 and Asup(n + 1) =
                        ' 1500, zone 3 is 1.0 long from the right end with its centroid 1.0 from
                        ' the section, giving W3C * 1.0. Zone 2 covers the remaining 0.5, giving
                        ' W2C * 0.125.
                        RHSNMoment(n) = RHSNMoment(n) _
                        + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) _
                        + W2C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000) ^ 2 / 2
                    Else
                        RHSNMoment(n) = RHSNMoment(n) _
                        + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) _
                        + W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) _
                        + W1C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist1(n)) / 1000) ^ 2 / 2
                    End If

                    If PointLoadExists Then
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                ' A load at position a from the left end sits SpanLength - a from
                                ' the right end. It counts only when that distance is less than
                                ' Asup(n + 1), and its lever arm is Asup(n + 1) minus that
                                ' distance.
                                If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then RHSNMoment(n) = RHSNMoment(n) + PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                            ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                                    If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then RHSNMoment(n) = RHSNMoment(n) + ShortTermFac(n) * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                                End If
                            End If
                        Next
                    End If
                End If

                ' On pattern 1 with StartMoving set, the stored value is overwritten. On every
                ' other pattern, and on pattern 1 when StartMoving is False (which compares
                ' against whatever is already stored), only a smaller LHSNMoment replaces it,
                ' leaving the minimum over patterns.
                If TRY_Renamed = 1 And n > 1 And StartMoving = True Then MaxSlabDesNegMomShortTermLHS(n) = LHSNMoment(n) Else If n > 1 Then If LHSNMoment(n) < MaxSlabDesNegMomShortTermLHS(n) Then MaxSlabDesNegMomShortTermLHS(n) = LHSNMoment(n)
                ' The right-hand value keeps the largest result across patterns rather than the
                ' smallest, matching the reversed signs with which RHSNMoment is built.
                If TRY_Renamed = 1 And n < NoofSpans And StartMoving = True Then MaxSlabDesNegMomShortTermRHS(n) = RHSNMoment(n) Else If n < NoofSpans Then If RHSNMoment(n) > MaxSlabDesNegMomShortTermRHS(n) Then MaxSlabDesNegMomShortTermRHS(n) = RHSNMoment(n)
                ' The start values -1000 and 1000 let the first real comparison overwrite them; if
                ' every candidate for a span stays below -1000, ShortTermPosMom keeps -1000.
                ShortTermPosMom(TRY_Renamed, n) = -1000
                MinShortTermPosMom(TRY_Renamed, n) = 1000
                ' PosShear2 and PosShear3 are the zero-position intercepts of the straight shear
                ' lines in zones 2 and 3. In zone 2 the shear V - W1C*ChangeDist1 - W2C*(x -
                ' ChangeDist1) rearranges to PosShear2 - W2C*x, and zone 3 likewise gives
                ' PosShear3 - W3C*x, so an intercept divided by its zone load is where that line
                ' crosses zero.
                PosShear1 = ShortTermShearLHS(TRY_Renamed, n)
                PosShear2 = ShortTermShearLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                PosShear3 = ShortTermShearLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000

                '*******************************************************
                'Get Positions of points of maximum positive moments
                '*******************************************************

                TempStore = 0
                ' This builds LimitPos as an ascending list of the scaled positions of point loads
                ' acting in this pattern. LimitLoadValue holds each load, with live loads scaled
                ' by ShortTermFac(n); live loads not acting in this pattern are left out entirely.
                If PointLoadExists Then
                    'Locate position of first point
                    For Ln = 1 To NoofPtloadonSpan(n)
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TRY_Renamed, n) = 1) Then
                            i = Ln
                            Exit For
                        End If
                    Next

                    'find position of the first displacement
                    For Ln = 1 To NoofPtloadonSpan(n)
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TRY_Renamed, n) = 1) Then
                            ' The entries form an insertion sort. The seed load starts a one-entry
                            ' list, and a later position at or before the first entry shifts
                            ' everything up and goes in front. A position at or after the last
                            ' entry is appended; otherwise it goes after the entry k where
                            ' LimitPos(k) <= position < LimitPos(k + 1). Example: loads at 3000,
                            ' 1000 and 2000 give 3.0, then 1.0, 3.0, then 1.0, 2.0, 3.0.
                            If Ln = 1 Or Ln = i Then
                                LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                LimitLoadValue(1) = PTLOnSpan(n, Ln)
                                ' A live load acting in this pattern has its seed value
                                ' overwritten with the factored value, so LimitLoadValue matches
                                ' what the support-section code subtracts.
                                If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                                    LimitLoadValue(1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                End If
                                TempStore = 1
                            ElseIf LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                ' The shift runs from the top down so that no entry is overwritten
                                ' before it has been copied one slot higher.
                                For k = TempStore To 1 Step -1
                                    LimitPos(k + 1) = LimitPos(k)
                                    LimitLoadValue(k + 1) = LimitLoadValue(k)
                                Next k
                                LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                LimitLoadValue(1) = PTLOnSpan(n, Ln)
                                If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                                    LimitLoadValue(1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                End If
                                TempStore = TempStore + 1
                            ElseIf LimitPos(TempStore) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                LimitPos(TempStore + 1) = PtLPosOnSpan(n, Ln) / 1000
                                LimitLoadValue(TempStore + 1) = PTLOnSpan(n, Ln)
                                If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                                    LimitLoadValue(TempStore + 1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                End If
                                TempStore = TempStore + 1
                            Else
                                For k = 1 To TempStore - 1
                                    If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(k) And PtLPosOnSpan(n, Ln) / 1000 < LimitPos(k + 1) Then
                                        For j = TempStore To k + 1 Step -1
                                            LimitPos(j + 1) = LimitPos(j)
                                            LimitLoadValue(j + 1) = LimitLoadValue(j)
                                        Next j
                                        LimitPos(k + 1) = PtLPosOnSpan(n, Ln) / 1000
                                        LimitLoadValue(k + 1) = PTLOnSpan(n, Ln)
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TRY_Renamed, n) = 1 Then
                                            LimitLoadValue(k + 1) = ShortTermFac(n) * PTLOnSpan(n, Ln)
                                        End If
                                        TempStore = TempStore + 1
                                        ' Leaving the search as soon as the load is placed stops
                                        ' it being inserted twice, because the new entry would
                                        ' pass the range test again against the shifted slot above
                                        ' it.
                                        GoTo LimitsCatOK
                                    End If
                                Next k
                            End If
                        End If
LimitsCatOK:
                    Next Ln
                End If

                '*******************************************************

                If TempStore = 0 Then
                    ' With no acting point loads, the list is just ChangeDist1 followed by
                    ' ChangeDist2, which is ascending only when ChangeDist1 <= ChangeDist2.
                    ' Zone-change entries store 1000000 for the first and 2000000 for the second
                    ' in LimitLoadValue where a load would go, values distinct from each other.
                    LimitPos(1) = ChangeDist1(n) / 1000
                    LimitLoadValue(1) = 1000000
                    LimitLoadValue(2) = 1000000 * 2
                    LimitPos(2) = ChangeDist2(n) / 1000
                    TempStore = 2
                Else
                    ' With point loads present, ChangeDist1 and then ChangeDist2 are merged into
                    ' the sorted list by the same front, end and middle rules, each adding one to
                    ' TempStore. A change distance equal to a load position goes in front of it
                    ' only at the first entry; elsewhere it lands after the equal entry.
                    If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                        For j = TempStore To 1 Step -1
                            LimitPos(j + 1) = LimitPos(j)
                            LimitLoadValue(j + 1) = LimitLoadValue(j)
                        Next j
                        LimitPos(1) = ChangeDist1(n) / 1000
                        LimitLoadValue(1) = 1000000
                        TempStore = TempStore + 1
                    ElseIf ChangeDist1(n) / 1000 >= LimitPos(TempStore) Then
                        LimitPos(TempStore + 1) = ChangeDist1(n) / 1000
                        LimitLoadValue(TempStore + 1) = 1000000
                        TempStore = TempStore + 1
                    Else
                        For k = 1 To TempStore - 1
                            If ChangeDist1(n) / 1000 >= LimitPos(k) And ChangeDist1(n) / 1000 < LimitPos(k + 1) Then
                                For j = TempStore To k + 1 Step -1
                                    LimitPos(j + 1) = LimitPos(j)
                                    LimitLoadValue(j + 1) = LimitLoadValue(j)
                                Next j
                                LimitPos(k + 1) = ChangeDist1(n) / 1000
                                LimitLoadValue(k + 1) = 1000000
                                TempStore = TempStore + 1
                                ' Exit For ends the search after the single insertion, so the
                                ' change distance cannot match the shifted slot and be inserted
                                ' again.
                                Exit For
                            End If
                        Next
                    End If

                    ' ChangeDist2 is merged after ChangeDist1 is already in the list, so the end
                    ' test against LimitPos(TempStore) uses the count that includes it.
                    If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                        For j = TempStore To 1 Step -1
                            LimitPos(j + 1) = LimitPos(j)
                            LimitLoadValue(j + 1) = LimitLoadValue(j)
                        Next j
                        LimitPos(1) = ChangeDist2(n) / 1000
                        LimitLoadValue(1) = 1000000 * 2
                        TempStore = TempStore + 1
                    ElseIf ChangeDist2(n) / 1000 >= LimitPos(TempStore) Then
                        LimitPos(TempStore + 1) = ChangeDist2(n) / 1000
                        LimitLoadValue(TempStore + 1) = 1000000 * 2
                        TempStore = TempStore + 1
                    Else
                        For k = 1 To TempStore - 1
                            If ChangeDist2(n) / 1000 >= LimitPos(k) And ChangeDist2(n) / 1000 < LimitPos(k + 1) Then
                                For j = TempStore To k + 1 Step -1
                                    LimitPos(j + 1) = LimitPos(j)
                                    LimitLoadValue(j + 1) = LimitLoadValue(j)
                                Next j
                                LimitPos(k + 1) = ChangeDist2(n) / 1000
                                LimitLoadValue(k + 1) = 1000000 * 2
                                TempStore = TempStore + 1
                                Exit For
                            End If
                        Next
                    End If

                End If

                'Return back to the calcs

                MaxLimitsPos = TempStore
                ' The slot past the last entry holds the span length as a closing bound. For
                ' example, with two acting point loads and both change distances, MaxLimitsPos is
                ' 4 and LimitPos(5) holds the span length.
                LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000

                ' When this call is made, LimitPos, LimitLoadValue, MaxLimitsPos, W1C to W3C and
                ' the PosShear values are all set for this span and pattern. The loop below reads
                ' its output from NoofMaxPoints, PosMomPos, DeductPoints and AddPointMom.
                FindMaxPosPoint()

                For k = 1 To NoofMaxPoints
                    x1 = PosMomPos(k)

                    ' Each candidate is evaluated with the formula for its zone. The bounds are
                    ' inclusive, so a point exactly at ChangeDist1 uses the zone 1 formula when
                    ' BandBeam is 0. When BandBeam is non-zero, zone 1 and zone 3 candidates reach
                    ' Continue For and only zone 2 points count. Point loads enter as minus
                    ' DeductPoints(k) times x1 plus AddPointMom(k), the same shape as minus P
                    ' times (x1 - a) expanded.
                    If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)
                        PosShortMoment = PosShortMoment - DeductPoints(k) * x1 + AddPointMom(k)
                    ElseIf x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)
                        PosShortMoment = PosShortMoment - DeductPoints(k) * x1 + AddPointMom(k)
                    ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)
                        PosShortMoment = PosShortMoment - DeductPoints(k) * x1 + AddPointMom(k)
                    Else
                        Continue For
                    End If

                    ' Results within 0.000001 of zero are set to exactly 0, so rounding noise
                    ' cannot register as a tiny positive or negative moment.
                    If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                    ' A new maximum also records this pattern's live-load switch in
                    ' MaxShortTermLiveLoad(n), and under the AS standard only, the position x1.
                    If PosShortMoment > ShortTermPosMom(TRY_Renamed, n) Then
                        ShortTermPosMom(TRY_Renamed, n) = PosShortMoment
                        MaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        If DesignStandard = "AS" Then ShortTermPosMomPostn(TRY_Renamed, n) = x1
                        If PosShortMoment < MinShortTermPosMom(TRY_Renamed, n) Then MinShortTermPosMom(TRY_Renamed, n) = PosShortMoment
                    End If

                    ' MinShortTermPosMom is updated only from these FindMaxPosPoint candidates.
                    ' The end moments, band-beam zone edges, point-load positions and midspan
                    ' value never change it, and it stays 1000 if every candidate was skipped.
                    If PosShortMoment < MinShortTermPosMom(TRY_Renamed, n) Then MinShortTermPosMom(TRY_Renamed, n) = PosShortMoment
                Next k

                ' Without a band beam, the two end moments also compete for the maximum: the
                ' left-end moment at position 0 and the negated right-end moment at the span
                ' length.
                If BandBeam = 0 Then
                    If ShortTermNegMomLHS(TRY_Renamed, n) > ShortTermPosMom(TRY_Renamed, n) Then
                        ShortTermPosMom(TRY_Renamed, n) = ShortTermNegMomLHS(TRY_Renamed, n)
                        MaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        If DesignStandard = "AS" Then ShortTermPosMomPostn(TRY_Renamed, n) = 0
                    End If
                    ' The right-end moment is negated before the comparison, in line with the
                    ' reversed sign it carries in the right-hand formula above.
                    If -ShortTermNegMomRHS(TRY_Renamed, n) > ShortTermPosMom(TRY_Renamed, n) Then
                        ShortTermPosMom(TRY_Renamed, n) = -ShortTermNegMomRHS(TRY_Renamed, n)
                        MaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        If DesignStandard = "AS" Then ShortTermPosMomPostn(TRY_Renamed, n) = SpanLength(n) / 1000
                    End If
                Else
                    ' With a band beam, only the two ends of zone 2 are checked here, at
                    ' ChangeDist1 and at ChangeDist2. Each acting point load lying strictly before
                    ' that position is subtracted.
                    x1 = ChangeDist1(n) / 1000
                    PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)

                    If PointLoadExists Then
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                End If
                            End If
                        Next Ln
                    End If

                    If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                    If PosShortMoment > ShortTermPosMom(TRY_Renamed, n) Then
                        ShortTermPosMom(TRY_Renamed, n) = PosShortMoment
                        MaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        If DesignStandard = "AS" Then ShortTermPosMomPostn(TRY_Renamed, n) = x1
                    End If

                    x1 = ChangeDist2(n) / 1000
                    ' Zone 1 enters at ChangeDist2 as a full block and zone 2 as the quadratic
                    ' over its whole length.
                    PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)

                    If PointLoadExists Then
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                End If
                            End If
                        Next Ln
                    End If

                    If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                    If PosShortMoment > ShortTermPosMom(TRY_Renamed, n) Then
                        ShortTermPosMom(TRY_Renamed, n) = PosShortMoment
                        MaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        If DesignStandard = "AS" Then ShortTermPosMomPostn(TRY_Renamed, n) = x1
                    End If
                End If

                ' The moment directly under every point load is also tried, whatever the load's
                ' class and whatever BandBeam holds. Only acting loads lying strictly to the left
                ' subtract their moment, so the load at x1 itself adds nothing. TempStore is safe
                ' to reuse as the counter because MaxLimitsPos already holds the list count.
                If PointLoadExists Then
                    For TempStore = 1 To NoofPtloadonSpan(n)
                        x1 = PtLPosOnSpan(n, TempStore) / 1000
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 + ShortTermNegMomLHS(TRY_Renamed, n)
                        ' A position exactly at ChangeDist1 takes the zone 1 formula and one
                        ' exactly at ChangeDist2 the zone 2 formula. A position beyond the span
                        ' length matches no branch and keeps only the shear and end-moment terms.
                        If x1 <= ChangeDist1(n) / 1000 Then
                            PosShortMoment = PosShortMoment - W1C * x1 ^ 2 / 2
                        ElseIf x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                            PosShortMoment = PosShortMoment - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                        ElseIf x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                            ' The centroid of the zone 2 block is written as the mean of the two
                            ' change distances, which equals the ChangeDist1 + (ChangeDist2 -
                            ' ChangeDist1) / 2 used in the other full-zone formulas.
                            PosShortMoment = PosShortMoment - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) _
                            - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) _
                            - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                        End If
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                End If
                            End If
                        Next Ln

                        If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                        If PosShortMoment > ShortTermPosMom(TRY_Renamed, n) Then
                            ShortTermPosMom(TRY_Renamed, n) = PosShortMoment
                            MaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                            If DesignStandard = "AS" Then ShortTermPosMomPostn(TRY_Renamed, n) = x1
                        End If
                    Next TempStore
                End If

                ' Under the AS standard, the moment at half the span is stored for every pattern,
                ' without the near-zero rounding and whether or not it is a maximum.
                If DesignStandard = "AS" Then
                    'Store the short term positive moments for deflection control
                    'calculations in deep members
                    x1 = SpanLength(n) / 2 / 1000
                    ' Example: SpanLength 6000, ChangeDist1 1000 and ChangeDist2 5000 put x1 = 3.0
                    ' in zone 2. That gives V*3 - W1C*1.0*2.5 - 2*W2C plus the left-end moment.
                    If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 Then
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)
                    ElseIf x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)
                    ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                        PosShortMoment = ShortTermShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + ShortTermNegMomLHS(TRY_Renamed, n)
                    End If
                    If PointLoadExists Then
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If ShortTermLiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                End If
                            End If
                        Next
                    End If

                    ShortTermMidspanMoment(TRY_Renamed, n) = PosShortMoment
                End If

            Next TRY_Renamed

            'short term values are not limited to min of ULS non prestress (due to slab LL) 
            'and service live/short term live load
            'The moment rotation hinge diagrams need these values

            If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                For TRY_Renamed = 1 To 2 + 1 + NoofSpans - 1
                    W1C = SlabDeadLoad1(n)
                    W2C = SlabDeadLoad2(n)
                    W3C = SlabDeadLoad3(n)

                    ' The live switch for this pass is read from ShortTerm1LiveLoad rather than
                    ' ShortTermLiveLoad, and the imposed load is added unfactored.
                    If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                        'As only for rotation hinge diagrams, factor assumed to be
                        'equal to 1 - avoid having to store another variable
                        W1C = W1C + ImposedLoad(n) * 1
                        W2C = W2C + ImposedLoad(n) * 1
                        W3C = W3C + ImposedLoad(n) * 1
                    End If

                    If n > 1 Then
                        ' This is the same support-section moment as the first pass, but built
                        ' from the ShortTerm1 end moment and shear, with live point loads taken at
                        ' full value.
                        LHSNMoment(n) = ShortTerm1NegMomLHS(TRY_Renamed, n) + ShortTerm1ShearLHS(TRY_Renamed, n) * Asup(n) / 1000
                        If Asup(n) <= ChangeDist1(n) Then
                            LHSNMoment(n) = LHSNMoment(n) - W1C * (Asup(n) / 1000) ^ 2 / 2
                        ElseIf Asup(n) <= ChangeDist2(n) Then
                            LHSNMoment(n) = LHSNMoment(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (Asup(n) / 1000 - ChangeDist1(n) / 1000) ^ 2 / 2
                        Else
                            LHSNMoment(n) = LHSNMoment(n) - W1C * ChangeDist1(n) / 1000 * (Asup(n) / 1000 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (Asup(n) / 1000 - ChangeDist2(n) / 1000) ^ 2 / 2
                        End If

                        If PointLoadExists Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Asup(n) > PtLPosOnSpan(n, Ln) Then LHSNMoment(n) = LHSNMoment(n) - PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                                        If Asup(n) > PtLPosOnSpan(n, Ln) Then LHSNMoment(n) = LHSNMoment(n) - 1 * PTLOnSpan(n, Ln) * (Asup(n) / 1000 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                End If
                            Next
                        End If
                    End If
                    If n < NoofSpans Then
                        ' This is the right-end mirror using ShortTerm1 values, with the same zone
                        ' tests against SpanLength minus each change distance.
                        RHSNMoment(n) = ShortTerm1NegMomRHS(TRY_Renamed, n) - ShortTerm1ShearRHS(TRY_Renamed, n) * Asup(n + 1) / 1000
                        If Asup(n + 1) <= SpanLength(n) - ChangeDist2(n) Then
                            RHSNMoment(n) = RHSNMoment(n) + W3C * (Asup(n + 1) / 1000) ^ 2 / 2
                        ElseIf Asup(n + 1) <= SpanLength(n) - ChangeDist1(n) Then
                            RHSNMoment(n) = RHSNMoment(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) + W2C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000) ^ 2 / 2
                        Else
                            RHSNMoment(n) = RHSNMoment(n) + W3C * (SpanLength(n) - ChangeDist2(n)) / 1000 * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 / 2) + W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist2(n)) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) + W1C * (Asup(n + 1) / 1000 - (SpanLength(n) - ChangeDist1(n)) / 1000) ^ 2 / 2
                        End If

                        If PointLoadExists Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then RHSNMoment(n) = RHSNMoment(n) + PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                                        If Asup(n + 1) > SpanLength(n) - PtLPosOnSpan(n, Ln) Then RHSNMoment(n) = RHSNMoment(n) + 1 * PTLOnSpan(n, Ln) * (Asup(n + 1) / 1000 - (SpanLength(n) - PtLPosOnSpan(n, Ln)) / 1000)
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' The ShortTerm1 support values follow the first-pass rule: they are reset on
                    ' pattern 1 when StartMoving is set, and otherwise the left keeps the minimum
                    ' and the right the maximum.
                    If TRY_Renamed = 1 And n > 1 And StartMoving = True Then MaxSlabDesNegMomShortTerm1LHS(n) = LHSNMoment(n) Else If n > 1 Then If LHSNMoment(n) < MaxSlabDesNegMomShortTerm1LHS(n) Then MaxSlabDesNegMomShortTerm1LHS(n) = LHSNMoment(n)
                    If TRY_Renamed = 1 And n < NoofSpans And StartMoving = True Then MaxSlabDesNegMomShortTerm1RHS(n) = RHSNMoment(n) Else If n < NoofSpans Then If RHSNMoment(n) > MaxSlabDesNegMomShortTerm1RHS(n) Then MaxSlabDesNegMomShortTerm1RHS(n) = RHSNMoment(n)
                    ShortTerm1PosMom(TRY_Renamed, n) = -1000
                    MinShortTerm1PosMom(TRY_Renamed, n) = 1000
                    ' The shear intercepts are rebuilt from ShortTerm1ShearLHS before
                    ' FindMaxPosPoint runs again, replacing the first-pass values still held in
                    ' these shared variables.
                    PosShear1 = ShortTerm1ShearLHS(TRY_Renamed, n)
                    PosShear2 = ShortTerm1ShearLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                    PosShear3 = ShortTerm1ShearLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000

                    '*******************************************************
                    'Get Positions of points of maximum positive moments
                    '*******************************************************

                    TempStore = 0
                    ' LimitPos is rebuilt from scratch for this pass: TempStore was reset to 0, so
                    ' earlier entries are overwritten rather than merged, and acting live loads
                    ' keep their unfactored value.
                    If PointLoadExists Then
                        'Locate position of first point
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTerm1LiveLoad(TRY_Renamed, n) = 1) Then
                                i = Ln
                                Exit For
                            End If
                        Next Ln

                        'find position of the first displacement
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTerm1LiveLoad(TRY_Renamed, n) = 1) Then
                                If Ln = 1 Or Ln = i Then
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                                        LimitLoadValue(1) = 1 * PTLOnSpan(n, Ln)
                                    End If
                                    TempStore = 1
                                ElseIf LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                    For k = TempStore To 1 Step -1
                                        LimitPos(k + 1) = LimitPos(k)
                                        LimitLoadValue(k + 1) = LimitLoadValue(k)
                                    Next k
                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                                        LimitLoadValue(1) = 1 * PTLOnSpan(n, Ln)
                                    End If
                                    TempStore = TempStore + 1
                                ElseIf LimitPos(TempStore) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                    LimitPos(TempStore + 1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(TempStore + 1) = PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                                        LimitLoadValue(TempStore + 1) = 1 * PTLOnSpan(n, Ln)
                                    End If
                                    TempStore = TempStore + 1
                                Else
                                    For k = 1 To TempStore - 1
                                        If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(k) And PtLPosOnSpan(n, Ln) / 1000 < LimitPos(k + 1) Then
                                            For j = TempStore To k + 1 Step -1
                                                LimitPos(j + 1) = LimitPos(j)
                                                LimitLoadValue(j + 1) = LimitLoadValue(j)
                                            Next j
                                            LimitPos(k + 1) = PtLPosOnSpan(n, Ln) / 1000
                                            LimitLoadValue(k + 1) = PTLOnSpan(n, Ln)
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then
                                                LimitLoadValue(k + 1) = 1 * PTLOnSpan(n, Ln)
                                            End If
                                            TempStore = TempStore + 1
                                            ' As in the first pass, the jump ends the search once
                                            ' the load is placed, so it cannot be inserted twice.
                                            GoTo LimitsCatOK2
                                        End If
                                    Next k
                                End If
                            End If
LimitsCatOK2:
                        Next Ln
                    End If

                    '*******************************************************

                    If TempStore = 0 Then
                        LimitPos(1) = ChangeDist1(n) / 1000
                        LimitLoadValue(1) = 1000000
                        LimitLoadValue(2) = 1000000 * 2
                        LimitPos(2) = ChangeDist2(n) / 1000
                        TempStore = 2
                    Else
                        If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                            For j = TempStore To 1 Step -1
                                LimitPos(j + 1) = LimitPos(j)
                                LimitLoadValue(j + 1) = LimitLoadValue(j)
                            Next j
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            TempStore = TempStore + 1
                        ElseIf ChangeDist1(n) / 1000 >= LimitPos(TempStore) Then
                            LimitPos(TempStore + 1) = ChangeDist1(n) / 1000
                            LimitLoadValue(TempStore + 1) = 1000000
                            TempStore = TempStore + 1
                        Else
                            For k = 1 To TempStore - 1
                                If ChangeDist1(n) / 1000 >= LimitPos(k) And ChangeDist1(n) / 1000 < LimitPos(k + 1) Then
                                    For j = TempStore To k + 1 Step -1
                                        LimitPos(j + 1) = LimitPos(j)
                                        LimitLoadValue(j + 1) = LimitLoadValue(j)
                                    Next j
                                    LimitPos(k + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(k + 1) = 1000000
                                    TempStore = TempStore + 1
                                    Exit For
                                End If
                            Next
                        End If

                        If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                            For j = TempStore To 1 Step -1
                                LimitPos(j + 1) = LimitPos(j)
                                LimitLoadValue(j + 1) = LimitLoadValue(j)
                            Next j
                            LimitPos(1) = ChangeDist2(n) / 1000
                            LimitLoadValue(1) = 1000000 * 2
                            TempStore = TempStore + 1
                        ElseIf ChangeDist2(n) / 1000 >= LimitPos(TempStore) Then
                            LimitPos(TempStore + 1) = ChangeDist2(n) / 1000
                            LimitLoadValue(TempStore + 1) = 1000000 * 2
                            TempStore = TempStore + 1
                        Else
                            For k = 1 To TempStore - 1
                                If ChangeDist2(n) / 1000 >= LimitPos(k) And ChangeDist2(n) / 1000 < LimitPos(k + 1) Then
                                    For j = TempStore To k + 1 Step -1
                                        LimitPos(j + 1) = LimitPos(j)
                                        LimitLoadValue(j + 1) = LimitLoadValue(j)
                                    Next j
                                    LimitPos(k + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(k + 1) = 1000000 * 2
                                    TempStore = TempStore + 1
                                    Exit For
                                End If
                            Next
                        End If

                    End If

                    'Return back to the calcs

                    MaxLimitsPos = TempStore
                    ' This sets the closing bound for this pass before FindMaxPosPoint runs on the
                    ' ShortTerm1 data.
                    LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000

                    FindMaxPosPoint()

                    For k = 1 To NoofMaxPoints
                        x1 = PosMomPos(k)

                        ' Candidates are handled as in the first pass: zone bounds are inclusive,
                        ' only zone 2 counts when BandBeam is non-zero, and the point-load terms
                        ' come from DeductPoints and AddPointMom.
                        If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                            PosShortMoment = PosShortMoment - DeductPoints(k) * x1 + AddPointMom(k)
                        ElseIf x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                            PosShortMoment = PosShortMoment - DeductPoints(k) * x1 + AddPointMom(k)
                        ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                            PosShortMoment = PosShortMoment - DeductPoints(k) * x1 + AddPointMom(k)
                        Else
                            Continue For
                        End If

                        If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                        If PosShortMoment > ShortTerm1PosMom(TRY_Renamed, n) Then
                            ShortTerm1PosMom(TRY_Renamed, n) = PosShortMoment
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                            If DesignStandard = "AS" Then ShortTerm1PosMomPostn(TRY_Renamed, n) = x1
                            If PosShortMoment < MinShortTerm1PosMom(TRY_Renamed, n) Then MinShortTerm1PosMom(TRY_Renamed, n) = PosShortMoment
                        End If
                        ' Minimum tracking for this pass also uses only the FindMaxPosPoint
                        ' candidates.
                        If PosShortMoment < MinShortTerm1PosMom(TRY_Renamed, n) Then MinShortTerm1PosMom(TRY_Renamed, n) = PosShortMoment
                    Next k

                    ' The end moments compete only without a band beam, with the right-end value
                    ' negated and placed at the span length.
                    If BandBeam = 0 Then
                        If ShortTerm1NegMomLHS(TRY_Renamed, n) > ShortTerm1PosMom(TRY_Renamed, n) Then
                            ShortTerm1PosMom(TRY_Renamed, n) = ShortTerm1NegMomLHS(TRY_Renamed, n)
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                            If DesignStandard = "AS" Then ShortTerm1PosMomPostn(TRY_Renamed, n) = 0
                        End If
                        If -ShortTerm1NegMomRHS(TRY_Renamed, n) > ShortTerm1PosMom(TRY_Renamed, n) Then
                            ShortTerm1PosMom(TRY_Renamed, n) = -ShortTerm1NegMomRHS(TRY_Renamed, n)
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                            If DesignStandard = "AS" Then ShortTerm1PosMomPostn(TRY_Renamed, n) = SpanLength(n) / 1000
                        End If
                    Else
                        ' The band-beam branch checks only the two ends of zone 2, with acting
                        ' loads to the left taken at full value.
                        x1 = ChangeDist1(n) / 1000
                        PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)

                        If PointLoadExists Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - 1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                End If
                            Next Ln
                        End If

                        If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                        If PosShortMoment > ShortTerm1PosMom(TRY_Renamed, n) Then
                            ShortTerm1PosMom(TRY_Renamed, n) = PosShortMoment
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                            If DesignStandard = "AS" Then ShortTerm1PosMomPostn(TRY_Renamed, n) = x1
                        End If

                        x1 = ChangeDist2(n) / 1000
                        PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)

                        If PointLoadExists Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - 1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                End If
                            Next Ln
                        End If

                        If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                        If PosShortMoment > ShortTerm1PosMom(TRY_Renamed, n) Then
                            ShortTerm1PosMom(TRY_Renamed, n) = PosShortMoment
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                            If DesignStandard = "AS" Then ShortTerm1PosMomPostn(TRY_Renamed, n) = x1
                        End If
                    End If

                    ' The moment under every point load is tried again for this pass, with acting
                    ' live loads taken at full value.
                    If PointLoadExists Then
                        For TempStore = 1 To NoofPtloadonSpan(n)
                            x1 = PtLPosOnSpan(n, TempStore) / 1000
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                            If x1 <= ChangeDist1(n) / 1000 Then
                                PosShortMoment = PosShortMoment - W1C * x1 ^ 2 / 2
                            ElseIf x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                PosShortMoment = PosShortMoment - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                            ElseIf x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                                PosShortMoment = PosShortMoment - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) _
                                - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) _
                                - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                            End If
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - 1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                End If
                            Next Ln

                            If PosShortMoment < 0.000001 And PosShortMoment > -0.000001 Then PosShortMoment = 0

                            If PosShortMoment > ShortTerm1PosMom(TRY_Renamed, n) Then
                                ShortTerm1PosMom(TRY_Renamed, n) = PosShortMoment
                                MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                                If DesignStandard = "AS" Then ShortTerm1PosMomPostn(TRY_Renamed, n) = x1
                            End If
                        Next TempStore
                    End If

                    ' The AS half-span moment for this pass goes to ShortTerm1MidspanMoment, again
                    ' without near-zero rounding.
                    If DesignStandard = "AS" Then
                        'Store the short term positive moments for deflection control
                        'calculations in deep members
                        x1 = SpanLength(n) / 2 / 1000
                        If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 Then
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * x1 ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                        ElseIf x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                        ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                            PosShortMoment = ShortTerm1ShearLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + ShortTerm1NegMomLHS(TRY_Renamed, n)
                        End If
                        If PointLoadExists Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        PosShortMoment = PosShortMoment - PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If ShortTerm1LiveLoad(TRY_Renamed, n) = 1 Then PosShortMoment = PosShortMoment - 1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                    End If
                                End If
                            Next
                        End If

                        ShortTerm1MidspanMoment(TRY_Renamed, n) = PosShortMoment
                    End If

                Next TRY_Renamed
            End If

        Next n

        ' Exiting here keeps normal completion from falling into the error handler.
        Exit Sub
error_handler:
        ' ErrorToString(Err.Number) returns the message text for the error number, so this
        ' compares wording. An error whose message reads "Cancel was selected." ends the routine
        ' quietly; any other error shows its message and then calls SaveProject. In both cases the
        ' arrays hold results only up to the span and pattern reached.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        Call SaveProject()

    End Sub

End Module
