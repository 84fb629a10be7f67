' Computes, for every span of the block selected by XCount, a governing deflection of the deck
' under its self weight and the current concrete weight, then turns that deflection into a revised
' concrete load including ponding. Spans that are not cantilevers are split into three stiffness
' zones (I1C, I2C, I3C), each with its own line load. The integration constants are chained across
' the zone boundaries, and the zero-slope points of each zone are the candidate positions for the
' peak. For zone roots, the cubic coefficients are left in the shared A, B, C and D for
' CalcDefRegion, which leaves its results in x1, x2 and x3. A cantilever at either end of the
' block takes the slope at its support from the neighbouring span. Results go into shared
' per-block arrays, and TryAgain is set to 1 whenever NewConcWt differs from OldConcWt by more
' than 0.0001.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module FormworkCalculations
	
    ''' <summary>
    ''' Works almost entirely through module-level fields (n, w, L, A to D, x1 to x3, C1, C2,
    ''' Deflection1 to Deflection4) rather than locals, so the coefficient set-up, the CalcDefRegion
    ''' call and the read-back of x1 to x3 must stay in that order within each zone.
    ''' </summary>
    Private Sub DefVaryI()
        On Error GoTo ErrHand
        ' In VB.NET one As clause types every name in the list, so w1, w2 and w3 are all Double;
        ' they are the line loads of the left, middle and right zones.
        Dim w1, w2, w3 As Double
        Dim MX As Integer
        MX = SpansInBlock(XCount)
        n = 1
        Do While n <= MX
            IsCantilever = 0
            ' A span is a cantilever when it is the first span and the block's first support width
            ' is 0, or the last span and the support width after it is 0.
            If n = 1 And BlockSupportWidth(XCount, 1) = 0 Then IsCantilever = 1
            If n = SpansInBlock(XCount) And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then IsCantilever = 1
            ' Reset once per span; in the cantilever branches a rejected candidate leaves its
            ' value at 0, which can never win a magnitude comparison.
            Deflection1 = 0
            Deflection2 = 0
            Deflection3 = 0
            Deflection4 = 0
            If IsCantilever = 0 Then
                w = SelfwtDeck + OldConcWt(XCount, n)
                w1 = w
                w2 = w
                w3 = w
                ' Equal inertia in all three zones means one section, so one load covers the span.
                ' It includes SelfwtDeckPlus when the inertia equals IdeckPlus / 1E+12, an exact
                ' Double equality, or when IAdd is "123".
                If I1C(n) = I2C(n) And I2C(n) = I3C(n) Then
                    If I1C(n) = IdeckPlus / 1E+12 Or IAdd(XCount, n) = "123" Then
                        w1 = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n)
                        w2 = w1
                        w3 = w1
                        B = 0
                    Else
                        w1 = SelfwtDeck + OldConcWt(XCount, n)
                        w2 = w1
                        w3 = w1
                        B = 0
                    End If
                Else
                    ' With differing zones, each end zone is judged separately: zone 1 carries
                    ' SelfwtDeckPlus on an inertia match or IAdd "1" or "13", zone 3 on a match or
                    ' "3" or "13", and the middle zone never does.
                    If I1C(n) = IdeckPlus / 1E+12 Or IAdd(XCount, n) = "1" Or IAdd(XCount, n) = "13" Then
                        w1 = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n)
                    Else
                        w1 = SelfwtDeck + OldConcWt(XCount, n)
                    End If
                    If I3C(n) = IdeckPlus / 1E+12 Or IAdd(XCount, n) = "3" Or IAdd(XCount, n) = "13" Then
                        w3 = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n)
                    Else
                        w3 = SelfwtDeck + OldConcWt(XCount, n)
                    End If
                    w2 = SelfwtDeck + OldConcWt(XCount, n)
                End If
                L = BlockSpan(XCount, n) / 1000
                WC = w
                LC = L
                ' End zones are a tenth of the span with a floor of 0.3: BlockSpan 5000 gives LC =
                ' 5, P1C = 0.5, P2C = 4.5; BlockSpan 2400 gives 0.24, raised to 0.3, so P2C = 2.1.
                P1C = LC / 10
                If P1C < 0.3 Then P1C = 0.3
                P2C = LC - P1C
                ' Short spans use thirds because the 0.3 floor would collapse or invert the middle
                ' zone: at 600 the floor gives P1C = P2C = 0.3, and at 500 P2C = 0.2 is below P1C;
                ' thirds give 0.2 and 0.4 for 600.
                If BlockSpan(XCount, n) <= 600 Then
                    P1C = BlockSpan(XCount, n) / 1000 / 3
                    P2C = 2 * P1C
                End If
                ' Only the left-end moment and shear enter the zone equations, which integrate the
                ' bending moment from x = 0.
                M1C = NegMomDefLHS(XCount, n)
                M2C = NegMomDefRHS(XCount, n)
                R1C = ShearDefLHS(XCount, n)
                ' AC and BC gather the slope and deflection terms at x = P1C, written once over
                ' I2C and once over I1C. Their difference is what the zone constants absorb so
                ' that slope and deflection are continuous at P1C. The (P1C - P1C) terms are zero.
                AC = R1C * P1C ^ 2 / 2 / I2C(n) - (w1 * P1C * (P1C - P1C / 2) ^ 2 / 2) / I2C(n) - w2 * (P1C - P1C) ^ 3 / 6 / I2C(n) + (M1C * P1C) / I2C(n) - ((R1C * P1C ^ 2 / 2 / I1C(n) - w1 * P1C ^ 3 / 6 / I1C(n) + (M1C * P1C) / I1C(n)))
                BC = R1C * P1C ^ 3 / 6 / I2C(n) - (w1 * P1C * (P1C - P1C / 2) ^ 3 / 6) / I2C(n) - w2 * (P1C - P1C) ^ 4 / 24 / I2C(n) + (M1C * P1C ^ 2 / 2) / I2C(n) - ((R1C * P1C ^ 3 / 6 / I1C(n) - w1 * P1C ^ 4 / 24 / I1C(n) + (M1C * P1C ^ 2 / 2) / I1C(n)))
                ' CC and DC do the same at x = P2C between I2C and I3C. Zone 1's load acts as a
                ' resultant w1*P1C at P1C/2 and zone 2's as w2*(P2C-P1C) at the zone's centre.
                CC = R1C * P2C ^ 2 / 2 / I3C(n) - (w1 * P1C * (P2C - P1C / 2) ^ 2 / 2) / I3C(n) - w2 * (P2C - P1C) * ((P2C - P1C) - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - w3 * (P2C - P2C) ^ 3 / 6 / I3C(n) + (M1C * P2C) / I3C(n) - ((R1C * P2C ^ 2 / 2 / I2C(n) - (w1 * P1C * (P2C - P1C / 2) ^ 2 / 2) / I2C(n) - w2 * (P2C - P1C) ^ 3 / 6 / I2C(n) + (M1C * P2C) / I2C(n)))
                DC = R1C * P2C ^ 3 / 6 / I3C(n) - (w1 * P1C * (P2C - P1C / 2) ^ 3 / 6) / I3C(n) - w2 * (P2C - P1C) * ((P2C - P1C) - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - w3 * (P2C - P2C) ^ 4 / 24 / I3C(n) + (M1C * P2C ^ 2 / 2) / I3C(n) - ((R1C * P2C ^ 3 / 6 / I2C(n) - (w1 * P1C * (P2C - P1C / 2) ^ 3 / 6) / I2C(n) - w2 * (P2C - P1C) ^ 4 / 24 / I2C(n) + (M1C * P2C ^ 2 / 2) / I2C(n)))
                ' Ec is minus the load and end-action part of the zone-3 deflection expression at
                ' x = LC, so zero deflection at the far end reduces to CC5*LC + CC6 = Ec.
                Ec = (w1 * P1C * (LC - P1C / 2) ^ 3 / 6) + (w2 * (P2C - P1C) * ((LC - P1C) - (P2C - P1C) / 2) ^ 3 / 6) + (w3 * (LC - P2C) ^ 4 / 24) - (R1C * LC ^ 3 / 6) - (M1C * LC ^ 2 / 2)
                ' CC2 = 0 fixes zero deflection at x = 0. CC5 follows from the far-end condition
                ' plus the continuity terms, and CC1, CC3 and CC6 are back-substituted from it, so
                ' CC5 must come first.
                CC2 = 0
                CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
                CC4 = (AC * P1C - BC) * I2C(n)
                CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
                CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                CC6 = Ec - CC5 * LC
                ' The zone-1 slope times E·I1C is R x^2/2 - w1 x^3/6 + M x + C1, and A to D are
                ' its cubic coefficients in descending powers.
                A = -w1 / 6
                B = ShearDefLHS(XCount, n) / 2
                C = NegMomDefLHS(XCount, n)
                D = CC1
                CalcDefRegion()
                ' A candidate counts only inside zone 1, [0, P1C]. Anything else becomes the
                ' sentinel -1000, including NaN, because every comparison with NaN is false.
                If x1 >= 0 And x1 <= P1C Then
                    x1 = x1
                Else
                    x1 = -1000
                End If
                If x2 >= 0 And x2 <= P1C Then
                    x2 = x2
                Else
                    x2 = -1000
                End If
                If x3 >= 0 And x3 <= P1C Then
                    x3 = x3
                Else
                    x3 = -1000
                End If
                C1 = CC1
                C2 = CC2
                ' Deflection is minus the zone-1 integrated moment over E·I1C at each valid
                ' candidate; a skipped candidate keeps whatever value it last held.
                If Not (x1 = -1000) Then Deflection1 = -(ShearDefLHS(XCount, n) * x1 ^ 3 / 6 - w1 * x1 ^ 4 / 24 + NegMomDefLHS(XCount, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / ESteel / I1C(n)
                If Not (x2 = -1000) Then Deflection2 = -(ShearDefLHS(XCount, n) * x2 ^ 3 / 6 - w1 * x2 ^ 4 / 24 + NegMomDefLHS(XCount, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / ESteel / I1C(n)
                If Not (x3 = -1000) Then
                    Deflection3 = -(ShearDefLHS(XCount, n) * x3 ^ 3 / 6 - w1 * x3 ^ 4 / 24 + NegMomDefLHS(XCount, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / ESteel / I1C(n)
                    Deflection4 = Deflection3
                End If
                ' The span value starts from the first valid candidate, or Deflection3 (still 0)
                ' when none is valid, then moves to the largest positive one. If all three are
                ' negative the largest magnitude wins instead, so -1, -4, -2 gives -4.
                If Not (x1 = -1000) Then Deflection(XCount, n) = Deflection1 Else If Not (x2 = -1000) Then Deflection(XCount, n) = Deflection2 Else Deflection(XCount, n) = Deflection3
                If Deflection1 > Deflection(XCount, n) And Not (x1 = -1000) Then Deflection(XCount, n) = Deflection1
                If Deflection2 > Deflection(XCount, n) And Not (x2 = -1000) Then Deflection(XCount, n) = Deflection2
                If Deflection3 > Deflection(XCount, n) And Not (x3 = -1000) Then Deflection(XCount, n) = Deflection3
                If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                    Deflection(XCount, n) = Deflection1
                    If Math.Abs(Deflection2) > Math.Abs(Deflection(XCount, n)) Then Deflection(XCount, n) = Deflection2
                    If Math.Abs(Deflection3) > Math.Abs(Deflection(XCount, n)) Then Deflection(XCount, n) = Deflection3
                End If
                ' MaxDef keeps the valid value of largest magnitude whatever its sign, and MinDef
                ' keeps the most negative; zones 2 and 3 keep updating both.
                MaxDef(XCount, n) = Deflection(XCount, n)
                MinDef(XCount, n) = Deflection(XCount, n)
                If Not (x1 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection1) Then MaxDef(XCount, n) = Deflection1
                If Not (x2 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection2) Then MaxDef(XCount, n) = Deflection2
                If Not (x3 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection3) Then MaxDef(XCount, n) = Deflection3
                ' In zone 1 Deflection4 is only a copy of Deflection3, so this check cannot change
                ' MaxDef; in the later zones it holds the zone's chosen value.
                If Not (x3 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection4) Then MaxDef(XCount, n) = Deflection4

                If Not (x1 = -1000) And MinDef(XCount, n) > Deflection1 Then MinDef(XCount, n) = Deflection1
                If Not (x2 = -1000) And MinDef(XCount, n) > Deflection2 Then MinDef(XCount, n) = Deflection2
                If Not (x3 = -1000) And MinDef(XCount, n) > Deflection3 Then MinDef(XCount, n) = Deflection3
                If Not (x3 = -1000) And MinDef(XCount, n) > Deflection4 Then MinDef(XCount, n) = Deflection4

                ' C1Def and C2Def are rewritten after zone 3, so only the full set stored there
                ' remains.
                wDef(XCount, n) = w1
                C1Def(XCount, n) = C1
                C2Def(XCount, n) = C2

                ' The zone-2 slope adds zone 1's load as the resultant w1*P1C at P1C/2 and zone
                ' 2's load starting at P1C; expanding those terms gives these coefficients, with
                ' CC3 in D.
                A = -w2 / 6
                B = ShearDefLHS(XCount, n) / 2 - w1 * P1C / 2 + w2 * P1C / 2
                C = NegMomDefLHS(XCount, n) + w1 * P1C ^ 2 / 2 - w2 * P1C ^ 2 / 2
                D = CC3 - w1 * P1C ^ 3 / 8 + w2 * P1C ^ 3 / 6
                CalcDefRegion()
                ' Zone-2 candidates must lie in [P1C, P2C]; a root exactly at P1C passes both the
                ' zone-1 and zone-2 tests.
                If x1 >= P1C And x1 <= P2C Then
                    x1 = x1
                Else
                    x1 = -1000
                End If
                If x2 >= P1C And x2 <= P2C Then
                    x2 = x2
                Else
                    x2 = -1000
                End If
                If x3 >= P1C And x3 <= P2C Then
                    x3 = x3
                Else
                    x3 = -1000
                End If
                C1 = CC3
                C2 = CC4
                If Not (x1 = -1000) Then Deflection1 = -(ShearDefLHS(XCount, n) * x1 ^ 3 / 6 - w1 * P1C * (x1 - P1C / 2) ^ 3 / 6 - w2 * (x1 - P1C) ^ 4 / 24 + NegMomDefLHS(XCount, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / ESteel / I2C(n)
                If Not (x2 = -1000) Then Deflection2 = -(ShearDefLHS(XCount, n) * x2 ^ 3 / 6 - w1 * P1C * (x2 - P1C / 2) ^ 3 / 6 - w2 * (x2 - P1C) ^ 4 / 24 + NegMomDefLHS(XCount, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / ESteel / I2C(n)
                If Not (x3 = -1000) Then
                    Deflection3 = -(ShearDefLHS(XCount, n) * x3 ^ 3 / 6 - w1 * P1C * (x3 - P1C / 2) ^ 3 / 6 - w2 * (x3 - P1C) ^ 4 / 24 + NegMomDefLHS(XCount, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / ESteel / I2C(n)
                    Deflection4 = Deflection3
                End If
                ' Deflection4 becomes zone 2's own choice under the same first-valid,
                ' largest-positive, largest-magnitude-if-all-negative rule, and 0 when no
                ' candidate lies in the zone.
                If Not (x1 = -1000) Then Deflection4 = Deflection1 Else If Not (x2 = -1000) Then Deflection4 = Deflection2 Else If Not (x3 = -1000) Then Deflection4 = Deflection3 Else Deflection4 = 0
                If Deflection1 > Deflection4 And Not (x1 = -1000) Then Deflection4 = Deflection1
                If Deflection2 > Deflection4 And Not (x2 = -1000) Then Deflection4 = Deflection2
                If Deflection3 > Deflection4 And Not (x3 = -1000) Then Deflection4 = Deflection3
                If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                    Deflection4 = Deflection1
                    If Math.Abs(Deflection2) > Math.Abs(Deflection4) Then Deflection4 = Deflection2
                    If Math.Abs(Deflection3) > Math.Abs(Deflection4) Then Deflection4 = Deflection3
                End If
                ' The zone value replaces the span value when it is larger and the two are not
                ' both negative, or when both are negative and it is larger in magnitude. So a
                ' span value of -2 with zone 1 becomes 1, -2 with -3 becomes -3, and 3 with 1
                ' stays 3.
                If Deflection4 > Deflection(XCount, n) And Not (Deflection4 < 0 And Deflection(XCount, n) < 0) Then
                    Deflection(XCount, n) = Deflection4
                    C1Def(XCount, n) = CC3
                    C2Def(XCount, n) = CC4
                Else
                    If Deflection4 < 0 And Deflection(XCount, n) < 0 Then
                        If Math.Abs(Deflection4) > Math.Abs(Deflection(XCount, n)) Then

                            Deflection(XCount, n) = Deflection4
                            C1Def(XCount, n) = CC3
                            C2Def(XCount, n) = CC4
                        End If
                    End If
                End If

                If Not (x1 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection1) Then MaxDef(XCount, n) = Deflection1
                If Not (x2 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection2) Then MaxDef(XCount, n) = Deflection2
                If Not (x3 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection3) Then MaxDef(XCount, n) = Deflection3
                If Not (x3 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection4) Then MaxDef(XCount, n) = Deflection4

                If Not (x1 = -1000) And MinDef(XCount, n) > Deflection1 Then MinDef(XCount, n) = Deflection1
                If Not (x2 = -1000) And MinDef(XCount, n) > Deflection2 Then MinDef(XCount, n) = Deflection2
                If Not (x3 = -1000) And MinDef(XCount, n) > Deflection3 Then MinDef(XCount, n) = Deflection3
                If Not (x3 = -1000) And MinDef(XCount, n) > Deflection4 Then MinDef(XCount, n) = Deflection4

                ' The zone-3 slope treats both earlier loads as resultants, w1*P1C at P1C/2 and
                ' w2*(P2C-P1C) at (P1C+P2C)/2, with w3 acting from P2C; D expands these at x = 0
                ' around CC5.
                A = -w3 / 6
                B = ShearDefLHS(XCount, n) / 2 - w1 * P1C / 2 - w2 * (P2C - P1C) / 2 + w3 * P2C / 2
                C = NegMomDefLHS(XCount, n) + w1 * P1C ^ 2 / 2 + w2 * (P2C - P1C) / 2 * (P1C + P2C) - w3 * P2C ^ 2 / 2
                D = CC5 - w1 * P1C ^ 3 / 8 - w2 * (P2C - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + w3 * P2C ^ 3 / 6
                CalcDefRegion()
                ' Zone-3 candidates must lie in [P2C, LC].
                If x1 >= P2C And x1 <= LC Then
                    x1 = x1
                Else
                    x1 = -1000
                End If
                If x2 >= P2C And x2 <= LC Then
                    x2 = x2
                Else
                    x2 = -1000
                End If
                If x3 >= P2C And x3 <= LC Then
                    x3 = x3
                Else
                    x3 = -1000
                End If
                C1 = CC5
                C2 = CC6
                If Not (x1 = -1000) Then Deflection1 = -(ShearDefLHS(XCount, n) * x1 ^ 3 / 6 - w1 * P1C * (x1 - P1C / 2) ^ 3 / 6 - w2 * (P2C - P1C) / 6 * (x1 - (P1C + P2C) / 2) ^ 3 - w3 * (x1 - P2C) ^ 4 / 24 + NegMomDefLHS(XCount, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / ESteel / I3C(n)
                If Not (x2 = -1000) Then Deflection2 = -(ShearDefLHS(XCount, n) * x2 ^ 3 / 6 - w1 * P1C * (x2 - P1C / 2) ^ 3 / 6 - w2 * (P2C - P1C) / 6 * (x2 - (P1C + P2C) / 2) ^ 3 - w3 * (x2 - P2C) ^ 4 / 24 + NegMomDefLHS(XCount, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / ESteel / I3C(n)
                If Not (x3 = -1000) Then
                    Deflection3 = -(ShearDefLHS(XCount, n) * x3 ^ 3 / 6 - w1 * P1C * (x3 - P1C / 2) ^ 3 / 6 - w2 * (P2C - P1C) / 6 * (x3 - (P1C + P2C) / 2) ^ 3 - w3 * (x3 - P2C) ^ 4 / 24 + NegMomDefLHS(XCount, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / ESteel / I3C(n)
                    Deflection4 = Deflection3
                End If
                If Not (x1 = -1000) Then Deflection4 = Deflection1 Else If Not (x2 = -1000) Then Deflection4 = Deflection2 Else If Not (x3 = -1000) Then Deflection4 = Deflection3 Else Deflection4 = 0

                If Deflection1 > Deflection4 And Not (x1 = -1000) Then Deflection4 = Deflection1
                If Deflection2 > Deflection4 And Not (x2 = -1000) Then Deflection4 = Deflection2
                If Deflection3 > Deflection4 And Not (x3 = -1000) Then Deflection4 = Deflection3
                If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                    Deflection4 = Deflection1
                    If Math.Abs(Deflection2) > Math.Abs(Deflection4) Then Deflection4 = Deflection2
                    If Math.Abs(Deflection3) > Math.Abs(Deflection4) Then Deflection4 = Deflection3
                End If
                ' Same merge rule as zone 2, so after this Deflection holds the governing value
                ' over all three zones.
                If Deflection4 > Deflection(XCount, n) And Not (Deflection4 < 0 And Deflection(XCount, n) < 0) Then
                    Deflection(XCount, n) = Deflection4
                    C1Def(XCount, n) = CC5
                    C2Def(XCount, n) = CC6
                Else
                    If Deflection4 < 0 And Deflection(XCount, n) < 0 Then
                        If Math.Abs(Deflection4) > Math.Abs(Deflection(XCount, n)) Then
                            Deflection(XCount, n) = Deflection4
                            C1Def(XCount, n) = CC5
                            C2Def(XCount, n) = CC6
                        End If
                    End If
                End If
                If Not (x1 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection1) Then MaxDef(XCount, n) = Deflection1
                If Not (x2 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection2) Then MaxDef(XCount, n) = Deflection2
                If Not (x3 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection3) Then MaxDef(XCount, n) = Deflection3
                If Not (x3 = -1000) And Math.Abs(MaxDef(XCount, n)) < Math.Abs(Deflection4) Then MaxDef(XCount, n) = Deflection4

                If Not (x1 = -1000) And MinDef(XCount, n) > Deflection1 Then MinDef(XCount, n) = Deflection1
                If Not (x2 = -1000) And MinDef(XCount, n) > Deflection2 Then MinDef(XCount, n) = Deflection2
                If Not (x3 = -1000) And MinDef(XCount, n) > Deflection3 Then MinDef(XCount, n) = Deflection3
                If Not (x3 = -1000) And MinDef(XCount, n) > Deflection4 Then MinDef(XCount, n) = Deflection4

                ' The stored constants are the full piecewise set: C1Def/C2Def belong to zone 1,
                ' C3Def/C4Def to zone 2 and C5Def/C6Def to zone 3, each paired with that zone's
                ' load.
                C1Def(XCount, n) = CC1
                C2Def(XCount, n) = CC2
                C3Def(XCount, n) = CC3
                C4Def(XCount, n) = CC4
                C5Def(XCount, n) = CC5
                C6Def(XCount, n) = CC6
                w1cDef(XCount, n) = w1
                w2cDef(XCount, n) = w2
                w3cDef(XCount, n) = w3
            Else
                ' First-span cantilever: the free end is at x = 0 and the support at x = L, and
                ' the slope at the support comes from span 2. Both span loads here always include
                ' SelfwtDeckPlus.
                If n = 1 Then
                    wnext = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n + 1)
                    Lnext = BlockSpan(XCount, n + 1) / 1000
                    C1next = wnext * Lnext ^ 3 / 24 - ShearDefLHS(XCount, n + 1) * Lnext ^ 2 / 6 - NegMomDefLHS(XCount, n + 1) * Lnext / 2
                    w = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n)
                    L = BlockSpan(XCount, n) / 1000
                    ' The slope -w x^3/6 + C1 at x = L is matched to span 2's slope rescaled by
                    ' I3C(1)/I1C(2). C2 then makes the deflection zero at the support, x = L.
                    C1 = C1next * I3C(n) / I1C(n + 1) + w * L ^ 3 / 6
                    C2 = w * L ^ 4 / 24 - C1 * L
                    ' The slope here is -w x^3/6 + C1, so its zero is the real cube root of
                    ' 6*C1/w. The sign is handled through Abs because ^(1/3) of a negative number
                    ' is NaN.
                    x1 = ((Math.Abs(6 * C1 / w)) ^ (1 / 3)) * (6 * C1 / w) / (Math.Abs(6 * C1 / w))
                    ' If 6*C1/w is 0 the root expression is 0/0, which for Double gives NaN rather
                    ' than an error. The range test then fails and x1 becomes -1000.
                    If x1 >= 0 And x1 <= BlockSpan(XCount, n) / 1000 Then
                        x1 = x1
                    Else
                        x1 = -1000
                    End If
                    x2 = 0
                    x3 = 0
                    If Not (x1 = -1000) Then
                        Deflection1 = -(-w * x1 ^ 4 / 24 + C1 * x1 + C2) / ESteel / I1C(n)
                    Else
                        Deflection1 = 0

                    End If

                    ' At the free tip x = 0 only C2 remains, so the tip deflection is always
                    ' counted.
                    Deflection2 = -(C2) / ESteel / I1C(n)
                    Deflection3 = Deflection2
                    Deflection4 = Deflection3
                    ' The zero-slope deflection is used unless the tip is larger in magnitude;
                    ' when x1 is rejected Deflection1 is 0, so the tip wins whenever it is
                    ' non-zero.
                    Deflection(XCount, n) = Deflection1
                    If Math.Abs(Deflection2) > Math.Abs(Deflection1) Then Deflection(XCount, n) = Deflection2
                    MaxDef(XCount, n) = Deflection(XCount, n)
                    MinDef(XCount, n) = Deflection(XCount, n)
                    If Not (x1 = -1000) And Math.Abs(Deflection1) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection1
                    If Math.Abs(Deflection2) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection2
                    If Not (x1 = -1000) And MinDef(XCount, n) > Deflection1 Then MinDef(XCount, n) = Deflection1
                    If Deflection2 < MinDef(XCount, n) Then MinDef(XCount, n) = Deflection2

                    ' A cantilever has one zone, so the same constants and load fill all three
                    ' slots.
                    C1Def(XCount, n) = C1
                    C2Def(XCount, n) = C2
                    C3Def(XCount, n) = C1
                    C4Def(XCount, n) = C2
                    C5Def(XCount, n) = C1
                    C6Def(XCount, n) = C2
                    w1cDef(XCount, n) = w
                    w2cDef(XCount, n) = w
                    w3cDef(XCount, n) = w
                Else
                    ' Last-span cantilever: the support is at x = 0 and the free end at x = L.
                    ' Span n-1 is taken with zero deflection at both ends, and its right-end
                    ' slope, rescaled by I1C(n)/I3C(n-1), becomes C1. C2 = 0 gives zero deflection
                    ' at the support.
                    wprevious = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n - 1)
                    Lprevious = BlockSpan(XCount, n - 1) / 1000
                    C1previous = wprevious * Lprevious ^ 3 / 24 - ShearDefLHS(XCount, n - 1) * Lprevious ^ 2 / 6 - NegMomDefLHS(XCount, n - 1) * Lprevious / 2
                    C1 = ((ShearDefLHS(XCount, n - 1) * Lprevious ^ 2 / 2 - wprevious * Lprevious ^ 3 / 6 + NegMomDefLHS(XCount, n - 1) * Lprevious + C1previous) * I1C(n)) / I3C(n - 1)
                    C2 = 0
                    w = SelfwtDeck + SelfwtDeckPlus + OldConcWt(XCount, n)
                    ' A to D are this span's slope coefficients, solved inline below rather than
                    ' through CalcDefRegion.
                    A = -w / 6
                    B = ShearDefLHS(XCount, n) / 2
                    C = NegMomDefLHS(XCount, n)
                    L = BlockSpan(XCount, n) / 1000
                    D = C1

                    ' The shift x = y - B/(3A) turns A x^3 + B x^2 + C x + D = 0 into the
                    ' depressed cubic y^3 + pconst*y + q = 0.
                    pconst = C / A - B ^ 2 / 3 / A ^ 2
                    q = 2 * B ^ 3 / 27 / A ^ 3 - B * C / 3 / A ^ 2 + D / A

                    ' For clearly negative pconst, r = sqrt(-(pconst/3)^3) is positive, so r/|r|
                    ' below is 1 and r^(1/3) equals sqrt(-pconst/3).
                    If pconst < -0.0001 Then
                        r = (-((pconst / 3) ^ 3)) ^ (1 / 2)
                        TRY_Renamed = -q / 2 / r
                    End If
                    ' Three real roots when |T| <= 1, T = -q/(2r). Atan(-T/sqrt(1-T^2)) +
                    ' 2*Atan(1) is arccos(T), and each root is 2 r^(1/3) cos(Theta/3 + 0, 120 or
                    ' 240 degrees).
                    If pconst < -0.0001 And (-TRY_Renamed * TRY_Renamed + 1) >= 0 Then
                        If ((-TRY_Renamed * TRY_Renamed + 1) >= 0) Then
                            Theta = System.Math.Atan(-TRY_Renamed / System.Math.Sqrt(-TRY_Renamed * TRY_Renamed + 1)) + 2 * System.Math.Atan(1)
                        Else
                            msg = MsgBox("Error in deflection calculations. Check input parameters.", , "Obsatra JalroLia® Slab Designer™")
                        End If
                        pi = 3.1415927
                        Theta = Theta / 3
                        y1 = 2 * (Math.Abs(r)) ^ (1 / 3) * r / (Math.Abs(r)) * Math.Cos(Theta)
                        y2 = 2 * (Math.Abs(r)) ^ (1 / 3) * r / (Math.Abs(r)) * Math.Cos(Theta + 120 * pi / 180)
                        y3 = 2 * (Math.Abs(r)) ^ (1 / 3) * r / (Math.Abs(r)) * Math.Cos(Theta + 240 * pi / 180)
                        x1 = y1 - B / 3 / A
                        x2 = y2 - B / 3 / A
                        x3 = y3 - B / 3 / A
                    Else
                        ' One real root by Cardano, as the sum of the cube roots of -q/2 ±
                        ' sqrt(Delta). Signed cube roots are built with Abs, and a term within
                        ' 1E-6 of zero is taken as 0 to avoid 0/0. When pconst < -0.0001 but |T| >
                        ' 1, Delta is positive, since q^2/4 > r^2 = -(pconst/3)^3.
                        Delta = ((q / 2) ^ 2 + (pconst / 3) ^ 3)
                        If Delta >= 0 Then
                            If (-q / 2 + Math.Sqrt(Delta)) < 0.000001 And (-q / 2 + Math.Sqrt(Delta)) > -0.000001 Then
                                y1 = 0
                            Else
                                y1 = ((Math.Abs(-q / 2 + Math.Sqrt(Delta))) ^ (1 / 3)) * (-q / 2 + Math.Sqrt(Delta)) / Math.Abs(-q / 2 + Math.Sqrt(Delta))
                            End If
                            If (-q / 2 - Math.Sqrt(Delta)) < 0.000001 And (-q / 2 - Math.Sqrt(Delta)) > -0.000001 Then
                                y1 = y1
                            Else
                                y1 = y1 + (Math.Abs(-q / 2 - Math.Sqrt(Delta))) ^ (1 / 3) * (-q / 2 - Math.Sqrt(Delta)) / Math.Abs(-q / 2 - Math.Sqrt(Delta))
                            End If
                        Else
                            msg = MsgBox("Error in deflection calculations. Check input parameters.", , "Obsatra JalroLia® Slab Designer™")
                        End If
                        ' With a single real root, all three candidates are the same point.
                        y2 = y1
                        y3 = y1

                        x1 = y1 - B / 3 / A
                        x2 = y2 - B / 3 / A
                        x3 = y3 - B / 3 / A
                    End If
                    ' Candidates outside [0, L] become -1000. Deflection1 to Deflection3 were
                    ' reset at the top of the loop, so a rejected candidate contributes 0 below.
                    If x1 >= 0 And x1 <= BlockSpan(XCount, n) / 1000 Then
                        x1 = x1
                    Else
                        x1 = -1000
                    End If
                    If x2 >= 0 And x2 <= BlockSpan(XCount, n) / 1000 Then
                        x2 = x2
                    Else
                        x2 = -1000
                    End If
                    If x3 >= 0 And x3 <= BlockSpan(XCount, n) / 1000 Then
                        x3 = x3
                    Else
                        x3 = -1000
                    End If

                    If Not (x1 = -1000) Then Deflection1 = -(ShearDefLHS(XCount, n) * x1 ^ 3 / 6 - w * x1 ^ 4 / 24 + NegMomDefLHS(XCount, n) * x1 ^ 2 / 2 + C1 * x1 + C2) / ESteel / I1C(n)
                    If Not (x2 = -1000) Then Deflection2 = -(ShearDefLHS(XCount, n) * x2 ^ 3 / 6 - w * x2 ^ 4 / 24 + NegMomDefLHS(XCount, n) * x2 ^ 2 / 2 + C1 * x2 + C2) / ESteel / I1C(n)
                    If Not (x3 = -1000) Then Deflection3 = -(ShearDefLHS(XCount, n) * x3 ^ 3 / 6 - w * x3 ^ 4 / 24 + NegMomDefLHS(XCount, n) * x3 ^ 2 / 2 + C1 * x3 + C2) / ESteel / I1C(n)

                    ' Deflection4 is the free-end deflection at x = L and is always included; the
                    ' span value is the largest in magnitude among it and the zero-slope
                    ' deflections.
                    Deflection4 = -(ShearDefLHS(XCount, n) * L ^ 3 / 6 - w * L ^ 4 / 24 + NegMomDefLHS(XCount, n) * L ^ 2 / 2 + C1 * L + C2) / ESteel / I1C(n)
                    Deflection(XCount, n) = Deflection4
                    If Math.Abs(Deflection1) > Math.Abs(Deflection4) Then Deflection(XCount, n) = Deflection1
                    If Math.Abs(Deflection2) > Math.Abs(Deflection(XCount, n)) Then Deflection(XCount, n) = Deflection2
                    If Math.Abs(Deflection3) > Math.Abs(Deflection(XCount, n)) Then Deflection(XCount, n) = Deflection3


                    MaxDef(XCount, n) = Deflection(XCount, n)
                    MinDef(XCount, n) = Deflection(XCount, n)
                    If Not (x1 = -1000) And Math.Abs(Deflection1) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection1
                    If Not (x2 = -1000) And Math.Abs(Deflection2) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection2
                    If Not (x3 = -1000) And Math.Abs(Deflection3) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection3
                    If Math.Abs(Deflection4) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection4

                    If Math.Abs(Deflection2) > Math.Abs(MaxDef(XCount, n)) Then MaxDef(XCount, n) = Deflection2

                    If Not (x1 = -1000) And MinDef(XCount, n) > Deflection1 Then MinDef(XCount, n) = Deflection1
                    If Not (x2 = -1000) And MinDef(XCount, n) > Deflection2 Then MinDef(XCount, n) = Deflection2
                    If Not (x3 = -1000) And MinDef(XCount, n) > Deflection3 Then MinDef(XCount, n) = Deflection3
                    If Deflection4 < MinDef(XCount, n) Then MinDef(XCount, n) = Deflection4

                    C1Def(XCount, n) = C1
                    C2Def(XCount, n) = C2
                    C3Def(XCount, n) = C1
                    C4Def(XCount, n) = C2
                    C5Def(XCount, n) = C1
                    C6Def(XCount, n) = C2
                    w1cDef(XCount, n) = w
                    w2cDef(XCount, n) = w
                    w3cDef(XCount, n) = w
                End If
            End If

            ' Positive deflection adds ProvPonding * 0.7 * deflection to the slab depth. For
            ' example, depth 200, density sum 2500, ProvPonding 1 and deflection 10 give 207 *
            ' 2500 * 9.81 / 1000000 ≈ 5.077, against 4.905 without it. CShort rounds the density
            ' sum to the nearest integer, halves to even.
            If Deflection(XCount, n) > 0 Then
                NewConcWt(XCount, n) = (SlabDepth(OriginalSpanNo(XCount, n)) + ProvPonding * 0.7 * Deflection(XCount, n)) * CShort(ConcDens(OriginalSpanNo(XCount, n)) + ReoAllow(OriginalSpanNo(XCount, n))) * 9.81 / 1000000
            Else
                NewConcWt(XCount, n) = SlabDepth(OriginalSpanNo(XCount, n)) * CShort(ConcDens(OriginalSpanNo(XCount, n)) + ReoAllow(OriginalSpanNo(XCount, n))) * 9.81 / 1000000
            End If
            ' The weight is capped at 30 whatever the deflection.
            If NewConcWt(XCount, n) > 30 Then NewConcWt(XCount, n) = 30
            ' This routine only sets TryAgain to 1 and never clears it.
            If Math.Abs(NewConcWt(XCount, n) - OldConcWt(XCount, n)) > 0.0001 Then
                TryAgain = 1
            End If
            ' ConcreteWeight receives the weight used in this pass, OldConcWt, indexed by the
            ' span's original number rather than its position in the block.
            ConcreteWeight(OriginalSpanNo(XCount, n)) = OldConcWt(XCount, n)
            n = n + 1
        Loop
        Exit Sub
ErrHand:
        ' A cancellation is recognised only by the message text from ErrorToString and ends the
        ' routine silently; any other error is shown, and then the project is saved through
        ' SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
