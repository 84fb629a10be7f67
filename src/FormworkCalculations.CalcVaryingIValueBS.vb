' Works out, for the block of spans selected by XCount, a stiffness profile along each span and
' then the support moments and end shears for each unit-load case. The first pass splits each span
' where its own single-span moment changes sign and assigns IMax or IMin to the pieces, with
' breakpoints in xBS and values in IBS. FindSlopesBS is then called three times per span: once for
' a unit distributed load and once for each unit end moment. The end slopes it returns feed a
' tridiagonal system that is solved once for each loaded span. Results go to NegativeMomentLHS/RHS
' and ShearForceLHS/RHS, indexed by (loaded span, span). The diagonal of those same tables is read
' at the start, so the first pass uses values from before the call.
Partial Module FormworkCalculations

    Private Sub CalcVaryingIValueBS()
        'This subroutine assigns varying I values to each support condition in compound tables
        Dim IMax As Single
        Dim IMin As Single
        Dim sp As Short
        Dim TB(11), BB(11), DB(11), BF(11) As Double
        ' xc has 10 rows and the band arrays go up to index 11, so a block with more spans raises
        ' an index error that lands in XIError.
        Dim xc(10, 2) As Single
        Dim i As Short
        On Error GoTo XIError

        ' Only these four exact BMT values set IMax and IMin. Any other value leaves both at zero,
        ' so every stiffness below except the 120000 additions would be zero.
        If BMT = 0.6 Then
            IMax = 245760
            IMin = 201600
        ElseIf BMT = 0.75 Then
            IMax = 384000
            IMin = 315000
        ElseIf BMT = 0.9 Then
            IMax = 482000
            IMin = 378000
        ElseIf BMT = 1.0 Then
            IMax = 541000
            IMin = 419000
        End If

        ' A single-span block first gets a uniform IMax profile with zero breakpoints in row 1.
        ' The loop below still runs for n = 1 and overwrites the breakpoints, and also the
        ' stiffness values wherever a branch matches.
        If SpansInBlock(XCount) = 1 Then

            Ideck = IMax
            If RibAttach = 1 Then Ideck = IMax + 120000
            For n = 1 To 5
                IBS(1, n) = CSng(Ideck)
                xBS(1, n) = 0
            Next n

        End If

        For n = 1 To SpansInBlock(XCount)

            ' BlockSpan is in millimetres, and LC is the same span in metres, the unit used for
            ' every position stored in xBS.
            LC = BlockSpan(XCount, n) / 1000

            'First find point at which sag and hog are equal

            If ShearForceLHS(n, n) ^ 2 + 2 * NegativeMomentLHS(n, n) >= 0 Then
                ' These are the roots of x^2/2 - V·x - M = 0, where V and M are the left-end shear
                ' and moment of span n under its own unit load. For V = 1.5 and M = -1 the root
                ' term is 0.5, giving 1.0 and 2.0. A negative discriminant means no sign change,
                ' so the whole span 0 to LC is one region.
                xc(n, 1) = ShearForceLHS(n, n) - Math.Sqrt(ShearForceLHS(n, n) ^ 2 + 2 * NegativeMomentLHS(n, n))
                xc(n, 2) = ShearForceLHS(n, n) + Math.Sqrt(ShearForceLHS(n, n) ^ 2 + 2 * NegativeMomentLHS(n, n))
            Else
                xc(n, 1) = 0
                xc(n, 2) = LC
            End If

            ' A pair of roots that both sit at one end is widened to the full span, so the span
            ' counts as one region rather than a zero-length one.
            If xc(n, 1) = 0 And xc(n, 2) = 0 Then xc(n, 2) = LC
            If xc(n, 1) = LC And xc(n, 2) = LC Then xc(n, 1) = 0

            ' xBS(n, 1..4) are the breakpoints: span start, the two roots in ascending order, and
            ' span end.
            xBS(n, 1) = 0
            xBS(n, 2) = xc(n, 1)
            xBS(n, 3) = xc(n, 2)
            xBS(n, 4) = LC

            If xc(n, 2) < xc(n, 1) Then
                xBS(n, 2) = xc(n, 2)
                xBS(n, 3) = xc(n, 1)
            End If

            ' When both roots fall inside the span there are three regions. The signs of the end
            ' moments decide whether the middle entry takes IMax and the outer entries IMin, or
            ' the reverse.
            If xc(n, 1) > 0 And xc(n, 1) < LC And xc(n, 2) > 0 And xc(n, 2) < LC Then
                If NegativeMomentLHS(n, n) < 0 And NegativeMomentRHS(n, n) > 0 Then
                    IBS(n, 1) = IMin
                    IBS(n, 2) = IMin
                    IBS(n, 3) = IMax
                    IBS(n, 4) = IMin
                    IBS(n, 5) = IMin
                ElseIf NegativeMomentLHS(n, n) > 0 And NegativeMomentRHS(n, n) < 0 Then
                    IBS(n, 1) = IMax
                    IBS(n, 2) = IMax
                    IBS(n, 3) = IMin
                    IBS(n, 4) = IMax
                    IBS(n, 5) = IMax
                End If
            ElseIf xc(n, 1) > 0 And xc(n, 1) < LC Then
                If NegativeMomentRHS(n, n) > 0 Then
                    IBS(n, 1) = IMax
                    IBS(n, 2) = IMax
                    IBS(n, 3) = IMin
                    IBS(n, 4) = IMin
                    IBS(n, 5) = IMin
                Else
                    IBS(n, 1) = IMin
                    IBS(n, 2) = IMin
                    IBS(n, 3) = IMax
                    IBS(n, 4) = IMax
                    IBS(n, 5) = IMax
                End If
            ElseIf xc(n, 2) > 0 And xc(n, 2) < LC Then
                If NegativeMomentRHS(n, n) > 0 Then
                    IBS(n, 1) = IMax
                    IBS(n, 2) = IMax
                    IBS(n, 3) = IMax
                    IBS(n, 4) = IMin
                    IBS(n, 5) = IMin
                Else
                    IBS(n, 1) = IMin
                    IBS(n, 2) = IMin
                    IBS(n, 3) = IMin
                    IBS(n, 4) = IMax
                    IBS(n, 5) = IMax
                End If
            ElseIf xc(n, 1) = 0 And xc(n, 2) = LC Then
                If NegativeMomentLHS(n, n) < 0 Then
                    IBS(n, 1) = IMin
                    IBS(n, 2) = IMin
                    IBS(n, 3) = IMin
                    IBS(n, 4) = IMin
                    IBS(n, 5) = IMin
                Else
                    IBS(n, 1) = IMax
                    IBS(n, 2) = IMax
                    IBS(n, 3) = IMax
                    IBS(n, 4) = IMax
                    IBS(n, 5) = IMax
                End If
            End If

            ' With RibAttach = 1, 120000 is added to the stiffness. End spans and the listed cases
            ' get it over the whole span. Otherwise it applies only over a short length at the
            ' left end of the second span and the right end of the second-to-last span, each
            ' shifted one span inward where an outer support width is zero.
            If RibAttach = 1 Then
                If HPPlusEnds = 0 Or n = 1 Or n = SpansInBlock(XCount) _
                    Or (n = 2 And OriginalSpanNo(XCount, n) = 2 And SupportWidth(1) = 0) _
                    Or (n = SpansInBlock(XCount) - 1 And OriginalSpanNo(XCount, n) = NoofSpans - 1 And SupportWidth(n + 2) = 0) _
                    Or (HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    For i = 1 To 5
                        IBS(n, i) = IBS(n, i) + 120000
                    Next i
                Else
                    If n = 2 Or (n = 3 And OriginalSpanNo(XCount, n) = 3 And SupportWidth(1) = 0) Then
                        ' P1C is a tenth of the span, at least 0.3 m, or half the span when
                        ' BlockSpan is 600 mm or less. A 2.5 m span gives 0.25, which is raised to
                        ' 0.3; a 500 mm span gives 0.25.
                        P1C = LC / 10
                        If P1C < 0.3 Then P1C = 0.3
                        If BlockSpan(XCount, n) <= 600 Then P1C = BlockSpan(XCount, n) / 1000 / 2
                        ' P1C takes its sorted place among the breakpoints: the leading breakpoint
                        ' is dropped and the later ones shift left. The stiffness entries move
                        ' with them, and those now left of P1C get the 120000 increment.
                        If P1C > xBS(n, 1) And P1C <= xBS(n, 2) Then
                            xBS(n, 1) = P1C
                            IBS(n, 1) = IBS(n, 1) + 120000
                        ElseIf P1C > xBS(n, 2) And P1C <= xBS(n, 3) Then
                            xBS(n, 1) = xBS(n, 2)
                            IBS(n, 1) = IBS(n, 2) + 120000
                            xBS(n, 2) = P1C
                            IBS(n, 2) = IBS(n, 3) + 120000
                        ElseIf P1C > xBS(n, 3) And P1C <= xBS(n, 4) Then
                            xBS(n, 1) = xBS(n, 2)
                            IBS(n, 1) = IBS(n, 2) + 120000
                            xBS(n, 2) = xBS(n, 3)
                            IBS(n, 2) = IBS(n, 3) + 120000
                            xBS(n, 3) = P1C
                            IBS(n, 3) = IBS(n, 4) + 120000
                        End If
                    End If
                    If n = SpansInBlock(XCount) - 1 Or (n = SpansInBlock(XCount) - 2 _
                        And OriginalSpanNo(XCount, n) = NoofSpans - 2 And SupportWidth(n + 3) = 0) Then
                        ' P2C mirrors P1C from the right end: it is LC - P1C, or half the span for
                        ' spans of 600 mm or less. For example, LC = 4 gives P1C = 0.4 and P2C =
                        ' 3.6.
                        P1C = LC / 10
                        If P1C < 0.3 Then P1C = 0.3
                        P2C = LC - P1C
                        If BlockSpan(XCount, n) <= 600 Then P2C = BlockSpan(XCount, n) / 1000 / 2
                        ' P2C is inserted in sorted order: the last breakpoint is dropped and the
                        ' earlier ones shift right. The entries right of P2C get the 120000
                        ' increment.
                        If P2C > xBS(n, 3) And P2C <= xBS(n, 4) Then
                            xBS(n, 4) = P2C
                            IBS(n, 5) = IBS(n, 5) + 120000
                        ElseIf P2C > xBS(n, 2) And P2C <= xBS(n, 3) Then
                            xBS(n, 4) = xBS(n, 3)
                            IBS(n, 5) = IBS(n, 4) + 120000
                            xBS(n, 3) = P2C
                            IBS(n, 4) = IBS(n, 3) + 120000
                        ElseIf P2C > xBS(n, 1) And P2C <= xBS(n, 2) Then
                            xBS(n, 4) = xBS(n, 3)
                            IBS(n, 5) = IBS(n, 4) + 120000
                            xBS(n, 3) = xBS(n, 2)
                            IBS(n, 4) = IBS(n, 3) + 120000
                            xBS(n, 2) = P2C
                            IBS(n, 3) = IBS(n, 2) + 120000
                        ElseIf P2C < xBS(n, 1) Then
                            xBS(n, 4) = xBS(n, 3)
                            IBS(n, 5) = IBS(n, 4) + 120000
                            xBS(n, 3) = xBS(n, 2)
                            IBS(n, 4) = IBS(n, 3) + 120000
                            xBS(n, 2) = xBS(n, 1)
                            IBS(n, 3) = IBS(n, 2) + 120000
                            xBS(n, 1) = P2C
                            IBS(n, 2) = IBS(n, 1) + 120000
                        End If
                    End If
                End If
            End If

            ' Divides by 10^12, which is 1000 to the fourth power, the same factor of 1000 used to
            ' scale lengths.
            For i = 1 To 5
                IBS(n, i) = IBS(n, i) / 1000000000000.0#
            Next i

        Next n

        'Now calulate required FEM values for each span

        For n = 1 To SpansInBlock(XCount)
            ' A first or last span whose outer support width is zero is handled as a cantilever.
            ' R1C is zero when the free end is on the left; otherwise it is the whole load WC·LC,
            ' or -M/LC for the moment cases.
            If (n = 1 And BlockSupportWidth(XCount, 1) = 0) Or _
               (n = SpansInBlock(XCount) And BlockSupportWidth(XCount, n + 1) = 0) Then
                WC = 1
                LC = BlockSpan(XCount, n) / 1000
                M1C = 0
                M2C = 0
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = WC * LC
                End If
                ' Each FindSlopesBS call is preceded by setting WC, LC, M1C, M2C and R1C, and its
                ' SlopeLHS/SlopeRHS are stored per span for the unit-load, unit-left-moment and
                ' unit-right-moment cases. These six values per span become the coefficients of
                ' the equations below.
                FindSlopesBS()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS


                WC = 0
                M1C = 1
                M2C = 0
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = -M1C / LC
                End If
                FindSlopesBS()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                M1C = 0
                M2C = 1
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = -M2C / LC
                End If
                FindSlopesBS()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS
            Else
                WC = 1
                LC = BlockSpan(XCount, n) / 1000
                M1C = 0
                M2C = 0
                ' R1C is the left reaction of a span carrying WC with end moments M1C and M2C. For
                ' LC = 3 and WC = 1 it is 1.5; for M1C = 1 it is -1/3.
                R1C = WC * LC / 2 - M1C / LC - M2C / LC
                FindSlopesBS()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS

                WC = 0
                M1C = 1
                M2C = 0
                R1C = WC * LC / 2 - M1C / LC - M2C / LC
                FindSlopesBS()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                M1C = 0
                M2C = 1
                R1C = WC * LC / 2 - M1C / LC - M2C / LC
                FindSlopesBS()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS
            End If
        Next n

        ' Each pass places a unit load on span sp only and solves for the moments at the interior
        ' supports.
        For sp = 1 To SpansInBlock(XCount)

            'Set up Left hand side and right hand side matrix for solution by Gauss elimination
            'in Ax = b form.

            '  | x |  | B |
            '  | x | .| B |
            '  |  x|  | B |

            'Diagonal of X Matrix has values  for FEM


            'First order the FEM table
            'Set ends of FEM table to zero
            FEMLHS(1) = 0
            ' The outer end moments are zero, so only interior support moments are unknown.
            FEMRHS(SpansInBlock(XCount)) = 0

            If SpansInBlock(XCount) > 1 Then

                For n = 1 To SpansInBlock(XCount)
                    If n = sp Then
                        SpanLoad(n) = 1
                    Else
                        SpanLoad(n) = 0
                    End If
                Next n

                ' When both outer supports have width, each interior support n+1 gives one row of
                ' a tridiagonal system: BB below the diagonal, DB on it, TB above it and BF on the
                ' right. Each row states that the slopes of spans n and n+1 agree at that support.
                If BlockSupportWidth(XCount, 1) > 0 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) > 0 Then
                    For n = 1 To SpansInBlock(XCount) - 1
                        ' The first and last rows drop the term that would refer to a known zero
                        ' end moment.
                        If n = 1 Then
                            BB(n + 1) = 0
                        Else
                            BB(n + 1) = -SlopeRHSMomLHS(n)
                        End If
                        DB(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        TB(n + 1) = -SlopeLHSMomRHS(n + 1)
                        If n = SpansInBlock(XCount) - 1 Then
                            TB(n + 1) = 0
                        End If
                        ' Only the loaded span contributes a load term, because SpanLoad is 1
                        ' there and 0 elsewhere.
                        BF(n + 1) = SlopeLHSLoad(n + 1) * SpanLoad(n + 1) - SlopeRHSLoad(n) * SpanLoad(n)
                    Next n

                    'Then modify DB and BF values
                    For n = 2 To SpansInBlock(XCount) - 1
                        ' This is forward elimination without division. Row n+1 is scaled by
                        ' DB(n), then BB(n+1) times row n is subtracted, which clears BB(n+1);
                        ' scaling a row leaves its solution unchanged.
                        DB(n + 1) = DB(n + 1) * DB(n) - TB(n) * BB(n + 1)
                        TB(n + 1) = TB(n + 1) * DB(n)
                        BF(n + 1) = BF(n + 1) * DB(n) - BF(n) * BB(n + 1)
                        BB(n + 1) = 0
                    Next n

                    'Perform back substitution to find solution to FEM values
                    FEMRHS(SpansInBlock(XCount)) = 0
                    ' Back substitution starts from the last interior support. FEMRHS(n) =
                    ' -FEMLHS(n+1) carries each support moment into the span on its left with the
                    ' opposite sign.
                    FEMLHS(SpansInBlock(XCount)) = -BF(SpansInBlock(XCount)) / DB(SpansInBlock(XCount))
                    For n = SpansInBlock(XCount) - 1 To 1 Step -1
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n > 1 Then
                            FEMLHS(n) = -(BF(n) - TB(n) * FEMRHS(n)) / DB(n)
                        Else
                            FEMLHS(n) = 0
                        End If
                    Next n

                Else

                    ' Where an outer support has zero width, the end span is a cantilever whose
                    ' support moment is known. Its row is skipped and that moment is moved to the
                    ' right-hand side of the neighbouring row.
                    For n = 1 To SpansInBlock(XCount) - 1

                        If n = 1 And BlockSupportWidth(XCount, 1) = 0 Then
                            ' The cantilever moment is load times span squared over two, so a 0.6
                            ' m first span under unit load gives 0.18.
                            FEMRHS(1) = SpanLoad(1) * (BlockSpan(XCount, 1) / 1000) ^ 2 / 2
                            FEMLHS(2) = -FEMRHS(1)
                            ' Changing the For variable inside the loop skips the row for support
                            ' 2, whose moment is now known.
                            n = n + 1
                        End If

                        If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, n + 2) = 0 Then
                            FEMLHS(SpansInBlock(XCount)) = -SpanLoad(SpansInBlock(XCount)) * (BlockSpan(XCount, SpansInBlock(XCount)) / 1000) ^ 2 / 2
                            FEMRHS(SpansInBlock(XCount) - 1) = -FEMLHS(SpansInBlock(XCount))
                            ' The known moment at the right cantilever support is moved into row
                            ' n's right side, and that row's super-diagonal is cleared, ending the
                            ' set-up.
                            BF(n) = BF(n) - TB(n) * FEMRHS(n)
                            TB(n) = 0
                            Exit For
                        End If

                        If n = 1 Then
                            BB(n + 1) = 0
                        Else
                            BB(n + 1) = -SlopeRHSMomLHS(n)
                        End If
                        DB(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        TB(n + 1) = -SlopeLHSMomRHS(n + 1)
                        If n = SpansInBlock(XCount) - 1 Then
                            TB(n + 1) = 0
                        End If
                        BF(n + 1) = SlopeLHSLoad(n + 1) * SpanLoad(n + 1) - SlopeRHSLoad(n) * SpanLoad(n)

                        ' The known moment FEMRHS(1) enters the row for support 3 through BB and
                        ' is moved to that row's right side.
                        If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then
                            BF(n + 1) = BF(n + 1) - BB(n + 1) * FEMRHS(1)
                            BB(n + 1) = 0
                        End If
                    Next n

                    'Then modify DB and BF values
                    n = 2
                    ' This is the same elimination as above, except the loop skips rows for
                    ' supports fixed by a cantilever at either end.
                    Do Until n > SpansInBlock(XCount) - 1
                        If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then
                            n = n + 1
                        End If
                        DB(n + 1) = DB(n + 1) * DB(n) - TB(n) * BB(n + 1)
                        TB(n + 1) = TB(n + 1) * DB(n)
                        BF(n + 1) = BF(n + 1) * DB(n) - BF(n) * BB(n + 1)
                        BB(n + 1) = 0
                        n = n + 1
                        If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                            n = n + 1
                        End If
                    Loop

                    'Perform back substitution to find solution to FEM values
                    FEMRHS(SpansInBlock(XCount)) = 0
                    ' The last unknown row is solved first, at support N, or at support N-1 when
                    ' the right end is a cantilever. A zero diagonal leaves FEMLHS unchanged
                    ' instead of dividing.
                    If BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) <> 0 Then
                        If BlockSupportWidth(XCount, SpansInBlock(XCount) - 1) <> 0 Then
                            If DB(SpansInBlock(XCount)) <> 0 Then
                                FEMLHS(SpansInBlock(XCount)) = -BF(SpansInBlock(XCount)) / DB(SpansInBlock(XCount))
                            End If
                        End If
                    Else
                        If SpansInBlock(XCount) > 2 Then
                            If DB(SpansInBlock(XCount) - 1) <> 0 Then
                                FEMLHS(SpansInBlock(XCount) - 1) = -BF(SpansInBlock(XCount) - 1) / DB(SpansInBlock(XCount) - 1)
                            End If
                        End If
                    End If
                    ' Back substitution steps over the known cantilever support at the right end.
                    For n = SpansInBlock(XCount) - 1 To 1 Step -1
                        If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                            n = n - 1
                        End If
                        If n < 1 Then Exit For
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n > 1 Then
                            ' Here BlockSupportWidth(XCount, 1) is used as a Boolean, so any
                            ' nonzero width counts as True. When the left end is free, FEMLHS(2)
                            ' keeps its cantilever value.
                            If n > 2 Or (n = 2 And BlockSupportWidth(XCount, 1)) Then
                                FEMLHS(n) = -(BF(n) - TB(n) * FEMRHS(n)) / DB(n)
                            End If
                        Else
                            FEMLHS(n) = 0
                        End If
                    Next n
                End If

            Else

                ' A single span keeps both end moments at zero, as set above, and carries the unit
                ' load.
                If SpansInBlock(XCount) = 1 Then SpanLoad(1) = 1

            End If

            ' Row sp of the moment and shear tables holds the effect of a unit load on span sp on
            ' every span n.
            For n = 1 To SpansInBlock(XCount)
                NegativeMomentLHS(sp, n) = FEMLHS(n)
                NegativeMomentRHS(sp, n) = FEMRHS(n)
            Next n

            'Then find relative shear forces
            For n = 1 To SpansInBlock(XCount)
                ' End shears follow from statics: the span's simple shear plus the end-moment
                ' difference over its length. For a loaded 3000 mm span with FEMLHS 0 and FEMRHS
                ' -0.9, the left shear is 1.5 + 0.3 = 1.8 and the right is 3 - 1.8 = 1.2.
                ShearForceLHS(sp, n) = (-NegativeMomentLHS(sp, n) - NegativeMomentRHS(sp, n)) / BlockSpan(XCount, n) * 1000 + _
                    SpanLoad(n) * BlockSpan(XCount, n) / 2 / 1000
                ShearForceRHS(sp, n) = SpanLoad(n) * BlockSpan(XCount, n) / 1000 - ShearForceLHS(sp, n)
            Next n

        Next sp

        Exit Sub

XIError:
        ' A cancel error is ignored. Any other error is shown to the user, followed by a second
        ' message, and the project is saved through SaveProject before the routine ends.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

End Module
