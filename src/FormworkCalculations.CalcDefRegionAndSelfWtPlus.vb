' Two routines that work only through shared module-level values. CalcDefRegion finds the real
' roots of the cubic A·x^3 + B·x^2 + C·x + D and writes them to x1, x2 and x3. CalcSelfWtPlus
' works on block XCount. It splits each span into three regions that may have different second
' moments. It gets each span's end slopes under self weight and under unit end moments, from
' FindSlopes or closed-form integration. It then solves slope compatibility at the interior
' supports for the end moments FEMLHS/FEMRHS, treating cantilever end spans separately. Finally it
' turns the loads and those moments into end shears.
Imports System.Math

Partial Module FormworkCalculations

    ' Deflection calculations

    Public [TRY] As Double

    ' Define cubic function
    ' Ax^3 + Bx^2 + Cx + D

    ' Reduce the cubic function to the form of
    ' x^3 + px + q, if possible.

    '   Define x1, x2, x3 as variables in the function

    '   Declare the function

    Private Sub CalcDefRegion()

        ' Any run-time error jumps to FormError; a cancel exits quietly, other errors are shown
        ' and the project is saved.
        On Error GoTo FormError


        ' Substituting x = y - B/(3A) removes the square term, giving y^3 + pconst·y + q = 0;
        ' pconst and q are that reduced form's coefficients.
        pconst = C / A - B ^ 2 / 3 / A ^ 2
        q = 2 * B ^ 3 / 27 / A ^ 3 - B * C / 3 / A ^ 2 + D / A

        ' r and [TRY] are only refreshed when pconst is clearly negative, the only case where
        ' three real roots are possible.
        If pconst < -0.0001 Then
            ' r = (-pconst/3)^(3/2), so r is positive and r^(1/3) equals sqrt(-pconst/3), the
            ' scale of the trigonometric roots.
            r = (-(pconst / 3) ^ 3) ^ (1 / 2)
            [TRY] = -q / 2 / r
        End If

        ' |TRY| <= 1 here means the cubic has three real roots; if |TRY| > 1 the discriminant
        ' below is positive and Cardano's single root is used instead.
        If pconst < -0.0001 And (-[TRY] * [TRY] + 1) >= 0 Then
            ' Atan(-t/Sqrt(1-t^2)) + 2·Atan(1) equals Acos(t), so Theta becomes Acos(TRY)/3 after
            ' the next division.
            Theta = Atan(-[TRY] / Sqrt(-[TRY] * [TRY] + 1)) + 2 * Atan(1)
            pi = 3.1415927
            Theta = Theta / 3
            ' r/Abs(r) is +1 because r is positive. The three roots are 2·sqrt(-p/3)·cos(Theta +
            ' k·120°). Example: x^3 - 3x = 0 gives p = -3, q = 0, r = 1, TRY = 0 and Theta = 30°,
            ' so y1 = √3, y2 = -√3, y3 = 0.
            y1 = (2 * (Abs(r)) ^ (1 / 3) * r / Abs(r)) * Cos(Theta)
            y2 = (2 * (Abs(r)) ^ (1 / 3) * r / Abs(r)) * Cos(Theta + (120 * pi / 180))
            y3 = (2 * (Abs(r)) ^ (1 / 3) * r / Abs(r)) * Cos(Theta + (240 * pi / 180))
            ' Undoing the shift of the reduced cubic restores the roots of the original equation.
            x1 = y1 - B / 3 / A
            x2 = y2 - B / 3 / A
            x3 = y3 - B / 3 / A
        Else
            ' Delta is Cardano's discriminant; Delta >= 0 gives one real root (or repeated roots).
            Delta = (q / 2) ^ 2 + (pconst / 3) ^ 3

            If Delta >= 0 Then
                ' A cube-root argument within ±1e-6 is taken as zero, because the sign term
                ' value/Abs(value) would otherwise divide by zero.
                If (-q / 2 + Sqrt(Delta)) < 0.000001 And (-q / 2 + Sqrt(Delta)) > -0.000001 Then
                    y1 = 0
                Else
                    ' |u|^(1/3) times the sign of u gives a real cube root of a negative number,
                    ' which ^ (1/3) alone cannot return.
                    y1 = (Abs((-q / 2 + Sqrt(Delta))) ^ (1 / 3)) * (-q / 2 + Sqrt(Delta)) / Abs((-q / 2 + Sqrt(Delta)))
                End If

                If (-q / 2 - Sqrt(Delta)) < 0.000001 And (-q / 2 - Sqrt(Delta)) > -0.000001 Then
                    y1 = y1
                Else
                    y1 = y1 + (Abs((-q / 2 - Sqrt(Delta))) ^ (1 / 3)) * (-q / 2 - Sqrt(Delta)) / Abs((-q / 2 - Sqrt(Delta)))
                End If


            Else
                ' With a negative Delta here, only a message is shown and the routine carries on
                ' to assign x1 to x3 from y1.
                msg = MsgBox("Error in deflection calculations. Check input parameters.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            End If

            ' In this branch all three outputs carry the same single real root.
            y2 = y1
            y3 = y1

            x1 = y1 - B / 3 / A
            x2 = y2 - B / 3 / A
            x3 = y3 - B / 3 / A
        End If
        Exit Sub

FormError:

        ' The cancel message text is matched so that a user cancel neither reports an error nor
        ' saves.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub CalcSelfWtPlus()

        Dim w1, w2, w3 As Double
        ' The arrays run from index 0 to 11; the solver writes rows 2 to SpansInBlock(XCount), so
        ' at most 11 spans fit.
        Dim Force(11) As Double
        Dim Ralternate(11) As Double
        Dim RestrainedLHS(11) As Double
        Dim RestrainedRHS(11) As Double

        On Error GoTo FormError

        ' First pass: for every span, store end slopes under self weight
        ' (SlopeLHSLoad/SlopeRHSLoad) and under a unit moment at each end (SlopeXXXMomLHS/MomRHS)
        ' for the moment solver.
        For n = 1 To SpansInBlock(XCount)

            ' A span is a cantilever if it is the first span and support 1 has zero width, or the
            ' last span and the support after it has zero width.
            If n = 1 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) And BlockSupportWidth(XCount, n + 1) = 0 Then   'Canti

                WC = SelfwtDeckPlus
                LC = BlockSpan(XCount, n) / 1000
                ' Region boundaries: P1C is L/10 but at least 0.3 m, and P2C mirrors it from the
                ' right. Example: a 2400 mm span gives L = 2.4, P1C = 0.3, P2C = 2.1.
                P1C = LC / 10
                If P1C < 0.3 Then
                    P1C = 0.3
                End If
                P2C = LC - P1C

                ' At 600 mm or less the 0.3 m minimum would make P2C <= P1C, so the span is split
                ' into thirds instead. Example: 600 mm gives P1C = 0.2, P2C = 0.4.
                If BlockSpan(XCount, n) <= 600 Then
                    P1C = (BlockSpan(XCount, n) / 1000) / 3
                    P2C = 2 * P1C
                End If

                M1C = 0
                M2C = 0
                ' For a left cantilever (n = 1) the left end is free, so its reaction is zero; for
                ' a right cantilever the left support carries the whole load WC·LC.
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = WC * LC
                End If
                B = 0
                FindSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS

                'Slope LHS for Unit Load on LHS
                WC = 0
                M1C = 1
                M2C = 0
                If n = 1 Then
                    R1C = 0
                Else
                    ' A unit end moment on a propped span is balanced by a reaction of -M/L at the
                    ' left end; the free-ended left cantilever gets none.
                    R1C = -M1C / LC
                End If
                B = 0
                FindSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                '   Slope LHS for Unit Load on RHS
                WC = 0
                M1C = 0
                M2C = 1
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = -M2C / LC
                End If
                B = 0
                FindSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS

            Else

                ' Find Self wt Slopes for non canti Spans

                If I1C(n) = I2C(n) And I2C(n) = I3C(n) Then
                    ' IdeckPlus is divided by 10^12 to compare with the stored section values. A
                    ' uniform span carries self weight only if it matches the deck section or IAdd
                    ' is "123".
                    If I1C(n) = IdeckPlus / 1000000000000 Or IAdd(XCount, n) = "123" Then
                        WC = SelfwtDeckPlus
                        B = 0
                    Else
                        WC = 0
                        B = 0
                    End If

                    LC = BlockSpan(XCount, n) / 1000
                    P1C = LC / 10
                    If P1C < 0.3 Then
                        P1C = 0.3
                    End If
                    P2C = LC - P1C

                    If BlockSpan(XCount, n) <= 600 Then
                        P1C = (BlockSpan(XCount, n) / 1000) / 3
                        P2C = 2 * P1C
                    End If

                    M1C = 0
                    M2C = 0
                    ' Left reaction of a simply supported span with uniform load and end moments;
                    ' here, with both moments zero, it is WC·LC/2.
                    R1C = WC * LC / 2 - M1C / LC - M2C / LC
                    FindSlopes()

                    SlopeLHSLoad(n) = SlopeLHS
                    SlopeRHSLoad(n) = SlopeRHS

                Else
                    ' For a span whose three regions differ, self weight is applied per region.
                    ' Region 1 is loaded if it is the deck section or IAdd is "1" or "13"; region
                    ' 3 likewise with "3" or "13".
                    If I1C(n) = IdeckPlus / 1000000000000 Or IAdd(XCount, n) = "1" Or IAdd(XCount, n) = "13" Then   'LHS added
                        w1 = SelfwtDeckPlus
                    Else
                        w1 = 0
                    End If
                    If I3C(n) = IdeckPlus / 1000000000000 Or IAdd(XCount, n) = "3" Or IAdd(XCount, n) = "13" Then   'RHS added
                        w3 = SelfwtDeckPlus
                    Else
                        w3 = 0
                    End If
                    ' The middle region is never loaded in this branch.
                    w2 = 0

                    LC = BlockSpan(XCount, n) / 1000
                    P1C = LC / 10
                    If P1C < 0.3 Then
                        P1C = 0.3
                    End If
                    P2C = LC - P1C

                    If BlockSpan(XCount, n) <= 600 Then
                        P1C = (BlockSpan(XCount, n) / 1000) / 3
                        P2C = 2 * P1C
                    End If

                    M1C = 0
                    M2C = 0
                    ' Moments about the right support give the left reaction. Each region's load
                    ' is its intensity times its length, acting at that region's centroid;
                    ' end-moment terms are subtracted.
                    R1C = w1 * P1C * (LC - P1C / 2) / LC + w2 * (P2C - P1C) * (LC - P1C - ((P2C - P1C) / 2)) / LC +
                          w3 * (LC - P2C) ^ 2 / 2 / LC - M1C / LC - M2C / LC
                    ' AC and BC are the steps between the region-2 and region-1 integrated M/I
                    ' expressions at x = P1C (first and second integrals). They keep slope and
                    ' deflection continuous where the section changes.
                    AC = (R1C * P1C ^ 2 / 2 / I2C(n) - w1 * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) -
                          w2 * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n)) -
                          (R1C * P1C ^ 2 / 2 / I1C(n) - w1 * P1C ^ 3 / 6 / I1C(n) +
                          M1C * P1C / I1C(n))

                    BC = R1C * P1C ^ 3 / 6 / I2C(n) - w1 * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) -
                         w2 * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) -
                         (R1C * P1C ^ 3 / 6 / I1C(n) - w1 * P1C ^ 4 / 24 / I1C(n) +
                          M1C * P1C ^ 2 / 2 / I1C(n))

                    ' CC and DC are the same steps between region 3 and region 2 at x = P2C.
                    CC = (R1C * P2C ^ 2 / 2 / I3C(n) - w1 * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) -
                          w2 * (P2C - P1C) * (P2C - P1C - ((P2C - P1C) / 2)) ^ 2 / 2 / I3C(n) -
                          w3 * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n)) -
                         (R1C * P2C ^ 2 / 2 / I2C(n) - w1 * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) -
                          w2 * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
                    DC = R1C * P2C ^ 3 / 6 / I3C(n) - w1 * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) -
                         w2 * (P2C - P1C) * (P2C - P1C - ((P2C - P1C) / 2)) ^ 3 / 6 / I3C(n) -
                         w3 * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) -
                         (R1C * P2C ^ 3 / 6 / I2C(n) - w1 * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) -
                          w2 * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))

                    ' Ec collects the load and reaction terms of the double integral at x = L,
                    ' used for the zero-deflection condition at the right support.
                    Ec = w1 * P1C * (LC - P1C / 2) ^ 3 / 6 + w2 * (P2C - P1C) * (LC - P1C - ((P2C - P1C) / 2)) ^ 3 / 6 +
                          w3 * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

                    CC2 = 0
                    ' CC2 = 0 fixes deflection at the left support; CC5, the region-3 slope
                    ' constant, is chosen so deflection is also zero at x = L.
                    CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
                    CC4 = (AC * P1C - BC) * I2C(n)

                    ' Each region's slope constant is CC5 carried back through the continuity
                    ' steps and scaled by that region's I.
                    CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
                    CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                    CC6 = Ec - CC5 * LC

                    ' At x = 0 every load term vanishes, so the left slope reduces to -CC1/I1C(n).
                    SlopeLHSLoad(n) = ((R1C * 0 / 2 - w1 * 0 / 6 + M1C * 0 + CC1) / -I1C(n))

                    ' Right-end slope: region 3's first integral evaluated at x = LC, divided by
                    ' -I3C(n).
                    SlopeRHSLoad(n) = ((R1C * LC ^ 2 / 2 - w1 * P1C * (LC - P1C / 2) ^ 2 / 2 -
                                        w2 * (P2C - P1C) * (LC - P1C - ((P2C - P1C) / 2)) ^ 2 / 2 -
                                        w3 * (LC - P2C) ^ 3 / 6 + M1C * LC + CC5) / -I3C(n))

                End If


                'Slope LHS for Unit Load on LHS
                WC = 0
                M1C = 1
                M2C = 0
                ' The unit-moment slopes use the same region geometry just set, with no load (WC =
                ' 0).
                R1C = -M1C / LC - M2C / LC
                FindSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                '   Slope LHS for Unit Load on RHS
                WC = 0
                M1C = 0
                M2C = 1
                R1C = -M1C / LC - M2C / LC
                FindSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS

            End If

        Next n

        ' Outer ends carry no moment; a cantilever's moment is set at its inner end instead.
        FEMLHS(1) = 0
        FEMRHS(SpansInBlock(XCount)) = 0

        If SpansInBlock(XCount) > 1 Then    ' Find fixed end moments    

            ' With no cantilever, each interior support k = n+1 gives one slope-compatibility
            ' equation. Ralternate is the diagonal, Force the coefficient of the previous
            ' support's moment, RestrainedLHS that of the next, and RestrainedRHS the load-slope
            ' mismatch.
            If BlockSupportWidth(XCount, 1) > 0 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) > 0 Then
                For n = 1 To SpansInBlock(XCount) - 1
                    If n = 1 Then
                        Force(n + 1) = 0
                    Else
                        Force(n + 1) = -SlopeRHSMomLHS(n)
                    End If
                    ' The diagonal adds the flexibilities of the two spans meeting at the support;
                    ' the first row has no previous term and the last row no next term.
                    Ralternate(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                    RestrainedLHS(n + 1) = -SlopeLHSMomRHS(n + 1)
                    If n = SpansInBlock(XCount) - 1 Then
                        RestrainedLHS(n + 1) = 0
                    End If
                    RestrainedRHS(n + 1) = SlopeLHSLoad(n + 1) - SlopeRHSLoad(n)
                Next n

                ' Forward elimination scales each row by the previous diagonal instead of
                ' dividing, so no division happens until back substitution.
                For n = 2 To SpansInBlock(XCount) - 1
                    Ralternate(n + 1) = Ralternate(n + 1) * Ralternate(n) - RestrainedLHS(n) * Force(n + 1)
                    RestrainedLHS(n + 1) = RestrainedLHS(n + 1) * Ralternate(n)
                    RestrainedRHS(n + 1) = RestrainedRHS(n + 1) * Ralternate(n) - RestrainedRHS(n) * Force(n + 1)
                    Force(n + 1) = 0
                Next n

                FEMRHS(SpansInBlock(XCount)) = 0
                ' Back substitution starts at the last support. Example with two spans: FEMLHS(2)
                ' = -(SlopeLHSLoad(2) - SlopeRHSLoad(1)) / (SlopeRHSMomRHS(1) +
                ' SlopeLHSMomLHS(2)), then FEMRHS(1) = -FEMLHS(2).
                FEMLHS(SpansInBlock(XCount)) = -RestrainedRHS(SpansInBlock(XCount)) / Ralternate(SpansInBlock(XCount))
                For n = SpansInBlock(XCount) - 1 To 1 Step -1
                    ' The two spans meeting at a support carry equal moments of opposite sign in
                    ' this convention.
                    FEMRHS(n) = -FEMLHS(n + 1)
                    If n > 1 Then
                        FEMLHS(n) = -(RestrainedRHS(n) - RestrainedLHS(n) * FEMRHS(n)) / Ralternate(n)
                    Else
                        FEMLHS(n) = 0
                    End If
                Next n
            Else

                For n = 1 To SpansInBlock(XCount) - 1
                    If n = 1 And BlockSupportWidth(XCount, 1) = 0 Then 'canti
                        ' A cantilever's root moment is statically known: w·L^2/2, with the mm
                        ' span squared and divided by 10^6. Example: a 500 mm cantilever gives
                        ' 0.125·w.
                        FEMRHS(1) = SelfwtDeckPlus * BlockSpan(XCount, n) ^ 2 / 2 / 1000000
                        FEMLHS(2) = -FEMRHS(1)
                        ' Stepping n skips the cantilever's equation, since its moment is already
                        ' known.
                        n += 1
                    End If

                    If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, n + 2) = 0 Then 'canti
                        FEMLHS(SpansInBlock(XCount)) = -SelfwtDeckPlus * BlockSpan(XCount, SpansInBlock(XCount)) ^ 2 / 2 / 1000000
                        FEMRHS(SpansInBlock(XCount) - 1) = -FEMLHS(SpansInBlock(XCount))
                        ' With a right cantilever, its known moment is moved to the right-hand
                        ' side of the last remaining row and that row's coupling is cleared,
                        ' ending the assembly.
                        RestrainedRHS(n) = RestrainedRHS(n) - RestrainedLHS(n) * FEMRHS(n)
                        RestrainedLHS(n) = 0
                        Exit For
                    Else
                        If n = 1 Then
                            Force(n + 1) = 0
                        Else
                            Force(n + 1) = -SlopeRHSMomLHS(n)
                        End If
                        Ralternate(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                        RestrainedLHS(n + 1) = -SlopeLHSMomRHS(n + 1)
                        If n = SpansInBlock(XCount) - 1 Then
                            RestrainedLHS(n + 1) = 0
                        End If
                        RestrainedRHS(n + 1) = SlopeLHSLoad(n + 1) - SlopeRHSLoad(n)
                    End If
                    If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then 'canti
                        ' The row after a left cantilever gets the known cantilever moment folded
                        ' into its right-hand side, and its Force coupling is cleared.
                        RestrainedRHS(n + 1) = (RestrainedRHS(n + 1) - Force(n + 1) * FEMRHS(1))
                        Force(n + 1) = 0
                    End If
                Next n

                ' Same elimination as above, with rows that belong to cantilevers stepped over.
                n = 2
                Do Until n > SpansInBlock(XCount) - 1
                    If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then 'canti
                        n += 1
                    End If
                    Ralternate(n + 1) = Ralternate(n + 1) * Ralternate(n) - RestrainedLHS(n) * Force(n + 1)
                    RestrainedLHS(n + 1) = RestrainedLHS(n + 1) * Ralternate(n)
                    RestrainedRHS(n + 1) = RestrainedRHS(n + 1) * Ralternate(n) - RestrainedRHS(n) * Force(n + 1)
                    Force(n + 1) = 0
                    n += 1

                    If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then 'canti
                        n += 1
                    End If
                Loop

                ' If the right end is a cantilever, back substitution starts one row earlier,
                ' because the last support's moment is already fixed.
                FEMRHS(SpansInBlock(XCount)) = 0
                If BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) <> 0 Then
                    FEMLHS(SpansInBlock(XCount)) = -RestrainedRHS(SpansInBlock(XCount)) / Ralternate(SpansInBlock(XCount))
                Else
                    FEMLHS(SpansInBlock(XCount) - 1) = -RestrainedRHS(SpansInBlock(XCount) - 1) / Ralternate(SpansInBlock(XCount) - 1)
                End If

                For n = SpansInBlock(XCount) - 1 To 1 Step -1
                    If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then 'canti
                        n -= 1
                    End If
                    FEMRHS(n) = -FEMLHS(n + 1)
                    If n > 1 Then
                        If n > 2 Or (n = 2 And BlockSupportWidth(XCount, 1)) > 0 Then 'canti
                            FEMLHS(n) = -(RestrainedRHS(n) - RestrainedLHS(n) * FEMRHS(n)) / Ralternate(n)
                        End If
                    Else
                        FEMLHS(n) = 0
                    End If
                Next n
            End If
        End If

        ' Final pass: each span's end shears from its region loads plus the solved end moments.
        For n = 1 To SpansInBlock(XCount)

            If n = 1 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) And BlockSupportWidth(XCount, n + 1) = 0 Then   'Canti
                ' Cantilever spans always carry self weight over all three regions.
                w1 = SelfwtDeckPlus
                w2 = SelfwtDeckPlus
                w3 = SelfwtDeckPlus

            Else
                If I1C(n) = I2C(n) And I2C(n) = I3C(n) Then
                    If I1C(n) = IdeckPlus / 1000000000000 Or IAdd(XCount, n) = "123" Then
                        w1 = SelfwtDeckPlus
                        w2 = SelfwtDeckPlus
                        w3 = SelfwtDeckPlus
                    Else
                        w1 = 0
                        w2 = 0
                        w3 = 0
                    End If
                Else
                    If I1C(n) = IdeckPlus / 1000000000000 Or IAdd(XCount, n) = "1" Or IAdd(XCount, n) = "13" Then   'LHS added
                        w1 = SelfwtDeckPlus
                    Else
                        w1 = 0
                    End If
                    If I3C(n) = IdeckPlus / 1000000000000 Or IAdd(XCount, n) = "3" Or IAdd(XCount, n) = "13" Then   'RHS added
                        w3 = SelfwtDeckPlus
                    Else
                        w3 = 0
                    End If
                    w2 = 0
                End If
            End If

            LC = BlockSpan(XCount, n) / 1000
            P1C = LC / 10
            If P1C < 0.3 Then
                P1C = 0.3
            End If
            P2C = LC - P1C

            If BlockSpan(XCount, n) <= 600 Then
                P1C = (BlockSpan(XCount, n) / 1000) / 3
                P2C = 2 * P1C
            End If

            M1C = FEMLHS(n)
            M2C = FEMRHS(n)

            ' Example: a uniform w over 2.4 m with P1C = 0.3, P2C = 2.1 and no end moments gives
            ' 0.28125w + 0.9w + 0.01875w = 1.2w = wL/2.
            R1C = w1 * P1C * (LC - P1C / 2) / LC + w2 * (P2C - P1C) * (LC - P1C - ((P2C - P1C) / 2)) / LC +
                  w3 * (LC - P2C) ^ 2 / 2 / LC - M1C / LC - M2C / LC
            ShearLHS1(XCount, n) = R1C
            ' The right-end shear is the total region load minus the left reaction, so vertical
            ' equilibrium holds for the span.
            ShearRHS1(XCount, n) = w1 * P1C + w2 * (P2C - P1C) + w3 * (LC - P2C) - R1C

        Next n

        Exit Sub

FormError:

        ' Same cancel check as CalcDefRegion: a cancel exits without the report or the save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Module
