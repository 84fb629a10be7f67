' Computes the deflection along one slab span, chosen by the shared index n, from the span's
' ShearSlabLHS and NegMomSlabLHS entries, three uniform-load regions split at P1C and P2C, and any
' point loads on the span. When point loads exist, their positions are merged into an ascending
' list of segment limits. Integration constants are then solved segment by segment so that the
' slope quantity and the deflection carry across each limit, and every segment is evaluated.
' Without point loads, the three fixed regions are evaluated with the precomputed constants CC1 to
' CC6. In both paths, A to D are loaded before each CalcSlabDefRegion call, and the x1, x2 and x3
' it leaves are kept only inside the current segment. Results accumulate into SlabDeflection,
' MaxSlabDef and MinSlabDef for span n, and the constants are copied to the C1SlabDef to C6SlabDef
' arrays.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Takes no parameters and reads everything from shared state: n, the W1C/W2C/W3C intensities,
    ''' P1C, P2C, LC, the I1C/I2C/I3C arrays, CC1 to CC6, C1next or C1previous, and the point-load
    ''' tables. All of these must be set by the caller before the call. It writes A, B, C, D, C1,
    ''' C2, x1 to x3 and Deflection1 to Deflection4, which are also shared, so their values after
    ''' return reflect whichever segment was processed last.
    ''' </summary>
    Private Sub SlabDefSubCantlvr()
        ' PPLast and DefLast hand the slope quantity (P − C1)/IZ and the deflection from one
        ' segment boundary to the next. As locals they start at zero, so a sweep's first segment
        ' matches zero deflection at its starting limit unless the code overrides it.
        Dim PPLast, DefLast As Single
        ' VSum(i) is the factored point load at DefPosLimits(n, i). The four seed entries are
        ' markers: the two positive ones fail the below-1000000 test in the summing loops, the
        ' first is skipped because those loops start at index 2, and the last always sits at index
        ' DefPosCount, which the i < DefPosCount test excludes. The upper bound of 10 leaves room
        ' for six inserted loads after the four seeds. A seventh shift would index past the end
        ' and land in ErrorHandler.
        Dim VSum(10) As Single
        ' Any run-time error from here to the end, including an index beyond the arrays' bounds,
        ' jumps to ErrorHandler.
        On Error GoTo ErrorHandler
        ' SumV is the total of the point loads at or left of the current segment's left limit, and
        ' SumVx is the sum of each such load times its position. Both are folded into the shear
        ' and moment coefficients of the deflection expressions.
        Dim SumVx, SumV, SumMx, SumM As Single
        Dim i As Short
        Dim i2 As Short
        Dim PosNo As Short
        ' Number of entries currently in DefPosLimits(n, ·) and VSum. It starts at 4 and grows by
        ' one per inserted load.
        Dim DefPosCount As Short
        Dim LeftL As Single
        Dim I1, N1 As Single
        Dim IZ, IZLast As Single
        ' P holds the first-integral expression evaluated at N1. Deflection11 holds the negated
        ' second-integral expression including C1·N1 but before C2 is added.
        Dim P, Deflection11 As Double
        Dim PP, DefStart, FirstDef As Single
        Dim Span1, Deflection44 As Single

        ' The point-load path is taken only when point loads are enabled and span n has at least
        ' one. Otherwise the Else path uses the fixed three-region closed forms.
        If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
            ' Seeds the limits 0, P1C, P2C and the span end in ascending order. Each load is later
            ' inserted between the pair that brackets it, which keeps the list sorted whatever
            ' order the loads arrive in.
            DefPosLimits(n, 1) = 0
            VSum(1) = -1000000.0# 'n (before 0)
            DefPosLimits(n, 2) = P1C
            VSum(2) = 1000000.0#    'n (after 0)
            DefPosLimits(n, 3) = P2C
            VSum(3) = 2000000.0#    'nL
            ' Span length and load positions are both divided by 1000 before being compared with
            ' P1C and P2C.
            DefPosLimits(n, 4) = SpanLength(n) / 1000
            VSum(4) = -2000000.0#   'nL (after P2C)
            DefPosCount = 4
            ' Each point load on span n is placed independently, so the loads need not be sorted
            ' beforehand.
            For Ln = 1 To NoofPtloadonSpan(n)
                For i = 1 To DefPosCount - 1
                    ' The bracket is half-open: a load exactly on a limit goes just after it,
                    ' producing two equal limits and a zero-length segment. A load before 0, or at
                    ' or beyond the span end, matches no pair and is not inserted.
                    If PtLPosOnSpan(n, Ln) / 1000 >= DefPosLimits(n, i) And PtLPosOnSpan(n, Ln) / 1000 < DefPosLimits(n, i + 1) Then
                        ' Shifts entries i+1 to DefPosCount up by one, working from the top down
                        ' so that no entry is overwritten before it is copied. Example with limits
                        ' 0, 1, 3, 4 and a load at 1.5: it brackets at i = 2, entries 4 and 3 move
                        ' to 5 and 4, and after the load is written the limits read 0, 1, 1.5, 3,
                        ' 4, with the load value in VSum(3).
                        For i2 = DefPosCount To i + 1 Step -1
                            DefPosLimits(n, i2 + 1) = DefPosLimits(n, i2)
                            VSum(i2 + 1) = VSum(i2)
                            If i2 < DefPosCount Then

                            End If
                        Next
                        ' The factor depends on the load class and the deflection criterion. For a
                        ' load of 10 with kcs = 2: a Dead load under "Total" gives 10·(1+2) = 30,
                        ' and a Dead load otherwise gives 20. A Live load with ShortTermFac = 1
                        ' and LongTermFac = 0.5 gives 10·(1 + 2·0.5) = 20.
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                            If SlabDefCriterion(n) = "Total" Then
                                VSum(i + 1) = PTLOnSpan(n, Ln) * (1 + kcs(n))
                                LeftL = 1 + kcs(n)
                            Else
                                VSum(i + 1) = PTLOnSpan(n, Ln) * kcs(n)
                                LeftL = kcs(n)
                            End If
                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                            VSum(i + 1) = PTLOnSpan(n, Ln) * (ShortTermFac(n) + kcs(n) * LongTermFac(n))
                            LeftL = ShortTermFac(n) + kcs(n) * LongTermFac(n)
                        End If
                        DefPosCount = DefPosCount + 1
                        ' Written after the shift, so the slot freed at i+1 receives the new
                        ' position.
                        DefPosLimits(n, i + 1) = PtLPosOnSpan(n, Ln) / 1000
                        If DefPosLimits(n, i + 1) <= P1C Then
                            For i2 = 1 To DefPosCount - 1
                                If DefPosLimits(n, i2 + 1) <= DefPosLimits(n, i + 1) Then

                                ElseIf DefPosLimits(n, i2 + 1) > DefPosLimits(n, i + 1) And DefPosLimits(n, i2 + 1) <= P1C Then

                                ElseIf DefPosLimits(n, i2 + 1) > P1C And DefPosLimits(n, i2 + 1) <= P2C Then

                                ElseIf DefPosLimits(n, i2 + 1) > P2C Then

                                End If
                            Next i2

                        ElseIf DefPosLimits(n, i + 1) > P1C And DefPosLimits(n, i + 1) <= P2C Then
                            For i2 = 1 To DefPosCount - 1
                                If DefPosLimits(n, i2 + 1) <= P1C Then
                                ElseIf DefPosLimits(n, i2 + 1) <= DefPosLimits(n, i + 1) And DefPosLimits(n, i2 + 1) > P1C Then

                                ElseIf DefPosLimits(n, i2 + 1) > DefPosLimits(n, i + 1) And DefPosLimits(n, i2 + 1) <= P2C Then

                                ElseIf DefPosLimits(n, i2 + 1) > P2C Then
                                End If
                            Next i2

                        ElseIf DefPosLimits(n, i + 1) > P2C Then
                            For i2 = 1 To DefPosCount - 1
                                If DefPosLimits(n, i2 + 1) <= P1C Then
                                ElseIf DefPosLimits(n, i2 + 1) > P1C And DefPosLimits(n, i2 + 1) <= P2C Then
                                ElseIf DefPosLimits(n, i2 + 1) <= DefPosLimits(n, i + 1) And DefPosLimits(n, i2 + 1) > P2C Then

                                ElseIf DefPosLimits(n, i2 + 1) > DefPosLimits(n, i + 1) Then
                                End If
                            Next i2

                        End If
                        ' Leaving the search is required. On the next i, the new entry would
                        ' bracket itself against the shifted entry above it, and the same load
                        ' would be inserted again.
                        Exit For
                    End If

                Next i
            Next Ln

            ' The first span is solved right to left from its far end. The last span is solved
            ' left to right from position 0. Any other span index runs neither sweep, so the
            ' CC1DefLimit and CC2DefLimit values already stored for it are used as they stand.
            If n = 1 Then
                'For i= 1 is before the start, i= NoofDefPos(n) is SpanLn
                IZLast = I3C(n)
                ' Handles the segment from DefPosLimits(n, PosNo−1) to DefPosLimits(n, PosNo) and
                ' stores its constants at index PosNo−1. The evaluation loop later reads them back
                ' at index i−1 for the segment ending at limit i.
                For PosNo = DefPosCount To 2 Step -1
                    'Deflection between position 0 and first load
                    SumVx = 0
                    SumV = 0
                    SumMx = 0
                    SumM = 0
                    I1 = 0
                    ' Only loads at indices 2 to PosNo−1, the segment's left limit and everything
                    ' left of it, act on this segment. The below-1000000 and i2 < DefPosCount
                    ' tests drop the marker entries.
                    For i2 = 2 To PosNo - 1
                        If VSum(i2) < 1000000.0# And i2 < DefPosCount Then
                            SumV = SumV + VSum(i2)
                            SumVx = SumVx + VSum(i2) * DefPosLimits(n, i2)
                            SumM = SumM + VSum(i2) * DefPosLimits(n, i2) ^ 2 / 2
                            I1 = I1 + VSum(i2) * DefPosLimits(n, i2) ^ 3 / 6
                        End If
                    Next

                    'Deflection between position x and 0
                    N1 = DefPosLimits(n, PosNo)

                    ' The region formula and section value are chosen by the segment's right limit
                    ' N1: beyond P2C uses I3C, above P1C up to P2C uses I2C, and up to P1C uses
                    ' I1C.
                    If N1 > P2C Then
                        'Deflection between positions x and P2
                        IZ = I3C(n)
                        ' The uniform loads of the earlier regions and the point loads are folded
                        ' into fixed coefficients of a single polynomial in N1. Each point load F
                        ' at position a subtracts F from the N1²/2 coefficient and adds F·a to the
                        ' N1 coefficient.
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 2 / 2 - W3C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1)
                        ' Only on the sweep's first step is the slope taken from C1next and
                        ' IZLast. Every later step uses the slope handed on from the previous
                        ' segment.
                        If PosNo = DefPosCount Then
                            CC1DefLimit(n, PosNo - 1) = -C1next * IZLast + P
                        Else
                            ' This choice of C1 makes (P − C1)/IZ at N1 equal PPLast, which
                            ' carries the slope quantity of the segment to the right across the
                            ' shared limit.
                            CC1DefLimit(n, PosNo - 1) = -PPLast * IZ + P
                        End If

                        ' Deflection11 equals −(E + C1·N1), where E is the polynomial part at N1.
                        ' It is computed so that C2 can be chosen to hit a target deflection at
                        ' N1.
                        Deflection11 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 3 / 6 - W3C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo - 1) * N1)
                        If PosNo = DefPosCount Then
                            ' Setting C2 to Deflection11 makes −(E + C1·N1 + C2) zero. The first
                            ' segment processed therefore has zero deflection at its right limit,
                            ' the last entry.
                            CC2DefLimit(n, PosNo - 1) = Deflection11
                        Else
                            ' With C2 = −(E + C1·N1) − DefLast·IZ/10^12, the deflection −(E +
                            ' C1·N1 + C2)/IZ·10^12 works out to exactly DefLast. Deflection is
                            ' therefore continuous with the segment to the right.
                            CC2DefLimit(n, PosNo - 1) = Deflection11 - DefLast * IZ / 10 ^ 12
                        End If

                        C1 = CC1DefLimit(n, PosNo - 1)
                        C2 = CC2DefLimit(n, PosNo - 1)

                        ' By construction DefStart equals DefLast, or zero on the first step. It
                        ' serves as a check on the constants just set.
                        DefStart = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 3 / 6 - W3C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12

                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 2 / 2 - W3C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1)
                        PP = (P - C1) / IZ
                        ' Moves to the segment's left limit to compute the slope quantity and
                        ' deflection handed on to the next segment leftward.
                        N1 = DefPosLimits(n, PosNo - 1)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 2 / 2 - W3C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1)

                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 3 / 6 - W3C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12
                        ' The next iteration matches against these values with its own IZ, which
                        ' is how changes between I1C, I2C and I3C are handled across limits.
                        PPLast = (P - C1) / IZ
                        DefLast = Deflection1
                        IZLast = IZ

                    ElseIf N1 <= P2C And N1 > P1C Then

                        'Deflection between positions x and P1
                        IZ = I2C(n)
                        ' Inside P1C to P2C, only the first region's total W1C·P1C and its moment
                        ' are folded into the coefficients, together with a correction that
                        ' removes W2C over 0 to P1C.
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 2 / 2 - W2C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1)
                        CC1DefLimit(n, PosNo - 1) = -PPLast * IZ + P

                        Deflection11 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 3 / 6 - W2C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo - 1) * N1)
                        CC2DefLimit(n, PosNo - 1) = Deflection11 - DefLast * IZ / 10 ^ 12

                        C1 = CC1DefLimit(n, PosNo - 1)
                        C2 = CC2DefLimit(n, PosNo - 1)

                        DefStart = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 3 / 6 - W2C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12

                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 2 / 2 - W2C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1)
                        PP = (P - C1) / IZ
                        N1 = DefPosLimits(n, PosNo - 1)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 2 / 2 - W2C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1)
                        ' CC1DefLimit(n, PosNo−1) is the same value as C1 here, so this matches
                        ' the form used in the other regions.
                        Deflection1 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 3 / 6 - W2C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo - 1) * N1) + C2) / IZ * 10 ^ 12
                        PPLast = (P - C1) / IZ
                        DefLast = Deflection1
                        IZLast = IZ

                    ElseIf N1 <= P1C Then
                        'Deflection between positions x and 0
                        IZ = I1C(n)
                        ' The first region starts at position 0, so no earlier uniform load is
                        ' folded in. Only the point-load sums adjust the shear and moment
                        ' coefficients.
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 2 / 2 - W1C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1)
                        CC1DefLimit(n, PosNo - 1) = -PPLast * IZ + P

                        Deflection11 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 3 / 6 - W1C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo - 1) * N1)
                        CC2DefLimit(n, PosNo - 1) = Deflection11 - DefLast * IZ / 10 ^ 12

                        C1 = CC1DefLimit(n, PosNo - 1)
                        C2 = CC2DefLimit(n, PosNo - 1)

                        DefStart = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 3 / 6 - W1C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12

                        P = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 2 / 2 - W1C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1)
                        PP = (P - C1) / IZ
                        N1 = DefPosLimits(n, PosNo - 1)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 2 / 2 - W1C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1)
                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 3 / 6 - W1C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12
                        PPLast = (P - C1) / IZ
                        DefLast = Deflection1
                        IZLast = IZ

                    End If

                Next
            ElseIf n = NoofSpans Then

                ' For the last span the sweep starts at position 0 with I1C. PPLast is seeded from
                ' C1previous, and DefLast is still zero, so deflection at position 0 is zero.
                IZLast = I1C(n)
                PPLast = C1previous
                ' Here the segment from DefPosLimits(n, PosNo) to DefPosLimits(n, PosNo+1) stores
                ' its constants at index PosNo, which the evaluation loop reads as index i−1. Both
                ' sweeps therefore share one indexing rule.
                For PosNo = 1 To DefPosCount - 1
                    'Deflection between position 0 and first load
                    SumVx = 0
                    SumV = 0
                    SumMx = 0
                    SumM = 0
                    I1 = 0
                    ' Includes the load at the segment's own left limit, index PosNo, and every
                    ' load before it.
                    For i2 = 2 To PosNo
                        If VSum(i2) < 1000000.0# And i2 < DefPosCount Then
                            SumV = SumV + VSum(i2)
                            SumVx = SumVx + VSum(i2) * DefPosLimits(n, i2)
                            SumM = SumM + VSum(i2) * DefPosLimits(n, i2) ^ 2 / 2
                            I1 = I1 + VSum(i2) * DefPosLimits(n, i2) ^ 3 / 6
                        End If
                    Next

                    'Deflection between position x and 0
                    N1 = DefPosLimits(n, PosNo)
                    If N1 > P2C Then

                        'Deflection between positions x and P2
                        IZ = I3C(n)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 2 / 2 - W3C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1)
                        ' Matches the slope quantity handed on from the segment to the left, or
                        ' from C1previous on the first step.
                        CC1DefLimit(n, PosNo) = -PPLast * IZ + P

                        Deflection11 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 3 / 6 - W3C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo) * N1)
                        If PosNo = DefPosCount Then
                            CC2DefLimit(n, PosNo) = Deflection11
                        Else
                            ' As in the first-span sweep, this C2 makes the deflection at N1 equal
                            ' DefLast.
                            CC2DefLimit(n, PosNo) = Deflection11 - DefLast * IZ / 10 ^ 12
                        End If

                        C1 = CC1DefLimit(n, PosNo)
                        C2 = CC2DefLimit(n, PosNo)

                        DefStart = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 3 / 6 - W3C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12

                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 2 / 2 - W3C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1)
                        PP = (P - C1) / IZ
                        ' Moves to the segment's right limit to compute the values handed on to
                        ' the next segment rightward.
                        N1 = DefPosLimits(n, PosNo + 1)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 2 / 2 - W3C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1)
                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * N1 ^ 3 / 6 - W3C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12
                        PPLast = (P - C1) / IZ
                        DefLast = Deflection1
                        IZLast = IZ

                    ElseIf N1 <= P2C And N1 > P1C Then
                        'Deflection between positions x and P1
                        IZ = I2C(n)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 2 / 2 - W2C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1)
                        CC1DefLimit(n, PosNo) = -PPLast * IZ + P

                        Deflection11 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 3 / 6 - W2C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo) * N1)
                        CC2DefLimit(n, PosNo) = Deflection11 - DefLast * IZ / 10 ^ 12

                        C1 = CC1DefLimit(n, PosNo)
                        C2 = CC2DefLimit(n, PosNo)

                        DefStart = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 3 / 6 - W2C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12

                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 2 / 2 - W2C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1)
                        PP = (P - C1) / IZ
                        N1 = DefPosLimits(n, PosNo + 1)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 2 / 2 - W2C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1)
                        Deflection1 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * N1 ^ 3 / 6 - W2C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo) * N1) + C2) / IZ * 10 ^ 12
                        PPLast = (P - C1) / IZ
                        DefLast = Deflection1
                        IZLast = IZ

                    ElseIf N1 <= P1C Then
                        'Deflection between positions x and 0
                        IZ = I1C(n)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 2 / 2 - W1C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1)
                        CC1DefLimit(n, PosNo) = -PPLast * IZ + P

                        Deflection11 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 3 / 6 - W1C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1 ^ 2 / 2 + CC1DefLimit(n, PosNo) * N1)
                        CC2DefLimit(n, PosNo) = Deflection11 - DefLast * IZ / 10 ^ 12

                        C1 = CC1DefLimit(n, PosNo)
                        C2 = CC2DefLimit(n, PosNo)

                        DefStart = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 3 / 6 - W1C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12

                        P = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 2 / 2 - W1C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1)
                        PP = (P - C1) / IZ
                        N1 = DefPosLimits(n, PosNo + 1)
                        P = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 2 / 2 - W1C * N1 ^ 3 / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1)
                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * N1 ^ 3 / 6 - W1C * N1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * N1 ^ 2 / 2 + C1 * N1 + C2) / IZ * 10 ^ 12
                        PPLast = (P - C1) / IZ
                        DefLast = Deflection1
                        IZLast = IZ

                    End If

                Next

            End If
            ' Records how many limits span n now has, so that other code can walk DefPosLimits(n,
            ' ·).
            NoofDefPos(n) = DefPosCount

            ' The sums restart because the evaluation loop rebuilds them left to right. It adds
            ' each load only after its own segment is evaluated.
            SumVx = 0
            SumV = 0
            SumMx = 0
            SumM = 0
            I1 = 0

            ' Evaluates each segment from DefPosLimits(n, i−1) to DefPosLimits(n, i), choosing the
            ' region formula by the right limit.
            For i = 2 To DefPosCount
                'calculate the deflection
                If DefPosLimits(n, i) <= P1C Then
                    'Deflection between positions x and 0

                    C1 = CC1DefLimit(n, i - 1)
                    ' Region 1 takes its constants before the first-segment block, which needs
                    ' them for FirstDef.
                    C2 = CC2DefLimit(n, i - 1)
                    ' Only the first segment seeds SlabDeflection with the deflection at the
                    ' span's first limit, so every later comparison has a starting value.
                    If i = 2 Then
                        ' x1 briefly holds the first limit. CalcSlabDefRegion overwrites it below.
                        x1 = DefPosLimits(n, 1)
                        ' At the first segment SumV and SumVx are still zero, so this is the same
                        ' expression as the candidates below. At position 0 it reduces to
                        ' −C2/I1C(n)·10^12.
                        FirstDef = -(ShearSlabLHS(3 + NoofSpans, n) * x1 ^ 3 / 6 - W1C * x1 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / I1C(n) * 10 ^ 12
                        SlabDeflection(n) = FirstDef
                        ' A moving-load run that has not yet saved its extremes restarts both
                        ' MaxSlabDef and MinSlabDef from this value. Otherwise the value only
                        ' widens the existing range.
                        If StartMoving And MaxDefSaved = False Then
                            MaxSlabDef(n) = FirstDef
                            MinSlabDef(n) = FirstDef
                        Else
                            If Math.Abs(FirstDef) > Math.Abs(MaxSlabDef(n)) Then
                                MaxSlabDef(n) = FirstDef
                            End If
                            If FirstDef < MinSlabDef(n) Then
                                MinSlabDef(n) = FirstDef
                            End If
                        End If
                    End If

                    ' A to D are, term by term, the coefficients of x³, x², x and 1 in the
                    ' derivative of the bracketed deflection expression below. For example,
                    ' −W1C·x⁴/24 differentiates to A = −W1C/6.
                    A = -W1C / 6
                    B = ShearSlabLHS(3 + NoofSpans, n) / 2 - SumV / 2
                    C = NegMomSlabLHS(3 + NoofSpans, n) + SumVx
                    D = CC1DefLimit(n, i - 1)
                    ' Must run after A to D are set and before x1 to x3 are read, since it
                    ' communicates only through these shared values.
                    CalcSlabDefRegion()

                    'Calculate deflections in the different regions
                    If x1 >= DefPosLimits(n, i - 1) And x1 <= DefPosLimits(n, i) Then
                        ' A value inside the segment, limits included, is kept. Any other value
                        ' becomes −1000, which marks it as unused for the rest of this segment.
                        x1 = x1
                    Else
                        x1 = -1000.0#
                    End If
                    If x2 >= DefPosLimits(n, i - 1) And x2 <= DefPosLimits(n, i) Then
                        x2 = x2
                    Else
                        x2 = -1000.0#
                    End If
                    If x3 >= DefPosLimits(n, i - 1) And x3 <= DefPosLimits(n, i) Then
                        x3 = x3
                    Else
                        x3 = -1000.0#
                    End If

                    ' For a cantilever first span, a missing x1 is replaced by 0 so the deflection
                    ' at the span's start is always considered.
                    If IsCantilever = 1 And n = 1 And x1 = -1000.0# Then
                        x1 = 0
                    End If

                    If x1 <> -1000.0# Then
                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * x1 ^ 3 / 6 - W1C * x1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * x1 ^ 2 / 2 + C1 * x1 + C2) / I1C(n) * 10 ^ 12
                    End If
                    If x2 <> -1000.0# Then
                        Deflection2 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * x2 ^ 3 / 6 - W1C * x2 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * x2 ^ 2 / 2 + C1 * x2 + C2) / I1C(n) * 10 ^ 12
                    End If
                    If x3 <> -1000.0# Then
                        Deflection3 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * x3 ^ 3 / 6 - W1C * x3 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * x3 ^ 2 / 2 + C1 * x3 + C2) / I1C(n) * 10 ^ 12
                        ' Deflection4 copies Deflection3 so the later max and min checks on
                        ' Deflection4 see the same candidate.
                        Deflection4 = Deflection3
                    End If
                    Span1 = DefPosLimits(n, i)
                    ' Deflection44 is the deflection at the segment's right limit. It is always
                    ' evaluated, so each segment's end point is considered even when none of x1 to
                    ' x3 falls inside.
                    Deflection44 = -((ShearSlabLHS(3 + NoofSpans, n) - SumV) * Span1 ^ 3 / 6 - W1C * Span1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + SumVx) * Span1 ^ 2 / 2 + C1 * Span1 + C2) / I1C(n) * 10 ^ 12
                    ' SlabDeflection first moves to the largest value seen. When all four
                    ' candidates are negative, the block below instead keeps the one of largest
                    ' magnitude.
                    If Deflection1 > SlabDeflection(n) And x1 <> -1000.0# Then
                        SlabDeflection(n) = Deflection1
                    End If
                    If Deflection2 > SlabDeflection(n) And x2 <> -1000.0# Then
                        SlabDeflection(n) = Deflection2
                    End If
                    If Deflection3 > SlabDeflection(n) And x3 <> -1000.0# Then
                        SlabDeflection(n) = Deflection3
                    End If
                    If Deflection44 > SlabDeflection(n) And Span1 <> -1000.0# Then
                        SlabDeflection(n) = Deflection44
                    End If
                    If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 And Deflection44 < 0 Then
                        If Math.Abs(Deflection1) > Math.Abs(SlabDeflection(n)) Then
                            SlabDeflection(n) = Deflection1
                        End If
                        If Math.Abs(Deflection2) > Math.Abs(SlabDeflection(n)) Then
                            SlabDeflection(n) = Deflection2
                        End If
                        If Math.Abs(Deflection3) > Math.Abs(SlabDeflection(n)) Then
                            SlabDeflection(n) = Deflection3
                        End If
                        If Math.Abs(Deflection44) > Math.Abs(SlabDeflection(n)) Then
                            SlabDeflection(n) = Deflection44
                        End If
                    End If
                    ' MaxSlabDef keeps the signed value of largest magnitude. For example, with
                    ' MaxSlabDef = 2 and a candidate of −3, the candidate replaces it.
                    If x1 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection1) Then
                            MaxSlabDef(n) = Deflection1
                        End If
                    End If
                    If x2 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection2) Then
                            MaxSlabDef(n) = Deflection2
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection3) Then
                            MaxSlabDef(n) = Deflection3
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection4) Then
                            MaxSlabDef(n) = Deflection4
                        End If
                    End If
                    If Span1 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection44) Then
                            MaxSlabDef(n) = Deflection44
                        End If
                    End If
                    ' MinSlabDef keeps the most negative signed value among valid candidates.
                    If x1 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection1 Then
                            MinSlabDef(n) = Deflection1
                        End If
                    End If
                    If x2 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection2 Then
                            MinSlabDef(n) = Deflection2
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection3 Then
                            MinSlabDef(n) = Deflection3
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection4 Then
                            MinSlabDef(n) = Deflection4
                        End If
                    End If
                    If Span1 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection44 Then
                            MinSlabDef(n) = Deflection44
                        End If
                    End If
                    ' Values within ±10^−10 are snapped to exactly 0, so rounding noise is not
                    ' reported as a tiny deflection.
                    If MinSlabDef(n) < 10 ^ -10 And MinSlabDef(n) > -1 * 10 ^ -10 Then
                        MinSlabDef(n) = 0
                    End If
                    ' Stores the region-1 intensity and constants for span n.
                    wSlabDef(n) = W1C
                    C1SlabDef(n) = C1
                    C2SlabDef(n) = C2

                ElseIf DefPosLimits(n, i) > P1C And DefPosLimits(n, i) <= P2C Then
                    ' Same derivative rule as in region 1, using the region-2 coefficients: A =
                    ' −W2C/6, and B is half the folded shear coefficient.
                    A = -W2C / 6
                    B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 + W2C * P1C / 2 - SumV / 2

                    C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx
                    D = CC1DefLimit(n, i - 1)
                    CalcSlabDefRegion()

                    'Calculate deflections in the different regions
                    If x1 >= DefPosLimits(n, i - 1) And x1 <= DefPosLimits(n, i) Then
                        x1 = x1
                    Else
                        x1 = -1000.0#
                    End If
                    If x2 >= DefPosLimits(n, i - 1) And x2 <= DefPosLimits(n, i) Then
                        x2 = x2
                    Else
                        x2 = -1000.0#
                    End If
                    If x3 >= DefPosLimits(n, i - 1) And x3 <= DefPosLimits(n, i) Then
                        x3 = x3
                    Else
                        x3 = -1000.0#
                    End If

                    C1 = CC1DefLimit(n, i - 1)
                    C2 = CC2DefLimit(n, i - 1)
                    If x1 <> -1000.0# Then
                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * x1 ^ 3 / 6 - W2C * x1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * x1 ^ 2 / 2 + C1 * x1 + C2) / I2C(n) * 10 ^ 12
                    End If
                    If x2 <> -1000.0# Then
                        Deflection2 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * x2 ^ 3 / 6 - W2C * x2 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * x2 ^ 2 / 2 + C1 * x2 + C2) / I2C(n) * 10 ^ 12
                    End If
                    If x3 <> -1000.0# Then
                        Deflection3 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * x3 ^ 3 / 6 - W2C * x3 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * x3 ^ 2 / 2 + C1 * x3 + C2) / I2C(n) * 10 ^ 12
                        Deflection4 = Deflection3
                    End If
                    ' Deflection4 starts from the first valid candidate in x1, x2, x3 order, or 0
                    ' if none is valid. The checks that follow raise it to the largest value.
                    If x1 <> -1000.0# Then
                        Deflection4 = Deflection1
                    ElseIf x2 <> -1000.0# Then
                        Deflection4 = Deflection2
                    ElseIf x3 <> -1000.0# Then
                        Deflection4 = Deflection3
                    Else
                        Deflection4 = 0
                    End If
                    Span1 = DefPosLimits(n, i)
                    Deflection44 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - SumV) * Span1 ^ 3 / 6 - W2C * Span1 ^ 4 / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2 + SumVx) * Span1 ^ 2 / 2 + C1 * Span1 + C2) / I2C(n) * 10 ^ 12
                    If Deflection1 > Deflection4 And x1 <> -1000.0# Then
                        Deflection4 = Deflection1
                    End If
                    If Deflection2 > Deflection4 And x2 <> -1000.0# Then
                        Deflection4 = Deflection2
                    End If
                    If Deflection3 > Deflection4 And x3 <> -1000.0# Then
                        Deflection4 = Deflection3
                    End If
                    If Deflection44 > Deflection4 And Span1 <> -1000.0# Then
                        Deflection4 = Deflection44
                    End If
                    ' When all candidates are negative, Deflection4 becomes the one of largest
                    ' magnitude rather than the largest value.
                    If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 And Deflection44 < 0 Then
                        Deflection4 = Deflection1
                        If Math.Abs(Deflection2) > Math.Abs(Deflection4) Then
                            Deflection4 = Deflection2
                        End If
                        If Math.Abs(Deflection3) > Math.Abs(Deflection4) Then
                            Deflection4 = Deflection3
                        End If
                        If Math.Abs(Deflection44) > Math.Abs(Deflection4) Then
                            Deflection4 = Deflection44
                        End If
                    End If

                    ' A larger value replaces SlabDeflection unless both are negative. When both
                    ' are negative, the larger magnitude wins. Example: from −3, a Deflection4 of
                    ' −5 replaces it; from 2, a Deflection4 of −5 does not, because −5 is not
                    ' larger and 2 is not negative.
                    If Deflection4 > SlabDeflection(n) And Not (Deflection4 < 0 And SlabDeflection(n) < 0) Then
                        SlabDeflection(n) = Deflection4
                        C1SlabDef(n) = C1
                        C2SlabDef(n) = C2
                    ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then
                        If Math.Abs(Deflection4) > Math.Abs(SlabDeflection(n)) Then
                            SlabDeflection(n) = Deflection4
                            C1SlabDef(n) = C1
                            C2SlabDef(n) = C2
                        End If
                    End If
                    If x1 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection1) Then
                            MaxSlabDef(n) = Deflection1
                        End If
                    End If
                    If x2 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection2) Then
                            MaxSlabDef(n) = Deflection2
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection3) Then
                            MaxSlabDef(n) = Deflection3
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection4) Then
                            MaxSlabDef(n) = Deflection4
                        End If
                    End If
                    If Span1 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection44) Then
                            MaxSlabDef(n) = Deflection44
                        End If
                    End If
                    If x1 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection1 Then
                            MinSlabDef(n) = Deflection1
                        End If
                    End If
                    If x2 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection2 Then
                            MinSlabDef(n) = Deflection2
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection3 Then
                            MinSlabDef(n) = Deflection3
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection4 Then
                            MinSlabDef(n) = Deflection4
                        End If
                    End If
                    If Span1 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection44 Then
                            MinSlabDef(n) = Deflection44
                        End If
                    End If
                ElseIf DefPosLimits(n, i) > P2C Then
                    ' C groups the second region's moment as W2C·(P2C−P1C)/2·(P1C+P2C). This
                    ' equals the W2C·(P2C−P1C)·P1C + W2C·(P2C−P1C)²/2 written in the deflection
                    ' expressions: with P1C = 1 and P2C = 3, both give 4·W2C.
                    A = -W3C / 6
                    B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2 - SumV / 2
                    C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 +
                    W2C * (P2C - P1C) / 2 * (P1C + P2C) - W3C * P2C ^ 2 / 2 + SumVx
                    D = CC1DefLimit(n, i - 1)
                    CalcSlabDefRegion()

                    'Calculate deflections in the different regions
                    If x1 >= DefPosLimits(n, i - 1) And x1 <= DefPosLimits(n, i) Then
                        x1 = x1
                    Else
                        x1 = -1000.0#
                    End If
                    If x2 >= DefPosLimits(n, i - 1) And x2 <= DefPosLimits(n, i) Then
                        x2 = x2
                    Else
                        x2 = -1000.0#
                    End If
                    If x3 >= DefPosLimits(n, i - 1) And x3 <= DefPosLimits(n, i) Then
                        x3 = x3
                    Else
                        x3 = -1000.0#
                    End If

                    C1 = CC1DefLimit(n, i - 1)
                    C2 = CC2DefLimit(n, i - 1)

                    ' For a cantilever last span, a missing x3 is replaced by the span end so the
                    ' free-end deflection is always considered.
                    If IsCantilever = 1 And n = NoofSpans And x3 = -1000.0# Then
                        x3 = SpanLength(n) / 1000
                    End If

                    If x1 <> -1000.0# Then
                        Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * x1 ^ 3 / 6 - W3C * x1 ^ 4 /
                        24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * x1 ^ 2 / 2 + C1 * x1 + C2) / I3C(n) * 10 ^ 12
                    End If
                    If x2 <> -1000.0# Then
                        Deflection2 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * x2 ^ 3 / 6 - W3C * x2 ^ 4 /
                        24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * x2 ^ 2 / 2 + C1 * x2 + C2) / I3C(n) * 10 ^ 12
                    End If
                    If x3 <> -1000.0# Then
                        Deflection3 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * x3 ^ 3 / 6 - W3C * x3 ^ 4 /
                        24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * x3 ^ 2 / 2 + C1 * x3 + C2) / I3C(n) * 10 ^ 12
                        Deflection4 = Deflection3
                    End If
                    If x1 <> -1000.0# Then
                        Deflection4 = Deflection1
                    ElseIf x2 <> -1000.0# Then
                        Deflection4 = Deflection2
                    ElseIf x3 <> -1000.0# Then
                        Deflection4 = Deflection3
                    Else
                        Deflection4 = 0
                    End If
                    Span1 = DefPosLimits(n, i)
                    Deflection44 = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - SumV) * Span1 ^ 3 / 6 - W3C * Span1 ^ 4 /
                    24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * P2C ^ 2 / 2 + SumVx) * Span1 ^ 2 / 2 + C1 * Span1 + C2) / I3C(n) * 10 ^ 12
                    If Deflection1 > Deflection4 And x1 <> -1000.0# Then
                        Deflection4 = Deflection1
                    End If
                    If Deflection2 > Deflection4 And x2 <> -1000.0# Then
                        Deflection4 = Deflection2
                    End If
                    If Deflection3 > Deflection4 And x3 <> -1000.0# Then
                        Deflection4 = Deflection3
                    End If
                    If Deflection44 > Deflection4 And Span1 <> -1000.0# Then
                        Deflection4 = Deflection44
                    End If
                    If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 And Deflection44 < 0 Then
                        Deflection4 = Deflection1
                        If Math.Abs(Deflection2) > Math.Abs(Deflection4) Then
                            Deflection4 = Deflection2
                        End If
                        If Math.Abs(Deflection3) > Math.Abs(Deflection4) Then
                            Deflection4 = Deflection3
                        End If
                        If Math.Abs(Deflection44) > Math.Abs(Deflection4) Then
                            Deflection4 = Deflection44
                        End If
                    End If

                    If Deflection4 > SlabDeflection(n) And Not (Deflection4 < 0 And SlabDeflection(n) < 0) Then
                        SlabDeflection(n) = Deflection4
                        C1SlabDef(n) = C1
                        C2SlabDef(n) = C2
                    ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then
                        If Math.Abs(Deflection4) > Math.Abs(SlabDeflection(n)) Then
                            SlabDeflection(n) = Deflection4
                            C1SlabDef(n) = C1
                            C2SlabDef(n) = C2
                        End If
                    End If
                    If x1 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection1) Then
                            MaxSlabDef(n) = Deflection1
                        End If
                    End If
                    If x2 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection2) Then
                            MaxSlabDef(n) = Deflection2
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection3) Then
                            MaxSlabDef(n) = Deflection3
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection4) Then
                            MaxSlabDef(n) = Deflection4
                        End If
                    End If
                    If Span1 <> -1000.0# Then
                        If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection44) Then
                            MaxSlabDef(n) = Deflection44
                        End If
                    End If
                    If x1 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection1 Then
                            MinSlabDef(n) = Deflection1
                        End If
                    End If
                    If x2 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection2 Then
                            MinSlabDef(n) = Deflection2
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection3 Then
                            MinSlabDef(n) = Deflection3
                        End If
                    End If
                    If x3 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection4 Then
                            MinSlabDef(n) = Deflection4
                        End If
                    End If
                    If Span1 <> -1000.0# Then
                        If MinSlabDef(n) > Deflection44 Then
                            MinSlabDef(n) = Deflection44
                        End If
                    End If
                    ' These assignments replace the C1SlabDef and C2SlabDef values chosen in the
                    ' comparison above. After a region-3 segment both arrays hold CC1 and CC2, and
                    ' the other four hold CC3 to CC6.
                    C1SlabDef(n) = CC1
                    C2SlabDef(n) = CC2
                    C3SlabDef(n) = CC3
                    C4SlabDef(n) = CC4
                    C5SlabDef(n) = CC5
                    C6SlabDef(n) = CC6
                    ' DeflectionTotal is set only under the "BS" standard with FlexCrackControl 3.
                    ' On this path that also requires a segment ending beyond P2C.
                    If DesignStandard = "BS" And FlexCrackControl = 3 Then
                        DeflectionTotal(n) = MaxSlabDef(n)
                    End If
                End If
                ' Adding this segment's left-limit load only after the segment is evaluated gives
                ' the next segment sums over indices 2 to i. This is the same set the sweeps used
                ' when solving its constants.
                If VSum(i) < 1000000.0# And i < DefPosCount Then
                    SumV = SumV + VSum(i)
                    SumVx = SumVx + VSum(i) * DefPosLimits(n, i)
                    SumM = SumM + VSum(i) * DefPosLimits(n, i) ^ 2 / 2
                    I1 = I1 + VSum(i) * DefPosLimits(n, i) ^ 3 / 6
                End If
            Next
        Else

            ' Without point loads, region 1 runs from 0 to P1C with constants CC1 and CC2. D is
            ' simply CC1, because no shifted terms appear here.
            A = -W1C / 6
            B = ShearSlabLHS(3 + NoofSpans, n) / 2
            C = NegMomSlabLHS(3 + NoofSpans, n)
            D = CC1
            CalcSlabDefRegion()

            ' Candidates are clipped to the closed interval 0 to P1C, using the same −1000 marker
            ' as the point-load path.
            If x1 >= 0 And x1 <= P1C Then
                x1 = x1
            Else
                x1 = -1000.0#
            End If
            If x2 >= 0 And x2 <= P1C Then
                x2 = x2
            Else
                x2 = -1000.0#
            End If
            If x3 >= 0 And x3 <= P1C Then
                x3 = x3
            Else
                x3 = -1000.0#
            End If
            C1 = CC1
            C2 = CC2

            ' For a cantilever first span, a missing x1 is replaced by 0 so the start deflection
            ' is included.
            If IsCantilever = 1 And n = 1 And x1 = -1000.0# Then
                x1 = 0
            End If

            If x1 <> -1000.0# Then
                Deflection1 = -(ShearSlabLHS(3 + NoofSpans, n) * x1 ^ 3 / 6 - W1C * x1 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / I1C(n) * 10 ^ 12
            End If
            If x2 <> -1000.0# Then
                Deflection2 = -(ShearSlabLHS(3 + NoofSpans, n) * x2 ^ 3 / 6 - W1C * x2 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / I1C(n) * 10 ^ 12
            End If
            If x3 <> -1000.0# Then
                Deflection3 = -(ShearSlabLHS(3 + NoofSpans, n) * x3 ^ 3 / 6 - W1C * x3 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / I1C(n) * 10 ^ 12
                Deflection4 = Deflection3
            End If

            ' SlabDeflection is seeded from the first valid candidate, falling back to
            ' Deflection3, and then raised by the comparisons that follow.
            If x1 <> -1000.0# Then
                SlabDeflection(n) = Deflection1
            ElseIf x2 <> -1000.0# Then
                SlabDeflection(n) = Deflection2
            Else
                SlabDeflection(n) = Deflection3
            End If
            If Deflection1 > SlabDeflection(n) And x1 <> -1000.0# Then
                SlabDeflection(n) = Deflection1
            End If
            If Deflection2 > SlabDeflection(n) And x2 <> -1000.0# Then
                SlabDeflection(n) = Deflection2
            End If
            If Deflection3 > SlabDeflection(n) And x3 <> -1000.0# Then
                SlabDeflection(n) = Deflection3
            End If
            If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                SlabDeflection(n) = Deflection1
                If Math.Abs(Deflection2) > Math.Abs(SlabDeflection(n)) Then
                    SlabDeflection(n) = Deflection2
                End If
                If Math.Abs(Deflection3) > Math.Abs(SlabDeflection(n)) Then
                    SlabDeflection(n) = Deflection3
                End If
            End If

            ' On the first call of a moving-load run that has not been saved yet, MaxSlabDef
            ' restarts from this span's value.
            If StartMoving And MaxDefSaved = False Then
                MaxSlabDef(n) = SlabDeflection(n)
            Else
                If Math.Abs(SlabDeflection(n)) > Math.Abs(MaxSlabDef(n)) Then
                    MaxSlabDef(n) = SlabDeflection(n)
                End If
            End If
            If x1 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection1) Then
                    MaxSlabDef(n) = Deflection1
                End If
            End If
            If x2 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection2) Then
                    MaxSlabDef(n) = Deflection2
                End If
            End If
            If x3 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection3) Then
                    MaxSlabDef(n) = Deflection3
                End If
            End If
            If x3 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection4) Then
                    MaxSlabDef(n) = Deflection4
                End If
            End If
            ' The minimum restarts only on the first call of a moving-load run that has not been
            ' saved yet.
            If StartMoving And MaxDefSaved = False Then
                MinSlabDef(n) = SlabDeflection(n)
            Else
                If SlabDeflection(n) < MinSlabDef(n) Then
                    MinSlabDef(n) = SlabDeflection(n)
                End If
            End If
            If x1 <> -1000.0# Then
                If MinSlabDef(n) > Deflection1 Then
                    MinSlabDef(n) = Deflection1
                End If
            End If
            If x2 <> -1000.0# Then
                If MinSlabDef(n) > Deflection2 Then
                    MinSlabDef(n) = Deflection2
                End If
            End If
            If x3 <> -1000.0# Then
                If MinSlabDef(n) > Deflection3 Then
                    MinSlabDef(n) = Deflection3
                End If
            End If
            If x3 <> -1000.0# Then
                If MinSlabDef(n) > Deflection4 Then
                    MinSlabDef(n) = Deflection4
                End If
            End If
            ' Values within ±10^−10 are snapped to exactly 0.
            If MinSlabDef(n) < 10 ^ -10 And MinSlabDef(n) > -1 * 10 ^ -10 Then
                MinSlabDef(n) = 0
            End If
            wSlabDef(n) = W1C
            C1SlabDef(n) = C1
            C2SlabDef(n) = C2

            ' Region 2 runs from P1C to P2C with constants CC3 and CC4. A, B and C are the
            ' expanded coefficients of the derivative of the shifted-power expression below.
            A = -W2C / 6
            B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 + W2C * P1C / 2
            C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2
            ' The constant of the expanded derivative: −W1C·P1C·(x−P1C/2)²/2 contributes
            ' −W1C·P1C³/8, and −W2C·(x−P1C)³/6 contributes +W2C·P1C³/6.
            D = CC3 - W1C * P1C ^ 3 / 8 + W2C * P1C ^ 3 / 6
            CalcSlabDefRegion()

            ' Only candidates between P1C and P2C, inclusive, are kept.
            If x1 >= P1C And x1 <= P2C Then
                x1 = x1
            Else
                x1 = -1000.0#
            End If
            If x2 >= P1C And x2 <= P2C Then
                x2 = x2
            Else
                x2 = -1000.0#
            End If
            If x3 >= P1C And x3 <= P2C Then
                x3 = x3
            Else
                x3 = -1000.0#
            End If
            C1 = CC3
            C2 = CC4

            If x1 <> -1000.0# Then
                ' Each load is carried as a shifted power. The first region's total W1C·P1C acts
                ' at P1C/2, and W2C contributes only the part beyond P1C.
                Deflection1 = -(ShearSlabLHS(3 + NoofSpans, n) * x1 ^ 3 / 6 - W1C * P1C * (x1 - P1C / 2) ^ 3 / 6 - W2C * (x1 - P1C) ^ 4 /
                24 + NegMomSlabLHS(3 + NoofSpans, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / I2C(n) * 10 ^ 12
            End If
            If x2 <> -1000.0# Then
                Deflection2 = -(ShearSlabLHS(3 + NoofSpans, n) * x2 ^ 3 / 6 - W1C * P1C * (x2 - P1C / 2) ^ 3 / 6 - W2C * (x2 - P1C) ^ 4 /
                24 + NegMomSlabLHS(3 + NoofSpans, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / I2C(n) * 10 ^ 12
            End If
            If x3 <> -1000.0# Then
                Deflection3 = -(ShearSlabLHS(3 + NoofSpans, n) * x3 ^ 3 / 6 - W1C * P1C * (x3 - P1C / 2) ^ 3 / 6 - W2C * (x3 - P1C) ^ 4 /
                24 + NegMomSlabLHS(3 + NoofSpans, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / I2C(n) * 10 ^ 12
                Deflection4 = Deflection3
            End If
            If x1 <> -1000.0# Then
                Deflection4 = Deflection1
            ElseIf x2 <> -1000.0# Then
                Deflection4 = Deflection2
            ElseIf x3 <> -1000.0# Then
                Deflection4 = Deflection3
            Else
                Deflection4 = 0
            End If
            If Deflection1 > Deflection4 And x1 <> -1000.0# Then
                Deflection4 = Deflection1
            End If
            If Deflection2 > Deflection4 And x2 <> -1000.0# Then
                Deflection4 = Deflection2
            End If
            If Deflection3 > Deflection4 And x3 <> -1000.0# Then
                Deflection4 = Deflection3
            End If
            If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                Deflection4 = Deflection1
                If Math.Abs(Deflection2) > Math.Abs(Deflection4) Then
                    Deflection4 = Deflection2
                End If
                If Math.Abs(Deflection3) > Math.Abs(Deflection4) Then
                    Deflection4 = Deflection3
                End If
            End If

            ' Same comparison rule as in the point-load path. When this region wins, CC3 and CC4
            ' are recorded as its constants.
            If Deflection4 > SlabDeflection(n) And Not (Deflection4 < 0 And SlabDeflection(n) < 0) Then
                SlabDeflection(n) = Deflection4
                C1SlabDef(n) = CC3
                C2SlabDef(n) = CC4
            ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then
                If Math.Abs(Deflection4) > Math.Abs(SlabDeflection(n)) Then
                    SlabDeflection(n) = Deflection4
                    C1SlabDef(n) = CC3
                    C2SlabDef(n) = CC4
                End If
            End If
            If x1 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection1) Then
                    MaxSlabDef(n) = Deflection1
                End If
            End If
            If x2 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection2) Then
                    MaxSlabDef(n) = Deflection2
                End If
            End If
            If x3 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection3) Then
                    MaxSlabDef(n) = Deflection3
                End If
            End If
            If x3 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection4) Then
                    MaxSlabDef(n) = Deflection4
                End If
            End If
            If x1 <> -1000.0# Then
                If MinSlabDef(n) > Deflection1 Then
                    MinSlabDef(n) = Deflection1
                End If
            End If
            If x2 <> -1000.0# Then
                If MinSlabDef(n) > Deflection2 Then
                    MinSlabDef(n) = Deflection2
                End If
            End If
            If x3 <> -1000.0# Then
                If MinSlabDef(n) > Deflection3 Then
                    MinSlabDef(n) = Deflection3
                End If
            End If
            If x3 <> -1000.0# Then
                If MinSlabDef(n) > Deflection4 Then
                    MinSlabDef(n) = Deflection4
                End If
            End If

            ' Region 3 runs from P2C to LC with constants CC5 and CC6. The second region's total
            ' W2C·(P2C−P1C) acts at (P1C+P2C)/2.
            A = -W3C / 6
            B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2
            C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) / 2 * (P1C + P2C) - W3C * P2C ^ 2 / 2
            ' The constant of the expanded derivative: each shifted square or cube contributes its
            ' term at x = 0. The middle load gives −W2C·(P2C−P1C)/2·((P1C+P2C)/2)², and the W3C
            ' term gives +W3C·P2C³/6.
            D = CC5 - W1C * P1C ^ 3 / 8 - W2C * (P2C - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + W3C * P2C ^ 3 / 6
            CalcSlabDefRegion()

            ' Only candidates between P2C and LC, inclusive, are kept.
            If x1 >= P2C And x1 <= LC Then
                x1 = x1
            Else
                x1 = -1000.0#
            End If
            If x2 >= P2C And x2 <= LC Then
                x2 = x2
            Else
                x2 = -1000.0#
            End If
            If x3 >= P2C And x3 <= LC Then
                x3 = x3
            Else
                x3 = -1000.0#
            End If
            C1 = CC5
            C2 = CC6

            ' For a cantilever last span, a missing x3 is replaced by the span end so the free-end
            ' deflection is included.
            If IsCantilever = 1 And n = NoofSpans And x3 = -1000.0# Then
                x3 = SpanLength(n) / 1000
            End If

            If x1 <> -1000.0# Then
                Deflection1 = -(ShearSlabLHS(3 + NoofSpans, n) * x1 ^ 3 / 6 - W1C * P1C * (x1 - P1C / 2) ^ 3 / 6 -
            W2C * (P2C - P1C) / 6 * (x1 - (P1C + P2C) / 2) ^ 3 - W3C * (x1 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / I3C(n) * 10 ^ 12
            End If
            If x2 <> -1000.0# Then
                Deflection2 = -(ShearSlabLHS(3 + NoofSpans, n) * x2 ^ 3 / 6 - W1C * P1C * (x2 - P1C / 2) ^ 3 / 6 -
            W2C * (P2C - P1C) / 6 * (x2 - (P1C + P2C) / 2) ^ 3 - W3C * (x2 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / I3C(n) * 10 ^ 12
            End If
            If x3 <> -1000.0# Then
                Deflection3 = -(ShearSlabLHS(3 + NoofSpans, n) * x3 ^ 3 / 6 - W1C * P1C * (x3 - P1C / 2) ^ 3 / 6 -
            W2C * (P2C - P1C) / 6 * (x3 - (P1C + P2C) / 2) ^ 3 - W3C * (x3 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / I3C(n) * 10 ^ 12
                Deflection4 = Deflection3
            End If
            If x1 <> -1000.0# Then
                Deflection4 = Deflection1
            ElseIf x2 <> -1000.0# Then
                Deflection4 = Deflection2
            ElseIf x3 <> -1000.0# Then
                Deflection4 = Deflection3
            Else
                Deflection4 = 0
            End If
            If Deflection1 > Deflection4 And x1 <> -1000.0# Then
                Deflection4 = Deflection1
            End If
            If Deflection2 > Deflection4 And x2 <> -1000.0# Then
                Deflection4 = Deflection2
            End If
            If Deflection3 > Deflection4 And x3 <> -1000.0# Then
                Deflection4 = Deflection3
            End If
            If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                Deflection4 = Deflection1
                If Math.Abs(Deflection2) > Math.Abs(Deflection4) Then
                    Deflection4 = Deflection2
                End If
                If Math.Abs(Deflection3) > Math.Abs(Deflection4) Then
                    Deflection4 = Deflection3
                End If
            End If

            ' When region 3 gives the governing value, CC5 and CC6 are recorded, until the
            ' unconditional copy further on replaces them.
            If Deflection4 > SlabDeflection(n) And Not (Deflection4 < 0 And SlabDeflection(n) < 0) Then
                SlabDeflection(n) = Deflection4
                C1SlabDef(n) = CC5
                C2SlabDef(n) = CC6
            ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then
                If Math.Abs(Deflection4) > Math.Abs(SlabDeflection(n)) Then
                    SlabDeflection(n) = Deflection4
                    C1SlabDef(n) = CC5
                    C2SlabDef(n) = CC6
                End If
            End If
            If x1 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection1) Then
                    MaxSlabDef(n) = Deflection1
                End If
            End If
            If x2 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection2) Then
                    MaxSlabDef(n) = Deflection2
                End If
            End If
            If x3 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection3) Then
                    MaxSlabDef(n) = Deflection3
                End If
            End If
            If x3 <> -1000.0# Then
                If Math.Abs(MaxSlabDef(n)) < Math.Abs(Deflection4) Then
                    MaxSlabDef(n) = Deflection4
                End If
            End If
            If x1 <> -1000.0# Then
                If MinSlabDef(n) > Deflection1 Then
                    MinSlabDef(n) = Deflection1
                End If
            End If
            If x2 <> -1000.0# Then
                If MinSlabDef(n) > Deflection2 Then
                    MinSlabDef(n) = Deflection2
                End If
            End If
            If x3 <> -1000.0# Then
                If MinSlabDef(n) > Deflection3 Then
                    MinSlabDef(n) = Deflection3
                End If
            End If
            If x3 <> -1000.0# Then
                If MinSlabDef(n) > Deflection4 Then
                    MinSlabDef(n) = Deflection4
                End If
            End If

            ' All six region constants are stored. C1SlabDef and C2SlabDef end as CC1 and CC2
            ' whichever region governed above.
            C1SlabDef(n) = CC1
            C2SlabDef(n) = CC2
            C3SlabDef(n) = CC3
            C4SlabDef(n) = CC4
            C5SlabDef(n) = CC5
            C6SlabDef(n) = CC6
            ' As in the point-load path, DeflectionTotal follows MaxSlabDef only under "BS" with
            ' FlexCrackControl 3.
            If DesignStandard = "BS" And FlexCrackControl = 3 Then
                DeflectionTotal(n) = MaxSlabDef(n)
            End If
        End If
        ' Prevents normal completion from falling into ErrorHandler.
        Exit Sub
ErrorHandler:
        ' An error whose message text is "Cancel was selected." ends the procedure silently. Any
        ' other error is shown to the user, and SaveProject is called before returning.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            SaveProject()
            Exit Sub
        End If
    End Sub

End Module
