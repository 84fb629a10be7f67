Partial Module CompositeCalculations
    ''' <summary>
    ''' Finds, for span n under load pattern PatternNo, the governing, largest-magnitude and most
    ''' negative deflections over three load regions: 0 to P1C under W1C, P1C to P2C under W2C, and
    ''' P2C to LC under W3C. When MaxImpLoadDef is 0 it writes the total-load arrays
    ''' (SlabDeflection, MaxSlabDef, MinSlabDef and their case data). Any other value writes the
    ''' ImpLd arrays.
    ''' </summary>
    Private Sub SlabDefImpLdPatternSub()

        ' Any run-time error from here to the Exit Sub jumps to ErrorHandler. Array entries
        ' already written for span n stay as they are, and the FlexCrackControl copy at the end
        ' does not run.
        On Error GoTo ErrorHandler

        ' Only exactly 0 selects the total-load arrays; every other value takes the imposed-load
        ' branch. Both branches read the same inputs (W1C to W3C, P1C, P2C, LC, CC1 to CC6, and
        ' the left-end shear and moment of span n). They differ only in which arrays they compare
        ' against and write.
        If MaxImpLoadDef = 0 Then

            ' A to D are set before each CalcSlabDefRegion call, and x1 to x3 are read after it,
            ' so keep that order in every region. In region 1 they use only the left-end shear,
            ' the left-end moment and CC1.
            A = (-W1C / 6)
            ' A to D are the coefficients of the x-derivative of the region-1 expression evaluated
            ' below. Differentiating ShearSlabDefLHS·x³/6 − W1C·x⁴/24 + NegMomSlabDefLHS·x²/2 +
            ' CC1·x + CC2 gives −W1C/6·x³ + ShearSlabDefLHS/2·x² + NegMomSlabDefLHS·x + CC1. D
            ' therefore equals C1 below.
            B = (ShearSlabDefLHS(n) / 2)
            C = (NegMomSlabDefLHS(n))
            D = (CC1)

            ' The three range tests after this call are the only filter applied to x1 to x3 before
            ' evaluation. Both bounds are inclusive, so a position equal to 0 or to P1C is kept.
            CalcSlabDefRegion()

            ' A candidate outside this region's bounds is replaced by -1000, the marker every
            ' later step tests for. A candidate inside the bounds is kept as it is.
            If x1 >= 0 And x1 <= P1C Then
                x1 = (x1)
            Else
                x1 = (-1000)
            End If

            If x2 >= 0 And x2 <= P1C Then
                x2 = (x2)
            Else
                x2 = (-1000)
            End If

            If x3 >= 0 And x3 <= P1C Then
                x3 = (x3)
            Else
                x3 = (-1000)
            End If

            ' C1 and C2 are the linear and constant terms of the region-1 expression. C1 = CC1
            ' matches D above, which keeps the cubic the exact derivative of what is evaluated.
            C1 = (CC1)
            C2 = (CC2)

            ' On the first span of a cantilever, x = 0 is evaluated when no candidate lies in
            ' region 1, so that end still gives a deflection.
            If IsCantilever = 1 And n = 1 And x1 = (-1000) Then

                ' With x1 = 0 every x term vanishes, so Deflection1 reduces to −CC2 / I1C(n) ·
                ' 10¹². This override leaves x2 and x3 alone; they may still hold valid candidates
                ' of their own.
                x1 = (0)

            End If

            ' Worked example: ShearSlabDefLHS = 12, W1C = 24, NegMomSlabDefLHS = 0, C1 = C2 = 0
            ' and x1 = 1 give a bracket of 12/6 − 24/24 = 1. The leading minus then makes
            ' Deflection1 = −1 / I1C(n) · 10¹². Each DeflectionN is assigned only when its
            ' candidate is valid; otherwise it keeps its value from an earlier region or call.
            If x1 <> (-1000) Then

                ' Each region divides by its own stiffness, I1C, I2C or I3C, all indexed by span.
                Deflection1 = (-(ShearSlabDefLHS(n) * (x1 ^ 3) / 6 - W1C * (x1 ^ 4) / 24 + NegMomSlabDefLHS(n) * (x1 ^ 2) / 2 + C1 * x1 + C2)) / I1C(n) * (10 ^ 12)

            End If

            If x2 <> (-1000) Then

                Deflection2 = (-(ShearSlabDefLHS(n) * (x2 ^ 3) / 6 - W1C * (x2 ^ 4) / 24 + NegMomSlabDefLHS(n) * (x2 ^ 2) / 2 + C1 * x2 + C2)) / I1C(n) * (10 ^ 12)

            End If

            ' When x3 is -1000, neither Deflection3 nor Deflection4 is assigned here, so both keep
            ' leftover values. The later region-1 uses of Deflection4 sit behind the same x3 test.
            If x3 <> (-1000) Then

                Deflection3 = (-(ShearSlabDefLHS(n) * (x3 ^ 3) / 6 - W1C * (x3 ^ 4) / 24 + NegMomSlabDefLHS(n) * (x3 ^ 2) / 2 + C1 * x3 + C2)) / I1C(n) * (10 ^ 12)
                ' Deflection4 copies Deflection3 so that the x3-guarded Deflection4 checks further
                ' down see this region's value.
                Deflection4 = Deflection3

            End If

            ' Only the first valid candidate (x1, else x2, else x3) is compared here. Only a
            ' larger signed value replaces the stored one, together with its load W1C, all six
            ' constants CC1 to CC6, and PatternNo.
            If x1 <> (-1000) Then

                ' The stored value is only compared here, never reset, so SlabDeflection(n)
                ' carries over from earlier calls for the same span and this chain can only raise
                ' it. Example: stored 2 with Deflection1 = 3 records 3 with W1C and this
                ' PatternNo, while stored 4 leaves everything unchanged. When x1 is valid, x2 and
                ' x3 are not looked at in this chain.
                If SlabDeflection(n) < Deflection1 Then

                    SlabDeflection(n) = (Deflection1)
                    wSlabDef(n) = W1C
                    ' All six constants are recorded whichever region wins, so the case record
                    ' always holds the constants of every region next to the winning load.
                    C1SlabDef(n) = CC1
                    C2SlabDef(n) = CC2
                    C3SlabDef(n) = CC3
                    C4SlabDef(n) = CC4
                    C5SlabDef(n) = CC5
                    C6SlabDef(n) = CC6
                    LoadCaseDef(n) = PatternNo

                End If

            ElseIf x2 <> (-1000) Then

                ' Reached only when x1 is -1000, so Deflection2 is compared alone. Example: stored
                ' 1 with Deflection2 = 4 records 4 with load W1C.
                If SlabDeflection(n) < Deflection2 Then

                    SlabDeflection(n) = (Deflection2)
                    wSlabDef(n) = W1C
                    C1SlabDef(n) = CC1
                    C2SlabDef(n) = CC2
                    C3SlabDef(n) = CC3
                    C4SlabDef(n) = CC4
                    C5SlabDef(n) = CC5
                    C6SlabDef(n) = CC6
                    LoadCaseDef(n) = PatternNo

                End If

            ElseIf x3 <> (-1000) And SlabDeflection(n) < Deflection3 Then

                ' This branch puts the x3 test and the comparison in one condition instead of
                ' nesting them. VB's And evaluates both sides, so Deflection3 is read even when x3
                ' is -1000, but the outcome matches a nested test.
                SlabDeflection(n) = (Deflection3)
                wSlabDef(n) = W1C
                C1SlabDef(n) = CC1
                C2SlabDef(n) = CC2
                C3SlabDef(n) = CC3
                C4SlabDef(n) = CC4
                C5SlabDef(n) = CC5
                C6SlabDef(n) = CC6
                LoadCaseDef(n) = PatternNo

            End If

            ' These raise only the stored value. wSlabDef, the C*SlabDef constants and LoadCaseDef
            ' keep what the block above set, so a later candidate can change the peak without
            ' changing the recorded case.
            If Deflection1 > SlabDeflection(n) _
            And x1 <> (-1000) Then SlabDeflection(n) = Deflection1

            If Deflection2 > SlabDeflection(n) _
            And x2 <> (-1000) Then SlabDeflection(n) = Deflection2

            If Deflection3 > SlabDeflection(n) _
            And x3 <> (-1000) Then SlabDeflection(n) = Deflection3

            ' When all values are negative, the stored one becomes the one of largest magnitude.
            ' For example, stored -2 with candidates -3, -5 and -1 ends as -5.
            If Deflection1 < 0 And Deflection2 < 0 _
                And Deflection3 < 0 And SlabDeflection(n) < 0 Then

                ' Inside this block all four values are negative, so the signed test on
                ' Deflection1 and the magnitude tests on Deflection2 and Deflection3 choose the
                ' same way.
                If Deflection1 < SlabDeflection(n) _
                    Then SlabDeflection(n) = Deflection1

                If Math.Abs(Deflection2) > Math.Abs(SlabDeflection(n)) _
                    Then SlabDeflection(n) = Deflection2

                If Math.Abs(Deflection3) > Math.Abs(SlabDeflection(n)) _
                    Then SlabDeflection(n) = Deflection3

            End If

            ' MaxSlabDef keeps the signed value with the largest magnitude, so -6 replaces +4.
            ' Deflection4 is tested under the x3 guard because it is set only alongside a valid x3
            ' in this region.
            If x1 <> (-1000) And Math.Abs(MaxSlabDef(n)) _
                < Math.Abs(Deflection1) Then
                MaxSlabDef(n) = Deflection1
            End If

            If x2 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                    Math.Abs(Deflection2) Then
                MaxSlabDef(n) = Deflection2
            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDef(n)) < (Math.Abs(Deflection3)) Then
                MaxSlabDef(n) = (Deflection3)
            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDef(n)) < (Math.Abs(Deflection4)) Then
                MaxSlabDef(n) = (Deflection4)
            End If

            ' MinSlabDef keeps the smallest signed value found at a valid position.
            If x1 <> (-1000) Then

                ' Example: MinSlabDef(n) = 1 with valid candidates giving 3, -2 and 0.5 ends at
                ' -2. Deflection4 is checked too, because in this region it equals Deflection3
                ' whenever x3 is valid.
                If MinSlabDef(n) > Deflection1 Then

                    MinSlabDef(n) = (Deflection1)

                End If

            End If

            If x2 <> (-1000) Then

                If MinSlabDef(n) > Deflection2 Then

                    MinSlabDef(n) = (Deflection2)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDef(n) > Deflection3 Then

                    MinSlabDef(n) = (Deflection3)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDef(n) > Deflection4 Then

                    MinSlabDef(n) = (Deflection4)

                End If

            End If

            ' Values within ±1e-10 are set to exactly 0. This runs once, after region 1, so minima
            ' set later by regions 2 and 3 are not snapped.
            If MinSlabDef(n) < (0.0000000001) _
            And MinSlabDef(n) > (-0.0000000001) Then MinSlabDef(n) = (0)

            ' Region 2 constants carry region 1's load across P1C. For example, W1C = W2C = 2 and
            ' P1C = 3 give B = S/2 - 3 + 3 = S/2, C = M + 9 - 9 = M, and D = CC3 - 6.75 + 9 = CC3
            ' + 2.25. Equal loads therefore leave B and C as in region 1.
            A = (-W2C / 6)
            ' Same derivative relation as region 1. B, C and D are the x², x and constant terms of
            ' d/dx of the region-2 expression below. Its x³ term is A = −W2C/6, and its constant
            ' term is built on C1 = CC3.
            B = ShearSlabDefLHS(n) / 2 - W1C * P1C / 2 + W2C * P1C / 2
            C = NegMomSlabDefLHS(n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2
            D = (CC3 - W1C * (P1C ^ 3) / 8 + W2C * (P1C ^ 3) / 6)

            ' Calling again overwrites x1 to x3 from region 1. Region 1's results were therefore
            ' stored in full before these coefficients were set.
            CalcSlabDefRegion()

            ' The lower bound P1C is inclusive, so a candidate exactly at P1C passes both region
            ' 1's test and this one. It is then evaluated with each region's own formula and
            ' stiffness.
            If x1 >= P1C And x1 <= P2C Then
                x1 = (x1)
            Else
                x1 = (-1000)
            End If

            If x2 >= P1C And x2 <= P2C Then
                x2 = (x2)
            Else
                x2 = (-1000)
            End If

            If x3 >= P1C And x3 <= P2C Then
                x3 = (x3)
            Else
                x3 = (-1000)
            End If

            ' Region 2 uses the constants CC3 and CC4. Region 3 uses CC5 and CC6.
            C1 = (CC3)
            C2 = (CC4)

            If x1 <> (-1000) Then

                ' Region 1's load enters as its resultant W1C·P1C acting at P1C/2, hence the (x -
                ' P1C/2)³/6 term. W2C acts only beyond P1C, hence (x - P1C)⁴/24.
                Deflection1 = (-(ShearSlabDefLHS(n) * (x1 ^ 3) / 6 - W1C * P1C * ((x1 - P1C / 2) ^ 3) / 6 - W2C * (x1 - P1C) ^ 4 / 24 _
                + NegMomSlabDefLHS(n) * (x1 ^ 2) / 2 + C1 * x1 + C2)) / I2C(n) * (10 ^ 12)

            End If

            If x2 <> (-1000) Then

                Deflection2 = (-(ShearSlabDefLHS(n) * (x2 ^ 3) / 6 - W1C * P1C * ((x2 - P1C / 2) ^ 3) / 6 - W2C * (x2 - P1C) ^ 4 / 24 _
                + NegMomSlabDefLHS(n) * (x2 ^ 2) / 2 + C1 * x2 + C2)) / I2C(n) * (10 ^ 12)

            End If

            If x3 <> (-1000) Then

                Deflection3 = (-(ShearSlabDefLHS(n) * (x3 ^ 3) / 6 - W1C * P1C * ((x3 - P1C / 2) ^ 3) / 6 - W2C * (x3 - P1C) ^ 4 / 24 _
                + NegMomSlabDefLHS(n) * (x3 ^ 2) / 2 + C1 * x3 + C2)) / I2C(n) * (10 ^ 12)

                Deflection4 = (Deflection3)

            End If

            ' Deflection4 becomes this region's governing value. It starts from the first valid
            ' candidate and is raised to the largest valid one. It is 0 when no candidate lies in
            ' the region.
            If x1 <> (-1000) Then

                ' Deflection4 is rebuilt here from this region's candidates, so whatever region 1
                ' left in it is replaced.
                Deflection4 = (Deflection1)

            ElseIf x2 <> (-1000) Then

                Deflection4 = (Deflection2)

            ElseIf x3 <> (-1000) Then

                Deflection4 = (Deflection3)

            Else

                Deflection4 = (0.0)

            End If

            ' Example: valid candidates 2, -1 and 5 start Deflection4 at 2 and raise it to 5. An
            ' empty region leaves it at 0, because none of these guards passes.
            If Deflection1 > Deflection4 _
            And x1 <> (-1000) Then Deflection4 = (Deflection1)

            If Deflection2 > Deflection4 _
            And x2 <> (-1000) Then Deflection4 = (Deflection2)

            If Deflection3 > Deflection4 _
             And x3 <> (-1000) Then Deflection4 = (Deflection3)

            ' If the region's candidates are all negative, Deflection4 is instead the one of largest
            ' magnitude. For example, -1, -4 and -2 give -4.
            If Deflection4 < 0 Then

                ' With mixed signs, such as candidates 3 and -1, Deflection4 is 3 and this block
                ' is skipped. A negative candidate governs only when every valid candidate in the
                ' region is negative.
                If x1 <> (-1000) And Math.Abs(Deflection1) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection1)

                If x2 <> (-1000) And Math.Abs(Deflection2) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection2)

                If x3 <> (-1000) And Math.Abs(Deflection3) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection3)

            End If

            ' A larger value replaces the stored one unless both are negative. When both are
            ' negative, the larger magnitude wins: -5 replaces -3, but -1 does not. The load
            ' recorded is this region's W2C.
            If (x1 <> (-1000) Or x2 <> (-1000) Or x3 <> (-1000)) And Deflection4 > SlabDeflection(n) _
            And (Deflection4 >= 0 Or SlabDeflection(n) >= 0) Then
                ' The test that some candidate is valid keeps the 0 set for an empty region from
                ' replacing a negative stored value. With stored -3, both 0 > -3 and 0 >= 0 would
                ' otherwise pass. When this branch fires, the recorded load is W2C and the six
                ' constants are copied as they stand.
                SlabDeflection(n) = (Deflection4)
                wSlabDef(n) = W2C
                C1SlabDef(n) = CC1
                C2SlabDef(n) = CC2
                C3SlabDef(n) = CC3
                C4SlabDef(n) = CC4
                C5SlabDef(n) = CC5
                C6SlabDef(n) = CC6
                LoadCaseDef(n) = PatternNo
            ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then

                ' Reached when the stored value and Deflection4 are both negative; an empty region
                ' cannot get here, since its Deflection4 is 0. Example: stored -3 with Deflection4
                ' = -5 records -5 with W2C.
                If (Math.Abs(Deflection4) > Math.Abs(SlabDeflection(n))) Then
                    SlabDeflection(n) = (Deflection4)
                    wSlabDef(n) = W2C
                    C1SlabDef(n) = CC1
                    C2SlabDef(n) = CC2
                    C3SlabDef(n) = CC3
                    C4SlabDef(n) = CC4
                    C5SlabDef(n) = CC5
                    C6SlabDef(n) = CC6
                    LoadCaseDef(n) = PatternNo
                End If

            End If

            If x1 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection1) Then

                MaxSlabDef(n) = (Deflection1)

            End If

            If x2 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection2) Then

                MaxSlabDef(n) = (Deflection2)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection3) Then

                MaxSlabDef(n) = (Deflection3)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection4) Then

                MaxSlabDef(n) = (Deflection4)

            End If

            If x1 <> (-1000) Then

                If MinSlabDef(n) > Deflection1 Then

                    MinSlabDef(n) = (Deflection1)

                End If

            End If

            If x2 <> (-1000) Then

                If MinSlabDef(n) > Deflection2 Then

                    MinSlabDef(n) = (Deflection2)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDef(n) > Deflection3 Then

                    MinSlabDef(n) = (Deflection3)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDef(n) > Deflection4 Then

                    MinSlabDef(n) = (Deflection4)

                End If

            End If

            ' Region 3's A to D are again the derivative of its own expression below, with CC5 as
            ' the constant term of the cubic and C1 = CC5 in the evaluation.
            A = (-W3C / 6)
            ' Region 3 folds in W1C as its resultant W1C·P1C at P1C/2, and W2C as its resultant
            ' W2C·(P2C - P1C) at (P1C + P2C)/2. W3C acts beyond P2C.
            B = ShearSlabDefLHS(n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2
            ' Example: W1C = W2C = W3C = 2, P1C = 3 and P2C = 5 give B = S/2 − 3 − 2 + 5 = S/2.
            ' They give C = M + 9 + 16 − 25 = M, and D = CC5 − 6.75 − 32 + 41.67 ≈ CC5 + 2.92.
            ' Equal loads again leave B and C as in region 1.
            C = NegMomSlabDefLHS(n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) / 2 * (P1C + P2C) - W3C * (P2C ^ 2) / 2
            D = (CC5 - W1C * (P1C ^ 3) / 8 - W2C * (P2C - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + W3C * (P2C ^ 3) / 6)

            CalcSlabDefRegion()

            ' P2C is inclusive here as it is in region 2, so a candidate exactly at P2C is
            ' evaluated by both regions. LC is the upper bound, and anything beyond it is marked
            ' -1000.
            If x1 >= P2C And x1 <= LC Then
                x1 = (x1)
            Else
                x1 = (-1000)
            End If

            If x2 >= P2C And x2 <= LC Then
                x2 = (x2)
            Else
                x2 = (-1000)
            End If

            If x3 >= P2C And x3 <= LC Then
                x3 = (x3)
            Else
                x3 = (-1000)
            End If

            C1 = (CC5)
            C2 = (CC6)

            ' On the last span of a cantilever with no candidate in region 3, x3 is set to
            ' SpanLength(n)/1000, so 3000 gives 3. This runs after the range checks, so that value
            ' is not tested against P2C to LC.
            If IsCantilever = 1 And n = NoofSpans _
                And x3 = (-1000) Then x3 = (SpanLength(n) / 1000)

            ' This region divides by I3C(n). At x = P2C the (x − P2C)⁴ term is 0, so only the two
            ' resultant terms, the end shear and moment, and CC5 and CC6 contribute.
            If x1 <> (-1000) Then

                Deflection1 = (-(ShearSlabDefLHS(n) * (x1 ^ 3) / 6 - W1C * P1C * ((x1 - P1C / 2) ^ 3) / 6 - W2C * (P2C - P1C) / 6 * (x1 - (P1C + P2C) / 2) ^ 3 _
                - W3C * (x1 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * (x1 ^ 2) / 2 + C1 * x1 + C2)) / I3C(n) * (10 ^ 12)

            End If

            If x2 <> (-1000) Then

                Deflection2 = (-(ShearSlabDefLHS(n) * (x2 ^ 3) / 6 - W1C * P1C * ((x2 - P1C / 2) ^ 3) / 6 - W2C * (P2C - P1C) / 6 * (x2 - (P1C + P2C) / 2) ^ 3 _
                - W3C * (x2 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * (x2 ^ 2) / 2 + C1 * x2 + C2)) / I3C(n) * (10 ^ 12)

            End If

            If x3 <> (-1000) Then

                Deflection3 = (-(ShearSlabDefLHS(n) * (x3 ^ 3) / 6 - W1C * P1C * ((x3 - P1C / 2) ^ 3) / 6 - W2C * (P2C - P1C) / 6 * (x3 - (P1C + P2C) / 2) ^ 3 _
                - W3C * (x3 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * (x3 ^ 2) / 2 + C1 * x3 + C2)) / I3C(n) * (10 ^ 12)

                Deflection4 = (Deflection3)

            End If

            ' The region-3 governing value follows the same rule as region 2: largest valid value,
            ' or largest magnitude when all are negative. The region-2 examples apply unchanged.
            If x1 <> (-1000) Then

                Deflection4 = (Deflection1)

            ElseIf x2 <> (-1000) Then

                Deflection4 = (Deflection2)

            ElseIf x3 <> (-1000) Then

                Deflection4 = (Deflection3)

            Else

                Deflection4 = (0.0)

            End If

            If Deflection1 > Deflection4 _
            And x1 <> (-1000) Then Deflection4 = (Deflection1)

            If Deflection2 > Deflection4 _
            And x2 <> (-1000) Then Deflection4 = (Deflection2)

            If Deflection3 > Deflection4 _
            And x3 <> (-1000) Then Deflection4 = (Deflection3)

            If Deflection4 < 0 Then

                If x1 <> (-1000) And Math.Abs(Deflection1) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection1)

                If x2 <> (-1000) And Math.Abs(Deflection2) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection2)

                If x3 <> (-1000) And Math.Abs(Deflection3) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection3)

            End If


            ' Same rule as region 2, recording W3C as the load.
            If (x1 <> (-1000) Or x2 <> (-1000) Or x3 <> (-1000)) And Deflection4 > SlabDeflection(n) _
            And (Deflection4 >= 0 Or SlabDeflection(n) >= 0) Then
                ' A win here records W3C. After all three regions, wSlabDef(n) names the region
                ' that last replaced the stored value in any call for this span.
                SlabDeflection(n) = (Deflection4)
                wSlabDef(n) = W3C
                C1SlabDef(n) = CC1
                C2SlabDef(n) = CC2
                C3SlabDef(n) = CC3
                C4SlabDef(n) = CC4
                C5SlabDef(n) = CC5
                C6SlabDef(n) = CC6
                LoadCaseDef(n) = PatternNo
            ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then

                ' For two negatives the magnitude decides, so a stored -2 is replaced by
                ' Deflection4 = -6 with load W3C.
                If (Math.Abs(Deflection4) > Math.Abs(SlabDeflection(n))) Then
                    SlabDeflection(n) = (Deflection4)
                    wSlabDef(n) = W3C
                    C1SlabDef(n) = CC1
                    C2SlabDef(n) = CC2
                    C3SlabDef(n) = CC3
                    C4SlabDef(n) = CC4
                    C5SlabDef(n) = CC5
                    C6SlabDef(n) = CC6
                    LoadCaseDef(n) = PatternNo
                End If

            End If

            If x1 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection1) Then

                MaxSlabDef(n) = (Deflection1)

            End If

            If x2 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection2) Then

                MaxSlabDef(n) = (Deflection2)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection3) Then

                MaxSlabDef(n) = (Deflection3)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDef(n)) < _
                        Math.Abs(Deflection4) Then

                MaxSlabDef(n) = (Deflection4)

            End If

            ' After these checks the total-load branch ends, and MaxSlabDef(n) and MinSlabDef(n)
            ' reflect every valid candidate of all three regions from this call. That includes the
            ' cantilever end positions set by the overrides.
            If x1 <> (-1000) Then

                If MinSlabDef(n) > Deflection1 Then

                    MinSlabDef(n) = (Deflection1)

                End If

            End If

            If x2 <> (-1000) Then

                If MinSlabDef(n) > Deflection2 Then

                    MinSlabDef(n) = (Deflection2)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDef(n) > Deflection3 Then

                    MinSlabDef(n) = (Deflection3)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDef(n) > Deflection4 Then

                    MinSlabDef(n) = (Deflection4)

                End If

            End If

        Else

            ' Imposed-load branch. It uses the same three regions, the same order and the same
            ' rules as above, but writes SlabDeflectionImpLd, MaxSlabDefImpLd, MinSlabDefImpLd and
            ' their case arrays.
            A = (-W1C / 6)
            B = (ShearSlabDefLHS(n) / 2)
            C = (NegMomSlabDefLHS(n))
            D = (CC1)

            ' From here each step mirrors the total-load branch line for line. A change to a
            ' formula, bound or marker there needs the same change here to keep the two sets of
            ' arrays comparable.
            CalcSlabDefRegion()

            If x1 >= 0 And x1 <= P1C Then
                x1 = (x1)
            Else
                x1 = (-1000)
            End If

            If x2 >= 0 And x2 <= P1C Then
                x2 = (x2)
            Else
                x2 = (-1000)
            End If

            If x3 >= 0 And x3 <= P1C Then
                x3 = (x3)
            Else
                x3 = (-1000)
            End If

            C1 = (CC1)
            C2 = (CC2)

            ' The same left-end override applies to the imposed-load arrays. On the first
            ' cantilever span with no region-1 candidate, it gives Deflection1 = −CC2 / I1C(n) ·
            ' 10¹².
            If IsCantilever = 1 And n = 1 And x1 = (-1000) Then

                x1 = (0)

            End If

            If x1 <> (-1000) Then

                Deflection1 = (-(ShearSlabDefLHS(n) * (x1 ^ 3) / 6 - W1C * (x1 ^ 4) / 24 + NegMomSlabDefLHS(n) * (x1 ^ 2) / 2 + C1 * x1 + C2)) / I1C(n) * (10 ^ 12)

            End If

            If x2 <> (-1000) Then

                Deflection2 = (-(ShearSlabDefLHS(n) * (x2 ^ 3) / 6 - W1C * (x2 ^ 4) / 24 + NegMomSlabDefLHS(n) * (x2 ^ 2) / 2 + C1 * x2 + C2)) / I1C(n) * (10 ^ 12)

            End If

            If x3 <> (-1000) Then

                Deflection3 = (-(ShearSlabDefLHS(n) * (x3 ^ 3) / 6 - W1C * (x3 ^ 4) / 24 + NegMomSlabDefLHS(n) * (x3 ^ 2) / 2 + C1 * x3 + C2)) / I1C(n) * (10 ^ 12)
                Deflection4 = Deflection3

            End If

            ' Only the first valid candidate is tested against SlabDeflectionImpLd(n). A win
            ' records W1C, CC1 to CC6 and PatternNo in the ImpLd case arrays.
            If x1 <> (-1000) Then

                If SlabDeflectionImpLd(n) < Deflection1 Then

                    SlabDeflectionImpLd(n) = Deflection1
                    wSlabDefImpLd(n) = W1C
                    C1SlabDefImpLd(n) = CC1
                    C2SlabDefImpLd(n) = CC2
                    C3SlabDefImpLd(n) = CC3
                    C4SlabDefImpLd(n) = CC4
                    C5SlabDefImpLd(n) = CC5
                    C6SlabDefImpLd(n) = CC6
                    LoadCaseDefImpLd(n) = PatternNo

                End If

            ElseIf x2 <> (-1000) Then

                If SlabDeflectionImpLd(n) < Deflection2 Then

                    SlabDeflectionImpLd(n) = Deflection2
                    wSlabDefImpLd(n) = W1C
                    C1SlabDefImpLd(n) = CC1
                    C2SlabDefImpLd(n) = CC2
                    C3SlabDefImpLd(n) = CC3
                    C4SlabDefImpLd(n) = CC4
                    C5SlabDefImpLd(n) = CC5
                    C6SlabDefImpLd(n) = CC6
                    LoadCaseDefImpLd(n) = PatternNo

                End If

            ElseIf x3 <> (-1000) Then

                ' Here the x3 test and the comparison are nested, which has the same effect as the
                ' combined condition in the total-load branch.
                If SlabDeflectionImpLd(n) < Deflection3 Then

                    SlabDeflectionImpLd(n) = Deflection3
                    wSlabDefImpLd(n) = W1C
                    C1SlabDefImpLd(n) = CC1
                    C2SlabDefImpLd(n) = CC2
                    C3SlabDefImpLd(n) = CC3
                    C4SlabDefImpLd(n) = CC4
                    C5SlabDefImpLd(n) = CC5
                    C6SlabDefImpLd(n) = CC6
                    LoadCaseDefImpLd(n) = PatternNo

                End If

            End If

            ' As in the total-load branch, these raise only the value, not wSlabDefImpLd, the
            ' constants or LoadCaseDefImpLd.
            If Deflection1 > SlabDeflectionImpLd(n) _
            And x1 <> (-1000) Then SlabDeflectionImpLd(n) = Deflection1

            If Deflection2 > SlabDeflectionImpLd(n) _
            And x2 <> (-1000) Then SlabDeflectionImpLd(n) = Deflection2

            If Deflection3 > SlabDeflectionImpLd(n) _
            And x3 <> (-1000) Then SlabDeflectionImpLd(n) = Deflection3

            If Deflection1 < 0 And Deflection2 < 0 _
                And Deflection3 < 0 And SlabDeflectionImpLd(n) < 0 Then

                If Deflection1 < SlabDeflectionImpLd(n) _
                    Then SlabDeflectionImpLd(n) = Deflection1

                If Math.Abs(Deflection2) > Math.Abs(SlabDeflectionImpLd(n)) _
                    Then SlabDeflectionImpLd(n) = Deflection2

                If Math.Abs(Deflection3) > Math.Abs(SlabDeflectionImpLd(n)) _
                    Then SlabDeflectionImpLd(n) = Deflection3

            End If

            ' MaxSlabDefImpLd(n) keeps the signed value of largest magnitude over valid
            ' candidates. It is the value copied to DeflectionImm at the end when FlexCrackControl
            ' is 3.
            If x1 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) _
                < Math.Abs(Deflection1) Then
                MaxSlabDefImpLd(n) = Deflection1
            End If

            If x2 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                    Math.Abs(Deflection2) Then
                MaxSlabDefImpLd(n) = Deflection2
            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < (Math.Abs(Deflection3)) Then
                MaxSlabDefImpLd(n) = (Deflection3)
            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < (Math.Abs(Deflection4)) Then
                MaxSlabDefImpLd(n) = (Deflection4)
            End If

            If x1 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection1 Then

                    MinSlabDefImpLd(n) = (Deflection1)

                End If

            End If

            If x2 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection2 Then

                    MinSlabDefImpLd(n) = (Deflection2)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection3 Then

                    MinSlabDefImpLd(n) = (Deflection3)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection4 Then

                    MinSlabDefImpLd(n) = (Deflection4)

                End If

            End If

            ' Snapping to 0 again happens only after region 1.
            If MinSlabDefImpLd(n) < (0.0000000001) _
            And MinSlabDefImpLd(n) > (-0.0000000001) _
            Then MinSlabDefImpLd(n) = (0)

            ' These region-2 coefficients repeat the total-load ones term for term. With W1C = W2C
            ' the P1C terms cancel in B and C, as in the earlier example.
            A = (-W2C / 6)
            B = (ShearSlabDefLHS(n) / 2 - W1C * P1C / 2 + W2C * P1C / 2)
            C = (NegMomSlabDefLHS(n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2)
            D = (CC3 - W1C * (P1C ^ 3) / 8 + W2C * (P1C ^ 3) / 6)

            CalcSlabDefRegion()

            If x1 >= P1C And x1 <= P2C Then
                x1 = (x1)
            Else
                x1 = (-1000)
            End If

            If x2 >= P1C And x2 <= P2C Then
                x2 = (x2)
            Else
                x2 = (-1000)
            End If

            If x3 >= P1C And x3 <= P2C Then
                x3 = (x3)
            Else
                x3 = (-1000)
            End If

            C1 = (CC3)
            C2 = (CC4)

            If x1 <> (-1000) Then

                Deflection1 = (-(ShearSlabDefLHS(n) * (x1 ^ 3) / 6 - W1C * P1C * ((x1 - P1C / 2) ^ 3) / 6 - W2C * (x1 - P1C) ^ 4 / 24 _
                + NegMomSlabDefLHS(n) * (x1 ^ 2) / 2 + C1 * x1 + C2)) / I2C(n) * (10 ^ 12)

            End If

            If x2 <> (-1000) Then

                Deflection2 = (-(ShearSlabDefLHS(n) * (x2 ^ 3) / 6 - W1C * P1C * ((x2 - P1C / 2) ^ 3) / 6 - W2C * (x2 - P1C) ^ 4 / 24 _
                + NegMomSlabDefLHS(n) * (x2 ^ 2) / 2 + C1 * x2 + C2)) / I2C(n) * (10 ^ 12)

            End If

            If x3 <> (-1000) Then

                Deflection3 = (-(ShearSlabDefLHS(n) * (x3 ^ 3) / 6 - W1C * P1C * ((x3 - P1C / 2) ^ 3) / 6 - W2C * (x3 - P1C) ^ 4 / 24 _
                + NegMomSlabDefLHS(n) * (x3 ^ 2) / 2 + C1 * x3 + C2)) / I2C(n) * (10 ^ 12)

                Deflection4 = (Deflection3)

            End If

            ' Deflection4 is rebuilt as region 2's governing value, and it is 0 when no candidate
            ' lies between P1C and P2C.
            If x1 <> (-1000) Then

                Deflection4 = (Deflection1)

            ElseIf x2 <> (-1000) Then

                Deflection4 = (Deflection2)

            ElseIf x3 <> (-1000) Then

                Deflection4 = (Deflection3)

            Else

                Deflection4 = (0.0)

            End If

            If Deflection1 > Deflection4 _
            And x1 <> (-1000) Then Deflection4 = (Deflection1)

            If Deflection2 > Deflection4 _
            And x2 <> (-1000) Then Deflection4 = (Deflection2)

            If Deflection3 > Deflection4 _
             And x3 <> (-1000) Then Deflection4 = (Deflection3)

            If Deflection4 < 0 Then

                If x1 <> (-1000) And Math.Abs(Deflection1) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection1)

                If x2 <> (-1000) And Math.Abs(Deflection2) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection2)

                If x3 <> (-1000) And Math.Abs(Deflection3) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection3)

            End If

            ' A larger value wins unless both are negative, in which case the larger magnitude
            ' wins. The load recorded is W2C.
            If (x1 <> (-1000) Or x2 <> (-1000) Or x3 <> (-1000)) And Deflection4 > SlabDeflectionImpLd(n) _
            And (Deflection4 >= 0 Or SlabDeflectionImpLd(n) >= 0) Then

                ' The validity test again keeps an empty region's 0 from replacing a negative
                ' SlabDeflectionImpLd(n), and the recorded load is W2C.
                SlabDeflectionImpLd(n) = (Deflection4)
                wSlabDefImpLd(n) = W2C
                C1SlabDefImpLd(n) = CC1
                C2SlabDefImpLd(n) = CC2
                C3SlabDefImpLd(n) = CC3
                C4SlabDefImpLd(n) = CC4
                C5SlabDefImpLd(n) = CC5
                C6SlabDefImpLd(n) = CC6
                LoadCaseDefImpLd(n) = PatternNo

            ElseIf Deflection4 < 0 And SlabDeflectionImpLd(n) < _
                                    0 Then

                ' With both values negative: a stored -3 is replaced by -5, but not by -1.
                If (Math.Abs(Deflection4) >
                    Math.Abs(SlabDeflectionImpLd(n))) Then

                    SlabDeflectionImpLd(n) = (Deflection4)
                    wSlabDefImpLd(n) = W2C
                    C1SlabDefImpLd(n) = CC1
                    C2SlabDefImpLd(n) = CC2
                    C3SlabDefImpLd(n) = CC3
                    C4SlabDefImpLd(n) = CC4
                    C5SlabDefImpLd(n) = CC5
                    C6SlabDefImpLd(n) = CC6
                    LoadCaseDefImpLd(n) = PatternNo

                End If

            End If

            If x1 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection1) Then

                MaxSlabDefImpLd(n) = (Deflection1)

            End If

            If x2 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection2) Then

                MaxSlabDefImpLd(n) = (Deflection2)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection3) Then

                MaxSlabDefImpLd(n) = (Deflection3)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection4) Then

                MaxSlabDefImpLd(n) = (Deflection4)

            End If

            If x1 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection1 Then

                    MinSlabDefImpLd(n) = (Deflection1)

                End If

            End If

            If x2 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection2 Then

                    MinSlabDefImpLd(n) = (Deflection2)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection3 Then

                    MinSlabDefImpLd(n) = (Deflection3)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection4 Then

                    MinSlabDefImpLd(n) = (Deflection4)

                End If

            End If

            ' Region 3 of this branch reuses the region-3 coefficients unchanged. They remain the
            ' derivative of the expression evaluated with I3C below.
            A = (-W3C / 6)
            B = (ShearSlabDefLHS(n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2)
            C = (NegMomSlabDefLHS(n) + W1C * (P1C ^ 2) / 2 + W2C * _
            (P2C - P1C) / 2 * (P1C + P2C) - W3C * (P2C ^ 2) / 2)
            D = (CC5 - W1C * (P1C ^ 3) / 8 - W2C * (P2C _
            - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + W3C * (P2C ^ 3) / 6)

            CalcSlabDefRegion()

            If x1 >= P2C And x1 <= LC Then
                x1 = (x1)
            Else
                x1 = (-1000)
            End If

            If x2 >= P2C And x2 <= LC Then
                x2 = (x2)
            Else
                x2 = (-1000)
            End If

            If x3 >= P2C And x3 <= LC Then
                x3 = (x3)
            Else
                x3 = (-1000)
            End If

            C1 = (CC5)
            C2 = (CC6)

            ' As in the total-load branch, the last cantilever span gets x3 = SpanLength(n)/1000
            ' after the range tests. This happens even when x1 or x2 is valid.
            If IsCantilever = 1 And n = NoofSpans _
            And x3 = (-1000) Then x3 = (SpanLength(n) / 1000)

            If x1 <> (-1000) Then

                Deflection1 = (-(ShearSlabDefLHS(n) * (x1 ^ 3) / 6 - W1C * P1C * ((x1 - P1C / 2) ^ 3) / 6 - W2C * (P2C - P1C) / 6 * (x1 - (P1C + P2C) / 2) ^ 3 _
                - W3C * (x1 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * (x1 ^ 2) / 2 + C1 * x1 + C2)) / I3C(n) * (10 ^ 12)

            End If

            If x2 <> (-1000) Then

                Deflection2 = (-(ShearSlabDefLHS(n) * (x2 ^ 3) / 6 - W1C * P1C * ((x2 - P1C / 2) ^ 3) / 6 - W2C * (P2C - P1C) / 6 * (x2 - (P1C + P2C) / 2) ^ 3 _
                - W3C * (x2 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * (x2 ^ 2) / 2 + C1 * x2 + C2)) / I3C(n) * (10 ^ 12)

            End If

            If x3 <> (-1000) Then

                Deflection3 = (-(ShearSlabDefLHS(n) * (x3 ^ 3) / 6 - W1C * P1C * ((x3 - P1C / 2) ^ 3) / 6 - W2C * (P2C - P1C) / 6 * (x3 - (P1C + P2C) / 2) ^ 3 _
                - W3C * (x3 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * (x3 ^ 2) / 2 + C1 * x3 + C2)) / I3C(n) * (10 ^ 12)

                Deflection4 = (Deflection3)

            End If

            If x1 <> (-1000) Then

                Deflection4 = (Deflection1)

            ElseIf x2 <> (-1000) Then

                Deflection4 = (Deflection2)

            ElseIf x3 <> (-1000) Then

                Deflection4 = (Deflection3)

            Else

                Deflection4 = (0.0)

            End If

            If Deflection1 > Deflection4 _
            And x1 <> (-1000) Then Deflection4 = (Deflection1)

            If Deflection2 > Deflection4 _
            And x2 <> (-1000) Then Deflection4 = (Deflection2)

            If Deflection3 > Deflection4 _
            And x3 <> (-1000) Then Deflection4 = (Deflection3)

            If Deflection4 < 0 Then

                If x1 <> (-1000) And Math.Abs(Deflection1) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection1)

                If x2 <> (-1000) And Math.Abs(Deflection2) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection2)

                If x3 <> (-1000) And Math.Abs(Deflection3) > Math.Abs(Deflection4) _
                    Then Deflection4 = (Deflection3)

            End If


            ' Same rule, recording W3C.
            If (x1 <> (-1000) Or x2 <> (-1000) Or x3 <> (-1000)) And Deflection4 > SlabDeflectionImpLd(n) _
            And (Deflection4 >= 0 Or SlabDeflectionImpLd(n) >= 0) Then

                ' Example: with SlabDeflectionImpLd(n) stored at 2 and Deflection4 at 6, the value
                ' becomes 6 and the recorded load becomes W3C.
                SlabDeflectionImpLd(n) = (Deflection4)
                wSlabDefImpLd(n) = W3C
                C1SlabDefImpLd(n) = CC1
                C2SlabDefImpLd(n) = CC2
                C3SlabDefImpLd(n) = CC3
                C4SlabDefImpLd(n) = CC4
                C5SlabDefImpLd(n) = CC5
                C6SlabDefImpLd(n) = CC6
                LoadCaseDefImpLd(n) = PatternNo

            ElseIf Deflection4 < 0 And SlabDeflectionImpLd(n) < _
                                    0 Then

                If (Math.Abs(Deflection4) >
                    Math.Abs(SlabDeflectionImpLd(n))) Then

                    SlabDeflectionImpLd(n) = (Deflection4)
                    wSlabDefImpLd(n) = W3C
                    C1SlabDefImpLd(n) = CC1
                    C2SlabDefImpLd(n) = CC2
                    C3SlabDefImpLd(n) = CC3
                    C4SlabDefImpLd(n) = CC4
                    C5SlabDefImpLd(n) = CC5
                    C6SlabDefImpLd(n) = CC6
                    LoadCaseDefImpLd(n) = PatternNo

                End If

            End If

            If x1 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection1) Then

                MaxSlabDefImpLd(n) = (Deflection1)

            End If

            If x2 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection2) Then

                MaxSlabDefImpLd(n) = (Deflection2)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection3) Then

                MaxSlabDefImpLd(n) = (Deflection3)

            End If

            If x3 <> (-1000) And Math.Abs(MaxSlabDefImpLd(n)) < _
                        Math.Abs(Deflection4) Then

                MaxSlabDefImpLd(n) = (Deflection4)

            End If

            If x1 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection1 Then

                    MinSlabDefImpLd(n) = (Deflection1)

                End If

            End If

            If x2 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection2 Then

                    MinSlabDefImpLd(n) = (Deflection2)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection3 Then

                    MinSlabDefImpLd(n) = (Deflection3)

                End If

            End If

            If x3 <> (-1000) Then

                If MinSlabDefImpLd(n) > Deflection4 Then

                    MinSlabDefImpLd(n) = (Deflection4)

                End If

            End If
        End If

        ' With FlexCrackControl = 3, this span's largest-magnitude value is also copied. It goes
        ' to DeflectionImm when the imposed-load branch ran, and to DeflectionTotal when the
        ' total-load branch ran.
        If FlexCrackControl = 3 Then

            ' This test is for exactly 1, while the branch above ran for any nonzero value. With
            ' MaxImpLoadDef = 2, for example, the ImpLd arrays are written but DeflectionImm(n) is
            ' not.
            If MaxImpLoadDef = 1 Then

                DeflectionImm(n) = (MaxSlabDefImpLd(n))

            End If

            ' DeflectionTotal(n) receives MaxSlabDef(n) after all three regions. It therefore
            ' carries the running largest-magnitude value for the span, including results of
            ' earlier calls.
            If MaxImpLoadDef = 0 Then

                DeflectionTotal(n) = (MaxSlabDef(n))

            End If

        End If

        ' Exit Sub keeps normal completion from falling through into ErrorHandler.
        Exit Sub

ErrorHandler:

        ' A cancel error ends the sub silently, with no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        ' ErrorToString turns the error number into its message text, which is shown before the
        ' save. The cancel test above compares that same text, so only an exact match of the
        ' message skips this path.
        MsgBox(ErrorToString(Err.Number))

        ' Any other error is shown and the project is then saved. The remaining steps of this
        ' calculation are skipped, so the arrays may hold partly updated values.
        MsgBox("Please contact Northwind Decking for advice. " &
"The project data will now be saved.")

        ' After SaveProject returns, the sub ends; nothing resumes the interrupted calculation.
        Call SaveProject()

    End Sub

End Module
