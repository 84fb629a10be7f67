Partial Module FormworkCalculations

    ''' <summary>
    ''' Builds factored support moments, shears, reactions, span line loads and maximum positive
    ''' moments for every span of block XCount. The stages are 1 (stacked material), 2a (wet
    ''' concrete) and 2b (concrete heap, AS only). It reads and writes module-level arrays, and each
    ''' stage must run after the previous one because the factors are shared.
    ''' </summary>
    Private Sub DesignActions()
        Dim BJ As Short
        Dim ShearWithFact, NegMomWithFact, Load1WithFact, Load2WithFact, Load2bWithFact As Single
        Dim LoadLengthSegment, SpanPosition, MaxPosMom As Single
        Dim PosMaxX1, PosMaxX2, PosMaxX3, PosMaxX3a, PosMaxX3b As Single
        Dim QX, QY, QZ, QZb, QaX, P1X, P1Z, P2Z, P2Y As Single
        Dim X3a, X3b As Double
        On Error GoTo ErrorHandler
        ' CC1 to CC6 are cleared before any span is processed.
        CC1 = 0.0#
        CC2 = 0.0#
        CC3 = 0.0#
        CC4 = 0.0#
        CC5 = 0.0#
        CC6 = 0.0#
        ' One pass per span. BJ runs from 1, and a block with zero spans skips the loop and leaves
        ' the arrays unchanged.
        For BJ = 1 To CShort(SpansInBlock(XCount))
            If DesignStandard = "AS" Then
                ' The factors are module-level and stage 2b overwrites them, so each stage sets
                ' them again before use. Only the AS path sets them. The other path uses literal
                ' 1.4 and 1.6.
                FactorSelfWt = 1.25
                FactorStackedMaterial = 1.5
                FactorConcHeap = 0
                FactorLiveLoad = 1.5
                FactorConcWt = 1.25
                ' AS stage 1 combines self weight, stacked material and live load.
                NegMomLHS1(XCount, BJ) = NegMomSelfWtLHS(XCount, BJ) * FactorSelfWt + NegMomStackdMatLHS(XCount, BJ) * FactorStackedMaterial + NegMomQLHS(XCount, BJ) * FactorLiveLoad
                NegMomRHS1(XCount, BJ) = NegMomSelfWtRHS(XCount, BJ) * FactorSelfWt + NegMomStackdMatRHS(XCount, BJ) * FactorStackedMaterial + NegMomQRHS(XCount, BJ) * FactorLiveLoad
                ShearLHS1(XCount, BJ) = ShearSelfWtLHS(XCount, BJ) * FactorSelfWt + ShearStackdMatLHS(XCount, BJ) * FactorStackedMaterial + ShearQLHS(XCount, BJ) * FactorLiveLoad
                ShearRHS1(XCount, BJ) = ShearSelfWtRHS(XCount, BJ) * FactorSelfWt + ShearStackdMatRHS(XCount, BJ) * FactorStackedMaterial + ShearQRHS(XCount, BJ) * FactorLiveLoad
                ReactionLHS1(XCount, BJ) = ReacSelfWtLHS(XCount, BJ) * FactorSelfWt + ReacStackdMatLHS(XCount, BJ) * FactorStackedMaterial + ReacQLHS(XCount, BJ) * FactorLiveLoad
                ReactionRHS1(XCount, BJ) = ReacSelfWtRHS(XCount, BJ) * FactorSelfWt + ReacStackdMatRHS(XCount, BJ) * FactorStackedMaterial + ReacQRHS(XCount, BJ) * FactorLiveLoad
                Load1LHSSpanNegMomLHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + LoadStackdMatLHSSpanNegMomLHS(XCount, BJ) * FactorStackedMaterial + LoadQLHSSpanNegMomLHS(XCount, BJ) * FactorLiveLoad

                Load1SpanNegMomLHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + LoadStackdMatSpanNegMomLHS(XCount, BJ) * FactorStackedMaterial + LoadQSpanNegMomLHS(XCount, BJ) * FactorLiveLoad

                Load1SpanNegMomRHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + LoadStackdMatSpanNegMomRHS(XCount, BJ) * FactorStackedMaterial + LoadQSpanNegMomRHS(XCount, BJ) * FactorLiveLoad

                Load1RHSSpanNegMomRHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + LoadStackdMatRHSSpanNegMomRHS(XCount, BJ) * FactorStackedMaterial + LoadQRHSSpanNegMomRHS(XCount, BJ) * FactorLiveLoad
            Else
                ' Non-AS stage 1 combines only self weight at 1.4 and stacked material at 1.6.
                NegMomLHS1(XCount, BJ) = NegMomSelfWtLHS(XCount, BJ) * 1.4 + NegMomStackdMatLHS(XCount, BJ) * 1.6
                NegMomRHS1(XCount, BJ) = NegMomSelfWtRHS(XCount, BJ) * 1.4 + NegMomStackdMatRHS(XCount, BJ) * 1.6
                ShearLHS1(XCount, BJ) = ShearSelfWtLHS(XCount, BJ) * 1.4 + ShearStackdMatLHS(XCount, BJ) * 1.6
                ShearRHS1(XCount, BJ) = ShearSelfWtRHS(XCount, BJ) * 1.4 + ShearStackdMatRHS(XCount, BJ) * 1.6
                ReactionLHS1(XCount, BJ) = ReacSelfWtLHS(XCount, BJ) * 1.4 + ReacStackdMatLHS(XCount, BJ) * 1.6
                ReactionRHS1(XCount, BJ) = ReacSelfWtRHS(XCount, BJ) * 1.4 + ReacStackdMatRHS(XCount, BJ) * 1.6

                Load1LHSSpanNegMomLHS(XCount, BJ) = SelfwtDeck * 1.4 + LoadStackdMatLHSSpanNegMomLHS(XCount, BJ) * 1.6

                Load1SpanNegMomLHS(XCount, BJ) = SelfwtDeck * 1.4 + LoadStackdMatSpanNegMomLHS(XCount, BJ) * 1.6

                Load1SpanNegMomRHS(XCount, BJ) = SelfwtDeck * 1.4 + LoadStackdMatSpanNegMomRHS(XCount, BJ) * 1.6

                Load1RHSSpanNegMomRHS(XCount, BJ) = SelfwtDeck * 1.4 + LoadStackdMatRHSSpanNegMomRHS(XCount, BJ) * 1.6

            End If
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                ' And binds tighter than Or, so this reads (I1C, I2C and I3C all equal the scaled
                ' IdeckPlus) Or IAdd = "123". VB And/Or do not short-circuit, so every term is
                ' evaluated.
                If I1C(BJ) = I2C(BJ) And I1C(BJ) = I3C(BJ) And I1C(BJ) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "123" Then

                    'add on dead weight of deck to LHS & RHS face of span, if at ends of segment
                    If DesignStandard = "AS" Then
                        Load1SpanNegMomLHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Load1SpanNegMomRHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        Load1SpanNegMomLHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        Load1SpanNegMomRHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If

                ' The left neighbour is only inspected when BJ > 1, so I1C(0) and IAdd(XCount, 0)
                ' are never read here.
                If BJ > 1 Then
                    If I1C(BJ - 1) = I2C(BJ - 1) And I1C(BJ - 1) = I3C(BJ - 1) And I1C(BJ - 1) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ - 1) = "123" Then
                        'add on dead weight of deck to the left of span if further to the left of this is an extra panel span
                        If DesignStandard = "AS" Then
                            Load1LHSSpanNegMomLHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Else
                            Load1LHSSpanNegMomLHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        End If
                    End If
                End If

                ' Mirror of the left check. The last span in the block never reads index BJ + 1.
                If BJ < SpansInBlock(XCount) Then
                    If I1C(BJ + 1) = I2C(BJ + 1) And I1C(BJ + 1) = I3C(BJ + 1) And I1C(BJ + 1) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ + 1) = "123" Then
                        'add on dead weight of deck to the right of span if further to the right of this is an extra panel span
                        If DesignStandard = "AS" Then
                            Load1RHSSpanNegMomRHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Else
                            Load1RHSSpanNegMomRHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        End If
                    End If
                End If
            End If

            ' W1, W2 and W3 start from the whole-span value. Each then gains SelfwtDeckPlus only
            ' where IAdd names its digit.
            W1NegMomLHS1(XCount, BJ) = Load1SpanNegMomLHS(XCount, BJ)
            W2NegMomLHS1(XCount, BJ) = Load1SpanNegMomLHS(XCount, BJ)
            W3NegMomLHS1(XCount, BJ) = Load1SpanNegMomLHS(XCount, BJ)
            W1NegMomRHS1(XCount, BJ) = Load1SpanNegMomRHS(XCount, BJ)
            W2NegMomRHS1(XCount, BJ) = Load1SpanNegMomRHS(XCount, BJ)
            W3NegMomRHS1(XCount, BJ) = Load1SpanNegMomRHS(XCount, BJ)

            ' IAdd digit rule: "1", "12" and "13" load zone 1; "12", "2" and "23" load zone 2;
            ' "13", "23" and "3" load zone 3. "123" appears in none of these tests, so it never
            ' adds to the W arrays here.
            If IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "13" Then
                If DesignStandard = "AS" Then
                    W1NegMomLHS1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    W1NegMomRHS1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W1NegMomLHS1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    W1NegMomRHS1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Then
                If DesignStandard = "AS" Then
                    W2NegMomLHS1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    W2NegMomRHS1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W2NegMomLHS1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    W2NegMomRHS1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "3" Then
                If DesignStandard = "AS" Then
                    W3NegMomLHS1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    W3NegMomRHS1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W3NegMomLHS1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    W3NegMomRHS1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If

            If DesignStandard = "AS" Then
                ShearWithFact = ShearSelfWtLHS(XCount, BJ) * FactorSelfWt + ShearLHSStackdMatPosMom(XCount, BJ) * FactorStackedMaterial + ShearLHSQPosMom(XCount, BJ) * FactorLiveLoad
                NegMomWithFact = NegMomSelfWtLHS(XCount, BJ) * FactorSelfWt + NegMomLHSStackdMatPosMom(XCount, BJ) * FactorStackedMaterial + NegMomLHSQPosMom(XCount, BJ) * FactorLiveLoad
                Load1WithFact = (SelfwtDeck * FactorSelfWt + LoadStackdMatPosMom(XCount, BJ) * FactorStackedMaterial + LoadQPosMom(XCount, BJ) * FactorLiveLoad)
            Else
                ShearWithFact = ShearSelfWtLHS(XCount, BJ) * 1.4 + ShearLHSStackdMatPosMom(XCount, BJ) * 1.6
                NegMomWithFact = NegMomSelfWtLHS(XCount, BJ) * 1.4 + NegMomLHSStackdMatPosMom(XCount, BJ) * 1.6
                Load1WithFact = (SelfwtDeck * 1.4 + LoadStackdMatPosMom(XCount, BJ) * 1.6)
            End If
            ' This condition is true when RibAttach is 0, when HPPlusEnds is 0, or when
            ' HPPlusAllSpans is 1 for this block. Only the remaining combination uses the stepped
            ' rib-zone analysis.
            If RibAttach = 0 Or (RibAttach = 1 And HPPlusEnds = 0) Or (RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                'no ribbing attached in this span *************************************************
                'or at the ends of the span but HPPlus is not used here
                X1 = ShearWithFact / Load1WithFact
                ' Unribbed span: M(x) = ShearWithFact*x - Load1WithFact*x^2/2 + NegMomWithFact,
                ' with its peak where shear is zero at X1 = ShearWithFact/Load1WithFact. Example:
                ' shear 10, load 5 and left moment -4 give X1 2 and moment 20 - 10 - 4 = 6.
                ' Dividing two Singles by zero gives infinity or NaN, not an error, so a zero load
                ' falls to the Else branch.
                If X1 >= 0 And X1 <= BlockSpan(XCount, BJ) / 1000 Then
                    PosMom1(XCount, BJ) = ShearWithFact * X1 - Load1WithFact * X1 ^ 2 / 2.0# + NegMomWithFact
                    ' The reported positive moment is never less than the left support moment.
                    If PosMom1(XCount, BJ) < NegMomWithFact Then PosMom1(XCount, BJ) = NegMomWithFact
                    ' The moment at the right support (x = span/1000) is also compared, in case it
                    ' exceeds the interior peak.
                    If ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load1WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact > PosMom1(XCount, BJ) Then PosMom1(XCount, BJ) = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load1WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact
                Else
                    ' No interior peak: the result is the larger of the two support-end moments.
                    PosMom1(XCount, BJ) = NegMomWithFact
                    If ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load1WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact > PosMom1(XCount, BJ) Then PosMom1(XCount, BJ) = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load1WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact
                End If

                ' The line load, left moment and left shear used for this span are stored next to
                ' PosMom1.
                Load1SpanPosMom(XCount, BJ) = Load1WithFact 'self weight of deck only (end of day 1 load)
                PosMom1NegMomLHS(XCount, BJ) = NegMomWithFact
                PosMom1ShearLHS(XCount, BJ) = ShearWithFact
            Else
                'ribbing is attached somewhere in this span *************************************************
                'and HPPlus is used in this span but it's not at the ends
                W1C = Load1WithFact
                W2C = Load1WithFact
                W3C = Load1WithFact
                'set span positions to full panel span 1 then 2
                P1C = BlockSpan(XCount, BJ) / 1000 * 0.1
                If P1C < 0.3 Then P1C = 0.3
                P2C = BlockSpan(XCount, BJ) / 1000 - P1C
                ' Without this, spans up to 600 would have P1C at 0.3 and P2C at or below it (500
                ' gives 0.3 and 0.2). Thirds keep P1C < P2C, e.g. 600 gives 0.2 and 0.4.
                If BlockSpan(XCount, BJ) <= 600 Then
                    P1C = BlockSpan(XCount, BJ) / 1000 / 3
                    P2C = BlockSpan(XCount, BJ) / 1000 * 2 / 3
                End If
                If (I1C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                    'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                    If DesignStandard = "AS" Then
                        W1C += SelfwtDeckPlus * FactorSelfWt
                    Else
                        W1C += SelfwtDeckPlus * 1.4
                    End If
                End If
                If (I2C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "123" Then
                    'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                    If DesignStandard = "AS" Then
                        W2C += SelfwtDeckPlus * FactorSelfWt
                    Else
                        W2C += SelfwtDeckPlus * 1.4
                    End If
                End If
                If (I3C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "3" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                    'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                    If DesignStandard = "AS" Then
                        W3C += SelfwtDeckPlus * FactorSelfWt
                    Else
                        W3C += SelfwtDeckPlus * 1.4
                    End If
                End If
                ' In the ribbed span the load steps at P1C and P2C: W1C on 0 to P1C, W2C on P1C to
                ' P2C, W3C on P2C to the end. X1 is where ShearWithFact - W1C*x = 0, which is the
                ' moment peak in the first zone.
                X1 = ShearWithFact / W1C 'point of zero moment to right of (unloaded) left support
                If X1 >= 0 And X1 <= P1C Then
                    PosMom1(XCount, BJ) = ShearWithFact * X1 - W1C * X1 ^ 2 / 2.0# + NegMomWithFact 'this is moment at x1
                Else
                    PosMom1(XCount, BJ) = NegMomWithFact
                    X1 = -1000
                End If
                ' From ShearWithFact - W1C*P1C - W2C*(x - P1C) = 0. It is only valid inside P1C to
                ' P2C.
                X2 = (ShearWithFact - W1C * P1C + W2C * P1C) / W2C 'point of zero moment to left of (unloaded) right support
                If X2 <= P2C And X2 > P1C Then
                    If ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact > PosMom1(XCount, BJ) Then
                        PosMom1(XCount, BJ) = ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x2
                    End If
                Else
                    X2 = -1000
                End If
                ' From ShearWithFact - W1C*P1C - W2C*(P2C - P1C) - W3C*(x - P2C) = 0. It is only
                ' valid inside P2C to the span end.
                X3 = (ShearWithFact - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C) / W3C 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                If X3 <= BlockSpan(XCount, BJ) / 1000 And X3 > P2C Then
                    If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom1(XCount, BJ) Then
                        PosMom1(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                    End If
                Else
                    X3 = -1000
                End If
                ' All three markers at -1000 means no interior peak, so the result is reset to the
                ' left support moment and only the right-end moment can raise it.
                If X1 = -1000 And X2 = -1000 And X3 = -1000 Then 'the point of zero moment in each load zone does not lie within in the span
                    PosMom1(XCount, BJ) = NegMomWithFact
                    X3 = BlockSpan(XCount, BJ) / 1000
                    If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom1(XCount, BJ) Then
                        PosMom1(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact
                    End If
                Else
                    ' With at least one peak found, the result is floored at the left support
                    ' moment and then checked against the right-end moment.
                    If PosMom1(XCount, BJ) < NegMomWithFact Then PosMom1(XCount, BJ) = NegMomWithFact
                    X3 = BlockSpan(XCount, BJ) / 1000
                    If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom1(XCount, BJ) Then
                        PosMom1(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                    End If
                End If

                ' Exact equality. The full ribbed line load is stored only when all three zones
                ' carry the same load. Otherwise the unribbed Load1WithFact is stored.
                If W1C = W2C And W1C = W3C Then
                    Load1SpanPosMom(XCount, BJ) = W1C
                Else
                    Load1SpanPosMom(XCount, BJ) = Load1WithFact 'self weight of deck only (end of day 1 load)
                End If
                PosMom1NegMomLHS(XCount, BJ) = NegMomWithFact
                PosMom1ShearLHS(XCount, BJ) = ShearWithFact
            End If

            W1PosMom1(XCount, BJ) = Load1SpanPosMom(XCount, BJ)
            W2PosMom1(XCount, BJ) = Load1SpanPosMom(XCount, BJ)
            W3PosMom1(XCount, BJ) = Load1SpanPosMom(XCount, BJ)
            If IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "13" Then
                If DesignStandard = "AS" Then
                    W1PosMom1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W1PosMom1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Then
                If DesignStandard = "AS" Then
                    W2PosMom1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W2PosMom1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "3" Then
                If DesignStandard = "AS" Then
                    W3PosMom1(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W3PosMom1(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
        Next

        ' Stage 2a repeats the stage 1 structure with concrete weight in place of stacked
        ' material.
        For BJ = 1 To CShort(SpansInBlock(XCount)) 'including all span types and positing moments LHS for each span in the block
            If DesignStandard = "AS" Then
                FactorSelfWt = 1.25
                FactorConcWt = 1.25
                FactorLiveLoad = 1.5
                FactorConcHeap = 0
                FactorStackedMaterial = 1.5
                NegMomLHS2a(XCount, BJ) = NegMomSelfWtLHS(XCount, BJ) * FactorSelfWt + NegMomConcLHS(XCount, BJ) * FactorConcWt + NegMomQLHS(XCount, BJ) * FactorLiveLoad
                NegMomRHS2a(XCount, BJ) = NegMomSelfWtRHS(XCount, BJ) * FactorSelfWt + NegMomConcRHS(XCount, BJ) * FactorConcWt + NegMomQRHS(XCount, BJ) * FactorLiveLoad
                ShearLHS2a(XCount, BJ) = ShearSelfWtLHS(XCount, BJ) * FactorSelfWt + ShearConcLHS(XCount, BJ) * FactorConcWt + ShearQLHS(XCount, BJ) * FactorLiveLoad
                ShearRHS2a(XCount, BJ) = ShearSelfWtRHS(XCount, BJ) * FactorSelfWt + ShearConcRHS(XCount, BJ) * FactorConcWt + ShearQRHS(XCount, BJ) * FactorLiveLoad
                ReactionLHS2a(XCount, BJ) = ReacSelfWtLHS(XCount, BJ) * FactorSelfWt + ReacConcLHS(XCount, BJ) * FactorConcWt + ReacQLHS(XCount, BJ) * FactorLiveLoad
                ReactionRHS2a(XCount, BJ) = ReacSelfWtRHS(XCount, BJ) * FactorSelfWt + ReacConcRHS(XCount, BJ) * FactorConcWt + ReacQRHS(XCount, BJ) * FactorLiveLoad
                Load2aLHSSpanNegMomLHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadLHSSpanNegMomLHS(XCount, BJ) * FactorConcWt + LoadQLHSSpanNegMomLHS(XCount, BJ) * FactorLiveLoad
                Load2aSpanNegMomLHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadSpanNegMomLHS(XCount, BJ) * FactorConcWt + LoadQSpanNegMomLHS(XCount, BJ) * FactorLiveLoad

                Load2aSpanNegMomRHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadSpanNegMomRHS(XCount, BJ) * FactorConcWt + LoadQSpanNegMomRHS(XCount, BJ) * FactorLiveLoad

                Load2aRHSSpanNegMomRHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadRHSSpanNegMomRHS(XCount, BJ) * FactorConcWt + LoadQRHSSpanNegMomRHS(XCount, BJ) * FactorLiveLoad
            Else
                ' Non-AS stage 2a: self weight and concrete at 1.4, live load at 1.6.
                NegMomLHS2a(XCount, BJ) = NegMomSelfWtLHS(XCount, BJ) * 1.4 + NegMomConcLHS(XCount, BJ) * 1.4 + NegMomQLHS(XCount, BJ) * 1.6
                NegMomRHS2a(XCount, BJ) = NegMomSelfWtRHS(XCount, BJ) * 1.4 + NegMomConcRHS(XCount, BJ) * 1.4 + NegMomQRHS(XCount, BJ) * 1.6
                ShearLHS2a(XCount, BJ) = ShearSelfWtLHS(XCount, BJ) * 1.4 + ShearConcLHS(XCount, BJ) * 1.4 + ShearQLHS(XCount, BJ) * 1.6
                ShearRHS2a(XCount, BJ) = ShearSelfWtRHS(XCount, BJ) * 1.4 + ShearConcRHS(XCount, BJ) * 1.4 + ShearQRHS(XCount, BJ) * 1.6
                ReactionLHS2a(XCount, BJ) = ReacSelfWtLHS(XCount, BJ) * 1.4 + ReacConcLHS(XCount, BJ) * 1.4 + ReacQLHS(XCount, BJ) * 1.6
                ReactionRHS2a(XCount, BJ) = ReacSelfWtRHS(XCount, BJ) * 1.4 + ReacConcRHS(XCount, BJ) * 1.4 + ReacQRHS(XCount, BJ) * 1.6
                Load2aLHSSpanNegMomLHS(XCount, BJ) = SelfwtDeck * 1.4 + ConcLoadLHSSpanNegMomLHS(XCount, BJ) * 1.4 + LoadQLHSSpanNegMomLHS(XCount, BJ) * 1.6
                Load2aSpanNegMomLHS(XCount, BJ) = SelfwtDeck * 1.4 + ConcLoadSpanNegMomLHS(XCount, BJ) * 1.4 + LoadQSpanNegMomLHS(XCount, BJ) * 1.6

                Load2aSpanNegMomRHS(XCount, BJ) = SelfwtDeck * 1.4 + ConcLoadSpanNegMomRHS(XCount, BJ) * 1.4 + LoadQSpanNegMomRHS(XCount, BJ) * 1.6

                Load2aRHSSpanNegMomRHS(XCount, BJ) = SelfwtDeck * 1.4 + ConcLoadRHSSpanNegMomRHS(XCount, BJ) * 1.4 + LoadQRHSSpanNegMomRHS(XCount, BJ) * 1.6
            End If
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                If I1C(BJ) = I2C(BJ) And I1C(BJ) = I3C(BJ) And I1C(BJ) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "123" Then
                    'add on dead weight of deck to LHS & RHS face of span, if at ends of segment

                    If DesignStandard = "AS" Then
                        Load2aSpanNegMomLHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Load2aSpanNegMomRHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        Load2aSpanNegMomLHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        Load2aSpanNegMomRHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If

                If BJ > 1 Then
                    If I1C(BJ - 1) = I2C(BJ - 1) And I1C(BJ - 1) = I3C(BJ - 1) And I1C(BJ - 1) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ - 1) = "123" Then
                        'add on dead weight of deck to the left of span if further to the left of this is an extra panel span
                        If DesignStandard = "AS" Then
                            Load2aLHSSpanNegMomLHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Else
                            Load2aLHSSpanNegMomLHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        End If
                    End If
                End If

                If BJ < SpansInBlock(XCount) Then
                    If I1C(BJ + 1) = I2C(BJ + 1) And I1C(BJ + 1) = I3C(BJ + 1) And I1C(BJ + 1) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ + 1) = "123" Then
                        'add on dead weight of deck to the right of span if further to the right of this is an extra panel span
                        If DesignStandard = "AS" Then
                            Load2aRHSSpanNegMomRHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Else
                            Load2aRHSSpanNegMomRHS(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        End If
                    End If
                End If

            End If

            W1NegMomLHS2a(XCount, BJ) = Load2aSpanNegMomLHS(XCount, BJ)
            W2NegMomLHS2a(XCount, BJ) = Load2aSpanNegMomLHS(XCount, BJ)
            W3NegMomLHS2a(XCount, BJ) = Load2aSpanNegMomLHS(XCount, BJ)
            W1NegMomRHS2a(XCount, BJ) = Load2aSpanNegMomRHS(XCount, BJ)
            W2NegMomRHS2a(XCount, BJ) = Load2aSpanNegMomRHS(XCount, BJ)
            W3NegMomRHS2a(XCount, BJ) = Load2aSpanNegMomRHS(XCount, BJ)
            If IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "13" Then
                If DesignStandard = "AS" Then
                    W1NegMomLHS2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    W1NegMomRHS2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W1NegMomLHS2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    W1NegMomRHS2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Then
                If DesignStandard = "AS" Then
                    W2NegMomLHS2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    W2NegMomRHS2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W2NegMomLHS2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    W2NegMomRHS2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "3" Then
                If DesignStandard = "AS" Then
                    W3NegMomLHS2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    W3NegMomRHS2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W3NegMomLHS2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    W3NegMomRHS2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If DesignStandard = "AS" Then
                ShearWithFact = ShearSelfWtLHS(XCount, BJ) * FactorSelfWt + ShearLHSConcPosMom(XCount, BJ) * FactorConcWt + ShearLHSQPosMom(XCount, BJ) * FactorLiveLoad
                NegMomWithFact = NegMomSelfWtLHS(XCount, BJ) * FactorSelfWt + NegMomLHSConcPosMom(XCount, BJ) * FactorConcWt + NegMomLHSQPosMom(XCount, BJ) * FactorLiveLoad
                Load2WithFact = SelfwtDeck * FactorSelfWt + ConcLoadPosMom(XCount, BJ) * FactorConcWt + LoadQPosMom(XCount, BJ) * FactorLiveLoad 'in Load2,LoadQ is in final form no factor needed
                If RibAttach = 0 Or (RibAttach = 1 And HPPlusEnds = 0) Or (RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    'no ribbing attached in this span *****************************************************
                    'or at the ends of the span but HPPlus is not used here
                    X1 = ShearWithFact / Load2WithFact
                    If X1 >= 0 And X1 <= BlockSpan(XCount, BJ) / 1000 Then
                        PosMom2a(XCount, BJ) = ShearWithFact * X1 - Load2WithFact * X1 ^ 2 / 2.0# + NegMomWithFact
                        If PosMom2a(XCount, BJ) < NegMomWithFact Then PosMom2a(XCount, BJ) = NegMomWithFact
                        If ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then PosMom2a(XCount, BJ) = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact
                    Else
                        PosMom2a(XCount, BJ) = NegMomWithFact
                        If ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then PosMom2a(XCount, BJ) = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact
                    End If
                    Load2aSpanPosMom(XCount, BJ) = Load2WithFact 'wet concrete over panel span (combos 1 to 6)
                    PosMom2aNegMomLHS(XCount, BJ) = NegMomWithFact
                    PosMom2aShearLHS(XCount, BJ) = ShearWithFact
                Else
                    'ribbing is attached somewhere in this span *************************************************
                    'and HPPlus is used in this span but it's not at the ends
                    W1C = Load2WithFact
                    W2C = Load2WithFact
                    W3C = Load2WithFact
                    'set span positions to full panel span 1 then 2
                    P1C = BlockSpan(XCount, BJ) / 1000 * 0.1
                    If P1C < 0.3 Then P1C = 0.3
                    P2C = BlockSpan(XCount, BJ) / 1000 - P1C
                    If BlockSpan(XCount, BJ) <= 600 Then
                        P1C = BlockSpan(XCount, BJ) / 1000 / 3
                        ' P1C * 2 gives the same 2/3 point as stage 1 uses.
                        P2C = P1C * 2
                    End If
                    If (I1C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W1C += SelfwtDeckPlus * FactorSelfWt
                    End If
                    If (I2C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W2C += SelfwtDeckPlus * FactorSelfWt
                    End If
                    If (I3C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "3" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W3C += SelfwtDeckPlus * FactorSelfWt
                    End If
                    X1 = ShearWithFact / W1C 'point of zero moment to right of (unloaded) left support
                    If X1 >= 0 And X1 <= P1C Then
                        PosMom2a(XCount, BJ) = ShearWithFact * X1 - W1C * X1 ^ 2 / 2.0# + NegMomWithFact 'this is moment at x1
                    Else
                        PosMom2a(XCount, BJ) = NegMomWithFact
                        X1 = -1000
                    End If
                    X2 = (ShearWithFact - W1C * P1C + W2C * P1C) / W2C 'point of zero moment to left of (unloaded) right support
                    If X2 <= P2C And X2 > P1C Then
                        If ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x2
                        End If
                    Else
                        X2 = -1000
                    End If
                    X3 = (ShearWithFact - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C) / W3C 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                    If X3 <= BlockSpan(XCount, BJ) / 1000 And X3 > P2C Then
                        If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                        End If
                    Else
                        X3 = -1000
                    End If
                    If X1 = -1000 And X2 = -1000 And X3 = -1000 Then 'the point of zero moment in each load zone does not lie within in the span
                        PosMom2a(XCount, BJ) = NegMomWithFact
                        X3 = BlockSpan(XCount, BJ) / 1000
                        If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact
                        End If
                    Else
                        If PosMom2a(XCount, BJ) < NegMomWithFact Then PosMom2a(XCount, BJ) = NegMomWithFact
                        X3 = BlockSpan(XCount, BJ) / 1000
                        If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                        End If
                    End If
                    If W1C = W2C And W1C = W3C Then
                        Load2aSpanPosMom(XCount, BJ) = W1C
                    Else
                        Load2aSpanPosMom(XCount, BJ) = Load2WithFact 'wet concrete over panel span (combos 1 to 6)
                    End If
                    PosMom2aNegMomLHS(XCount, BJ) = NegMomWithFact
                    PosMom2aShearLHS(XCount, BJ) = ShearWithFact
                End If
            Else
                'add self weight & concrete loads to L1 & L2 cases - loads 1 & 2
                ShearWithFact = ShearSelfWtLHS(XCount, BJ) * 1.4 + ShearLHSConcPosMom(XCount, BJ) * 1.4 + ShearLHSQPosMom(XCount, BJ) * 1.6
                NegMomWithFact = NegMomSelfWtLHS(XCount, BJ) * 1.4 + NegMomLHSConcPosMom(XCount, BJ) * 1.4 + NegMomLHSQPosMom(XCount, BJ) * 1.6
                Load2WithFact = SelfwtDeck * 1.4 + ConcLoadPosMom(XCount, BJ) * 1.4 + LoadQPosMom(XCount, BJ) * 1.6

                'there is no attachment of ribbing or there is but HPPlus is not used here or it is at the end of the span
                If RibAttach = 0 Or (RibAttach = 1 And HPPlusEnds = 0) Or (RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    ' Reached with RibAttach 1 only when HPPlusEnds is 0 or HPPlusAllSpans is 1.
                    ' The factored SelfwtDeckPlus is then spread over the whole span.
                    If RibAttach = 1 Then
                        'ribbing is attached to this deck but all spans regular HPPlus profiles are used & we are at the end of a segment of these, add the lifting beam uniform load to the wet concrete weight
                        Load2WithFact = Load2WithFact + SelfwtDeckPlus * 1.4
                    End If
                    X1 = ShearWithFact / Load2WithFact 'point of zero moment to right of (unloaded) left support
                    If X1 >= 0 And X1 <= BlockSpan(XCount, BJ) / 1000 Then
                        PosMom2a(XCount, BJ) = ShearWithFact * X1 - Load2WithFact * X1 ^ 2 / 2.0# + NegMomWithFact 'this is moment at x1
                        If PosMom2a(XCount, BJ) < NegMomWithFact Then PosMom2a(XCount, BJ) = NegMomWithFact
                        If ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then PosMom2a(XCount, BJ) = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact
                    Else
                        PosMom2a(XCount, BJ) = NegMomWithFact
                        If ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then PosMom2a(XCount, BJ) = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2WithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# + NegMomWithFact
                    End If
                    Load2aSpanPosMom(XCount, BJ) = Load2WithFact 'wet concrete over panel span (combos 1 to 6)
                    PosMom2aNegMomLHS(XCount, BJ) = NegMomWithFact
                    PosMom2aShearLHS(XCount, BJ) = ShearWithFact
                Else
                    'ribbing is attached somewhere in this span *************************************************
                    'and HPPlus is used in this span but it's not at the ends
                    W1C = Load2WithFact
                    W2C = Load2WithFact
                    W3C = Load2WithFact
                    'set span positions to full panel span 1 then 2
                    P1C = BlockSpan(XCount, BJ) / 1000 * 0.1
                    If P1C < 0.3 Then P1C = 0.3
                    P2C = BlockSpan(XCount, BJ) / 1000 - P1C
                    If BlockSpan(XCount, BJ) <= 600 Then
                        P1C = BlockSpan(XCount, BJ) / 1000 / 3
                        P2C = P1C * 2
                    End If
                    If (I1C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W1C += SelfwtDeckPlus * 1.4
                    End If
                    If (I2C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W2C += SelfwtDeckPlus * 1.4
                    End If
                    If (I3C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "3" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W3C += SelfwtDeckPlus * 1.4
                    End If
                    X1 = ShearWithFact / W1C 'point of zero moment to right of (unloaded) left support
                    If X1 >= 0 And X1 <= P1C Then
                        PosMom2a(XCount, BJ) = ShearWithFact * X1 - W1C * X1 ^ 2 / 2.0# + NegMomWithFact 'this is moment at x1
                    Else
                        PosMom2a(XCount, BJ) = NegMomWithFact
                        X1 = -1000
                    End If
                    X2 = (ShearWithFact - W1C * P1C + W2C * P1C) / W2C 'point of zero moment to left of (unloaded) right support
                    If X2 <= P2C And X2 > P1C Then
                        If ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x2
                        End If
                    Else
                        X2 = -1000
                    End If
                    X3 = (ShearWithFact - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C) / W3C 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                    If X3 <= BlockSpan(XCount, BJ) / 1000 And X3 > P2C Then
                        If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                        End If
                    Else
                        X3 = -1000
                    End If
                    If X1 = -1000 And X2 = -1000 And X3 = -1000 Then 'the point of zero moment in each load zone does not lie within in the span
                        PosMom2a(XCount, BJ) = NegMomWithFact
                        X3 = BlockSpan(XCount, BJ) / 1000
                        If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact
                        End If
                    Else
                        If PosMom2a(XCount, BJ) < NegMomWithFact Then PosMom2a(XCount, BJ) = NegMomWithFact
                        X3 = BlockSpan(XCount, BJ) / 1000
                        If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2a(XCount, BJ) Then
                            PosMom2a(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact
                        End If
                    End If
                    If W1C = W2C And W1C = W3C Then
                        Load2aSpanPosMom(XCount, BJ) = W1C
                    Else
                        Load2aSpanPosMom(XCount, BJ) = Load2WithFact 'wet concrete over panel span (combos 1 to 6)
                    End If
                    PosMom2aNegMomLHS(XCount, BJ) = NegMomWithFact
                    PosMom2aShearLHS(XCount, BJ) = ShearWithFact
                End If
            End If
            W1PosMom2a(XCount, BJ) = Load2aSpanPosMom(XCount, BJ)
            W2PosMom2a(XCount, BJ) = Load2aSpanPosMom(XCount, BJ)
            W3PosMom2a(XCount, BJ) = Load2aSpanPosMom(XCount, BJ)
            If IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "13" Then
                If DesignStandard = "AS" Then
                    W1PosMom2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W1PosMom2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Then
                If DesignStandard = "AS" Then
                    W2PosMom2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W2PosMom2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
            If IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "3" Then
                If DesignStandard = "AS" Then
                    W3PosMom2a(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                Else
                    W3PosMom2a(XCount, BJ) += 1.4 * SelfwtDeckPlus
                End If
            End If
        Next BJ

        ' Stage 2b (heap) runs only for AS, so for other standards the *2b arrays keep their
        ' previous contents. After this block FactorLiveLoad and FactorStackedMaterial stay at 0
        ' and FactorConcHeap at 1 for any later reader.
        If DesignStandard = "AS" Then
            FactorSelfWt = 1.25
            FactorConcWt = 1.25
            FactorLiveLoad = 0
            FactorStackedMaterial = 0
            FactorConcHeap = 1
            For BJ = 1 To CShort(SpansInBlock(XCount))
                ' The heap enters the support actions through the 3kPa arrays with factor 1. The
                ' line loads below hold only self weight and concrete, because the heap is added
                ' zone by zone in the moment calculations.
                NegMomLHS2b(XCount, BJ) = NegMomSelfWtLHS(XCount, BJ) * FactorSelfWt + NegMomConcLHS(XCount, BJ) * FactorConcWt + NegMom3kPaLHS(XCount, BJ) * FactorConcHeap
                NegMomRHS2b(XCount, BJ) = NegMomSelfWtRHS(XCount, BJ) * FactorSelfWt + NegMomConcRHS(XCount, BJ) * FactorConcWt + NegMom3kPaRHS(XCount, BJ) * FactorConcHeap
                ShearLHS2b(XCount, BJ) = ShearSelfWtLHS(XCount, BJ) * FactorSelfWt + ShearConcLHS(XCount, BJ) * FactorConcWt + Shear3kPaLHS(XCount, BJ) * FactorConcHeap
                ShearRHS2b(XCount, BJ) = ShearSelfWtRHS(XCount, BJ) * FactorSelfWt + ShearConcRHS(XCount, BJ) * FactorConcWt + Shear3kPaRHS(XCount, BJ) * FactorConcHeap
                ReactionLHS2b(XCount, BJ) = ReacSelfWtLHS(XCount, BJ) * FactorSelfWt + ReacConcLHS(XCount, BJ) * FactorConcWt + Reaction3kPaLHS(XCount, BJ) * FactorConcHeap
                ReactionRHS2b(XCount, BJ) = ReacSelfWtRHS(XCount, BJ) * FactorSelfWt + ReacConcRHS(XCount, BJ) * FactorConcWt + Reaction3kPaRHS(XCount, BJ) * FactorConcHeap
                Load2bLHSSpanNegMomLHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadLHSSpanNegMomLHS(XCount, BJ) * FactorConcWt
                Load2bSpanNegMomLHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadSpanNegMomLHS(XCount, BJ) * FactorConcWt
                Load2bSpanNegMomRHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadSpanNegMomRHS(XCount, BJ) * FactorConcWt
                Load2bRHSSpanNegMomRHS(XCount, BJ) = SelfwtDeck * FactorSelfWt + ConcLoadRHSSpanNegMomRHS(XCount, BJ) * FactorConcWt
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If I1C(BJ) = I2C(BJ) And I1C(BJ) = I3C(BJ) And I1C(BJ) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "123" Then
                        'add on dead weight of deck to LHS & RHS face of span, if at ends of segment
                        Load2bSpanNegMomLHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        Load2bSpanNegMomRHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    End If
                    If BJ > 1 Then
                        If I1C(BJ - 1) = I2C(BJ - 1) And I1C(BJ - 1) = I3C(BJ - 1) And I1C(BJ - 1) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ - 1) = "123" Then
                            'add on dead weight of deck to the left of span if further to the left of this is an extra panel span
                            Load2bLHSSpanNegMomLHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        End If
                    End If

                    If BJ < SpansInBlock(XCount) Then
                        If I1C(BJ + 1) = I2C(BJ + 1) And I1C(BJ + 1) = I3C(BJ + 1) And I1C(BJ + 1) = (IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ + 1) = "123" Then
                            'add on dead weight of deck to the right of span if further to the right of this is an extra panel span
                            Load2bRHSSpanNegMomRHS(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        End If
                    End If
                End If
                W1NegMomLHS2b(XCount, BJ) = Load2bSpanNegMomLHS(XCount, BJ)
                W2NegMomLHS2b(XCount, BJ) = Load2bSpanNegMomLHS(XCount, BJ)
                W3NegMomLHS2b(XCount, BJ) = Load2bSpanNegMomLHS(XCount, BJ)
                W1NegMomRHS2b(XCount, BJ) = Load2bSpanNegMomRHS(XCount, BJ)
                W2NegMomRHS2b(XCount, BJ) = Load2bSpanNegMomRHS(XCount, BJ)
                W3NegMomRHS2b(XCount, BJ) = Load2bSpanNegMomRHS(XCount, BJ)
                If IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "13" Then
                    If DesignStandard = "AS" Then
                        W1NegMomLHS2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        W1NegMomRHS2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        W1NegMomLHS2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        W1NegMomRHS2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If
                If IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Then
                    If DesignStandard = "AS" Then
                        W2NegMomLHS2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        W2NegMomRHS2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        W2NegMomLHS2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        W2NegMomRHS2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If
                If IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "3" Then
                    If DesignStandard = "AS" Then
                        W3NegMomLHS2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                        W3NegMomRHS2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        W3NegMomLHS2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                        W3NegMomRHS2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If
                ' Left-end shear and moment for the heap case. The heap position used is the one
                ' stored for the positive-moment check.
                ShearWithFact = ShearSelfWtLHS(XCount, BJ) * FactorSelfWt + ShearLHSConcPosMom(XCount, BJ) * FactorConcWt + ShearLHS3kPaPosMom(XCount, BJ) * FactorConcHeap
                NegMomWithFact = NegMomSelfWtLHS(XCount, BJ) * FactorSelfWt + NegMomLHSConcPosMom(XCount, BJ) * FactorConcWt + NegMomLHS3kPaPosMom(XCount, BJ) * FactorConcHeap
                Load2bWithFact = SelfwtDeck * FactorSelfWt + ConcLoadPosMom(XCount, BJ) * FactorConcWt

                ' Sum of the spans to the left of BJ, in mm. It puts the start of span BJ in the
                ' same left-end frame as LoadPosition3kPaPosMom.
                LoadLengthSegment = 0
                For SpanPosition = 1 To BJ - 1
                    LoadLengthSegment += BlockSpan(XCount, SpanPosition)
                Next
                'the position of the loaded length in terms of location from left end of this section
                LoadStart = LoadPosition3kPaPosMom(XCount, BJ)
                ' The heap is 1600 long. It can start in an earlier span, so only the part inside
                ' span BJ is used.
                LoadEnd = LoadStart + 1600 'can be greater than one span, up to 2 spans
                'check that 1.6m loaded length does not fall outside of this section
                If LoadStart + 1600 > LoadLengthSegment + BlockSpan(XCount, BJ) Then LoadEnd = LoadLengthSegment + BlockSpan(XCount, BJ)
                ' A heap that misses this span entirely leaves A, B and C at 0. In the ribbed path
                ' B = 0 then selects the three-zone analysis without a heap.
                If LoadStart >= LoadLengthSegment + BlockSpan(XCount, BJ) Or LoadEnd <= LoadLengthSegment Then
                    A = 0
                    B = 0
                    C = 0
                Else
                    ' A is the unloaded length before the heap in this span, B the heaped length
                    ' and C the rest, all in mm, with A+B+C equal to the span. Example: spans 3000
                    ' and 3000 with BJ 2 and LoadStart 2200 give A -800, which becomes B 800, A 0,
                    ' C 2200. With LoadStart 5000 they give A 2000, B 1600, C -600, which becomes
                    ' B 1000, C 0.
                    A = LoadStart - LoadLengthSegment
                    B = 1600
                    C = BlockSpan(XCount, BJ) - A - B
                    If A < 0 Then
                        B = B + A
                        A = 0
                        C = BlockSpan(XCount, BJ) - B
                    End If
                    If C < 0 Then
                        B = B + C
                        C = 0
                    End If
                End If
                If RibAttach = 0 Or (RibAttach = 1 And (HPPlusEnds = 0 Or (HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1))) Then
                    'no ribbing attached in this span *************************************************
                    'or at the ends of the span but HPPlus is not used here

                    X1 = ShearWithFact / Load2bWithFact
                    ' 0 marks a missing root here, where the ribbed paths use -1000. A genuine
                    ' root at x = 0 is lost this way, but the moment there equals NegMomWithFact,
                    ' which is already the starting value.
                    If X1 < 0 Or X1 > A / 1000 Then
                        X1 = 0
                    End If
                    ' From ShearWithFact - Load2bWithFact*x - 3*FactorConcHeap*(x - A/1000) = 0
                    ' solved for x. The heap load adds to the slope only inside A to A+B.
                    X2 = (ShearWithFact + 3 * A / 1000 * FactorConcHeap) / (Load2bWithFact + 3 * FactorConcHeap)
                    If X2 < A / 1000 Or X2 > (A + B) / 1000 Then
                        X2 = 0
                    End If
                    ' Past the heap the whole heap resultant 3*FactorConcHeap*B/1000 is subtracted
                    ' from the shear.
                    X3 = (ShearWithFact - 3 * B / 1000 * FactorConcHeap) / Load2bWithFact
                    If X3 < (A + B) / 1000 Or X3 > BlockSpan(XCount, BJ) / 1000 Then
                        X3 = 0
                    End If
                    PosMom2b(XCount, BJ) = NegMomWithFact
                    If X1 <> 0 Then
                        MaxPosMom = ShearWithFact * X1 - Load2bWithFact * X1 ^ 2 / 2.0# + NegMomWithFact
                        If MaxPosMom > PosMom2b(XCount, BJ) Then PosMom2b(XCount, BJ) = MaxPosMom
                    End If
                    If X2 <> 0 Then
                        MaxPosMom = ShearWithFact * X2 - Load2bWithFact * X2 ^ 2 / 2.0# - 3 * FactorConcHeap * (X2 - A / 1000) ^ 2 / 2.0# + NegMomWithFact
                        If MaxPosMom > PosMom2b(XCount, BJ) Then PosMom2b(XCount, BJ) = MaxPosMom
                    End If
                    If X3 <> 0 Then
                        ' After the heap, the heap acts as its resultant at its centre (A +
                        ' B/2)/1000.
                        MaxPosMom = ShearWithFact * X3 - Load2bWithFact * X3 ^ 2 / 2.0# - 3 * FactorConcHeap * B / 1000 * (X3 - (A + B / 2) / 1000) + NegMomWithFact
                        If MaxPosMom > PosMom2b(XCount, BJ) Then PosMom2b(XCount, BJ) = MaxPosMom
                    End If
                    ' The moment at the right support is always compared, so a span whose moment
                    ' keeps rising to the far end still reports that end value.
                    MaxPosMom = ShearWithFact * BlockSpan(XCount, BJ) / 1000 - Load2bWithFact * (BlockSpan(XCount, BJ) / 1000) ^ 2 / 2.0# - 3 * FactorConcHeap * B / 1000 * (BlockSpan(XCount, BJ) / 1000 - (A + B / 2) / 1000) + NegMomWithFact
                    If MaxPosMom > PosMom2b(XCount, BJ) Then PosMom2b(XCount, BJ) = MaxPosMom
                    Load2bSpanPosMom(XCount, BJ) = Load2bWithFact 'wet concrete over panel span (combos 1 to 6)
                    PosMom2bNegMomLHS(XCount, BJ) = NegMomWithFact
                    PosMom2bShearLHS(XCount, BJ) = ShearWithFact
                Else
                    'ribbing is attached somewhere in this span *************************************************
                    'and HPPlus is used in this span but it's not at the ends
                    W1C = Load2bWithFact
                    W2C = Load2bWithFact
                    W3C = Load2bWithFact
                    'set span positions to full panel span 1 then 2
                    P1C = BlockSpan(XCount, BJ) / 1000 * 0.1
                    If P1C < 0.3 Then P1C = 0.3
                    P2C = BlockSpan(XCount, BJ) / 1000 - P1C
                    If BlockSpan(XCount, BJ) <= 600 Then
                        P1C = BlockSpan(XCount, BJ) / 1000 / 3
                        P2C = P1C * 2
                    End If
                    If (I1C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W1C += SelfwtDeckPlus * FactorSelfWt
                    End If
                    If (I2C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W2C += SelfwtDeckPlus * FactorSelfWt
                    End If
                    If (I3C(BJ) = IdeckPlus / 1000000000000.0#) Or IAdd(XCount, BJ) = "3" Or IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "123" Then
                        'if there's ribbing anywhere in this extra panel span & it is at the position of load 1 (or not at all using an extra panel span) then add the weight of the ribbing
                        W3C += SelfwtDeckPlus * FactorSelfWt
                    End If

                    ' B = 0 means no heap on this span, so the same three-zone analysis as in
                    ' stage 2a applies.
                    If B = 0 Then
                        X1 = ShearWithFact / W1C 'point of zero moment to right of (unloaded) left support
                        If X1 >= 0 And X1 <= P1C Then
                            PosMom2b(XCount, BJ) = ShearWithFact * X1 - W1C * X1 ^ 2 / 2.0# + NegMomWithFact 'this is moment at x1
                        Else
                            PosMom2b(XCount, BJ) = NegMomWithFact
                            X1 = -1000
                        End If
                        X2 = (ShearWithFact - W1C * P1C + W2C * P1C) / W2C 'point of zero moment to left of (unloaded) right support
                        If X2 <= P2C And X2 > P1C Then
                            If ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact > PosMom2b(XCount, BJ) Then
                                PosMom2b(XCount, BJ) = ShearWithFact * X2 - W1C * P1C * (X2 - P1C / 2) - W2C * (X2 - P1C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x2
                            End If
                        Else
                            X2 = -1000
                        End If
                        X3 = (ShearWithFact - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C) / W3C 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                        If X3 <= BlockSpan(XCount, BJ) / 1000 And X3 > P2C Then
                            If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2b(XCount, BJ) Then
                                PosMom2b(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                            End If
                        Else
                            X3 = -1000
                        End If
                        If X1 = -1000 And X2 = -1000 And X3 = -1000 Then 'the point of zero moment in each load zone does not lie within in the span
                            PosMom2b(XCount, BJ) = NegMomWithFact
                            X3 = BlockSpan(XCount, BJ) / 1000
                            If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2b(XCount, BJ) Then
                                PosMom2b(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact
                            End If
                        Else
                            If PosMom2b(XCount, BJ) < NegMomWithFact Then PosMom2b(XCount, BJ) = NegMomWithFact
                            X3 = BlockSpan(XCount, BJ) / 1000
                            If ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact > PosMom2b(XCount, BJ) Then
                                PosMom2b(XCount, BJ) = ShearWithFact * X3 - W1C * P1C * (X3 - P1C / 2) - W2C * (P2C - P1C) * (X3 - P1C - (P2C - P1C) / 2) - W3C * (X3 - P2C) ^ 2 / 2.0# + NegMomWithFact 'this is moment at x3
                            End If
                        End If
                        If W1C = W2C And W1C = W3C Then
                            Load2bSpanPosMom(XCount, BJ) = W1C
                        Else
                            Load2bSpanPosMom(XCount, BJ) = Load2bWithFact 'wet concrete over panel span (combos 1 to 6)
                        End If
                        PosMom2bNegMomLHS(XCount, BJ) = NegMomWithFact
                        PosMom2bShearLHS(XCount, BJ) = ShearWithFact
                    Else
                        ' Five load zones for a ribbed span carrying the heap, measured in metres
                        ' from the left support: QX on 0 to P1X, QY on P1X to P1Z, QZb on P1Z to
                        ' P2Z, QZ on P2Z to P2Y, and QaX on P2Y to the span end. These defaults
                        ' fit a heap lying wholly inside the middle rib zone. For a 4000 span (P1C
                        ' 0.4, P2C 3.6) with A 1000 and B 1600 they give W1C on 0-0.4, W2C on
                        ' 0.4-1.0, W2C plus the heap on 1.0-2.6, W2C on 2.6-3.6 and W3C on
                        ' 3.6-4.0.
                        QX = W1C
                        QY = W2C
                        QZ = W2C
                        QaX = W3C
                        P1X = P1C
                        P2Y = P2C
                        P1Z = A / 1000
                        P2Z = (A + B) / 1000
                        QZb = W2C + 3 * FactorConcHeap
                        ' The tests from here down move the zone edges and loads when the heap
                        ' starts at or beyond P1C or P2C. The tests further down do the same when
                        ' it ends there. Start and end are handled separately, so both adjustments
                        ' can apply to one span. The equality tests only match when A/1000 or
                        ' (A+B)/1000 is exactly equal to P1C or P2C.
                        If A = 0 Then
                            P1X = A / 1000
                            P1Z = P1C
                            QX = W1C + 3 * FactorConcHeap
                            QY = QX
                        Else
                            If A / 1000 < P1C Then
                                'if wet conc starts to left of first deck step, there is a load step at wet conc start
                                P1X = A / 1000
                                P1Z = P1C
                                QY = W1C + 3 * FactorConcHeap
                            Else
                                If A / 1000 = P1C Then
                                    QX = W1C
                                    QY = W1C
                                Else
                                    If A / 1000 = P2C Then
                                        'if wet conc starts at actual 2nd end panel span then there is no step up, just quick change in deck thickness
                                        P1Z = A / 1000
                                        P2Z = P2C
                                        P2Y = (A + B) / 1000
                                        QX = W1C
                                        QY = W2C
                                        QZb = W3C + 3 * FactorConcHeap
                                        QZ = W3C + 3 * FactorConcHeap
                                        QaX = W3C
                                    Else
                                        'if wet conc starts to right of first regular 2nd end panel span, there is a load step at wet conc start
                                        If A / 1000 > P2C Then
                                            P1Z = P2C
                                            P2Z = A / 1000
                                            P2Y = (A + B) / 1000
                                            QX = W1C
                                            QY = W2C
                                            QZb = W3C
                                            QZ = W3C + 3 * FactorConcHeap
                                            QaX = W3C
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' End-of-heap adjustments. They run after the start adjustments and can
                        ' overwrite QY, QZb, QZ and QaX set there, so the two groups must stay in
                        ' this order.
                        If (A + B) / 1000 < P1C Then
                            'if wet conc stops to left of first deck step, there is a load step at wet conc finish
                            P1Z = (A + B) / 1000
                            P2Z = P1C
                            QY = W1C + 3 * FactorConcHeap
                            QZb = W1C
                            QZ = W2C
                            QaX = W3C
                        Else
                            If (A + B) / 1000 = P1C Then
                                'if wet concrete finishes at 1st deck step, there is no step down just quick change in deck thickness
                                P1Z = P1C
                                P2Z = (A + B) / 1000
                                QY = W1C + 3 * FactorConcHeap
                                QZb = W1C + 3 * FactorConcHeap
                                QZ = W2C
                                QaX = W3C
                            Else
                                If (A + B) / 1000 = P2C Then
                                    'if wet concrete finishes at 2nd end panel end then there is a 2*load step down here
                                    P2Z = (A + B) / 1000
                                    P2Y = P2C
                                    QZ = W2C + 3 * FactorConcHeap
                                    QaX = W3C
                                Else
                                    If (A + B) / 1000 > P2C And (A + B) / 1000 < BlockSpan(XCount, BJ) / 1000 Then
                                        'if wet concrete stops to right of 2nd end panel end then there is a 2*load step down here
                                        If P2Y = P2C Then P2Z = P2C
                                        QZ = W3C + 3 * FactorConcHeap
                                        P2Y = (A + B) / 1000
                                    Else
                                        If (A + B) / 1000 = BlockSpan(XCount, BJ) / 1000 Then
                                            P2Y = (A + B) / 1000
                                            QZ = W3C + 3 * FactorConcHeap
                                            QaX = W3C + 3 * FactorConcHeap
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' MaxPosMom starts at 0 here, not at NegMomWithFact, so a zone moment is
                        ' only kept if it is above zero. The floor of NegMomWithFact is applied
                        ' further down.
                        MaxPosMom = 0
                        ' Each X below solves shear = 0 within one zone. Shear there is
                        ' ShearWithFact minus the full load of every zone to the left, minus that
                        ' zone's load times the distance into it. A root outside its own zone gets
                        ' the -1000 mark and is ignored.
                        X1 = ShearWithFact / QX 'point of zero moment to right of (unloaded) left support
                        If X1 < 0 Or X1 > P1X Then
                            X1 = -1000
                        Else
                            PosMaxX1 = ShearWithFact * X1 - QX * X1 ^ 2 / 2.0# + NegMomWithFact
                            If PosMaxX1 > MaxPosMom Then MaxPosMom = PosMaxX1
                        End If
                        X2 = (ShearWithFact - QX * P1X + QY * P1X) / QY 'point of zero moment to left of (unloaded) right support
                        If X2 < P1X Or X2 > P1Z Then
                            X2 = -1000
                        Else
                            PosMaxX2 = ShearWithFact * X2 - QX * P1X * (X2 - P1X / 2) - QY * (X2 - P1X) ^ 2 / 2.0# + NegMomWithFact
                            If PosMaxX2 > MaxPosMom Then MaxPosMom = PosMaxX2
                        End If
                        ' From ShearWithFact - QX*P1X - QY*(P1Z-P1X) - QZb*(x-P1Z) = 0. The
                        ' +QZb*P1Z term in the numerator comes from moving QZb*P1Z across.
                        X3 = (ShearWithFact - QX * P1X - QY * (P1Z - P1X) + QZb * P1Z) / QZb 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                        If X3 < P1Z Or X3 > P2Z Then
                            X3 = -1000
                        Else
                            PosMaxX3 = ShearWithFact * X3 - QX * P1X * (X3 - P1X / 2) - QY * (P1Z - P1X) * (X3 - P1X - (P1Z - P1X) / 2) - QZb * (X3 - P1Z) ^ 2 / 2.0# + NegMomWithFact
                            If PosMaxX3 > MaxPosMom Then MaxPosMom = PosMaxX3
                        End If
                        ' Same pattern over the fourth zone. The full QZb block (P2Z-P1Z) is now
                        ' to the left of x.
                        X3a = (ShearWithFact - QX * P1X - QY * (P1Z - P1X) - QZb * (P2Z - P1Z) + QZ * P2Z) / QZ 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                        If X3a < P2Z Or X3a > P2Y Then
                            X3a = -1000
                        Else
                            PosMaxX3a = ShearWithFact * X3a - QX * P1X * (X3a - P1X / 2) - QY * (P1Z - P1X) * (X3a - P1X - (P1Z - P1X) / 2) - QZb * (P2Z - P1Z) * (X3a - P1Z - (P2Z - P1Z) / 2) - QZ * (X3a - P2Z) ^ 2 / 2.0# + NegMomWithFact
                            If PosMaxX3a > MaxPosMom Then MaxPosMom = PosMaxX3a
                        End If
                        ' Same pattern over the last zone. Its valid range runs to the span end in
                        ' metres.
                        X3b = (ShearWithFact - QX * P1X - QY * (P1Z - P1X) - QZb * (P2Z - P1Z) - QZ * (P2Y - P2Z) + QaX * P2Y) / QaX 'point of zero moment to right of (unloaded) left support, any of these zero points may be at x>23000 - then disregau them & set the maximum positive moment to zero for this span
                        If X3b < P2Y Or X3b > BlockSpan(XCount, BJ) / 1000 Then
                            X3b = -1000
                        Else
                            ' Moment at X3b: each fully passed zone acts as its resultant at its
                            ' own midpoint, and the partly loaded zone contributes
                            ' q*(x-start)^2/2.
                            PosMaxX3b = ShearWithFact * X3b - QX * P1X * (X3b - P1X / 2) - QY * (P1Z - P1X) * (X3b - P1X - (P1Z - P1X) / 2) - QZb * (P2Z - P1Z) * (X3b - P1Z - (P2Z - P1Z) / 2) - QZ * (P2Y - P2Z) * (X3b - P2Z - (P2Y - P2Z) / 2) - QaX * (X3b - P2Y) ^ 2 / 2.0# + NegMomWithFact
                            If PosMaxX3b > MaxPosMom Then MaxPosMom = PosMaxX3b
                        End If
                        ' If no zone holds a zero-shear point, the result is the larger of the
                        ' left support moment and the moment at the right end of the span.
                        If X1 = -1000 And X2 = -1000 And X3 = -1000 And X3a = -1000 And X3b = -1000 Then
                            'the point of zero moment in each load zone does not lie within in the span
                            MaxPosMom = NegMomWithFact
                            X3b = BlockSpan(XCount, BJ) / 1000
                            If ShearWithFact * X3b - QX * P1X * (X3b - P1X / 2) - QY * (P1Z - P1X) * (X3b - P1X - (P1Z - P1X) / 2) - QZb * (P2Z - P1Z) * (X3b - P1Z - (P2Z - P1Z) / 2) - QZ * (P2Y - P2Z) * (X3b - P2Z - (P2Y - P2Z) / 2) - QaX * (X3b - P2Y) ^ 2 / 2.0# + NegMomWithFact > MaxPosMom Then
                                MaxPosMom = ShearWithFact * X3b - QX * P1X * (X3b - P1X / 2) - QY * (P1Z - P1X) * (X3b - P1X - (P1Z - P1X) / 2) - QZb * (P2Z - P1Z) * (X3b - P1Z - (P2Z - P1Z) / 2) - QZ * (P2Y - P2Z) * (X3b - P2Z - (P2Y - P2Z) / 2) - QaX * (X3b - P2Y) ^ 2 / 2.0# + NegMomWithFact
                            End If
                        Else
                            ' Even when a peak was found, the result is never below the left
                            ' support moment, and the moment at the span end is still compared.
                            If MaxPosMom < NegMomWithFact Then MaxPosMom = NegMomWithFact 'and at the right of a 3kPa load
                            X3b = BlockSpan(XCount, BJ) / 1000
                            If ShearWithFact * X3b - QX * P1X * (X3b - P1X / 2) - QY * (P1Z - P1X) * (X3b - P1X - (P1Z - P1X) / 2) - QZb * (P2Z - P1Z) * (X3b - P1Z - (P2Z - P1Z) / 2) - QZ * (P2Y - P2Z) * (X3b - P2Z - (P2Y - P2Z) / 2) - QaX * (X3b - P2Y) ^ 2 / 2.0# + NegMomWithFact > MaxPosMom Then
                                MaxPosMom = ShearWithFact * X3b - QX * P1X * (X3b - P1X / 2) - QY * (P1Z - P1X) * (X3b - P1X - (P1Z - P1X) / 2) - QZb * (P2Z - P1Z) * (X3b - P1Z - (P2Z - P1Z) / 2) - QZ * (P2Y - P2Z) * (X3b - P2Z - (P2Y - P2Z) / 2) - QaX * (X3b - P2Y) ^ 2 / 2.0# + NegMomWithFact
                            End If
                        End If
                        ' Only this path writes PosMom2b from MaxPosMom. The other paths write it
                        ' directly.
                        PosMom2b(XCount, BJ) = MaxPosMom
                        If W1C = W2C And W1C = W3C Then
                            Load2bSpanPosMom(XCount, BJ) = W1C
                        Else
                            Load2bSpanPosMom(XCount, BJ) = Load2bWithFact 'wet concrete over panel span (combos 1 to 6)
                        End If
                        PosMom2bNegMomLHS(XCount, BJ) = NegMomWithFact
                        PosMom2bShearLHS(XCount, BJ) = ShearWithFact
                    End If
                End If
                W1PosMom2b(XCount, BJ) = Load2bSpanPosMom(XCount, BJ)
                W2PosMom2b(XCount, BJ) = Load2bSpanPosMom(XCount, BJ)
                W3PosMom2b(XCount, BJ) = Load2bSpanPosMom(XCount, BJ)
                If IAdd(XCount, BJ) = "1" Or IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "13" Then
                    If DesignStandard = "AS" Then
                        W1PosMom2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        W1PosMom2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If
                If IAdd(XCount, BJ) = "12" Or IAdd(XCount, BJ) = "2" Or IAdd(XCount, BJ) = "23" Then
                    If DesignStandard = "AS" Then
                        W2PosMom2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        W2PosMom2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If
                If IAdd(XCount, BJ) = "13" Or IAdd(XCount, BJ) = "23" Or IAdd(XCount, BJ) = "3" Then
                    If DesignStandard = "AS" Then
                        W3PosMom2b(XCount, BJ) += FactorSelfWt * SelfwtDeckPlus
                    Else
                        W3PosMom2b(XCount, BJ) += 1.4 * SelfwtDeckPlus
                    End If
                End If
            Next

            'AS checks only deflection of deck in Combination 7
            'UK checks strength and deflection in Combination 3
        End If
        Exit Sub
ErrorHandler:
        ' Any error other than this message text is shown, then the project is saved. Arrays
        ' already written for earlier spans or stages keep their new values.
        If ErrorToString(Err.Number) <> "Cancel was selected." Then
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
