Option Strict Off
Option Explicit On

Imports System.Math
Partial Module FormworkCalculations

    Private Sub CalcVaryingIValue()

        Dim J As Short
        ' These arrays are indexed up to SpansInBlock(XCount), so a block of more than 11
        ' spans raises an out-of-range error that goes to ErrHandler.
        Dim PivotV(11) As Double
        Dim DiagV(11) As Double
        Dim AboveV(11) As Double
        Dim RHSV(11) As Double

        On Error GoTo ErrHandler

        If SpansInBlock(XCount) = 1 Then
            Ideck = IdeckSingle
        Else
            Ideck = IdeckCont
        End If

        If SpansInBlock(XCount) = 1 Then
            IdeckPlus = IdeckPlusSingle
        Else
            IdeckPlus = IdeckPlusCont
        End If

        For n = 1 To SpansInBlock(XCount)
            ' Cleared so that flags from an earlier call do not carry over.
            IAdd(XCount, n) = ""
        Next

        For n = 1 To SpansInBlock(XCount)
            IdeckDef(XCount, n) = Ideck
            If (HPPlusExtra = 1 And IntEndContinuity = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or (BlockSupIntEndCont(XCount, n + 1) = 1))) Then
                ' 70% of the deck value, so 1,000,000 becomes 700,000.
                IdeckDef(XCount, n) = Ideck * 0.7
            End If
            If RibAttach = 1 And HPPlusEnds = 0 Then
                IdeckDef(XCount, n) = Ideck + 120000
                IAdd(XCount, n) = "123"
            End If

            If (IdeckDef(XCount, n) > Ideck) Then IdeckDef(XCount, n) = Ideck
        Next

        For n = 1 To SpansInBlock(XCount)
            Dim x As Short

            If (ReAnalyse = 0) Then

                ' Global span number is the spans in earlier blocks plus n; with blocks of 3
                ' and 2, block 2 span 1 becomes 4. This is skipped on reanalysis, so earlier
                ' numbering is kept.
                OriginalSpanNo(XCount, n) = 0
                For x = 1 To XCount - 1
                    OriginalSpanNo(XCount, n) = OriginalSpanNo(XCount, n) + SpansInBlock(x)
                Next
                OriginalSpanNo(XCount, n) = OriginalSpanNo(XCount, n) + n
            End If
        Next

        'calc variable I value for each span 
        For n = 1 To SpansInBlock(XCount)
            WC = 1
            LC = BlockSpan(XCount, n)
            M1C = 0
            M2C = 0
            P1C = BlockSpan(XCount, n) / 10 : If (P1C < 300) Then P1C = 300
            P2C = LC - P1C

            If LC <= 600 Then
                P1C = LC / 1000 / 3
                P2C = 2 * P1C
            End If

            'So some calcs for each span with the right I value
            'First set all to the deck I - then alter if end span

            I1C(n) = IdeckDef(XCount, n) / 1000 ^ 4
            I2C(n) = IdeckDef(XCount, n) / 1000 ^ 4
            I3C(n) = IdeckDef(XCount, n) / 1000 ^ 4

            If (n = 1 Or n = SpansInBlock(XCount) Or (n = 2 And BlockSupportWidth(XCount, 1) = 0)) Then 'an end span or RHS of 2 span block
                ' I1C, I2C and I3C are three zones along the span; IAdd records which zones
                ' got the extra 120000, for example "13" for the first and third.
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                I2C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                IAdd(XCount, n) = "123"
            End If

            If n = SpansInBlock(XCount) - 1 Then 'span n_2 = 1 - if next one is an end span
                If BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                    I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                    I2C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                    I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                    IAdd(XCount, n) = "123"
                End If
            End If

            If (HPPlusExtra = 1 And IntEndContinuity = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or (BlockSupIntEndCont(XCount, n + 1) = 1))) Then 'an ICB span
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                I2C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                IAdd(XCount, n) = "123"
            End If

            ' Merges "1" into IAdd while keeping the digits in order; "123" and "13" stay
            ' unchanged.
            If n = 2 Then
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4 'regardless, add rib to RHS of a 2 span block - ie. in negative moment reg
                If IAdd(XCount, n) = "" Then IAdd(XCount, n) = "1"
                If IAdd(XCount, n) = "2" Then IAdd(XCount, n) = "12"
                If IAdd(XCount, n) = "3" Then IAdd(XCount, n) = "13"
            End If

            'any 2 span block
            If n = SpansInBlock(XCount) - 1 Then
                I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4 'regardless, add rib to LHS of LHS end span
                If IAdd(XCount, n) = "" Then IAdd(XCount, n) = "3"
                If IAdd(XCount, n) = "2" Then IAdd(XCount, n) = "23"
                'altered this so that if end span is integral, then always need hogging rib as well as hogging
                If IAdd(XCount, n) = "1" Then IAdd(XCount, n) = "13" ' always hogging rib to prevent T
            End If

            If n = 3 And BlockSupportWidth(XCount, 1) = 0 Then
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                If IAdd(XCount, n) = "" Then IAdd(XCount, n) = "1"
                If IAdd(XCount, n) = "2" Then IAdd(XCount, n) = "12"
                If IAdd(XCount, n) = "3" Then IAdd(XCount, n) = "13"
            End If

            If SpansInBlock(XCount) >= 3 Then 'an integral end
                If n = SpansInBlock(XCount) - 2 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                    I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000 ^ 4
                    If IAdd(XCount, n) = "" Then IAdd(XCount, n) = "3"
                    If IAdd(XCount, n) = "2" Then IAdd(XCount, n) = "23"
                    If IAdd(XCount, n) = "1" Then IAdd(XCount, n) = "13"
                End If
            End If
        Next

        ' A flagged support n gives the following span a left-zone rib; otherwise, a flagged
        ' support n+1 gives the preceding span a right-zone rib.
        For n = 1 To SpansInBlock(XCount)
            If (HPPlusExtra = 1 And IntEndContinuity = 1) Then
                If BlockSupIntEndCont(XCount, n) = 1 Then
                    If n + 1 <= SpansInBlock(XCount) Then
                        I1C(n + 1) = (IdeckDef(XCount, n + 1) + 120000) / 1000 ^ 4
                        If IAdd(XCount, n + 1) = "" Then IAdd(XCount, n + 1) = "1"
                        If IAdd(XCount, n + 1) = "2" Then IAdd(XCount, n + 1) = "12"
                        If IAdd(XCount, n + 1) = "3" Then IAdd(XCount, n + 1) = "13"
                    End If
                Else
                    If BlockSupIntEndCont(XCount, n + 1) = 1 Then
                        If n - 1 >= 1 Then
                            I3C(n - 1) = (IdeckDef(XCount, n - 1) + 120000) / 1000 ^ 4
                            If IAdd(XCount, n - 1) = "" Then IAdd(XCount, n - 1) = "3"
                            If IAdd(XCount, n - 1) = "2" Then IAdd(XCount, n - 1) = "23"
                            If IAdd(XCount, n - 1) = "1" Then IAdd(XCount, n - 1) = "13"
                        End If
                    End If
                End If
            End If
        Next


        'THIS IS WHERE WE NEED TO SEE IF ADCL REQUIRES WE TREAT SPAN/END AS AN "END" - WHERE DOES THE LOAD ACT FROM
        'LOAD ACTING ON LHS
        For n = 1 To SpansInBlock(XCount)
            ' And binds tighter than Or, so this branch is taken for span 1 when support 1 has
            ' zero width, or for the last span when its right support has zero width; every
            ' other span goes to the internal branch.
            If n = 1 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) And BlockSupportWidth(XCount, n + 1) = 0 Then 'id end span or last 2 span RHS
                WC = 1

                'End span
                'P1C is closest distance between centroids of LHS and RHS ribs in metres
                'P2C is furthest distance between centroids of LHS and RHS ribs in metres
                LC = BlockSpan(XCount, n) / 1000
                ' Rib centroids sit a tenth of the span in from each end, but never less than
                ' 0.3 m; 4.0 m gives 0.4 and 3.6, and 2.5 m gives 0.3 and 2.2. Spans of 600 mm
                ' or less use thirds, so 0.6 m gives 0.2 and 0.4.
                P1C = LC / 10 : If (P1C < 0.3) Then P1C = 0.3
                P2C = LC - P1C
                If BlockSpan(XCount, n) <= 600 Then
                    P1C = BlockSpan(XCount, n) / 1000 / 3
                    P2C = 2 * P1C
                End If

                M1C = 0
                M2C = 0
                ' For a free end span the whole load is taken at one end: span 1 has no left
                ' reaction, and the last span takes W*L at the left.
                If n = 1 Then R1C = 0 Else R1C = WC * LC

                Call FindSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS

                WC = 0
                M1C = 1
                M2C = 0
                If n = 1 Then R1C = 0 Else R1C = -M1C / LC

                Call FindSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                M1C = 0
                M2C = 1
                If n = 1 Then R1C = 0 Else R1C = -M2C / LC

                Call FindSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS

            Else 'internal load points
                WC = 1
                LC = BlockSpan(XCount, n) / 1000
                P1C = LC / 10 : If (P1C < 0.3) Then P1C = 0.3
                P2C = LC - P1C
                If BlockSpan(XCount, n) <= 600 Then
                    P1C = BlockSpan(XCount, n) / 1000 / 3
                    P2C = 2 * P1C
                End If
                M1C = 0
                M2C = 0
                ' This is the simply supported left reaction, wL/2 - (M1+M2)/L; for example, L
                ' = 4 m gives 2.0 for the unit load and -0.25 for a unit left moment.
                R1C = WC * LC / 2 - M1C / LC - M2C / LC
                Call FindSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS

                WC = 0
                M1C = 1
                M2C = 0
                R1C = WC * LC / 2 - M1C / LC - M2C / LC
                Call FindSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                M1C = 0
                M2C = 1
                R1C = WC * LC / 2 - M1C / LC - M2C / LC
                Call FindSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS
            End If
        Next

        ' Each J is one load case with a unit load on span J only, and its results are stored
        ' in row J.
        For J = 1 To SpansInBlock(XCount) 'for each load condition


            'Boundary conditions - pinned
            FEMLHS(1) = 0
            FEMRHS(SpansInBlock(XCount)) = 0

            If SpansInBlock(XCount) > 1 Then 'over one span at least

                For n = 1 To SpansInBlock(XCount) 'set all loads to zero except J
                    If n = J Then
                        SpanLoad(n) = 1
                    Else
                        SpanLoad(n) = 0
                    End If
                Next n

                'special case - free span 1 or free span n
                'alternative would be to create a new variable for FEM LHS and RHS spans to taken into account the first or last span

                If BlockSupportWidth(XCount, 1) > 0 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) > 0 Then
                    ' This builds a tridiagonal system with one row per interior support.
                    ' PivotV is the sub-diagonal, DiagV the diagonal, AboveV the
                    ' super-diagonal and RHSV the load slopes. Row 2 has no sub-diagonal
                    ' because support 1 is pinned.
                    For n = 1 To SpansInBlock(XCount) - 1 'Loop 2
                        If n = 1 Then 'span n - 1
                            PivotV(n + 1) = 0
                        Else
                            PivotV(n + 1) = -SlopeRHSMomLHS(n)
                        End If
                        'span n_1
                        DiagV(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        'Span n_2
                        AboveV(n + 1) = -SlopeLHSMomRHS(n + 1)
                        ' The last row has no super-diagonal because the far end moment is
                        ' zero.
                        If n = SpansInBlock(XCount) - 1 Then AboveV(n + 1) = 0
                        'RHS loads
                        RHSV(n + 1) = SlopeLHSLoad(n + 1) * SpanLoad(n + 1) - SlopeRHSLoad(n) * SpanLoad(n)
                    Next n

                    'next for next row
                    For n = 2 To SpansInBlock(XCount) - 1 'Loop 3
                        ' Elimination scales each row by the previous diagonal instead of
                        ' dividing, so no division happens until back substitution at the last
                        ' row.
                        DiagV(n + 1) = (DiagV(n + 1) * DiagV(n)) - (AboveV(n) * PivotV(n + 1))
                        AboveV(n + 1) = AboveV(n + 1) * DiagV(n)
                        RHSV(n + 1) = (RHSV(n + 1) * DiagV(n)) - (RHSV(n) * PivotV(n + 1))
                        PivotV(n + 1) = 0
                    Next n

                    'find LHS last
                    FEMRHS(SpansInBlock(XCount)) = 0   'RHS last support fem
                    FEMLHS(SpansInBlock(XCount)) = -RHSV(SpansInBlock(XCount)) / DiagV(SpansInBlock(XCount))  'LHS last support fem

                    'find LHS last - 1 to LHS 2 - ALSO LHS1 IF THIS IS LAST SPAN as RHS is known
                    For n = SpansInBlock(XCount) - 1 To 1 Step -1 'Loop 5 last RHS going back
                        ' Both sides of a support carry the same moment with opposite sign
                        ' conventions for the two spans.
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n <> 1 Then  'as always set to zero - not considered
                            FEMLHS(n) = -(RHSV(n) - AboveV(n) * FEMRHS(n)) / DiagV(n)
                        Else
                            FEMLHS(n) = 0
                        End If
                    Next n

                Else
                    'loads on span 1 or 2 skipped - instead set to full fixity as has cont ADCL
                    'chk for an end spans load condition

                    For n = 1 To SpansInBlock(XCount) - 1 'which span we are considering

                        ' With a zero-width left support span 1 is treated as a cantilever,
                        ' with moment wL²/2; for example, a unit load on 1.2 m gives 0.72.
                        If n = 1 And BlockSupportWidth(XCount, 1) = 0 Then 'If Span (n-1) is end span with "zero fixity",
                            'n is automatically in free/pinned condition
                            FEMRHS(1) = SpanLoad(1) * (BlockSpan(XCount, 1) / 1000) ^ 2 / 2
                            FEMLHS(2) = -FEMRHS(1)
                            ' Advancing the loop counter makes the rest of this pass build the
                            ' row for n = 2; the For increment then moves on to 3, so span 1
                            ' is never treated as an ordinary row.
                            n = n + 1 'n = 2, save analysing span1 again in subsequent tests
                        End If

                        ' With a zero-width right support the last span's moment is known, so
                        ' it is moved into the right-hand side of row n, its coupling is
                        ' cleared, and Exit For stops the last row from being built.
                        If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, n + 2) = 0 Then 'if Span n is end span with "free fixity", then free hence
                            FEMLHS(SpansInBlock(XCount)) = -SpanLoad(SpansInBlock(XCount)) * (BlockSpan(XCount, SpansInBlock(XCount)) / 1000) ^ 2 / 2
                            FEMRHS(SpansInBlock(XCount) - 1) = -FEMLHS(SpansInBlock(XCount))
                            'UH OR TRANSFER THIS VALUE TO TWO ELEMENTS BACK
                            RHSV(n) = RHSV(n) - AboveV(n) * FEMRHS(n)
                            AboveV(n) = 0
                            Exit For 'exit form the loop
                        End If

                        If n = 1 Then  'Part one
                            PivotV(n + 1) = 0
                        Else
                            PivotV(n + 1) = -SlopeRHSMomLHS(n)
                        End If

                        'Equation n_1
                        DiagV(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        'Equation n_2
                        AboveV(n + 1) = -SlopeLHSMomRHS(n + 1)
                        If n = SpansInBlock(XCount) - 1 Then AboveV(n + 1) = 0 'Reference belongs to last span
                        'Loads
                        RHSV(n + 1) = SlopeLHSLoad(n + 1) * SpanLoad(n + 1) - SlopeRHSLoad(n) * SpanLoad(n)

                        ' When the left end is free, row 3 couples to the known FEMRHS(1);
                        ' that term is moved into the right-hand side and the sub-diagonal is
                        ' cleared.
                        If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then
                            RHSV(n + 1) = RHSV(n + 1) - PivotV(n + 1) * FEMRHS(1)
                            PivotV(n + 1) = 0
                        End If

                    Next n
                    'Build Sweep
                    n = 2
                    Do Until n > SpansInBlock(XCount) - 1

                        ' Row 2 has no unknown when the left end is free, so the sweep starts
                        ' from row 3.
                        If (n = 2 And BlockSupportWidth(XCount, 1) = 0) Then
                            n += 1
                        End If

                        'define the inverted matrices
                        DiagV(n + 1) = (DiagV(n + 1) * DiagV(n)) - (AboveV(n) * PivotV(n + 1))
                        AboveV(n + 1) = AboveV(n + 1) * DiagV(n)
                        RHSV(n + 1) = (RHSV(n + 1) * DiagV(n)) - (RHSV(n) * PivotV(n + 1))
                        PivotV(n + 1) = 0

                        n += 1

                        'Skip free end span
                        If (n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0) Then
                            n += 1
                        End If
                    Loop

                    'calculate the ends loads
                    FEMRHS(SpansInBlock(XCount)) = 0

                    If BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) <> 0 Then
                        FEMLHS(SpansInBlock(XCount)) = -RHSV(SpansInBlock(XCount)) / DiagV(SpansInBlock(XCount))
                    Else
                        ' With a free right end the last unknown sits one row earlier, because
                        ' the last span's moment was already set as a cantilever moment.
                        FEMLHS(SpansInBlock(XCount) - 1) = -RHSV(SpansInBlock(XCount) - 1) / DiagV(SpansInBlock(XCount) - 1)
                    End If

                    'calculate the interior spans
                    For n = SpansInBlock(XCount) - 1 To 1 Step -1
                        'Skip free end span
                        If (n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0) Then
                            n -= 1
                        End If

                        If n < 1 Then Exit For

                        FEMRHS(n) = -FEMLHS(n + 1)

                        If n > 1 Then

                            'avoids recalulating - definately avoids error
                            If n > 2 Or (n = 2 And BlockSupportWidth(XCount, 1)) > 0 Then
                                FEMLHS(n) = -(RHSV(n) - AboveV(n) * FEMRHS(n)) / DiagV(n)
                            End If
                        Else
                            FEMLHS(n) = 0
                        End If

                    Next n
                End If

            Else 'only one span
                ' A single span keeps both end moments at zero from the boundary conditions,
                ' so only simple-span shears result.
                If SpansInBlock(XCount) = 1 Then
                    SpanLoad(1) = 1
                End If
            End If

            'End of varying load on a single span type

            'end of varying span over one span at least

            'From here on, the analysis is essentally separate from load type and span type

            For n = 1 To SpansInBlock(XCount)    'Record developed FEMS for this load condition
                NegativeMomentLHS(J, n) = FEMLHS(n)
                NegativeMomentRHS(J, n) = FEMRHS(n)
            Next n

            For n = 1 To SpansInBlock(XCount)   'Loop 14b

                ' Span is in mm, so the moment term is scaled by 1000. For example, with L =
                ' 4000, unit load, FEMLHS = 0 and FEMRHS = -2, the left shear is 0.5 + 2 = 2.5
                ' and the right shear is 1.5.
                ShearForceLHS(J, n) = ((-NegativeMomentLHS(J, n) - NegativeMomentRHS(J, n)) / BlockSpan(XCount, n) * 1000) + (SpanLoad(n) * BlockSpan(XCount, n) / 2 / 1000)
                ShearForceRHS(J, n) = (SpanLoad(n) * BlockSpan(XCount, n) / 1000) - ShearForceLHS(J, n)
            Next n

        Next J

        Exit Sub
ErrHandler:
        ' The Cancel check compares message text, so it depends on the runtime's wording.
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        End If

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        ' The project is saved after any other error, and results for this block may be only
        ' partly filled.
        SaveProject()
    End Sub
End Module
