' Analyses a continuous composite beam under point loads, either as one case holding every dead
' point load or as one case per live point load. Each span's loads are first gathered from shared
' tables and sorted by load class. For each case, the span end slopes from the loads and from unit
' end moments feed a tridiagonal system whose solution gives the support moments. Cantilever end
' spans take their moments from statics instead. Support moments and end shears go to the per-case
' result arrays, and to the saved arrays when TryBendingShear is 1 or 2. All data passes through
' module-level state, so AnalyseDead, the spans, the supports and the load tables must be set
' before the call.
Partial Module CompositeCalculations
    ''' <summary>
    ''' AnalyseDead picks the mode. FindSlabSlopes_Point and FindSlabSlopes are called after PL, AA,
    ''' C, M1c, M2c, R1c, LC and the I1c to I3c products are placed in shared variables. Their
    ''' results are read back from SlopeLHS_Point/SlopeRHS_Point and SlopeLHS/SlopeRHS.
    ''' </summary>
    Public Sub AnalysePointLoad()
        ' Point loads
        Dim temp, NoofLiveLoadcases, liveloadcase As Short
        ' Coefficients of the tridiagonal system, with one row per interior support. Row k, from 2
        ' to NoofSpans, covers the support between spans k-1 and k. The upper bound of 11 caps
        ' NoofSpans at 10.
        Dim AAcoef(11), BB(11), CC(11), DD(11) As Double
        ' Live loads by span and by their order among that span's live loads. The matching
        ' 2-suffix array holds the live-load count for each span.
        Dim TotalLivePtLoads1(10, 12) As Single
        Dim TotalLivePtLoads2(12) As Short

        Dim TotalLivePtPosition(10, 12) As Single
        Dim TotalLiveLoadNo(10, 12) As Short
        ' Despite the name, this is indexed by the global live-load counter and holds each load's
        ' order within its span. Together with WhichLiveLoadSpan, it lets case k find its load in
        ' the span arrays.
        Dim TotalLiveMoveOrStationary(12) As Short

        ' Working load set read by the analysis: all dead loads in dead mode, or one live load per
        ' case in live mode.
        Dim TotalDeadPtLoads1(10, 12) As Single
        Dim TotalDeadPtLoads2(12) As Short

        Dim TotalDeadPtPosition(10, 12) As Single
        Dim TotalDeadLoadNo(10, 12) As Short

        ' Any runtime error jumps to errhand, which reports the error and saves the project.
        On Error GoTo errhand

        Dim cntr3 As Short

        Dim cntr As Short
        ' cntr3 is the first index of the result arrays. It is 0 for the dead case and set to
        ' liveloadcase for each live case, and dead mode runs a single case.
        If AnalyseDead = True Then
            cntr3 = 0 'number
            NoofLiveLoadcases = 1
        Else
            cntr3 = 1
        End If
        If AnalyseDead = False Then
            ' TotalLivePtLds is shared and counts live loads across all spans, so it is reset only
            ' while live loads are being collected.
            TotalLivePtLds = 0
        End If
        Dim cntr8 As Short = 0
        Dim lhs, rhs As Single
        Dim loadcntr As Short
        For n = 1 To NoofSpans
            loadcntr = 0
            cntr = 0

            ' cntr and loadcntr number the loads within each span. For example, the first live
            ' load on span 2 lands at (2,1) even if it is the fifth live load overall.
            For LoadnoPT = 1 To NoofPtloadonSpan(n)
                If AnalyseDead = False Then
                    If LoadClass(PtLdNo(n, LoadnoPT)) = "Live" Then
                        TotalLivePtLds = TotalLivePtLds + 1
                        cntr = cntr + 1
                        TotalLivePtLoads1(n, cntr) = PTLOnSpan(n, LoadnoPT)
                        TotalLivePtLoads2(n) = cntr
                        TotalLivePtPosition(n, cntr) = PtLPosOnSpan(n, LoadnoPT)
                        TotalLiveLoadNo(n, cntr) = PtLdNo(n, LoadnoPT)
                        WhichLiveLoadSpan(TotalLivePtLds) = n
                        TotalLiveMoveOrStationary(TotalLivePtLds) = cntr
                        ' MovingLoad1 ends up holding the global index of the last wheel load, or
                        ' of a moving load other than LinkedLoad(2). MovingLoad2 holds the index
                        ' of LinkedLoad(2).
                        If Wheel(PtLdNo(n, LoadnoPT)) = True Then
                            MovingLoad1 = TotalLivePtLds
                        End If
                        If LinkedLoad(2) = PtLdNo(n, LoadnoPT) Then
                            MovingLoad2 = TotalLivePtLds
                        End If
                        If MovingLoad(PtLdNo(n, LoadnoPT)) = True And Wheel(PtLdNo(n, LoadnoPT)) = False And LinkedLoad(2) <> PtLdNo(n, LoadnoPT) Then
                            MovingLoad1 = TotalLivePtLds
                        End If
                    End If
                End If
                If AnalyseDead = True Then
                    If LoadClass(PtLdNo(n, LoadnoPT)) = "Dead" Then
                        cntr8 = cntr8 + 1
                        loadcntr = loadcntr + 1
                        TotalDeadPtLoads1(n, loadcntr) = PTLOnSpan(n, LoadnoPT)
                        TotalDeadPtLoads2(n) = loadcntr
                        TotalDeadPtPosition(n, loadcntr) = PtLPosOnSpan(n, LoadnoPT)
                        TotalDeadLoadNo(n, loadcntr) = PtLdNo(n, LoadnoPT)
                    End If
                End If
            Next LoadnoPT
        Next n
        ' Live mode runs one case per live point load. Dead mode runs one case, or none when there
        ' are no dead point loads, so no results are written then.
        If AnalyseDead = False Then
            NoofLiveLoadcases = TotalLivePtLds
        Else
            If cntr8 = 0 Then
                NoofLiveLoadcases = 0
            End If
        End If

        For liveloadcase = 1 To NoofLiveLoadcases
            If AnalyseDead = False Then
                'Initialise
                For n = 1 To 10
                    ' The working arrays are cleared, so each live case sees only its own load
                    ' through the same code path as the dead loads.
                    For LoadnoPT = 1 To 10
                        TotalDeadPtLoads1(n, LoadnoPT) = 0
                        TotalDeadPtPosition(n, LoadnoPT) = 0
                        TotalDeadLoadNo(n, LoadnoPT) = 0
                    Next LoadnoPT
                    TotalDeadPtLoads2(n) = 0
                Next n
                ' Case 3, being the second live load on span 2, gives WhichLiveLoadSpan(3)=2 and
                ' TotalLiveMoveOrStationary(3)=2. Its data is copied into slot 1 of span 2.
                TotalDeadPtLoads1(WhichLiveLoadSpan(liveloadcase), 1) = TotalLivePtLoads1(WhichLiveLoadSpan(liveloadcase), TotalLiveMoveOrStationary(liveloadcase))
                TotalDeadPtLoads2(WhichLiveLoadSpan(liveloadcase)) = 1
                TotalDeadPtPosition(WhichLiveLoadSpan(liveloadcase), 1) = TotalLivePtPosition(WhichLiveLoadSpan(liveloadcase), TotalLiveMoveOrStationary(liveloadcase))
                TotalDeadLoadNo(WhichLiveLoadSpan(liveloadcase), 1) = TotalLiveLoadNo(WhichLiveLoadSpan(liveloadcase), TotalLiveMoveOrStationary(liveloadcase))
                cntr3 = liveloadcase
                ' temp keeps the load number for indexing the saved results at the end of the
                ' case.
                temp = TotalDeadLoadNo(WhichLiveLoadSpan(liveloadcase), 1)
            End If
            For n = 1 To NoofSpans
                ' Span length and change distances are scaled by 1/1000, and I*E products are
                ' formed for each segment before the slope routines run. The slope accumulators
                ' restart for every case.
                LC = SpanLength(n) / 1000
                P1c = ChangeDist1(n) / 1000
                P2c = ChangeDist2(n) / 1000
                I1c(n) = ISlab1(n) * ESlab(n)
                I2c(n) = ISlab2(n) * ESlab(n)
                I3c(n) = ISlab3(n) * ESlab(n)
                SlopeLHSPtload(n) = 0
                SlopeRHSPtload(n) = 0
                ' Under "BS", BSEsteel replaces the slab modulus and overwrites the products just
                ' formed.
                If DesignStandard = "BS" Then
                    I1c(n) = ISlab1(n) * BSEsteel
                    I2c(n) = ISlab2(n) * BSEsteel
                    I3c(n) = ISlab3(n) * BSEsteel
                End If

                ' A span counts as a cantilever when it is the first span with zero width at its
                ' left support, or the last span with zero width at its right support.
                If (n = 1 And SupportWidth(1) = 0) Or (n = NoofSpans And SupportWidth(n + 1) = 0) Then
                    'End span condition

                    For LoadnoPT = 1 To TotalDeadPtLoads2(n)
                        PL = TotalDeadPtLoads1(n, LoadnoPT)
                        AA = TotalDeadPtPosition(n, LoadnoPT)
                        B = 0
                        C = SpanLength(n) - AA
                        M1c = 0
                        M2c = 0
                        ' R1c is 0 on a left cantilever and the whole PL on a right cantilever,
                        ' which matches a free end on that side.
                        If n = 1 Then
                            R1c = 0
                        Else
                            R1c = PL
                        End If

                        If AnalyseDead = True Then
                            ThisPointLoadNumber = TotalDeadLoadNo(n, LoadnoPT)
                        Else
                            ThisPointLoadNumber = TotalDeadLoadNo(n, LoadnoPT)
                        End If
                        FindSlabSlopes_Point()
                        ' Slopes from each load are added, so the span end slopes for the case are
                        ' the sum over its loads.
                        SlopeLHSPtload(n) = SlopeLHSPtload(n) + SlopeLHS_Point
                        SlopeRHSPtload(n) = SlopeRHSPtload(n) + SlopeRHS_Point
                    Next LoadnoPT

                    'Now reset to get slopes for FEM
                    'First set to find moment on LHS
                    'FEM at LHS
                    wc = 0
                    ' Unit end moments with no distributed load (M1c=1, then M2c=1) give the end
                    ' slopes per unit moment used as matrix coefficients. For a non-first span R1c
                    ' is -1/LC, for example -0.2 when LC is 5.
                    M1c = 1
                    M2c = 0
                    If n = 1 Then
                        R1c = 0
                    Else
                        R1c = wc * LC - M1c / LC - M2c / LC
                    End If
                    FindSlabSlopes()
                    SlopeLHSMomLHS(n) = SlopeLHS
                    SlopeRHSMomLHS(n) = SlopeRHS

                    'FEM at RHS
                    wc = 0
                    M1c = 0
                    M2c = 1
                    If n = 1 Then
                        R1c = 0
                    Else
                        R1c = wc * LC - M1c / LC - M2c / LC
                    End If
                    FindSlabSlopes()
                    SlopeLHSMomRHS(n) = SlopeLHS
                    SlopeRHSMomRHS(n) = SlopeRHS

                Else

                    'General condition

                    For LoadnoPT = 1 To TotalDeadPtLoads2(n)
                        PL = TotalDeadPtLoads1(n, LoadnoPT)
                        AA = TotalDeadPtPosition(n, LoadnoPT)
                        B = 0
                        C = SpanLength(n) - AA
                        M1c = 0
                        M2c = 0
                        ' Left reaction of a simply supported span. PL=10 at AA=2000 on a 5000
                        ' span gives LC=5 and R1c=10*3/5=6.
                        R1c = (PL * (LC - AA / 1000)) / LC - M1c / LC - M2c / LC

                        If AnalyseDead = True Then
                            ThisPointLoadNumber = TotalDeadLoadNo(n, LoadnoPT)
                        Else
                            ThisPointLoadNumber = TotalDeadLoadNo(n, LoadnoPT)
                        End If

                        FindSlabSlopes_Point()
                        'Set slop at Lhs and RHs of support
                        SlopeLHSPtload(n) = SlopeLHSPtload(n) + SlopeLHS_Point
                        SlopeRHSPtload(n) = SlopeRHSPtload(n) + SlopeRHS_Point
                    Next LoadnoPT

                    'Now reset to get slopes for FEM

                    'First set to find moment on LHS
                    'FEM at LHS
                    wc = 0
                    M1c = 1
                    M2c = 0
                    ' With wc=0 the LC/2 term drops out, so R1c is -1/LC for either unit moment.
                    R1c = wc * LC / 2 - M1c / LC - M2c / LC
                    FindSlabSlopes()
                    SlopeLHSMomLHS(n) = SlopeLHS
                    SlopeRHSMomLHS(n) = SlopeRHS

                    'FEM at RHS
                    wc = 0
                    M1c = 0
                    M2c = 1
                    R1c = wc * LC / 2 - M1c / LC - M2c / LC
                    FindSlabSlopes()
                    SlopeLHSMomRHS(n) = SlopeLHS
                    SlopeRHSMomRHS(n) = SlopeRHS
                End If
            Next n
            'Sort out end conditions in FEM analysis
            FEMLHS(1) = 0 'incase only one span on cant
            FEMRHS(NoofSpans) = 0 'incase only one span on cant

            If NoofSpans > 1 Then
                ' Both end supports have width, so there are no cantilevers and every interior
                ' support is an unknown.
                If SupportWidth(1) > 0 And SupportWidth(NoofSpans + 1) > 0 Then
                    ' Set up the [A] matrix of SLOPE_ values
                    For n = 1 To NoofSpans - 1

                        If n = 1 Then
                            ' Row 2 has no lower term because span 1's left moment is zero.
                            AAcoef(n + 1) = 0
                        Else
                            AAcoef(n + 1) = -SlopeRHSMomLHS(n)
                        End If

                        ' The diagonal sums the flexibilities meeting at the support. DD is the
                        ' slope mismatch from the loads, which the support moments must cancel.
                        BB(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        CC(n + 1) = -SlopeLHSMomRHS(n + 1)
                        ' The last row has no upper term because FEMRHS(NoofSpans) is zero.
                        If n = NoofSpans - 1 Then CC(n + 1) = 0
                        DD(n + 1) = SlopeLHSPtload(n + 1) - SlopeRHSPtload(n)
                    Next n
                    ' Solve the first pass through the matrix
                    For n = 2 To NoofSpans - 1
                        ' Elimination without division: row n+1 is scaled by BB(n), then
                        ' AAcoef(n+1) times row n is subtracted to clear its lower term. The
                        ' magnitudes grow row by row.
                        BB(n + 1) = BB(n + 1) * BB(n) - CC(n) * AAcoef(n + 1)
                        CC(n + 1) = CC(n + 1) * BB(n)
                        DD(n + 1) = DD(n + 1) * BB(n) - DD(n) * AAcoef(n + 1)

                        AAcoef(n + 1) = 0

                    Next n
                    ' The first pass only reaches FEM(n-1), so do FEM(n) and FEM (1) now
                    FEMRHS(NoofSpans) = 0
                    ' Back substitution starts at the last support. FEMRHS(n) is the negative of
                    ' FEMLHS(n+1) because the moments either side of a support balance, and each
                    ' earlier left moment is then solved from its row.
                    FEMLHS(NoofSpans) = -DD(NoofSpans) / BB(NoofSpans)
                    For n = NoofSpans - 1 To 1 Step -1
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n > 1 Then
                            FEMLHS(n) = -(DD(n) - CC(n) * FEMRHS(n)) / BB(n)
                        Else
                            FEMLHS(n) = 0
                        End If
                    Next n
                Else
                    'First get FEM for cant
                    For n = 1 To NoofSpans - 1
                        ' Moment at the inner support of a left cantilever is the sum of
                        ' PL*C/1000. For example, PL=4 at 500 on a 2000 span gives C=1500 and a
                        ' moment of 6, and FEMLHS(2) takes the opposite sign. n is advanced so the
                        ' right-cantilever check sees the next span.
                        If n = 1 And SupportWidth(1) = 0 Then
                            'cant on LHS
                            If ((TotalDeadPtLoads2(n) < 1)) Then
                                FEMRHS(1) = 0
                                FEMLHS(2) = 0
                            Else
                                'Cantilever at LHS of first span
                                FEMRHS(1) = 0

                                For LoadnoPT = 1 To TotalDeadPtLoads2(n)
                                    PL = TotalDeadPtLoads1(n, LoadnoPT)
                                    C = SpanLength(n) - TotalDeadPtPosition(n, LoadnoPT)
                                    FEMRHS(1) = FEMRHS(1) + PL * C / 1000
                                Next LoadnoPT

                                FEMLHS(2) = -FEMRHS(1)
                                n = n + 1
                            End If
                        End If
                        If n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then
                            'cant on RHS
                            If (TotalDeadPtLoads2(NoofSpans) < 1) Then
                                FEMLHS(NoofSpans) = 0
                                FEMRHS(NoofSpans - 1) = 0
                            Else
                                ' Right cantilever: the inner-support moment is minus the sum of
                                ' PL*A/1000, with A measured from that support. It is mirrored
                                ' onto span NoofSpans-1, and the loop then ends.
                                FEMLHS(NoofSpans) = 0

                                For LoadnoPT = 1 To TotalDeadPtLoads2(NoofSpans)
                                    PL = TotalDeadPtLoads1(NoofSpans, LoadnoPT)
                                    A = TotalDeadPtPosition(NoofSpans, LoadnoPT)
                                    FEMLHS(NoofSpans) = FEMLHS(NoofSpans) - PL * A / 1000
                                Next LoadnoPT

                                FEMRHS(NoofSpans - 1) = -FEMLHS(NoofSpans)
                                Exit For
                            End If
                        End If
                    Next n
                    ' The matrix is rebuilt with the rows next to cantilevers treated apart, and
                    ' the known cantilever moments are moved into DD.
                    For n = 1 To NoofSpans - 1
                        If n = 1 And SupportWidth(1) = 0 Then
                            'cant on LHS
                            n = n + 1
                        End If
                        If n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then
                            'cant on RHS
                            DD(n) = DD(n) - CC(n) * FEMRHS(n)
                            ' The right cantilever's known moment has been moved to the right-hand
                            ' side, so the coupling is removed and assembly stops.
                            CC(n) = 0
                            Exit For
                        End If
                        If n = 1 Then
                            AAcoef(n + 1) = 0
                        Else
                            AAcoef(n + 1) = -SlopeRHSMomLHS(n)
                        End If

                        BB(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        CC(n + 1) = -SlopeLHSMomRHS(n + 1)
                        If n = NoofSpans - 1 Then CC(n + 1) = 0
                        DD(n + 1) = SlopeLHSPtload(n + 1) - SlopeRHSPtload(n)
                        ' The left cantilever's moment FEMRHS(1) is moved into row 3's right-hand
                        ' side in the same way.
                        If (n = 2) And (SupportWidth(1) = 0) Then
                            DD(n + 1) = DD(n + 1) - AAcoef(n + 1) * FEMRHS(1)
                            AAcoef(n + 1) = 0
                        End If
                    Next n
                    ' Solve the first pass through the matrix
                    n = 2
                    ' Same elimination as above, except that row 2 is not used as a pivot when
                    ' span 1 is a cantilever, and the row next to a right cantilever is stepped
                    ' over.
                    Do Until n > NoofSpans - 1
                        If (n = 2) And (SupportWidth(1) = 0) Then n = n + 1
                        BB(n + 1) = BB(n + 1) * BB(n) - CC(n) * AAcoef(n + 1)
                        CC(n + 1) = CC(n + 1) * BB(n)
                        DD(n + 1) = DD(n + 1) * BB(n) - DD(n) * AAcoef(n + 1)

                        AAcoef(n + 1) = 0
                        n = n + 1
                        If n = NoofSpans - 1 And SupportWidth(NoofSpans + 1) = 0 Then n = n + 1
                    Loop
                    ' The first pass only reaches FEM(n-1), so do FEM(n) and FEM (1) now
                    FEMRHS(NoofSpans) = 0
                    ' With a right cantilever, back substitution starts one support earlier: the
                    ' left moment of span NoofSpans-1 is solved only for more than two spans, and
                    ' set to 0 for exactly two spans.
                    If Not (SupportWidth(NoofSpans + 1) = 0) Then
                        FEMLHS(NoofSpans) = -DD(NoofSpans) / BB(NoofSpans)
                    Else
                        If NoofSpans > 2 Then
                            If Not (SupportWidth(NoofSpans - 2) = 0) Then
                                FEMLHS(NoofSpans - 1) = -DD(NoofSpans - 1) / BB(NoofSpans - 1)
                            End If
                        Else
                            If NoofSpans = 2 Then
                                FEMLHS(NoofSpans - 1) = 0
                            End If
                        End If
                    End If

                    For n = NoofSpans - 1 To 1 Step -1
                        ' The last interior support is skipped when there is a right cantilever,
                        ' and n=0 ends the loop.
                        If n = NoofSpans - 1 And SupportWidth(NoofSpans + 1) = 0 Then n = n - 1
                        If n = 0 Then Exit For
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n > 1 Then
                            If (n > 2) Or ((n = 2) And SupportWidth(1)) > 0 Then FEMLHS(n) = -(DD(n) - CC(n) * FEMRHS(n)) / BB(n)
                        Else
                            FEMLHS(n) = 0
                        End If
                    Next n
                End If
            Else
                FEMLHS(1) = 0 'incase only one span on cant
                FEMRHS(NoofSpans) = 0 'incase only one span on cant

            End If

            'Calculate Moments

            'Moment and shear are drawn differently depending on support condition.

            'Moment
            For n = 1 To NoofSpans
                ' This case's support moments are stored in result row cntr3.
                NegativeMomentPtLHS(cntr3, n) = FEMLHS(n)
                NegativeMomentPtRHS(cntr3, n) = FEMRHS(n)
            Next n

            'Shear
            For n = 1 To NoofSpans
                ' End shears first split each load by the lever rule. PL=10 at A=2000 on a 5000
                ' span gives lhs 6 and rhs 4.
                lhs = 0
                rhs = 0
                For LoadnoPT = 1 To TotalDeadPtLoads2(n)
                    PL = TotalDeadPtLoads1(n, LoadnoPT)
                    A = TotalDeadPtPosition(n, LoadnoPT)
                    C = SpanLength(n) - A
                    ' On a cantilever the whole load goes to the supported end, and the free end
                    ' is then set to zero.
                    If n = 1 And SupportWidth(n) = 0 Then
                        lhs = lhs
                        rhs = rhs + PL
                    Else
                        If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                            rhs = rhs
                            lhs = lhs + PL
                        Else

                            lhs = lhs + PL * C / SpanLength(n)
                            rhs = rhs + PL * A / SpanLength(n)
                        End If
                    End If
                Next LoadnoPT
                If n = 1 And SupportWidth(n) = 0 Then
                    lhs = 0
                Else
                    If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                        rhs = 0
                    Else
                        ' The end moments move shear between the ends. With FEMLHS=2 and FEMRHS=-1
                        ' on that 5000 span, 0.2 shifts, giving lhs 5.8 and rhs 4.2.
                        lhs = lhs - (FEMLHS(n) + FEMRHS(n)) / (SpanLength(n) / 1000)
                        rhs = rhs + (FEMLHS(n) + FEMRHS(n)) / (SpanLength(n) / 1000)
                    End If
                End If
                ShearForcePtLHS(cntr3, n) = lhs
                ShearForcePtRHS(cntr3, n) = rhs

                ' At zero-width supports, shears within 1e-10 of zero become exactly zero, which
                ' removes rounding residue at free ends.
                If SupportWidth(n) = 0 Then
                    If ShearForcePtLHS(cntr3, n) < 0.0000000001 And ShearForcePtLHS(cntr3, n) > -0.0000000001 Then ShearForcePtLHS(cntr3, n) = 0
                End If
                If SupportWidth(n + 1) = 0 Then
                    If ShearForcePtRHS(cntr3, n) < 0.0000000001 And ShearForcePtRHS(cntr3, n) > -0.0000000001 Then ShearForcePtRHS(cntr3, n) = 0
                End If

            Next n

            ' Live results are saved by load number and TryBendingShear slot, for non-moving loads
            ' only. Dead results use index 0 of the same arrays.
            If AnalyseDead = False Then
                If MovingLoad(temp) = False Then
                    If TryBendingShear = 1 Or TryBendingShear = 2 Then
                        For n = 1 To NoofSpans
                            SaveNegMomLivePtLHS(temp, n, TryBendingShear) = FEMLHS(n)
                            SaveNegMomLivePtRHS(temp, n, TryBendingShear) = FEMRHS(n)
                            SaveShearLivePtLHS(temp, n, TryBendingShear) = ShearForcePtLHS(cntr3, n)
                            SaveShearLivePtRHS(temp, n, TryBendingShear) = ShearForcePtRHS(cntr3, n)

                        Next n
                    End If
                End If
            Else
                If AnalyseDead = True Then
                    If TryBendingShear = 1 Or TryBendingShear = 2 Then
                        For n = 1 To NoofSpans
                            SaveNegMomLivePtLHS(0, n, TryBendingShear) = FEMLHS(n)
                            SaveNegMomLivePtRHS(0, n, TryBendingShear) = FEMRHS(n)
                            SaveShearLivePtLHS(0, n, TryBendingShear) = ShearForcePtLHS(cntr3, n)
                            SaveShearLivePtRHS(0, n, TryBendingShear) = ShearForcePtRHS(cntr3, n)
                        Next n
                    End If
                End If
            End If
        Next liveloadcase
        Exit Sub
errhand:
        ' An error whose text matches the cancel message exits quietly. Any other error is shown,
        ' followed by a second message, and then the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Module
