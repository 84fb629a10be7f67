' Works out fire-condition support capacities, sagging moments and bottom reinforcement for every
' span of a continuous slab, reading and writing only module-level arrays. FireDesignAS first
' turns the hogging steel at each span's two supports into steel areas, then for each span in
' ascending order balances the heated steel force against a stack of heated concrete strips to get
' the support capacities Nim and Mim. An end span whose outer support has zero width is treated as
' a cantilever, and its steel is raised in steps until the capacity covers the factored cantilever
' moment. A span supported at both ends then gets its peak sagging moment between those support
' moments, and the bottom steel AstPosFire needed to carry it. Values set while one span is
' processed, such as FirstMomSD, SecondMomSD and maxsecond, are read by later spans, so the span
' order matters.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Module CompositeCalculations
    ''' <summary>
    ''' Takes no arguments; callers must fill the span, load and reinforcement arrays and
    ''' FireResPeriod first, then read AstPosFire, SaveAstPosFire, SavePosMomFire, SaveMomFireLHS
    ''' and SaveMomFireRHS afterwards. A failed check sets AstPosFire(n) to -1000, shows a message
    ''' and returns at once. Because AstPosFire is zeroed for every span near the start, spans after
    ''' a failure are left at zero rather than holding values from an earlier run.
    ''' </summary>
    Private Sub FireDesignAS()
        Dim kys, kc, kpsY, ConcLayPrev, XPos, FirstMomSD, SecondMomSD, maxfirst, maxsecond As Single
        Dim MovLnL, MovLnR As Short
        ' BandWidth1 and BandWidth2 hold the unfactored and factored cantilever moments for the
        ' load position being tried. They are reset to x2 and x1 after each position so that each
        ' position adds only its own point loads.
        Dim BandWidth1, BandWidth2 As Single
        Dim c, d, e, f, Ysp, Ype, kcSum, Est, Esh, Multiplier As Single
        Dim ESR1, ESR2 As Double
        Dim ESR3, ESR4, ECr, ECt, x As Single
        Dim ConcLay1, ConcLay2, ECc1, ECc2, ConcLayNext, Compdist, Compdist2 As Single
        Dim SigmaResSumLow, SigmaResSumHigh, ECrSum, ECtSum, Tsr, Tst, Nim, Mim As Single
        Dim m As Short
        Dim W1n, W2n, W3n, w1Fire, w2Fire, w3Fire As Single
        ' FireMom is indexed 1 to NoofSpans, so this bound of 10 caps the number of spans; the two
        ' support-steel arrays below have the same bound.
        Dim FireMom(10) As Single
        Dim dtemp, NeutralH As Single
        ' NegReoASreq(n) is the hogging steel area at the left support of span n and
        ' NegReoASreqRHS(n) is the area at its right support. For a cantilever span, one of them
        ' grows by 20 after each failed capacity check.
        Dim NegReoASreq(10) As Single
        Dim NegReoASreqRHS(10) As Single
        ' A runtime error that isn't handled where it happens, including one inside PTLocation,
        ' FindTemperature or the max-point helpers, lands in HandleError at the end of this
        ' routine.
        On Error GoTo HandleError
        Dim lowY, FireRed As Short
        Dim DistY, DistZ, DistX As Single
        Dim i, j, k As Short
        Dim MovPositions As Short
        Dim Solving As Boolean
        Dim xFire As Single

        ' FireRed is a 0 or 1 multiplier that decides whether the ASecNeg and ASecPos areas count
        ' in the fire checks. A "Normal" mesh always counts; under the "Amended" standard it
        ' counts only when ShrinkReoFire is 1; in every other case it counts. The bottom-steel
        ' branch further down reassigns it, and that new value then carries into the later spans
        ' processed in the same run.
        If DuctileMesh = "Normal" Then
            FireRed = 1
        ElseIf Standard = "Amended" Then

            If ShrinkReoFire = 1 Then
                FireRed = 1
            Else
                FireRed = 0
            End If
        Else
            FireRed = 1
        End If


        ' This pass sets the support steel areas for every span before any span is designed,
        ' because the balance loop needs both supports of a span at once. Support n is the left
        ' end of span n and support n + 1 is its right end, so the support-indexed arrays are read
        ' at n and n + 1.
        For n = 1 To NoofSpans
            AstPosFire(n) = 0
            SaveAstPosFire(n) = 0
            If NegReoArea(n) > 0 Then
                ' When a bar area is given, the ASecNeg area is added after scaling by
                ' 500/NegReoStrength. For example, 200 at strength 500 adds 200, while at strength
                ' 250 it adds 400.
                NegReoASreq(n) = NegReoArea(n) + ASecNeg(n) * FireRed * 500 / NegReoStrength(n)
            Else
                ' Without a given bar area, the required area AstnegLHS is the starting point. For
                ' a "Low" mesh, the mesh share is taken out under the listed conditions and put
                ' back when ShrinkReoFire is 1, so when both apply the area ends up unchanged.
                NegReoASreq(n) = AstnegLHS(n)
                If DuctileMesh = "Low" And NegReoStrength(n) > 0 Then
                    If MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1) Or Standard = "Current" Then
                        NegReoASreq(n) = AstnegLHS(n) - ASecNeg(n) * 500 / NegReoStrength(n)

                    End If
                    If ShrinkReoFire = 1 Then
                        NegReoASreq(n) = NegReoASreq(n) + ASecNeg(n) * 500 / NegReoStrength(n)
                    End If
                ElseIf DuctileMesh = "Normal" And NegReoStrength(n) > 0 Then
                    ' For a "Normal" mesh the area is raised to at least the strength-scaled mesh
                    ' area, so the mesh alone can set the minimum.
                    If ASecNeg(n) * 500 / NegReoStrength(n) > NegReoASreq(n) Then NegReoASreq(n) = ASecNeg(n) * 500 / NegReoStrength(n)
                End If

            End If



            ' The right support repeats the left-support rules with the next support's area and
            ' strength, while ASecNeg stays indexed by the span.
            If NegReoArea(n + 1) > 0 Then
                NegReoASreqRHS(n) = NegReoArea(n + 1) + ASecNeg(n) * FireRed * 500 / NegReoStrength(n + 1)
            Else
                NegReoASreqRHS(n) = AstnegRHS(n)
                If DuctileMesh = "Low" And NegReoStrength(n + 1) > 0 Then
                    If MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1) Or Standard = "Current" Then
                        NegReoASreqRHS(n) = AstnegRHS(n) - ASecNeg(n) * 500 / NegReoStrength(n + 1)
                    End If
                    If ShrinkReoFire = 1 Then
                        NegReoASreqRHS(n) = NegReoASreqRHS(n) + ASecNeg(n) * 500 / NegReoStrength(n + 1)
                    End If

                ElseIf DuctileMesh = "Normal" And NegReoStrength(n + 1) > 0 Then
                    If ASecNeg(n) * 500 / NegReoStrength(n + 1) > NegReoASreqRHS(n) Then NegReoASreqRHS(n) = ASecNeg(n) * 500 / NegReoStrength(n + 1)
                End If

            End If
        Next n
        ' FireDist and Temp form a 14-entry table matched by index. Each later FindTemperature
        ' call reads Layer and leaves its answer in Temperature.
        FireDist(1) = 0
        FireDist(2) = 10
        FireDist(3) = 20
        FireDist(4) = 30
        FireDist(5) = 40
        FireDist(6) = 60
        FireDist(7) = 70
        FireDist(8) = 80
        FireDist(9) = 90
        FireDist(10) = 100
        FireDist(11) = 110
        FireDist(12) = 120
        FireDist(13) = 170
        FireDist(14) = 300

        ' Only periods of 60, 90, 120, 180 and 240 fill Temp. Any other FireResPeriod leaves the
        ' table holding whatever it held before this call.
        If FireResPeriod = 60 Then
            Temp(1) = 925
            Temp(2) = 679
            Temp(3) = 496
            Temp(4) = 364
            Temp(5) = 273
            Temp(6) = 173
            Temp(7) = 148
            Temp(8) = 132
            Temp(9) = 121
            Temp(10) = 110
            Temp(11) = 98
            Temp(12) = 85
            Temp(13) = 60
            Temp(14) = 30

        End If
        If FireResPeriod = 90 Then
            Temp(1) = 986
            Temp(2) = 790
            Temp(3) = 631
            Temp(4) = 505
            Temp(5) = 406
            Temp(6) = 267
            Temp(7) = 220
            Temp(8) = 183
            Temp(9) = 154
            Temp(10) = 131
            Temp(11) = 112
            Temp(12) = 96
            Temp(13) = 76
            Temp(14) = 40
        End If
        If FireResPeriod = 120 Then
            Temp(1) = 1029
            Temp(2) = 838
            Temp(3) = 691
            Temp(4) = 578
            Temp(5) = 491
            Temp(6) = 367
            Temp(7) = 319
            Temp(8) = 275
            Temp(9) = 233
            Temp(10) = 192
            Temp(11) = 152
            Temp(12) = 114
            Temp(13) = 88
            Temp(14) = 50

        End If
        If FireResPeriod = 180 Then
            Temp(1) = 1090
            Temp(2) = 948
            Temp(3) = 823
            Temp(4) = 712
            Temp(5) = 616
            Temp(6) = 462
            Temp(7) = 401
            Temp(8) = 349
            Temp(9) = 305
            Temp(10) = 269
            Temp(11) = 238
            Temp(12) = 211
            Temp(13) = 105
            Temp(14) = 70

        End If
        If FireResPeriod = 240 Then
            Temp(1) = 1133
            Temp(2) = 993
            Temp(3) = 871
            Temp(4) = 765
            Temp(5) = 675
            Temp(6) = 534
            Temp(7) = 480
            Temp(8) = 434
            Temp(9) = 395
            Temp(10) = 363
            Temp(11) = 333
            Temp(12) = 307
            Temp(13) = 153
            Temp(14) = 80
        End If
        If FireResPeriod = 60 Then
            Multiplier = 0
        End If
        If FireResPeriod = 90 Then
            Multiplier = 7.5
        End If
        If FireResPeriod = 120 Then
            Multiplier = 10
        End If
        If FireResPeriod = 180 Then
            Multiplier = 12.5
        End If
        If FireResPeriod = 240 Then
            Multiplier = 17.5
        End If

        ' FireMom must start at zero because the sagging search below only replaces it with a
        ' larger candidate, and a span with no positive candidate keeps the zero and gets no
        ' bottom steel.
        For n = 1 To NoofSpans
            FireMom(n) = 0

            AstPosFire(n) = 0
        Next n

        For n = 1 To NoofSpans

            ' In the balance loop, c and e (d and f for the right support) only decide when that
            ' loop stops. Starting c at a tenth of the depth and e at the full depth makes the gap
            ' between them large, which forces at least one pass.
            c = SlabDepth(n) / 10
            d = SlabDepth(n) / 10
            e = SlabDepth(n)
            f = SlabDepth(n)

            m = 0
            Nim = 0
            Mim = 0
            j = 0
            ' These are the factored loads for the three zones of the span, which are split at
            ' ChangeDist1 and ChangeDist2: 1.1 times the dead load plus CombFac times the imposed
            ' load. The factors are the same in all three zones.
            W1n = 1.1 * SlabDeadLoad1(n) + CombFac(n) * ImposedLoad(n)
            W2n = 1.1 * SlabDeadLoad2(n) + CombFac(n) * ImposedLoad(n)
            W3n = 1.1 * SlabDeadLoad3(n) + CombFac(n) * ImposedLoad(n)
            'Determine LHS and RHS sagging moments, maximum of dead and live load only, no partial spans
            If n = 1 Or n = NoofSpans - 1 Then
                ' A zero-width outer support makes the end span a cantilever. The last span's
                ' cantilever moments are worked out while span NoofSpans - 1 is processed, one
                ' step early, so that its adjacent span can use them before the last span's own
                ' check.
                If n = 1 And SupportWidth(n) = 0 Or (n = NoofSpans - 1 And SupportWidth(n + 2) = 0) Then
                    If n = 1 And SupportWidth(n) = 0 Then

                        ' x1 is the factored moment of the three zones about the far end of span
                        ' 1. Each zone's load times its length is multiplied by the distance from
                        ' the zone's centre to the span end. With all loads at 10, ChangeDist1
                        ' 1000, ChangeDist2 2000 and span 3000, the terms are 25 + 15 + 5 = 45,
                        ' which equals 10 × 3²/2.
                        x1 = W1n * ChangeDist1(n) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 / 2) + W2n * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) - ChangeDist1(n)) / 2 / 1000) + W3n * ((SpanLength(n) / 1000 - ChangeDist2(n) / 1000) ^ 2) / 2

                        ' x2 is the same moment using unfactored dead loads only. Together with x1
                        ' it gives two envelopes: BandWidth1/FirstMomSD from x2 and
                        ' BandWidth2/maxfirst from x1.
                        x2 = SlabDeadLoad1(n) * ChangeDist1(n) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 / 2) + SlabDeadLoad2(n) * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) - ChangeDist1(n)) / 2 / 1000) + SlabDeadLoad3(n) * ((SpanLength(n) / 1000 - ChangeDist2(n) / 1000) ^ 2) / 2

                    End If
                    If (n = NoofSpans - 1) And (SupportWidth(n + 2) = 0) Then

                        ' For the last span, the lever arms are measured from its start, so the
                        ' moment is taken about the inner support and the free end lies at
                        ' SpanLength.
                        x1 = (1.1 * SlabDeadLoad3(n + 1) + CombFac(n + 1) * ImposedLoad(n + 1)) * (SpanLength(n + 1) / 1000 - ChangeDist2(n + 1) / 1000) * (SpanLength(n + 1) / 1000 - (SpanLength(n + 1) / 1000 - ChangeDist2(n + 1) / 1000) / 2) + (1.1 * SlabDeadLoad2(n + 1) + CombFac(n + 1) * ImposedLoad(n + 1)) * (ChangeDist2(n + 1) - ChangeDist1(n + 1)) / 1000 * (ChangeDist1(n + 1) / 1000 + (ChangeDist2(n + 1) - ChangeDist1(n + 1)) / 2 / 1000) + (1.1 * SlabDeadLoad1(n + 1) + CombFac(n + 1) * ImposedLoad(n + 1)) * ChangeDist1(n + 1) / 1000 * (ChangeDist1(n + 1) / 1000) / 2

                        x2 = SlabDeadLoad3(n + 1) * (SpanLength(n + 1) / 1000 - ChangeDist2(n + 1) / 1000) * (SpanLength(n + 1) / 1000 - (SpanLength(n + 1) / 1000 - ChangeDist2(n + 1) / 1000) / 2) + SlabDeadLoad2(n + 1) * (ChangeDist2(n + 1) - ChangeDist1(n + 1)) / 1000 * (ChangeDist1(n + 1) / 1000 + (ChangeDist2(n + 1) - ChangeDist1(n + 1)) / 2 / 1000) + SlabDeadLoad1(n + 1) * ChangeDist1(n + 1) / 1000 * (ChangeDist1(n + 1) / 1000) / 2

                    End If
                    BandWidth1 = x2
                    BandWidth2 = x1

                    ' With point loads present, every analysis position of the moving load is
                    ' tried and the largest cantilever moments are kept. Positions run from j = 0
                    ' to MovPositions inclusive.
                    If PointLoadExists = True Then
                        TryBendingShear = 1
                        StartMoving = True
                        EndMoving = False
                        j = 0
                        If NoofMovLds = 0 Then

                            EndMoving = True
                        End If
                        MovPositions = 0
                        If NoofMovLds > 0 Then

                            ' A wheel load is tried twice, once in each orientation, which gives
                            ' MovLdAnalPos × 2 + 1 positions. If several loads are flagged as
                            ' moving, the last one in index order sets MovPositions, MovLnL and
                            ' MovLnR.
                            For i = 1 To NoofPointloads
                                If MovingLoad(i) Then
                                    If Wheel(i) = False Then
                                        MovPositions = MovLdAnalPos(i)
                                    Else
                                        MovPositions = MovLdAnalPos(i) * 2 + 1
                                    End If
                                    MovLnL = MovLdAnalPos(i)
                                    MovLnR = i
                                End If
                            Next i
                        End If

                        ' Example: a wheel load with MovLdAnalPos 4 gives MovPositions 9. Then j =
                        ' 0 uses the start points, j = 1 to 4 step along the first orientation,
                        ' and j = 5 to 9 step along the swapped orientation starting again from
                        ' StartPoint.
                        Do While j <= MovPositions

                            ' For span 1 with no moving loads, PTLocation runs once here. For
                            ' later spans with no moving loads it isn't called, so the per-span
                            ' point-load arrays are read as they stand.
                            If n = 1 And NoofMovLds = 0 Then

                                PTLocation()
                            Else
                                If NoofMovLds > 0 Then

                                    If j = 0 Then
                                        For Ln = 1 To NoofPointloads
                                            If MovingLoad(Ln) Then
                                                PA(Ln) = StartPoint(Ln)
                                            End If
                                            If Wheel(Ln) Then
                                                ThisWheelSpacing = WheelWidth(Ln)
                                                ThisWheelLength = WheelLength(Ln)
                                            End If

                                        Next Ln
                                    Else
                                        StartMoving = False
                                        If j < MovLnL + 1 Then
                                            ' The load moves in MovLdAnalPos equal steps over the
                                            ' track length minus the wheel spacing. With start 0,
                                            ' end 5000, spacing 1000 and 4 steps, j = 1 to 4 gives
                                            ' 1000, 2000, 3000 and 4000.
                                            PA(MovLnR) = StartPoint(MovLnR) + (EndPoint(MovLnR) - StartPoint(MovLnR) - ThisWheelSpacing) / MovLdAnalPos(MovLnR) * j
                                        Else
                                            ' The first position of the second pass swaps the
                                            ' spacing and length. The offset j − MovLnL − 1 then
                                            ' counts from zero again, so this pass restarts at
                                            ' StartPoint.
                                            If j = MovLnL + 1 Then
                                                ThisWheelSpacing = WheelLength(MovLnR)   'For wheel loads then this is the length of the load as the orientation has to be changed
                                                ThisWheelLength = WheelWidth(MovLnR)
                                            End If
                                            PA(MovLnR) = StartPoint(MovLnR) + (EndPoint(MovLnR) - StartPoint(MovLnR) - ThisWheelSpacing) / MovLdAnalPos(MovLnR) * (j - MovLnL - 1)

                                        End If

                                    End If
                                    PTLocation()
                                End If
                            End If
                            ' Point loads on the cantilever add their load times their distance to
                            ' the support: SpanLength − position for span 1, and the position
                            ' itself for the last span. Dead loads go into both moments, factored
                            ' by 1.1 in BandWidth2; live loads go into BandWidth2 only, factored
                            ' by CombFac. Loads of any other class are ignored.
                            If n = 1 And SupportWidth(n) = 0 Then
                                For Ln = 1 To NoofPtloadonSpan(1)
                                    If LoadClass(PtLdNo(1, Ln)) = "Dead" Then

                                        BandWidth2 = BandWidth2 + 1.1 * PTLOnSpan(1, Ln) * (SpanLength(1) - PtLPosOnSpan(1, Ln)) / 1000
                                        BandWidth1 = BandWidth1 + PTLOnSpan(1, Ln) * (SpanLength(1) - PtLPosOnSpan(1, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(1, Ln)) = "Live" Then
                                        BandWidth2 = BandWidth2 + CombFac(1) * PTLOnSpan(1, Ln) * (SpanLength(1) - PtLPosOnSpan(1, Ln)) / 1000

                                    End If

                                Next Ln
                            ElseIf n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then
                                For Ln = 1 To NoofPtloadonSpan(NoofSpans)
                                    If LoadClass(PtLdNo(NoofSpans, Ln)) = "Dead" Then


                                        BandWidth2 = BandWidth2 + 1.1 * PTLOnSpan(NoofSpans, Ln) * PtLPosOnSpan(NoofSpans, Ln) / 1000
                                        BandWidth1 = BandWidth1 + PTLOnSpan(NoofSpans, Ln) * PtLPosOnSpan(NoofSpans, Ln) / 1000
                                    ElseIf LoadClass(PtLdNo(NoofSpans, Ln)) = "Live" Then
                                        BandWidth2 = BandWidth2 + CombFac(NoofSpans) * PTLOnSpan(NoofSpans, Ln) * PtLPosOnSpan(NoofSpans, Ln) / 1000


                                    End If
                                Next Ln
                            End If

                            ' The first position sets the envelopes and later positions only raise
                            ' them, so FirstMomSD/SecondMomSD end up as the largest unfactored
                            ' moments and maxfirst/maxsecond as the largest factored moments.
                            If j = 0 Then
                                If n = 1 And SupportWidth(n) = 0 Then
                                    FirstMomSD = BandWidth1
                                    maxfirst = BandWidth2
                                End If
                                If n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then
                                    SecondMomSD = BandWidth1
                                    maxsecond = BandWidth2
                                End If
                            Else
                                If n = 1 And SupportWidth(n) = 0 Then
                                    If FirstMomSD < BandWidth1 Then FirstMomSD = BandWidth1

                                    If maxfirst < BandWidth2 Then maxfirst = BandWidth2

                                ElseIf n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then
                                    If SecondMomSD < BandWidth1 Then SecondMomSD = BandWidth1

                                    If maxsecond < BandWidth2 Then maxsecond = BandWidth2

                                End If

                            End If
                            j = j + 1
                            BandWidth1 = x2
                            BandWidth2 = x1
                        Loop

                    Else
                        ' Without point loads the factored distributed moment x1 becomes the
                        ' target directly. The unfactored envelope is set after the solve, when
                        ' Mim is known.
                        If n = 1 Then
                            maxfirst = x1
                        End If
                        If n = NoofSpans - 1 Then
                            maxsecond = x1
                        End If

                    End If

                End If
            End If

            '===================================================================

            Solving = True
            ' The outer loop repeats the whole force balance only when a cantilever span's
            ' capacity falls short and steel has been added. Every other span passes through once.
            Do While Solving

                ' Each side keeps going while it has steel and its stop test is still open; m caps
                ' the passes at 10000 in total. The sums inside depend on the steel force and the
                ' strip temperatures, not on c, d, e or f.
                Do While (NegReoASreq(n) > 0 And Abs(e - c) > 0.0001 And m < 10000) Or (NegReoASreqRHS(n) > 0 And Abs(f - d) > 0.0001 And m < 10000)
                    m = m + 1
                    SigmaResSumLow = 0
                    SigmaResSumHigh = 0
                    ECrSum = 0
                    ECtSum = 0
                    If e < SlabDepth(n) Then c = e
                    If f < SlabDepth(n) Then d = f
                    ESR1 = NegReoStrength(n) / ESteel
                    ESR2 = NegReoStrength(n + 1) / ESteel
                    ' ESR3 and ESR4 start as the cold steel forces. When a side has steel, the
                    ' heated value replaces them further down; a side with zero area gives a zero
                    ' force, which switches its strip summing off.
                    ESR3 = NegReoStrength(n) * NegReoASreq(n)
                    ESR4 = NegReoStrength(n + 1) * NegReoASreqRHS(n)
                    If NegReoASreq(n) > 0 Then
                        ' Layer is set to the support steel position, and FindTemperature then
                        ' gives the steel temperature in Temperature. Layer and SlabDepth −
                        ' NegReoCentre are measured on the same axis as the concrete strips below.
                        Layer = SlabDepth(n) - NegReoCentre(n)
                        FindTemperature()
                        ' kys is 1 up to 350 and falls linearly to 0.1 at 700 and to 0 at 1000;
                        ' the two slopes meet at 700. For example, a temperature of 500 gives (665
                        ' − 450)/350 = 0.614.
                        If Temperature <= 350 Then
                            kys = 1
                        ElseIf Temperature >= 1000 Then
                            kys = 0
                        ElseIf (Temperature > 350) And (Temperature <= 700) Then
                            kys = (665 - 0.9 * Temperature) / 350
                        ElseIf (Temperature > 700) And (Temperature <= 1000) Then
                            kys = (100 - 0.1 * Temperature) / 300

                        End If
                        ' kpsY is 1 up to 100 and falls linearly, reaching about 0.106 from both
                        ' sides at 683.3 and 0 at 1000.
                        If Temperature <= 100 Then
                            kpsY = 1
                        ElseIf Temperature >= 1000 Then
                            kpsY = 0
                        ElseIf (Temperature > 100) And (Temperature <= 683.3) Then
                            kpsY = (692 - 0.92 * Temperature) / (600)
                        ElseIf (Temperature > 683.3) And (Temperature <= 1000) Then
                            kpsY = (100 - 0.1 * Temperature) / (300)
                        End If
                        Ysp = kys * NegReoStrength(n)
                        Est = kpsY * ESteel
                        ECr = kys / kpsY
                        ' The heated steel force is the area times the reduced yield. For example,
                        ' an area of 400 at strength 500 with kys 0.614 gives 122800.
                        ESR3 = NegReoASreq(n) * Ysp

                    End If
                    If NegReoASreqRHS(n) > 0 Then
                        Layer = SlabDepth(n) - NegReoCentre(n + 1)
                        FindTemperature()
                        ' The right support repeats the same factors at its own steel position.
                        ' Layer is overwritten straight after by the strip loop.
                        If Temperature <= 350 Then
                            kys = 1
                        ElseIf Temperature >= 1000 Then
                            kys = 0
                        ElseIf (Temperature > 350) And (Temperature <= 700) Then
                            kys = (665 - 0.9 * Temperature) / 350
                        ElseIf (Temperature > 700) And (Temperature <= 1000) Then
                            kys = (100 - 0.1 * Temperature) / 300

                        End If
                        If Temperature <= 100 Then
                            kpsY = 1
                        ElseIf Temperature >= 1000 Then
                            kpsY = 0
                        ElseIf (Temperature > 100) And (Temperature <= 683.3) Then
                            kpsY = (692 - 0.92 * Temperature) / (600)
                        ElseIf (Temperature > 683.3) And (Temperature <= 1000) Then
                            kpsY = (100 - 0.1 * Temperature) / (300)
                        End If
                        Ype = kys * NegReoStrength(n + 1)
                        Esh = kpsY * ESteel
                        ECt = kys / kpsY
                        ESR4 = NegReoASreqRHS(n) * Ype
                    End If

                    x = 0.856 * ConcStrength(n)

                    x1 = 39000 / ((0.856 * ConcStrength(n) + 7) ^ 0.953)
                    x2 = 206600
                    x3 = 65600 / ((0.856 * ConcStrength(n) + 10) ^ 1.085) - 850
                    ' These flags track which sides still need compression; the strip loop exits
                    ' as soon as both are False. A side with no steel force starts as False.
                    Dim ComNeg As Boolean = True
                    Dim ComPos As Boolean = True
                    If ESR3 = 0 Then ComNeg = False
                    If ESR4 = 0 Then ComPos = False
                    Dim keytemp As Double = 1 - 0.003 * ConcStrength(n)
                    If keytemp > 0.85 Then keytemp = 0.85
                    If keytemp < 0.67 Then keytemp = 0.67

                    ' The depth is cut into strips 2.5 thick, and the last strip is clipped to the
                    ' slab depth. For a depth of 201, Layer runs 2.5 to 200, is set to 201, then
                    ' steps to 203.5, where 203.5 − 2.5 = 201 ends the loop. Each strip's
                    ' thickness is half the gap to the previous position plus half the gap to the
                    ' next, so interior strips are 2.5 and the clipped last strip is 0.5.
                    For Layer = 2.5 To SlabDepth(n) + 2.5 Step 2.5  'Claculating each layer of concrete, start with one layer and then try half layer...If critical layer is last and less than half a layer then calculate...if it is more than half then welcome!
                        If ComNeg = False And ComPos = False Then Exit For
                        If Layer > SlabDepth(n) And Layer - 2.5 < SlabDepth(n) Then Layer = SlabDepth(n)
                        If Layer - 2.5 = SlabDepth(n) Then Exit For
                        If Layer = 2.5 Then ConcLayPrev = 0
                        ConcLayNext = Layer + 2.5
                        If ConcLayNext > SlabDepth(n) And Layer < SlabDepth(n) Then ConcLayNext = SlabDepth(n)
                        If Layer = SlabDepth(n) Then ConcLayNext = SlabDepth(n)
                        FindTemperature()
                        ' kc is 1 up to 350 and falls linearly to 0 at 910. For example, 630 gives
                        ' 280/560 = 0.5.
                        If Temperature <= 350 Then
                            kc = 1
                        ElseIf Temperature >= 910 Then
                            kc = 0
                        ElseIf (Temperature > 350) And (Temperature <= 910) Then
                            kc = (910 - Temperature) / 560

                        End If
                        If Temperature <= 150 Then
                            kcSum = 1
                        ElseIf (Temperature > 150) And (Temperature <= 668.75) Then
                            kcSum = (635 - 0.9 * Temperature) / 500
                        ElseIf Temperature > 668.75 And Temperature <= 1000 Then
                            kcSum = (100 - 0.1 * Temperature) / 500

                        End If

                        If NegReoASreq(n) > 0 Then
                            ' Compression is negative. A strip force is alpha2 × thickness × 1000
                            ' × −kc × ConcStrength, so alpha2 0.8, thickness 2.5, kc 1 and
                            ' strength 32 give −64000.
                            ConcLay1 = -kc * ConcStrength(n)

                            ECc1 = alpha2(n) * ((Layer - ConcLayPrev) / 2 + (ConcLayNext - Layer) / 2) * 1000 * ConcLay1

                            ' Compdist is the gap between the strip and the support steel. Strips
                            ' beyond the steel position add force but no lever arm.
                            If (SlabDepth(n) - NegReoCentre(n) - Layer) >= 0 And Layer > 0 Then
                                Compdist = SlabDepth(n) - NegReoCentre(n) - Layer


                            Else
                                Compdist = 0
                            End If

                            ECrSum = ECrSum + Compdist * ECc1 'Count only those that are compressed
                            SigmaResSumLow = SigmaResSumLow + ECc1

                            ' When a strip takes the compression past the steel force, the strip
                            ' is removed and only the fraction needed is put back. With ESR3
                            ' 122800 and strips of 64000, the second strip overshoots, so
                            ' 58800/64000 × 2.5 = 2.297 of it is kept. Later strips are cut to
                            ' zero by the same step, because the remaining force is then zero.
                            If Math.Abs(SigmaResSumLow) >= Math.Abs(ESR3) Then
                                ComNeg = False

                                If Math.Abs(SigmaResSumLow) > Math.Abs(ESR3) Then
                                    SigmaResSumLow = SigmaResSumLow - ECc1
                                    ECrSum = ECrSum - Compdist * ECc1

                                    Dim ESClow As Single = (Math.Abs(ESR3) - Math.Abs(SigmaResSumLow)) / Math.Abs(ECc1) * (Layer - ConcLayPrev)
                                    ECc1 = ECc1 / (Layer - ConcLayPrev) * ESClow
                                    Compdist = SlabDepth(n) - NegReoCentre(n) - Layer + (Layer - ConcLayPrev) / 2 - ESClow / 2
                                    ECrSum = ECrSum + Compdist * ECc1
                                    SigmaResSumLow = SigmaResSumLow + ECc1



                                End If
                            End If
                        End If

                        ' The right support uses the same strip and the same kc, with its own
                        ' steel position and steel force.
                        If NegReoASreqRHS(n) > 0 Then
                            ConcLay2 = -kc * ConcStrength(n)
                            ECc2 = alpha2(n) * ((Layer - ConcLayPrev) / 2 + (ConcLayNext - Layer) / 2) * 1000 * ConcLay2

                            If (SlabDepth(n) - NegReoCentre(n + 1) - Layer) >= 0 And Layer > 0 Then
                                Compdist2 = SlabDepth(n) - NegReoCentre(n + 1) - Layer

                            Else
                                Compdist2 = 0
                            End If
                            ECtSum = ECtSum + Compdist2 * ECc2 'Count only those that are compressed
                            SigmaResSumHigh = SigmaResSumHigh + ECc2
                            If Math.Abs(SigmaResSumHigh) >= Math.Abs(ESR4) Then

                                ComPos = False
                                If Math.Abs(SigmaResSumHigh) > Math.Abs(ESR4) Then

                                    SigmaResSumHigh = SigmaResSumHigh - ECc2
                                    ECtSum = ECtSum - Compdist2 * ECc2
                                    Dim ESChigh As Single = (Math.Abs(ESR4) - Math.Abs(SigmaResSumHigh)) / Math.Abs(ECc2) * (Layer - ConcLayPrev)
                                    ECc2 = ECc2 / (Layer - ConcLayPrev) * ESChigh
                                    Compdist2 = SlabDepth(n) - NegReoCentre(n + 1) - Layer + (Layer - ConcLayPrev) / 2 - ESChigh / 2
                                    ECtSum = ECtSum + Compdist2 * ECc2
                                    SigmaResSumHigh = SigmaResSumHigh + ECc2

                                End If
                            End If
                        End If
                        ConcLayPrev = Layer
                    Next
                    ' Tsr is the force-weighted mean lever arm of the compressed strips, and Nim
                    ' is 0.8 × lever arm × force / 1000000. For example, a force of 122800 at a
                    ' lever arm of 150 gives 14.74. If the compression still exceeds the steel
                    ' force, the steel force is used instead.
                    If NegReoASreq(n) > 0 Then
                        If SigmaResSumLow <> 0 Then
                            Tsr = ECrSum / SigmaResSumLow
                        Else
                            Tsr = 0
                        End If
                        Nim = 0.8 * Tsr * -SigmaResSumLow / 1000000
                        If ESR3 < Abs(SigmaResSumLow) Then
                            Nim = ESR3 * Tsr * 0.8 / 1000000

                        End If
                    End If
                    If NegReoASreqRHS(n) > 0 Then
                        If SigmaResSumHigh <> 0 Then
                            Tst = ECtSum / SigmaResSumHigh
                        Else
                            Tst = 0
                        End If
                        Mim = 0.8 * Tst * -SigmaResSumHigh / 1000000
                        If ESR4 < Abs(SigmaResSumHigh) Then
                            Mim = 0.8 * ESR4 * Tst / 1000000
                        End If
                    End If
                    ' A force gap under 20 sets e equal to c, which closes this side's stop test.
                    ' Otherwise e is stepped from c by 1 or 0.05 when the gap exceeds 10000, by
                    ' 0.01 when it exceeds 1000, and by 0.001 when smaller, and never falls below
                    ' a tenth of the depth.
                    If NegReoASreq(n) > 0 Then
                        If Math.Abs(Math.Abs(SigmaResSumLow) - Math.Abs(ESR3)) < 20 Then
                            e = c
                        ElseIf (c) < SlabDepth(n) / 10 Then
                            e = SlabDepth(n) / 10

                        ElseIf Math.Abs(Math.Abs(SigmaResSumLow) - Math.Abs(ESR3)) > 10000 Then
                            If Math.Abs(SigmaResSumLow) > Math.Abs(ESR3) Then
                                e = c - 0.05
                            Else
                                e = c + 1

                            End If


                        ElseIf Math.Abs(Math.Abs(SigmaResSumLow) - Math.Abs(ESR3)) > 1000 Then
                            If Math.Abs(SigmaResSumLow) > Math.Abs(ESR3) Then
                                e = c - 0.01
                            Else
                                e = c + 0.01
                            End If
                        ElseIf Math.Abs(SigmaResSumLow) > Math.Abs(ESR3) Then
                            e = c - 0.001
                        Else
                            e = c + 0.001
                        End If

                    End If

                    ' The right side follows the same stepping rules with d and f.
                    If NegReoASreqRHS(n) > 0 Then
                        If Math.Abs(Math.Abs(SigmaResSumHigh) - Math.Abs(ESR4)) < 20 Then
                            f = d
                        ElseIf d < SlabDepth(n) / 10 Then
                            f = SlabDepth(n) / 10
                        ElseIf Math.Abs(Math.Abs(SigmaResSumHigh) - Math.Abs(ESR4)) > 10000 Then
                            If Math.Abs(SigmaResSumHigh) > Math.Abs(ESR4) Then
                                f = d - 0.05
                            Else
                                f = d + 1

                            End If
                        ElseIf Math.Abs(Math.Abs(SigmaResSumHigh) - Math.Abs(ESR4)) > 1000 Then
                            If Math.Abs(SigmaResSumHigh) > Math.Abs(ESR4) Then
                                f = d - 0.01
                            Else
                                f = d + 0.01
                            End If

                        ElseIf Math.Abs(SigmaResSumHigh) > Math.Abs(ESR4) Then
                            f = d - 0.001
                        Else
                            f = d + 0.001
                        End If

                    End If
                Loop
                ' Only an end span whose outer support has zero width enters this check. Its
                ' hogging capacity at the inner support (Mim for span 1, Nim for the last span)
                ' must reach the factored cantilever moment. Otherwise, if the whole concrete depth
                ' already falls short of the steel force, the design is flagged and the routine
                ' ends; if not, 20 mm² is added to that side and the whole solve restarts.
                ' maxsecond is set while span NoofSpans - 1 is
                ' processed, so spans must run in ascending order for it to be ready here.
                If n = 1 And SupportWidth(n) = 0 Or n = NoofSpans And SupportWidth(n + 1) = 0 Then
                    If n = 1 Then
                        If Mim >= maxfirst Then   'If solved
                            Solving = False
                        Else
                            If Math.Abs(ESR4) - Math.Abs(SigmaResSumHigh) >= 20 Then
                                msg = MsgBox("Fire design unsatisfactory. Increase slab depth or reduce load.", , "Obsatra JalroLia® Slab Designer™")
                                ' -1000 marks a failed span. Returning here skips every later span
                                ' and the saved moments below.
                                AstPosFire(n) = -1000
                                Exit Sub
                            End If
                            ' AstPosFire holds the negative running total of the area added, for
                            ' example -60 after three steps. A cantilever span skips the sagging
                            ' design further down, so this total is what remains for the span.
                            ' Resetting c to f, m, Nim and Mim reopens the balance loop for the
                            ' next pass.
                            AstPosFire(n) = AstPosFire(n) - 20
                            NegReoASreqRHS(n) = NegReoASreqRHS(n) + 20
                            c = SlabDepth(n) / 10
                            d = SlabDepth(n) / 10
                            e = SlabDepth(n)
                            f = SlabDepth(n)
                            m = 0

                            Nim = 0
                            Mim = 0
                            j = 0
                        End If

                    Else
                        If Nim >= maxsecond Then
                            Solving = False
                        Else
                            If Math.Abs(ESR3) - Math.Abs(SigmaResSumLow) >= 20 Then
                                msg = MsgBox("Fire design unsatisfactory. Increase slab depth or reduce load.", , "Obsatra JalroLia® Slab Designer™")
                                AstPosFire(n) = -1000
                                Exit Sub
                            End If
                            AstPosFire(n) = AstPosFire(n) - 20
                            NegReoASreq(n) = NegReoASreq(n) + 20
                            c = SlabDepth(n) / 10
                            d = SlabDepth(n) / 10
                            e = SlabDepth(n)
                            f = SlabDepth(n)
                            m = 0
                            Nim = 0
                            Mim = 0
                            j = 0
                        End If

                    End If
                Else
                    Solving = False
                End If
            Loop

            ' Cantilever spans save their capacities before the clamps below; spans supported at
            ' both ends save them after the clamps.
            If (n = 1 And SupportWidth(n) = 0 Or n = NoofSpans And SupportWidth(n + 1) = 0) Then
                SaveMomFireLHS(n) = Nim
                SaveMomFireRHS(n) = Mim
            End If


            ' After the solve, the capacity at the cantilever's inner support is capped at the
            ' largest unfactored cantilever moment, so the adjacent span never sees a support
            ' moment bigger than the cantilever itself produces.
            If n = 1 Or n = NoofSpans - 1 Then
                If n = 1 And SupportWidth(n) = 0 Or n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then

                    If PointLoadExists = True Then
                        If n = 1 And SupportWidth(n) = 0 Then
                            If Mim > FirstMomSD Then Mim = FirstMomSD
                        ElseIf n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then
                            If Mim > SecondMomSD Then Mim = SecondMomSD
                        End If


                    Else
                        ' Without point loads, the unfactored cantilever moment x2 caps Mim, and
                        ' the capped value becomes FirstMomSD or SecondMomSD. maxfirst or
                        ' maxsecond becomes the factored moment x1.
                        If (n = 1 And SupportWidth(n) = 0) Then
                            If BandWidth1 < Mim Then Mim = BandWidth1
                            FirstMomSD = Mim
                            maxfirst = BandWidth2

                        Else
                            If (n = NoofSpans - 1 And SupportWidth(n + 2) = 0) Then
                                If BandWidth1 < Mim Then Mim = BandWidth1
                                SecondMomSD = Mim
                                maxsecond = BandWidth2
                            End If
                        End If

                    End If
                End If
            End If
            ' A zero-width support two supports to the left means span n − 1 is a cantilever, so
            ' this span's left support moment is capped by FirstMomSD. The next two checks cap its
            ' right support moment by SecondMomSD when the support two to the right has zero
            ' width, and cap the last span's left moment the same way.
            If (n > 1) Then
                If SupportWidth(n - 1) = 0 Then
                    If (FirstMomSD < Nim) Then Nim = FirstMomSD
                End If
            End If

            If n < NoofSpans Then
                If SupportWidth(n + 2) = 0 Then
                    If (SecondMomSD < Mim) Then Mim = SecondMomSD
                End If
            End If
            If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                If Nim > SecondMomSD Then Nim = SecondMomSD
            End If

            ' Only spans supported at both ends are stored here, using the capped Nim and Mim.
            If SupportWidth(n) > 0 And SupportWidth(n + 1) > 0 Then
                SaveMomFireLHS(n) = Nim
                SaveMomFireRHS(n) = Mim

            End If

            ' For a band beam, the span is the clear distance between the support faces and holds
            ' a single load zone, because DistY is 0 and DistZ equals DistX. Otherwise, the zone
            ' boundaries are ChangeDist1 and ChangeDist2 over the full SpanLength.
            If SupportWidth(n) > 0 And SupportWidth(n + 1) > 0 Then
                If BandBeam = 1 Then
                    DistY = 0
                    DistX = SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2
                    DistZ = DistX
                Else

                    DistY = ChangeDist1(n)
                    DistZ = ChangeDist2(n)
                    DistX = SpanLength(n)
                End If

                If PointLoadExists = False Then
                    ' x is the left reaction: the load moments about the right end plus Nim − Mim,
                    ' divided by the span. With all loads at 10, DistX 6000, DistY 2000, DistZ
                    ' 4000 and no support moments, this gives (100 + 60 + 20)/6 = 30.
                    x = (W1n * DistY / 1000 * (DistX / 1000 - DistY / 1000 / 2) + W2n * (DistZ - DistY) / 1000 * (DistX - DistY - (DistZ - DistY) / 2) / 1000 + W3n * (DistX - DistZ) / 1000 * (DistX - DistZ) / 1000 / 2 + Nim - Mim) / DistX * 1000
                    ' The peak moment of each zone lies where its shear is zero. Each candidate
                    ' counts only if it falls inside its own zone. In the example, x1 = 30/10 = 3
                    ' lies outside the first zone (0 to 2), so w1Fire stays 0.
                    x1 = x / W1n
                    w1Fire = 0
                    w2Fire = 0
                    w3Fire = 0
                    XPos = 0
                    If (x1 >= 0 And x1 <= DistY / 1000) Then
                        w1Fire = (x * x1 - W1n * (x1 ^ 2) / 2 - Nim)
                    End If
                    'Criteia 2
                    x2 = (x - W1n * DistY / 1000 + W2n * DistY / 1000) / W2n

                    ' In the example, x2 = (30 − 20 + 20)/10 = 3 lies inside the second zone, and
                    ' w2Fire = 90 − 40 − 5 = 45, which is 10 × 6²/8.
                    If (x2 >= DistY / 1000 And x2 <= DistZ / 1000) Then
                        w2Fire = (x * x2 - W1n * DistY / 1000 * (x2 - DistY / 2 / 1000) - W2n * (x2 - DistY / 1000) ^ 2 / 2 - Nim)

                    End If
                    'Criteria 3
                    x3 = (x - W1n * DistY / 1000 - W2n * (DistZ - DistY) / 1000 + W3n * DistZ / 1000) / W3n

                    If (x3 >= DistZ / 1000 And x3 <= DistX / 1000) Then
                        w3Fire = (x * x3 - W1n * DistY / 1000 * (x3 - DistY / 2 / 1000) - W2n * (DistZ - DistY) / 1000 * (x3 - DistY / 1000 - (DistZ - DistY) / 1000 / 2) - W3n * (x3 - DistZ / 1000) ^ 2 / 2 - Nim)

                    End If
                    ' The largest of the three zone moments becomes FireMom, and its position
                    ' becomes XPos and xFire. Zones whose zero-shear point falls elsewhere
                    ' contribute 0.
                    FireMom(n) = w1Fire
                    XPos = x1

                    If w2Fire > w1Fire Then
                        FireMom(n) = w2Fire
                        XPos = x2
                    End If

                    If w3Fire > FireMom(n) Then
                        FireMom(n) = w3Fire
                        XPos = x3
                    End If
                    ' For a band beam, positions were measured from the left support face, so
                    ' adding half the support width moves them to the support centreline.
                    If BandBeam = 1 Then
                        XPos = XPos + SupportWidth(n) / 2 / 1000
                    End If
                    xFire = XPos
                Else
                    ' With point loads, each moving-load position is stepped through as for the
                    ' cantilevers, and the sagging peak is kept across all positions. xFire starts
                    ' at 0 and is set only when a larger moment is found.
                    TryBendingShear = 1
                    StartMoving = True
                    j = 0
                    EndMoving = False
                    If NoofMovLds = 0 Then

                        EndMoving = True
                    End If
                    xFire = 0

                    MovPositions = 0

                    If NoofMovLds > 0 Then
                        For i = 1 To NoofPointloads
                            If MovingLoad(i) Then
                                If Wheel(i) = False Then
                                    MovPositions = MovLdAnalPos(i)
                                Else
                                    MovPositions = MovLdAnalPos(i) * 2 + 1
                                End If
                                MovLnL = MovLdAnalPos(i)
                                MovLnR = i
                            End If
                        Next i
                    End If

                    Do While j <= MovPositions
                        If n = 1 And NoofMovLds = 0 Then

                            PTLocation()
                        Else
                            If NoofMovLds > 0 Then

                                If j = 0 Then
                                    For Ln = 1 To NoofPointloads
                                        If MovingLoad(Ln) Then
                                            PA(Ln) = StartPoint(Ln)
                                        End If
                                        If Wheel(Ln) Then
                                            ThisWheelSpacing = WheelWidth(Ln)
                                            ThisWheelLength = WheelLength(Ln)
                                        End If

                                    Next Ln
                                Else
                                    StartMoving = False
                                    If j < MovLnL + 1 Then
                                        PA(MovLnR) = StartPoint(MovLnR) + (EndPoint(MovLnR) - StartPoint(MovLnR) - ThisWheelSpacing) / MovLdAnalPos(MovLnR) * j
                                    Else
                                        If j = MovLnL + 1 Then
                                            ThisWheelSpacing = WheelLength(MovLnR)   'For wheel loads then this is the length of the load as the orientation has to be changed
                                            ThisWheelLength = WheelWidth(MovLnR)
                                        End If
                                        PA(MovLnR) = StartPoint(MovLnR) + (EndPoint(MovLnR) - StartPoint(MovLnR) - ThisWheelSpacing) / MovLdAnalPos(MovLnR) * (j - MovLnL - 1)
                                    End If

                                End If
                                PTLocation()
                            End If

                        End If
                        Dim pointback As Short
                        pointback = 0
                        ' The point loads on this span are insertion-sorted by position into
                        ' LimitPos, with their factored loads in LimitLoadValue; pointback counts
                        ' the entries. A load goes in front if it lies at or before the first
                        ' entry, at the end if it lies at or after the last, and otherwise between
                        ' the pair that brackets it. Positions 3, 1, 2 give [3], then [1, 3], then
                        ' [1, 2, 3].
                        For Ln = 1 To NoofPtloadonSpan(n)
                            If Ln = 1 Then
                                LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                LimitLoadValue(1) = 1.1 * PTLOnSpan(n, Ln)
                                If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(1) = CombFac(n) * PTLOnSpan(n, Ln)
                                pointback = 1
                            Else
                                If LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                    For i = pointback To 1 Step -1
                                        LimitPos(i + 1) = LimitPos(i)

                                        LimitLoadValue(i + 1) = LimitLoadValue(i)
                                    Next i


                                    LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                    LimitLoadValue(1) = 1.1 * PTLOnSpan(n, Ln)
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(1) = CombFac(n) * PTLOnSpan(n, Ln)

                                    pointback = pointback + 1
                                Else
                                    If LimitPos(pointback) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                        LimitPos(pointback + 1) = PtLPosOnSpan(n, Ln) / 1000
                                        LimitLoadValue(pointback + 1) = 1.1 * PTLOnSpan(n, Ln)
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(pointback + 1) = CombFac(n) * PTLOnSpan(n, Ln)
                                        pointback = pointback + 1
                                    Else
                                        For i = 1 To pointback - 1
                                            If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(i) And PtLPosOnSpan(n, Ln) / 1000 < LimitPos(i + 1) Then
                                                For k = pointback To i + 1 Step -1
                                                    LimitPos(k + 1) = LimitPos(k)
                                                    LimitLoadValue(k + 1) = LimitLoadValue(k)
                                                Next k
                                                LimitPos(i + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                LimitLoadValue(i + 1) = 1.1 * PTLOnSpan(n, Ln)
                                                If LoadClass(PtLdNo(n, Ln)) = "Live" Then LimitLoadValue(i + 1) = CombFac(n) * PTLOnSpan(n, Ln)
                                                pointback = pointback + 1
                                                Exit For

                                            End If
                                        Next i

                                    End If
                                End If

                            End If
                        Next Ln


                        ' The zone boundaries ChangeDist1 and ChangeDist2 are merged into the same
                        ' sorted list, tagged with the load values 1000000 and 2000000. With no
                        ' point loads, the list holds just these two.
                        If pointback = 0 Then
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            LimitLoadValue(2) = 2000000
                            LimitPos(2) = ChangeDist2(n) / 1000

                            pointback = 2


                        Else
                            If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                                For k = pointback To 1 Step -1
                                    LimitPos(k + 1) = LimitPos(k)
                                    LimitLoadValue(k + 1) = LimitLoadValue(k)
                                Next k
                                LimitPos(1) = ChangeDist1(n) / 1000
                                LimitLoadValue(1) = 1000000
                                pointback = pointback + 1

                            Else
                                If ChangeDist1(n) / 1000 >= LimitPos(pointback) Then
                                    LimitPos(pointback + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(pointback + 1) = 1000000
                                    pointback = pointback + 1

                                Else
                                    For i = 1 To pointback - 1
                                        If ChangeDist1(n) / 1000 >= LimitPos(i) And ChangeDist1(n) / 1000 < LimitPos(i + 1) Then
                                            For k = pointback To i + 1 Step -1
                                                LimitPos(k + 1) = LimitPos(k)
                                                LimitLoadValue(k + 1) = LimitLoadValue(k)
                                            Next k
                                            LimitPos(i + 1) = ChangeDist1(n) / 1000
                                            LimitLoadValue(i + 1) = 1000000
                                            pointback = pointback + 1

                                            Exit For

                                        End If
                                    Next i


                                End If
                            End If
                            If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                                For k = pointback To 1 Step -1
                                    LimitPos(k + 1) = LimitPos(k)
                                    LimitLoadValue(k + 1) = LimitLoadValue(k)
                                Next k
                                LimitPos(1) = ChangeDist2(n) / 1000
                                LimitLoadValue(1) = 2000000
                                pointback = pointback + 1

                            Else
                                If ChangeDist2(n) / 1000 >= LimitPos(pointback) Then
                                    LimitPos(pointback + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(pointback + 1) = 2000000
                                    pointback = pointback + 1

                                Else
                                    For i = 1 To pointback - 1
                                        If ChangeDist2(n) / 1000 >= LimitPos(i) And ChangeDist2(n) / 1000 < LimitPos(i + 1) Then
                                            For k = pointback To i + 1 Step -1
                                                LimitPos(k + 1) = LimitPos(k)

                                                LimitLoadValue(k + 1) = LimitLoadValue(k)
                                            Next k

                                            LimitPos(i + 1) = ChangeDist2(n) / 1000

                                            LimitLoadValue(i + 1) = 2000000

                                            pointback = pointback + 1
                                            Exit For


                                        End If
                                    Next i


                                End If


                            End If
                        End If

                        ' MaxLimitsPos records the list length, and the slot after the last entry
                        ' holds the span end. W1C to W3C and PosShear1 to PosShear3 are set before
                        ' the max-point helper runs, which then supplies NoofMaxPoints, PosMomPos,
                        ' DeductPoints and AddPointMom.
                        MaxLimitsPos = pointback
                        LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000
                        W1C = W1n
                        W2C = W2n
                        W3C = W3n




                        ' The reaction starts from the distributed-load value and then adds each
                        ' point load's share P × (L − a)/L. For example, a dead load of 20 at 1.5
                        ' on a span of 6 adds 20 × 1.1 × 4.5/6 = 16.5. Band-beam loads are
                        ' measured from the support face and count only between the two faces.
                        x = (W1n * DistY / 1000 * (DistX / 1000 - DistY / 1000 / 2) + W2n * (DistZ - DistY) / 1000 * (DistX - DistY - (DistZ - DistY) / 2) / 1000 + W3n * (DistX - DistZ) / 1000 * (DistX - DistZ) / 1000 / 2 + Nim - Mim) / DistX * 1000

                        If NoofPtloadonSpan(n) > 0 Then

                            For Ln = 1 To NoofPtloadonSpan(n)
                                If BandBeam = 1 Then
                                    If PtLPosOnSpan(n, Ln) > SupportWidth(n) / 2 And PtLPosOnSpan(n, Ln) < SpanLength(n) - SupportWidth(n + 1) / 2 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            x = x + PTLOnSpan(n, Ln) * 1.1 * (DistX / 1000 - (PtLPosOnSpan(n, Ln) - SupportWidth(n) / 2) / 1000) / (DistX / 1000)
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                            x = x + PTLOnSpan(n, Ln) * CombFac(n) * (DistX / 1000 - (PtLPosOnSpan(n, Ln) - SupportWidth(n) / 2) / 1000) / (DistX / 1000)

                                        End If
                                    End If
                                Else
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        x = x + PTLOnSpan(n, Ln) * 1.1 * (DistX / 1000 - PtLPosOnSpan(n, Ln) / 1000) / (DistX / 1000)
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        x = x + PTLOnSpan(n, Ln) * CombFac(n) * (DistX / 1000 - PtLPosOnSpan(n, Ln) / 1000) / (DistX / 1000)

                                    End If

                                End If
                            Next Ln

                        End If
                        ' These are the shears at the start of each zone. A band beam has a single
                        ' zone, so all three take the reaction.
                        PosShear1 = x
                        If BandBeam = 0 Then
                            PosShear2 = x - W1C * DistY / 1000 + W2C * DistY / 1000
                            PosShear3 = x - W1C * DistY / 1000 - W2C * (DistZ / 1000 - DistY / 1000) + W3C * DistZ / 1000
                            FindMaxPosPoint()
                        Else
                            PosShear2 = PosShear1
                            PosShear3 = PosShear1
                            FindMaxPosPointFireBandBeam()

                        End If

                        w1Fire = 0
                        w2Fire = 0
                        w3Fire = 0
                        XPos = 0
                        ' Each candidate point returned by the helper is evaluated with the zone
                        ' formula that fits its position. The point-load effects for that
                        ' candidate are then applied through DeductPoints and AddPointMom, and the
                        ' largest result is kept.
                        For i = 1 To NoofMaxPoints
                            x1 = PosMomPos(i)
                            If (x1 >= 0 And x1 <= DistY / 1000) And BandBeam = 0 Then
                                w1Fire = (x * x1 - W1C * (x1 ^ 2) / 2 - Nim)
                                w1Fire = w1Fire - DeductPoints(i) * x1 + AddPointMom(i)
                            ElseIf (x1 >= DistY / 1000 And x1 <= DistZ / 1000) Then
                                w1Fire = (x * x1 - W1C * DistY / 1000 * (x1 - DistY / 1000 / 2) - W2C * (x1 - DistY / 1000) ^ 2 / 2 - Nim)
                                w1Fire = w1Fire - DeductPoints(i) * x1 + AddPointMom(i)

                            ElseIf x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then

                                w1Fire = (x * x1 - W1C * DistY / 1000 * (x1 - DistY / 1000 / 2) - W2C * (DistZ / 1000 - DistY / 1000) * (x1 - DistY / 1000 - (DistZ / 1000 - DistY / 1000) / 2) - W3C * (x1 - DistZ / 1000) ^ 2 / 2 - Nim)
                                w1Fire = w1Fire - DeductPoints(i) * x1 + AddPointMom(i)

                            End If
                            ' Moments within 0.000001 of zero are snapped to 0, so rounding noise
                            ' can't win the comparison.
                            If (w1Fire < 0.000001 And w1Fire > -0.000001) Then w1Fire = 0
                            If w1Fire > FireMom(n) Then
                                FireMom(n) = w1Fire
                                XPos = PosMomPos(i)
                                xFire = XPos
                            End If


                        Next
                        If Nim < FireMom(n) And Nim < 0 Then FireMom(n) = -Nim
                        If Mim < FireMom(n) And Mim < 0 Then FireMom(n) = -Mim



                        ' The moment is also checked at both zone boundaries, subtracting P × (x −
                        ' a) for every point load to the left of the boundary. This catches peaks
                        ' that sit exactly on a boundary.
                        If BandBeam = 0 Then
                            x1 = DistY / 1000

                            w1Fire = (x * x1 - W1C * (x1 ^ 2) / 2 - Nim)

                            If PointLoadExists Then

                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            w1Fire = w1Fire - 1.1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)

                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                            w1Fire = w1Fire - CombFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)

                                        End If
                                    End If
                                Next Ln
                            End If

                            If (w1Fire < 0.000001 And w1Fire > -0.000001) Then w1Fire = 0
                            If w1Fire > FireMom(n) Then
                                FireMom(n) = w1Fire

                                XPos = x1
                                xFire = XPos
                            End If

                            x1 = DistZ / 1000

                            w1Fire = (x * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 - Nim)
                            If PointLoadExists Then

                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            w1Fire = w1Fire - 1.1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)

                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                            w1Fire = w1Fire - CombFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)

                                        End If
                                    End If
                                Next Ln
                            End If
                            If (w1Fire < 0.000001 And w1Fire > -0.000001) Then w1Fire = 0
                            If w1Fire > FireMom(n) Then
                                FireMom(n) = w1Fire

                                XPos = x1
                                xFire = XPos
                            End If


                        End If

                        ' Peaks can also sit under a point load, so each load position is tried in
                        ' turn. pointback is reused here as the loop index. A band beam only tries
                        ' loads between its support faces, measured from the left face.
                        For pointback = 1 To NoofPtloadonSpan(n)

                            If BandBeam = 0 Or (BandBeam = 1 And PtLPosOnSpan(n, pointback) >= SupportWidth(n) / 2 And PtLPosOnSpan(n, pointback) <= SpanLength(n) - SupportWidth(n + 1) / 2) Then
                                x1 = PtLPosOnSpan(n, pointback) / 1000
                                If BandBeam = 1 Then x1 = (PtLPosOnSpan(n, pointback) - SupportWidth(n) / 2) / 1000

                                w1Fire = (x * x1 - Nim)

                                If x1 <= DistY / 1000 And BandBeam = 0 Then


                                    w1Fire = w1Fire - W1C * (x1 ^ 2) / 2

                                ElseIf (x1 > DistY / 1000 And x1 <= DistZ / 1000) Then

                                    w1Fire = w1Fire - W1C * DistY / 1000 * (x1 - DistY / 1000 / 2) - W2C * (x1 - DistY / 1000) ^ 2 / 2
                                ElseIf (x1 > DistZ / 1000 And x1 <= SpanLength(n) / 1000) And BandBeam = 0 Then
                                    w1Fire = w1Fire - W1C * DistY / 1000 * (x1 - DistY / 1000 / 2) - W2C * (DistZ - DistY) / 1000 * (x1 - (DistZ / 1000 + DistY / 1000) / 2) - W3C * (x1 - DistZ / 1000) ^ 2 / 2
                                End If

                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If BandBeam = 0 Then
                                        If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                                w1Fire = w1Fire - 1.1 * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)

                                            ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                w1Fire = w1Fire - CombFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)

                                            End If
                                        End If
                                    Else
                                        If ((PtLPosOnSpan(n, Ln) / 1000) - (SupportWidth(n) / 2 / 1000)) < x1 Then
                                            If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                                w1Fire = w1Fire - 1.1 * PTLOnSpan(n, Ln) * (x1 - ((PtLPosOnSpan(n, Ln) - SupportWidth(n) / 2) / 1000))

                                            ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                w1Fire = w1Fire - CombFac(n) * PTLOnSpan(n, Ln) * (x1 - ((PtLPosOnSpan(n, Ln) - SupportWidth(n) / 2) / 1000))

                                            End If
                                        End If
                                    End If
                                Next Ln
                                If (w1Fire < 0.000001 And w1Fire > -0.000001) Then w1Fire = 0
                                If w1Fire > FireMom(n) Then
                                    FireMom(n) = w1Fire

                                    XPos = x1
                                    xFire = XPos
                                End If
                            End If
                        Next pointback
                        j = j + 1
                    Loop
                    ' After all positions, the band-beam offsets are added once to both XPos and
                    ' xFire.
                    If BandBeam = 1 Then

                        XPos = XPos + SupportWidth(n) / 2 / 1000

                    End If
                    If BandBeam = 1 Then

                        xFire = xFire + SupportWidth(n) / 2 / 1000

                    End If


                End If
                ' Bottom steel is designed only for a positive sagging moment. Otherwise, the span
                ' gets zero at the end of this block.
                If FireMom(n) > 0 Then
                    SigmaResSumLow = 0
                    ECrSum = 0
                    ' The bare section is used when the mesh doesn't count and the given bottom
                    ' bars can't be counted. Bars don't count when the area is 0, their ductility
                    ' is "Low", their effective depth exceeds SlabDepth − 50, or PosReoEffLHS or
                    ' PosReoEffRHS doesn't reach xFire from its end of the span.
                    If (ASecPos(n) = 0 Or (ASecPos(n) > 0 And DuctileMesh = "Low")) And (PosReoArea(n) = 0 Or (PosReoDuctility(n) = "Low") Or (PosReoEffDepth(n) > SlabDepth(n) - 50) Or (PosReoEffLHS(n) / 1000 > xFire) Or (PosReoEffRHS(n) / 1000 > SpanLength(n) / 1000 - xFire)) Then
                        ' The fire steel sits at 52 from the exposed face, so its effective depth
                        ' is x1 = SlabDepth − 52. Setting M = 0.8 × alpha2 × ConcStrength × 1000 ×
                        ' x3 × (x1 − x3/2) gives the block depth x3 = x1 − sqrt(x1² − 2 x2). For
                        ' example, a moment of 20 with alpha2 0.8, strength 32 and depth 200 gives
                        ' x2 = 976.6 and x3 = 6.75.
                        x1 = SlabDepth(n) - 52

                        x2 = (FireMom(n) * 1000000) / (0.8 * alpha2(n) * ConcStrength(n) * 1000)
                        ' A negative discriminant means no block depth within the section can
                        ' carry the moment, so the span is marked failed.
                        If x1 ^ 2 - 2 * x2 >= 0 Then
                            x3 = x1 - Math.Sqrt(x1 ^ 2 - 2 * x2)
                        Else
                            msg = MsgBox("Fire design unsatisfactory. Increase slab depth or reduce load.", , "Obsatra JalroLia® Slab Designer™")

                            x3 = 0
                            AstPosFire(n) = -1000
                            Exit Sub
                        End If
                        ' The block depth is limited to 0.4 × effective depth × x. For strength
                        ' 32, x = 0.822, so the limit at an effective depth of 148 is 48.7.
                        x = 0.85 - 0.007 * (ConcStrength(n) - 28)
                        If x3 > 0.4 * x1 * x Then
                            x3 = 0.4 * x1 * x
                            msg = MsgBox("Error in fire design calculations, ku>0.4", , "Obsatra JalroLia® Slab Designer™")
                            AstPosFire(n) = -1000
                            Exit Sub
                        End If
                        ' x1 is reused from here on as the steel reduction factor at the
                        ' fire-steel position, clamped to the range 0 to 1.
                        Layer = 52
                        FindTemperature()
                        If Temperature <= 350 Then
                            kys = 1
                        ElseIf Temperature >= 1000 Then
                            kys = 0
                        ElseIf (Temperature > 350) And (Temperature <= 700) Then
                            kys = (665 - 0.9 * Temperature) / 350
                        ElseIf (Temperature > 700) And (Temperature <= 1000) Then
                            kys = (100 - 0.1 * Temperature) / 300

                        End If
                        x1 = kys

                        If x1 > 1 Then x1 = 1
                        If x1 < 0 Then x1 = 0
                        ' The temperature at the top of the block decides the method. If the
                        ' concrete there is at full strength, x3 is turned into the lever arm x1 −
                        ' x3/2; after this point, x3 means the lever arm in both cases.
                        Layer = SlabDepth(n) - x3

                        FindTemperature()

                        If Temperature <= 350 Then
                            kc = 1
                        ElseIf Temperature >= 910 Then
                            kc = 0
                        ElseIf (Temperature > 350) And (Temperature <= 910) Then
                            kc = (910 - Temperature) / 560

                        End If

                        If kc = 1 Then
                            x3 = SlabDepth(n) - 52 - (x3 / 2)
                        End If

                        ' If the block top is weakened, strips 2.5 thick are summed from the
                        ' unexposed face downward, each taken at its centre 1.25 into the strip,
                        ' up to three quarters of the depth. This continues until the capacity
                        ' passes FireMom. Strip forces here are positive.
                        If kc < 1 Then
                            Dim TsrFire, NimFire As Single
                            For ConcLay As Double = 2.5 To 0.75 * SlabDepth(n) Step 2.5

                                If ConcLay = 2.5 Then ConcLayPrev = 0
                                ConcLayNext = ConcLay + 2.5
                                Layer = SlabDepth(n) - ConcLay + 1.25
                                FindTemperature()
                                If Temperature <= 350 Then
                                    kc = 1
                                ElseIf Temperature >= 910 Then
                                    kc = 0
                                ElseIf (Temperature > 350) And (Temperature <= 910) Then
                                    kc = (910 - Temperature) / 560

                                End If

                                ConcLay1 = kc * ConcStrength(n)
                                ECc1 = (alpha2(n) * ((ConcLay - ConcLayPrev) / 2 + (ConcLayNext - ConcLay) / 2) * 1000 * ConcLay1)

                                If (SlabDepth(n) - 52 - ConcLay + 1.25) >= 0 And ConcLay > 0 Then
                                    Compdist = (SlabDepth(n) - 52 - ConcLay + 1.25)


                                Else
                                    Compdist = 0
                                End If
                                ECrSum = ECrSum + Compdist * ECc1 'Count only those that are compressed
                                SigmaResSumLow = SigmaResSumLow + ECc1  ' Each time add the comopressive stress in the concrete


                                ' TsrFire is the force-weighted lever arm to the fire steel, and
                                ' NimFire is the capacity of the compression so far.
                                TsrFire = ECrSum / SigmaResSumLow
                                NimFire = 0.8 * SigmaResSumLow * TsrFire / 1000000

                                ' When a full strip overshoots, it is removed and added back in up
                                ' to five slices 0.5 thick. Each slice carries a fifth of the
                                ' strip force, for example 12800 of 64000. x3 takes the lever arm
                                ' at the first slice that passes FireMom.
                                If NimFire > FireMom(n) Then
                                    ECrSum = ECrSum - Compdist * ECc1
                                    SigmaResSumLow = SigmaResSumLow - ECc1


                                    TsrFire = ECrSum / SigmaResSumLow
                                    NimFire = 0.8 * SigmaResSumLow * TsrFire / 1000000

                                    Dim maxfire As Single = NimFire
                                    For remaining As Integer = 1 To 5
                                        SigmaResSumLow = SigmaResSumLow + (ECc1 / 2.5 * 1 * 0.5)
                                        Compdist = (SlabDepth(n) - 52 - ConcLayPrev - (0.5 * (remaining - 1) + 0.25))


                                        ECrSum = ECrSum + Compdist * (ECc1 / 2.5 * 1 * 0.5)

                                        TsrFire = ECrSum / SigmaResSumLow
                                        NimFire = 0.8 * SigmaResSumLow * TsrFire / 1000000
                                        If NimFire > FireMom(n) And maxfire < FireMom(n) Then
                                            x3 = TsrFire
                                            Exit For
                                        Else
                                            maxfire = NimFire
                                        End If


                                    Next remaining

                                    Exit For

                                ElseIf NimFire = FireMom(n) Then
                                    x3 = TsrFire
                                    Exit For
                                End If
                                ConcLayPrev = ConcLay

                            Next ConcLay
                        End If
                        ' The required area is M × 1000000 / (0.8 × kys × FERStrength × lever
                        ' arm). For example, 20 with kys 0.614, strength 500 and a lever arm of
                        ' 144.6 gives 563.
                        AstPosFire(n) = (FireMom(n) * 1000000) / (0.8 * x1 * FERStrength(n) * x3)
                        ' SaveAstPosFire keeps the full requirement before the mesh and deck
                        ' deductions, floored at 0.
                        SaveAstPosFire(n) = AstPosFire(n)
                        If SaveAstPosFire(n) < 0 Then SaveAstPosFire(n) = 0
                        ' The mesh area counts only when FireRed is 1, using its value at this
                        ' point in the run.
                        AstPosFire(n) = AstPosFire(n) - ASecPos(n) * FireRed
                        If AstPosFire(n) < 0 Then AstPosFire(n) = 0

                        ' With a deck, a listed area chosen by BMT and fire period is subtracted
                        ' after scaling by 450/FERStrength; for example, 266 becomes 239.4 at
                        ' strength 500. Periods of 180 and 240, and BMT values other than 0.75,
                        ' 0.9 and 1, subtract nothing.
                        If DeckIncluded = 1 Then
                            If FireResPeriod = 60 Then
                                If BMT = 0.75 Then
                                    AstPosFire(n) = AstPosFire(n) - 266 * (450 / FERStrength(n))
                                ElseIf BMT = 0.9 Then
                                    AstPosFire(n) = AstPosFire(n) - 319 * (450 / FERStrength(n))
                                ElseIf BMT = 1 Then
                                    AstPosFire(n) = AstPosFire(n) - 354 * (450 / FERStrength(n))
                                End If
                            ElseIf FireResPeriod = 90 Then
                                If BMT = 0.75 Then
                                    AstPosFire(n) = AstPosFire(n) - 179 * (450 / FERStrength(n))
                                ElseIf BMT = 0.9 Then
                                    AstPosFire(n) = AstPosFire(n) - 215 * (450 / FERStrength(n))
                                ElseIf BMT = 1 Then

                                    AstPosFire(n) = AstPosFire(n) - 239 * (450 / FERStrength(n))

                                End If
                            ElseIf FireResPeriod = 120 Then
                                If BMT = 0.75 Then
                                    AstPosFire(n) = AstPosFire(n) - 183 * (450 / FERStrength(n))
                                ElseIf BMT = 0.9 Then

                                    AstPosFire(n) = AstPosFire(n) - 220 * (450 / FERStrength(n))

                                ElseIf BMT = 1 Then

                                    AstPosFire(n) = AstPosFire(n) - 244 * (450 / FERStrength(n))
                                End If

                            End If
                            If AstPosFire(n) < 0 Then AstPosFire(n) = 0
                        End If


                    Else

                        ' In this branch the given bottom bars and the mesh share the tension with
                        ' the new fire steel at SlabDepth − 52. All of them are reduced by the
                        ' steel factor taken at the fire-steel position.
                        Layer = 52
                        FindTemperature()
                        If Temperature <= 350 Then
                            kys = 1
                        ElseIf Temperature >= 1000 Then
                            kys = 0
                        ElseIf (Temperature > 350) And (Temperature <= 700) Then
                            kys = (665 - 0.9 * Temperature) / 350
                        ElseIf (Temperature > 700) And (Temperature <= 1000) Then
                            kys = (100 - 0.1 * Temperature) / 300

                        End If
                        x1 = kys

                        If x1 > 1 Then x1 = 1
                        If x1 < 0 Then x1 = 0
                        x = 0.85 - 0.007 * (ConcStrength(n) - 28)
                        dtemp = SlabDepth(n) - 52
                        ' lowY removes "Low" ductility bars from every term below.
                        If PosReoDuctility(n) = "Low" Then

                            lowY = 0
                        Else
                            lowY = 1
                        End If
                        ' Here the mesh counts only for a "Normal" mesh. This overwrites FireRed
                        ' for the rest of the run, including the mesh deduction for later spans.
                        If DuctileMesh = "Normal" Then

                            FireRed = 1

                        Else
                            FireRed = 0
                        End If

                        ' x2 is the moment term with the moment already carried by the existing
                        ' steel taken out. That steel's force times its distance beyond the
                        ' fire-steel position is divided by alpha2 × ConcStrength × 1000, and
                        ' negative results become 0.
                        x2 = (FireMom(n) * 1000000) / (0.8 * alpha2(n) * ConcStrength(n) * 1000) - (lowY * PosReoStrength(n) * PosReoArea(n) * x1 * (PosReoEffDepth(n) - dtemp) + ASecPos(n) * FireRed * 500 * x1 * (SlabDepth(n) - 50 - dtemp)) / (alpha2(n) * ConcStrength(n) * 1000)
                        If x2 < 0 Then x2 = 0

                        ' If the discriminant is negative, half the slab depth is used as the
                        ' block depth instead of failing.
                        If dtemp ^ 2 - 2 * x2 >= 0 Then
                            x3 = dtemp - Math.Sqrt(dtemp ^ 2 - 2 * x2)
                        Else
                            x3 = 0.5 * SlabDepth(n)


                        End If
                        ' The new area comes from the force balance: the concrete block force,
                        ' less the reduced forces of the existing steel, divided by kys ×
                        ' FERStrength. Negative results are floored at 0.
                        AstPosFire(n) = (alpha2(n) * ConcStrength(n) * 1000 * x3 - (lowY * PosReoStrength(n) * PosReoArea(n) + ASecPos(n) * FireRed * 500) * x1) / (x1 * FERStrength(n))
                        If AstPosFire(n) < 0 Then AstPosFire(n) = 0
                        ' NeutralH is the force-weighted depth of all the tension steel. It serves
                        ' as the effective depth for the 0.4 block-depth limit that follows.
                        NeutralH = (lowY * PosReoStrength(n) * PosReoArea(n) * PosReoEffDepth(n) + ASecPos(n) * FireRed * 500 * (SlabDepth(n) - 50) + FERStrength(n) * AstPosFire(n) * dtemp) / (lowY * PosReoStrength(n) * PosReoArea(n) + ASecPos(n) * FireRed * 500 + FERStrength(n) * AstPosFire(n))
                        If x3 > 0.4 * NeutralH * x Then
                            x3 = 0.4 * NeutralH * x
                            msg = MsgBox("Error in fire design calculations, ku>0.4", , "Obsatra JalroLia® Slab Designer™")
                            AstPosFire(n) = -1000
                            Exit Sub
                        Else
                            ' The full requirement is saved before the deck deduction. The mesh is
                            ' already inside the force balance here, so it isn't subtracted again.
                            SaveAstPosFire(n) = AstPosFire(n)

                            If SaveAstPosFire(n) < 0 Then SaveAstPosFire(n) = 0
                            If DeckIncluded = 1 Then
                                If FireResPeriod = 60 Then
                                    If BMT = 0.75 Then
                                        AstPosFire(n) = AstPosFire(n) - 266 * (450 / FERStrength(n))
                                    ElseIf BMT = 0.9 Then
                                        AstPosFire(n) = AstPosFire(n) - 319 * (450 / FERStrength(n))
                                    ElseIf BMT = 1 Then
                                        AstPosFire(n) = AstPosFire(n) - 354 * (450 / FERStrength(n))
                                    End If
                                ElseIf FireResPeriod = 90 Then
                                    If BMT = 0.75 Then
                                        AstPosFire(n) = AstPosFire(n) - 179 * (450 / FERStrength(n))
                                    ElseIf BMT = 0.9 Then
                                        AstPosFire(n) = AstPosFire(n) - 215 * (450 / FERStrength(n))
                                    ElseIf BMT = 1 Then
                                        AstPosFire(n) = AstPosFire(n) - 239 * (450 / FERStrength(n))

                                    End If
                                ElseIf FireResPeriod = 120 Then
                                    If BMT = 0.75 Then
                                        AstPosFire(n) = AstPosFire(n) - 183 * (450 / FERStrength(n))
                                    ElseIf BMT = 0.9 Then
                                        AstPosFire(n) = AstPosFire(n) - 220 * (450 / FERStrength(n))
                                    ElseIf BMT = 1 Then
                                        AstPosFire(n) = AstPosFire(n) - 244 * (450 / FERStrength(n))
                                    End If

                                End If
                                If AstPosFire(n) < 0 Then AstPosFire(n) = 0
                            End If

                        End If

                    End If
                Else
                    ' A span with no sagging moment needs no fire bottom steel.
                    AstPosFire(n) = 0
                    SaveAstPosFire(n) = AstPosFire(n)
                    If SaveAstPosFire(n) < 0 Then SaveAstPosFire(n) = 0
                End If

            End If

            ' Cantilever spans store the negated factored cantilever moment rather than a sagging
            ' moment, so a negative SavePosMomFire marks a cantilever result.
            SavePosMomFire(n) = FireMom(n)
            If (n = 1 And SupportWidth(n) = 0) Then SavePosMomFire(n) = -maxfirst
            If (n = NoofSpans And SupportWidth(n + 1) = 0) Then SavePosMomFire(n) = -maxsecond

        Next n
        Exit Sub

HandleError:
        ' A cancel is recognised by its message text and ends the routine quietly. Any other error
        ' is shown, followed by a notice, and the project is then saved through SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub ' You have tried to cancel processing
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub
End Module
