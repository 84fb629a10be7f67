' Works out, for each span of a continuous reinforced slab, the curvatures and deflections under
' several load stages, and stores them in module-level arrays. For each span it sums influence
' coefficients from every loaded span to get the governing moment, picks the reinforcement and
' effective depth for the sign of that moment, and finds a cracked neutral axis by a stepped
' search. It also finds an uncracked neutral axis in closed form. This is repeated for
' total-immediate, dead-immediate, permanent-immediate and permanent-long-term loads, the last
' using a creep-reduced concrete modulus and adding shrinkage curvature. The stage curvatures are
' then combined and multiplied by a span coefficient and the span squared to give DeflectionTotal
' and DeflectionImm.
Partial Module CompositeCalculations

#Region "note"
    ' these calcs depend on theoretical methods and do not depend on company design manual only

#End Region

    ''' <summary>
    ''' Reads span data from SpanInputCheck, influence arrays and FormworkCalculations.NoofProps,
    ''' and writes the per-span results M*, Ast*, SaveCurv*, DeflectionTotal, DeflectionImm and
    ''' KLoad. It also overwrites the slab sums and FormworkCalculations.x1/x2/x3, so those must not
    ''' be relied on by a caller after this runs. The stage blocks must run in the order shown,
    ''' because the final combination reads the curvatures kept from all four stages.
    ''' </summary>
    Private Sub CalcDefBSAccurate()

        ' all methods used in these calculations are taken from Composite Steel Beams by Johnson RP 1994, except where noted

        Dim Ec As Single                                                    'E of concrete
        Dim kd As Single                                                    'reinforcement area per mm width per mm depth
        Dim d As Single                                                     'effective depth
        Dim Astminx As Single                                               'top reinforcement area
        Dim d1 As Single                                                    'top reinforcement cover
        ' Added to the cracked second moment of area as ea * Zcsmin in the long-term stage. It is
        ' set only by the BMT table below.
        Dim Zcsmin As Single
        ' Steel area in use for the current stage. It comes from the BMT table for top bars or
        ' from the span input for bottom or cantilever bars.
        Dim Astmin As Single

        ' Any runtime error in the span loop jumps to CalculationError below, which reports it and
        ' saves the project.
        On Error GoTo CalculationError

        Dim ea As Single                                                    'modular ratio
        Dim EcLong As Single                                                'long term E of concrete
        Dim Es As Single                                                    'E of steel
        ' Derived length built from slab depth. It selects the creep and shrinkage interpolation
        ' band.
        Dim SS As Single
        ' Neutral axis depth as a fraction of the effective depth d. The stepped search varies it,
        ' and the closed-form uncracked solution later overwrites it.
        Dim A2d As Single
        ' Slab depth divided by effective depth, always above 1 when the cover is positive.
        Dim m1 As Single
        Dim s5 As Single 'Maximum concrete stress (Mpa)
        Dim s1 As Single 'Steel tensile stress (Mpa)
        ' Intermediate stress term of the cracked-section model. It is recomputed from A2d, m1 and
        ' n1 at every trial.
        Dim Bd As Single
        ' Set to 1 in the short-term cracked model and 0.55 in the long-term one. After each
        ' closed-form solution it holds the uncracked check value that is compared with 1.
        Dim n1 As Single
        Dim M As Single
        ' Section moment at the lower trial A2d. It is scaled back by 10^6 so it can be compared
        ' directly with M.
        Dim MSS As Single
        ' Section moment at the next trial A2d, one step AA above MSS. Together MSS and Mprime
        ' bracket the target M.
        Dim Mprime As Single
        Dim Bmin As Single

        ' Cracked curvature for the total immediate stage, or 0 when the search found no section
        ' moment matching M.
        Dim Cracking As Single
        Dim CrackingPermImm As Single
        Dim CrackingPermLongTerm As Single
        Dim CrackingShrink As Single
        ' Uncracked curvature for the total immediate stage, or 0 when the uncracked check value
        ' n1 exceeds 1.
        Dim Curvatureminx As Single
        Dim CurvatureminxPermImm As Single
        Dim CurvatureminxPermLongTerm As Single
        Dim CurvatureminxShrink As Single
        Dim CrackingImm As Single
        Dim CurvatureminxImm As Single
        Dim TotalImm As Single
        Dim Igross As Single
        ' Step size of the A2d search. It starts at 0.1 and is divided by 10 at each refinement,
        ' so it passes 0.01, 0.001, 0.0001 and 0.00001 before it falls below the 0.00001 exit
        ' limit at 0.000001.
        Dim AA As Single
        Dim Icr As Single
        ' Ratio of support moments to a statically derived midspan moment. It is used only to
        ' scale the deflection coefficient of spans supported at both ends.
        Dim K As Single
        ' Deflection coefficient. Deflection is Deflx times span squared times the combined
        ' curvature.
        Dim Deflx As Single
        Dim i As Short

        ' Sets the top-bar area, top cover d1, Bmin and Zcsmin from the BMT setting. A BMT value
        ' outside the four listed leaves all four at zero.
        If SpanInputCheck.BMT = 0.6 Then
            Astminx = 968.8 : d1 = 15.2 : Bmin = 412.5 : Zcsmin = 390400
        ElseIf SpanInputCheck.BMT = 0.75 Then
            Astminx = 1211 : d1 = 15.29 : Bmin = 412.5 : Zcsmin = 488000
        ElseIf SpanInputCheck.BMT = 0.9 Then
            Astminx = 1456 : d1 = 15.36 : Bmin = 511.5 : Zcsmin = 583000
        ElseIf SpanInputCheck.BMT = 1.0 Then
            Astminx = 1620 : d1 = 15.41 : Bmin = 511.5 : Zcsmin = 647000
        End If

        'Loop over spans
        For n = 1 To SpanInputCheck.NoofSpans

            ' Reset on every span because later branches reassign Es and ea.
            Es = 210000 'E of steel

            'Short term E of concrete
            If SpanInputCheck.ConcStrength(n) = 20 Then Ec = 24000 'in accordance with design manual
            If SpanInputCheck.ConcStrength(n) = 25 Then Ec = 25000 'in accordance with design manual
            If SpanInputCheck.ConcStrength(n) = 30 Then Ec = 26000 'in accordance with design manual
            If SpanInputCheck.ConcStrength(n) = 40 Then Ec = 28000 'in accordance with design manual
            If SpanInputCheck.ConcStrength(n) = 50 Then Ec = 30000 'in accordance with design manual
            If SpanInputCheck.ConcStrength(n) = 60 Then Ec = 32000 'in accordance with design manual

            'linear interpolation if not a 'standard' strength
            If SpanInputCheck.ConcStrength(n) >= 20 And SpanInputCheck.ConcStrength(n) <= 25 Then
                ' Linear interpolation between the listed strengths at 200 per unit of strength;
                ' for example, a strength of 35 gives 200 * 5 + 26000 = 27000. At the exact listed
                ' strengths this gives the same values as the single-line assignments above, so
                ' those are overwritten with equal numbers. A strength outside 20 to 60 only shows
                ' a message, and Ec keeps whatever value it held before.
                Ec = 200.0 * (SpanInputCheck.ConcStrength(n) - 20) + 24000
            ElseIf SpanInputCheck.ConcStrength(n) > 25 And SpanInputCheck.ConcStrength(n) <= 30 Then
                Ec = 200.0 * (SpanInputCheck.ConcStrength(n) - 25) + 25000
            ElseIf SpanInputCheck.ConcStrength(n) > 30 And SpanInputCheck.ConcStrength(n) <= 40 Then
                Ec = 200.0 * (SpanInputCheck.ConcStrength(n) - 30) + 26000
            ElseIf SpanInputCheck.ConcStrength(n) > 40 And SpanInputCheck.ConcStrength(n) <= 50 Then
                Ec = 200.0 * (SpanInputCheck.ConcStrength(n) - 40) + 28000
            ElseIf SpanInputCheck.ConcStrength(n) > 50 And SpanInputCheck.ConcStrength(n) <= 60 Then
                Ec = 200.0 * (SpanInputCheck.ConcStrength(n) - 50) + 30000
            Else
                'just catch errors
                MsgBox("Concrete strength not ok")
            End If

            'Long term E of concrete
            SS = (2 * SpanInputCheck.SlabDepth(n) * 3000) / (3000 + 2 * SpanInputCheck.SlabDepth(n))

            ' Interpolates the creep factor and shrinkage strain from SS; for example, a 150 mm
            ' slab gives SS = 900000 / 3300 ≈ 272.7, so PhiCreep ≈ 3.6 - 0.00533 * 122.7 ≈ 2.95
            ' and ShrinkStrain ≈ 415 - 0.367 * 122.7 ≈ 370. An SS outside 150 to 600 only shows a
            ' message, and both arrays keep their earlier contents for this span.
            If SS >= 150 And SS < 300 Then
                PhiCreep(n) = 3.6 - 0.32 / 60 * (SS - 150)
                ShrinkStrain(n) = 415 - 22 / 60 * (SS - 150)
            ElseIf SS >= 300 And SS <= 600 Then
                PhiCreep(n) = 2.8 - 0.06 / 60 * (SS - 300)
                ShrinkStrain(n) = 360 - 24 / 60 * (SS - 300)
            Else
                MsgBox("phi for creep not within limits")
            End If

            ' Long-term modulus reduced by creep; with Ec = 25000 and PhiCreep ≈ 2.95, EcLong ≈
            ' 6330.
            EcLong = Ec / (1 + PhiCreep(n))
            ' Converts the interpolated shrinkage value into a strain; 370 becomes 0.00037.
            ShrinkStrain(n) = ShrinkStrain(n) * 0.000001

            ' Short-term modular ratio; for example, 210000 / 25000 = 8.4.
            ea = Es / Ec          'modular ratio

            'FormworkMultiplier
            If SpanInputCheck.Usage = "Normal" Then
                ' Fraction of the imposed load counted together with the permanent load in every
                ' span. The remaining 1 - x1 is added only on spans that the deflection load case
                ' marks as loaded.
                FormworkCalculations.x1 = 1 / 3
            Else
                FormworkCalculations.x1 = 1
            End If

            'Slab deflections
            NegMomSlabDefLHS(n) = 0
            ' The four slab sums for span n are rebuilt from zero at each stage by superposing the
            ' influence coefficients of every span i.
            NegMomSlabDefRHS(n) = 0
            ShearSlabDefLHS(n) = 0
            ShearSlabDefRHS(n) = 0

            ' Adds the contribution of each span i to the support moments and end shears of span
            ' n, scaled by the dead load plus x1 times the imposed load of span i.
            For i = 1 To SpanInputCheck.NoofSpans

                ' The test is on the props of span n, not span i. With props, the dead-load
                ' coefficients are used directly.
                If FormworkCalculations.NoofProps(n) > 0 Then
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                Else
                    ' Without props, each dead-load coefficient is divided by SlabDeadLoad2(i) and
                    ' multiplied by SuperDeadLoad(i), so the dead part is rescaled to that load.
                    ' This divides by zero if SlabDeadLoad2(i) is 0, which sends control to the
                    ' error handler.
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                End If

                'self weight is in superdeadload
            Next i

            'add on imposed load if 'not worst case'
            For i = 1 To SpanInputCheck.NoofSpans
                ' Adds the remaining (1 - x1) share of imposed load only from spans that SlabLoad
                ' marks with 1 in the load case LoadCaseDefImpLd(n).
                If SlabLoad(LoadCaseDefImpLd(n), i) = 1 Then 'ImposedLoad being applied
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + (1 - FormworkCalculations.x1) * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + (1 - FormworkCalculations.x1) * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + (1 - FormworkCalculations.x1) * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + (1 - FormworkCalculations.x1) * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                End If
            Next i

            'Total load immediate
            M = 0 : MSS = 0 : Mprime = 0
            ' A span with both supports of non-zero width is treated as an internal span, and its
            ' moment is taken at the point of zero shear. A zero width at either end takes the
            ' cantilever branches below.
            If SpanInputCheck.SupportWidth(n) > 0 And SpanInputCheck.SupportWidth(n + 1) > 0 Then
                ' Uniform load on span n, built the same way as the sums above. It is replaced by
                ' the superimposed dead load version when the span has no props.
                FormworkCalculations.x2 = SlabDeadLoad2(n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(n)             'Uniform load

                If FormworkCalculations.NoofProps(n) = 0 Then FormworkCalculations.x2 = SpanInputCheck.SuperDeadLoad(n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(n)
                ' The extra imposed share applies here only when span n itself is loaded in the
                ' deflection load case.
                If SlabLoad(LoadCaseDefImpLd(n), n) = 1 Then FormworkCalculations.x2 = FormworkCalculations.x2 + (1 - FormworkCalculations.x1) * SpanInputCheck.ImposedLoad(n)

                ' Distance from the left end at which shear V - w * x reaches zero; for example, a
                ' left shear of 10 under a load of 5 gives 2.
                FormworkCalculations.x3 = ShearSlabDefLHS(n) / FormworkCalculations.x2                                       'position of zero shear

                ' Moment at zero shear: MLHS + V * x - w * x^2 / 2. With V = 10, w = 5 and x = 2,
                ' this is MLHS + 20 - 10 = MLHS + 10.
                M = NegMomSlabDefLHS(n) + ShearSlabDefLHS(n) * FormworkCalculations.x3 - FormworkCalculations.x2 * FormworkCalculations.x3 * (FormworkCalculations.x3 / 2)
                ' The sign of M selects the bar layer: top bars from the BMT table for M > 0, and
                ' otherwise the span's own reinforcement with M made positive.
                If M > 0 Then                                                      'Negative moment to be taken on top bars
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d

                Else                                                                'Positive moment then use bottom or single reinforcement
                    ' Effective depth and steel area from the span input. A zero area falls back
                    ' to 1.3 times the slab depth, for example 195 for a 150 mm slab.
                    d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                    Astmin = SpanInputCheck.AstNegMidspan(n)
                    If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                End If

            ElseIf SpanInputCheck.SupportWidth(n) = 0 Then

                ' Zero width at the left support means the span is analysed on the right-hand
                ' support moment alone, with the right-hand reinforcement centre and area.
                M = NegMomSlabDefRHS(n)

                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n + 1)
                Astmin = SpanInputCheck.AstnegRHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d

                ' A negative moment here switches to the top-bar values and shows a warning.
                ' Calculation then carries on with the absolute moment.
                If M < 0 Then                                                      'Top reinforcement
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If

            ElseIf SpanInputCheck.SupportWidth(n + 1) = 0 Then

                ' Zero width at the right support uses the negated left-hand moment with the
                ' left-hand reinforcement. A negative result switches to top bars in the same way.
                M = -NegMomSlabDefLHS(n)

                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                Astmin = SpanInputCheck.AstnegLHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d

                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    kd = Astmin / 1000 / d
                    Es = 210000
                    ea = Es / Ec
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            End If

            ' Example: a 150 mm slab with top cover 15.2 gives d = 134.8 and m1 ≈ 1.113.
            m1 = SpanInputCheck.SlabDepth(n) / d
            n1 = 1
            ' The cracked search starts with the neutral axis at 0.1 d and evaluates the section
            ' moment there (MSS) and at 0.2 d (Mprime).
            A2d = 0.1 ' Assumed position of NA
            ' The search model is rebuilt from A2d at every step using Bd, then s5, then s1, then
            ' the moment. The same four lines are repeated wherever A2d changes, and they must
            ' stay identical in each copy.
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            ' The divisor goes negative for small A2d. With ea = 8.4, As = 968.8 and d = 134.8, ea
            ' * kd ≈ 0.0604, so the divisor is about -0.49 at A2d = 0.1 and -0.14 at 0.2, and
            ' becomes positive (≈ +0.009) only near 0.3.
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            ' Section moment from steel force times lever arm plus a concrete block term, divided
            ' by 10^6 to return to the units of M. Both terms use the 1000 mm width.
            MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            ' A negative steel or concrete stress marks the trial as invalid, and its moment is
            ' set to 0; in the example above, both first trials therefore give MSS = Mprime = 0.
            If s1 < 0 Or s5 < 0 Then MSS = 0
            AA = 0.1 ' Increase for A2d
            ' Second trial point, one step above the first, so that MSS and Mprime form the first
            ' pair to compare with M.
            A2d = A2d + AA
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then Mprime = 0

            ' Outer refinement loop. It ends when either bracketing moment is within 0.0001 of M,
            ' or through the Exit Do below once the step has shrunk under 0.00001 with equal
            ' positive moments.
            Do Until (System.Math.Abs(MSS - M) < 0.0001 Or System.Math.Abs(Mprime - M) < 0.0001)

                ' Walks A2d upward by AA until M lies between MSS and Mprime (falling through M
                ' with Mprime not negative, or rising through M with MSS positive), or until A2d
                ' equals exactly 1.
                While Not (MSS >= M And Mprime <= M And Mprime >= 0 Or MSS <= M And Mprime >= M And MSS > 0 Or A2d = 1)
                    ' The previous upper point becomes the new lower point before A2d advances, so
                    ' each pass evaluates only one new moment.
                    MSS = Mprime
                    A2d = A2d + AA
                    Bd = (m1 - A2d) * n1 / (1 - A2d)
                    s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                    s1 = ea * s5 * (1 - A2d) / A2d 'Steel tension Mpa
                    Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                    If s1 < 0 Or s5 < 0 Then Mprime = 0

                    ' Equal positive moments at the finest step mean further steps cannot change
                    ' the result, so the walk stops.
                    If MSS = Mprime And MSS > 0 And AA < 0.00001 Then
                        Exit While
                    End If

                    'End the very small increments process if the depth to NA is lower than wanted
                    If MSS > 0 And Mprime > 0 And (MSS > M And Mprime > MSS Or MSS < M And Mprime < MSS) Or MSS > 0 And Mprime = 0 Then
                        ' The moments moved away from M, or fell to zero after being positive. A2d
                        ' is moved back two steps (clamped to 0.001), and MSS and Mprime are
                        ' recomputed at A2d - 2AA and A2d - AA so the pair again lies before the
                        ' turn.
                        A2d = A2d - AA * 2
                        If A2d < 0 Then A2d = 0.001
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then MSS = 0
                        A2d = A2d + AA
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then Mprime = 0
                        Exit While
                    End If

                End While

                ' Same stopping test as inside the walk, repeated here so that it also ends the
                ' outer loop.
                If MSS = Mprime And MSS > 0 And AA < 0.00001 Then
                    Exit Do
                End If
                ' A2d is returned to the lower point of the bracket and Mprime is set equal to
                ' MSS. The next walk then restarts from that point with a step ten times smaller.
                A2d = A2d - AA
                Mprime = MSS
                AA = AA / 10

            Loop

            ' If the search ended with equal moments that still differ from M by more than 0.001,
            ' no cracked solution is accepted and the cracked curvature is 0.
            If MSS = Mprime And System.Math.Abs(MSS - M) > 0.001 Then
                Cracking = 0
            Else
                ' Curvature equals the concrete strain s5 / Ec divided by the neutral axis depth
                ' A2d * d.
                Cracking = s5 / Ec / d / A2d
            End If

            ' Uncracked neutral axis ratio of the transformed section, found from first moments of
            ' area about the top face and divided through by d. With m1 = 1.113 and ea * kd =
            ' 0.0604, it is (0.1207 + 1.239) / (0.1207 + 2.226) ≈ 0.58.
            A2d = (2 * ea * kd + System.Math.Pow(m1, 2)) / (2 * ea * kd + 2 * m1)
            ' Top-face stress from M, scaled by 10^6 and divided by the 1000 mm width and d^2,
            ' over the dimensionless section modulus of the uncracked section.
            s5 = M * 10 ^ 6 / 1000 / (System.Math.Pow(d, 2)) / (System.Math.Pow(m1 - A2d, 2) * m1 / 3 / A2d + ea * kd * System.Math.Pow(1 - A2d, 2) / A2d)
            ' Stress scaled from the top face to depth d by (1 - A2d) / A2d. The uncracked
            ' curvature is accepted only if this value is at most 1.
            n1 = s5 / A2d * (1 - A2d)                                           'Height of stress block
            s1 = ea * s5 * (1 - A2d) / A2d
            Bd = s5 * (m1 - A2d) / A2d
            ' As with the cracked case, curvature is the strain s5 / Ec over the neutral axis
            ' depth. It is set to 0 when the check value exceeds 1.
            If n1 <= 1 Then Curvatureminx = s5 / Ec / A2d / d Else Curvatureminx = 0

            ' Both curvatures being zero leaves no usable value for this stage. This only shows a
            ' message, and the zeros are kept and used below.
            If Cracking = 0 And Curvatureminx = 0 Then MsgBox("Error - unsatisfactory design")

            ' Stores the moment and steel area used, and the cracked curvature, or the uncracked
            ' one when the cracked result is 0.
            MTotalImm(n) = M : AstTotalImm(n) = Astmin
            SaveCurvTotalImm(n) = Cracking
            If Cracking = 0 Then SaveCurvTotalImm(n) = Curvatureminx

            'Dead Load Immediate
            NegMomSlabDefLHS(n) = 0
            NegMomSlabDefRHS(n) = 0
            ShearSlabDefLHS(n) = 0
            ShearSlabDefRHS(n) = 0

            ' Dead-load-only stage: same superposition and no-props rescaling as above, without
            ' any imposed load.
            For i = 1 To SpanInputCheck.NoofSpans
                If FormworkCalculations.NoofProps(n) > 0 Then
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n)
                    ' x2 is reassigned on each pass of the loop, but it depends only on n, so its
                    ' final value is the dead load of span n.
                    FormworkCalculations.x2 = SlabDeadLoad2(n)
                Else
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i)
                    FormworkCalculations.x2 = SpanInputCheck.SuperDeadLoad(n)
                End If
            Next i

            ' Computed before the support test, so it is also evaluated for cantilever spans,
            ' where it is not used.
            FormworkCalculations.x3 = ShearSlabDefLHS(n) / FormworkCalculations.x2

            'recalc M on deadload only for immediate deflection
            M = 0 : MSS = 0 : Mprime = 0
            ' Same moment and reinforcement selection as the total stage, now on dead load only.
            If SpanInputCheck.SupportWidth(n) > 0 And SpanInputCheck.SupportWidth(n + 1) > 0 Then
                M = NegMomSlabDefLHS(n) + ShearSlabDefLHS(n) * FormworkCalculations.x3 - FormworkCalculations.x2 * FormworkCalculations.x3 * (FormworkCalculations.x3 / 2)
                If M > 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                Else
                    d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                    Astmin = SpanInputCheck.AstNegMidspan(n)
                    If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                End If
            ElseIf SpanInputCheck.SupportWidth(n) = 0 Then
                M = NegMomSlabDefRHS(n)
                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n + 1)
                Astmin = SpanInputCheck.AstnegRHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d
                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            ElseIf SpanInputCheck.SupportWidth(n + 1) = 0 Then
                M = -NegMomSlabDefLHS(n)
                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                Astmin = SpanInputCheck.AstnegLHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d
                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            End If

            ' Cracked search repeated unchanged for the dead-load moment.
            m1 = SpanInputCheck.SlabDepth(n) / d
            n1 = 1
            A2d = 0.1
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then MSS = 0
            AA = 0.1
            A2d = A2d + AA
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then Mprime = 0

            ' Same stepped bracketing and refinement as in the total stage.
            Do Until (System.Math.Abs(MSS - M) < 0.0001 Or System.Math.Abs(Mprime - M) < 0.0001)

                While Not (MSS >= M And Mprime <= M And Mprime >= 0 Or MSS <= M And Mprime >= M And MSS > 0 Or A2d = 1)
                    MSS = Mprime
                    A2d = A2d + AA
                    Bd = (m1 - A2d) * n1 / (1 - A2d)
                    s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                    s1 = ea * s5 * (1 - A2d) / A2d
                    Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                    If s1 < 0 Or s5 < 0 Then Mprime = 0

                    If MSS = Mprime And MSS > 0 And AA < 0.00001 Then
                        Exit While
                    End If

                    If MSS > 0 And Mprime > 0 And (MSS > M And Mprime > MSS Or MSS < M And Mprime < MSS) Or MSS > 0 And Mprime = 0 Then
                        A2d = A2d - AA * 2
                        If A2d < 0 Then A2d = 0.001
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then MSS = 0
                        A2d = A2d + AA
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then Mprime = 0
                        Exit While
                    End If

                End While

                If MSS = Mprime And MSS > 0 And AA < 0.00001 Then
                    Exit Do
                End If
                A2d = A2d - AA
                Mprime = MSS
                AA = AA / 10

            Loop

            ' Cracked dead-load curvature, or 0 when no matching moment was found.
            If MSS = Mprime And System.Math.Abs(MSS - M) > 0.001 Then
                CrackingImm = 0
            Else
                CrackingImm = s5 / Ec / d / A2d
            End If

            ' Closed-form uncracked solution for the dead-load moment, as in the total stage.
            A2d = (2 * ea * kd + System.Math.Pow(m1, 2)) / (2 * ea * kd + 2 * m1)
            s5 = M * 10 ^ 6 / 1000 / (System.Math.Pow(d, 2)) / (System.Math.Pow(m1 - A2d, 2) * m1 / 3 / A2d + ea * kd * System.Math.Pow(1 - A2d, 2) / A2d)
            n1 = s5 / A2d * (1 - A2d)                                           'Height of stress block
            s1 = ea * s5 * (1 - A2d) / A2d
            Bd = s5 * (m1 - A2d) / A2d
            If n1 <= 1 Then CurvatureminxImm = s5 / Ec / A2d / d Else CurvatureminxImm = 0
            If CrackingImm = 0 And CurvatureminxImm = 0 Then MsgBox("Error - unsatisfactory")
            ' Dead-immediate results are kept separately because the immediate deflection is taken
            ' later as total minus dead.
            MDeadImm(n) = M : AstDeadImm(n) = Astmin
            SaveCurvDeadImm(n) = CrackingImm
            If CrackingImm = 0 Then SaveCurvDeadImm(n) = CurvatureminxImm

            'Dead Load Permanent
            NegMomSlabDefLHS(n) = 0
            NegMomSlabDefRHS(n) = 0
            ShearSlabDefLHS(n) = 0
            ShearSlabDefRHS(n) = 0

            ' Permanent stage: dead load plus x1 times imposed load from every span, without the
            ' extra load-case share.
            For i = 1 To SpanInputCheck.NoofSpans
                If FormworkCalculations.NoofProps(n) > 0 Then
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                    ' x2 matches the load used in the sums, including the x1 imposed share.
                    FormworkCalculations.x2 = SlabDeadLoad2(n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(n)             'Uniform load
                Else
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                    FormworkCalculations.x2 = SpanInputCheck.SuperDeadLoad(n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(n)
                End If
            Next i
            ' Zero-shear position for the permanent load.
            FormworkCalculations.x3 = ShearSlabDefLHS(n) / FormworkCalculations.x2

            'recalc M on total load
            M = 0 : MSS = 0 : Mprime = 0
            ' Same moment and reinforcement selection, now on the permanent load.
            If SpanInputCheck.SupportWidth(n) > 0 And SpanInputCheck.SupportWidth(n + 1) > 0 Then
                M = NegMomSlabDefLHS(n) + ShearSlabDefLHS(n) * FormworkCalculations.x3 - FormworkCalculations.x2 * FormworkCalculations.x3 * (FormworkCalculations.x3 / 2)
                If M > 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                Else
                    d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                    Astmin = SpanInputCheck.AstNegMidspan(n)
                    If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                End If
            ElseIf SpanInputCheck.SupportWidth(n) = 0 Then
                M = NegMomSlabDefRHS(n)
                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n + 1)
                Astmin = SpanInputCheck.AstnegRHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d
                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            ElseIf SpanInputCheck.SupportWidth(n + 1) = 0 Then
                M = -NegMomSlabDefLHS(n)
                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                Astmin = SpanInputCheck.AstnegLHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d
                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            End If

            ' Cracked search for the permanent moment, still with short-term Ec.
            m1 = SpanInputCheck.SlabDepth(n) / d
            n1 = 1
            A2d = 0.1
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then MSS = 0
            AA = 0.1
            A2d = A2d + AA
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then Mprime = 0

            ' Same stepped bracketing and refinement as above.
            Do Until (System.Math.Abs(MSS - M) < 0.0001 Or System.Math.Abs(Mprime - M) < 0.0001)
                While Not (MSS >= M And Mprime <= M And Mprime >= 0 Or MSS <= M And Mprime >= M And MSS > 0 Or A2d = 1)
                    MSS = Mprime
                    A2d = A2d + AA
                    Bd = (m1 - A2d) * n1 / (1 - A2d)
                    s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                    s1 = ea * s5 * (1 - A2d) / A2d
                    Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                    If s1 < 0 Or s5 < 0 Then Mprime = 0

                    If MSS = Mprime And MSS > 0 And AA < 0.00001 Then Exit While

                    If MSS > 0 And Mprime > 0 And (MSS > M And Mprime > MSS Or MSS < M And Mprime < MSS) Or MSS > 0 And Mprime = 0 Then
                        A2d = A2d - AA * 2
                        If A2d < 0 Then A2d = 0.001
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then MSS = 0
                        A2d = A2d + AA
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then Mprime = 0
                        Exit While
                    End If

                End While
                If MSS = Mprime And MSS > 0 And AA < 0.00001 Then
                    Exit Do
                End If
                A2d = A2d - AA
                Mprime = MSS
                AA = AA / 10
            Loop

            ' Short-term curvature under permanent load. It is subtracted later so that creep
            ' replaces, rather than adds to, the immediate part.
            If MSS = Mprime And System.Math.Abs(MSS - M) > 0.001 Then
                CrackingPermImm = 0
            Else
                CrackingPermImm = s5 / Ec / d / A2d
            End If

            A2d = (2 * ea * kd + System.Math.Pow(m1, 2)) / (2 * ea * kd + 2 * m1)
            s5 = M * 10 ^ 6 / 1000 / (System.Math.Pow(d, 2)) / (System.Math.Pow(m1 - A2d, 2) * m1 / 3 / A2d + ea * kd * System.Math.Pow(1 - A2d, 2) / A2d)
            n1 = s5 / A2d * (1 - A2d)                  'Height of stress block
            s1 = ea * s5 * (1 - A2d) / A2d
            Bd = s5 * (m1 - A2d) / A2d
            If n1 <= 1 Then CurvatureminxPermImm = s5 / Ec / A2d / d Else CurvatureminxPermImm = 0
            If CrackingPermImm = 0 And CurvatureminxPermImm = 0 Then MsgBox("Error - unsatisfactory")
            ' Stores the permanent-immediate moment and steel area, and the cracked curvature or
            ' the uncracked one when cracked is 0.
            MPermImm(n) = M : AstPermImm(n) = Astmin
            SaveCurvPermImm(n) = CrackingPermImm
            If CrackingPermImm = 0 Then SaveCurvPermImm(n) = CurvatureminxPermImm

            'Dead Load Permanent Long Term
            NegMomSlabDefLHS(n) = 0
            NegMomSlabDefRHS(n) = 0
            ShearSlabDefLHS(n) = 0
            ShearSlabDefRHS(n) = 0

            ' Long-term stage uses the same permanent load as the stage above. Only the material
            ' values change after the moment is found.
            For i = 1 To SpanInputCheck.NoofSpans
                If FormworkCalculations.NoofProps(n) > 0 Then
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                    FormworkCalculations.x2 = SlabDeadLoad2(n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(n)
                Else
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadLHS(i, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * NegativeMomentLiveLoadRHS(i, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadLHS(i, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(i, n) / SlabDeadLoad2(i) * SpanInputCheck.SuperDeadLoad(i) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(i) * ShearForceLiveLoadRHS(i, n)
                    FormworkCalculations.x2 = SpanInputCheck.SuperDeadLoad(n) + FormworkCalculations.x1 * SpanInputCheck.ImposedLoad(n)
                End If
            Next i
            ' Zero-shear position for the permanent load in the long-term stage.
            FormworkCalculations.x3 = ShearSlabDefLHS(n) / FormworkCalculations.x2

            'recalc M on total load
            M = 0 : MSS = 0 : Mprime = 0
            If SpanInputCheck.SupportWidth(n) > 0 And SpanInputCheck.SupportWidth(n + 1) > 0 Then
                M = NegMomSlabDefLHS(n) + ShearSlabDefLHS(n) * FormworkCalculations.x3 - FormworkCalculations.x2 * FormworkCalculations.x3 * (FormworkCalculations.x3 / 2)
                If M > 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astmin / 1000 / d
                Else
                    d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                    Astmin = SpanInputCheck.AstNegMidspan(n)
                    If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                    kd = Astmin / 1000 / d
                    M = System.Math.Abs(M)
                End If
            ElseIf SpanInputCheck.SupportWidth(n) = 0 Then
                M = NegMomSlabDefRHS(n)
                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n + 1)
                Astmin = SpanInputCheck.AstnegRHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d
                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    ' Uses Astminx directly; it holds the same value as Astmin just assigned.
                    kd = Astminx / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            ElseIf SpanInputCheck.SupportWidth(n + 1) = 0 Then
                M = -NegMomSlabDefLHS(n)
                d = SpanInputCheck.SlabDepth(n) - SpanInputCheck.NegReoCentre(n)
                Astmin = SpanInputCheck.AstnegLHS(n)
                If Astmin = 0 Then Astmin = 1.3 * SpanInputCheck.SlabDepth(n)
                kd = Astmin / 1000 / d
                If M < 0 Then
                    d = SpanInputCheck.SlabDepth(n) - d1
                    Astmin = Astminx
                    Es = 210000
                    ea = Es / Ec
                    kd = Astminx / 1000 / d
                    M = System.Math.Abs(M)
                    MsgBox("Pos moment in cantilever?")
                End If
            End If

            ' Effective depth ratio for the long-term cracked search.
            m1 = SpanInputCheck.SlabDepth(n) / d
            ' Lower value of n1 for the long-term cracked model, against 1 in the short-term
            ' stages.
            n1 = 0.55
            ' From here to the end of this span, Ec holds the creep-reduced modulus. The next span
            ' recomputes it from strength at the top of the loop.
            Ec = EcLong
            ' Long-term modular ratio; with Ec = 25000 and PhiCreep ≈ 2.95, ea rises from 8.4 to
            ' about 33.
            ea = Es / Ec

            ' Cracked search repeated with the long-term modulus and n1 = 0.55.
            A2d = 0.1
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then MSS = 0
            AA = 0.1
            A2d = A2d + AA
            Bd = (m1 - A2d) * n1 / (1 - A2d)
            s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
            s1 = ea * s5 * (1 - A2d) / A2d
            Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
            If s1 < 0 Or s5 < 0 Then Mprime = 0

            ' Same stepped bracketing and refinement as above.
            Do Until (System.Math.Abs(MSS - M) < 0.0001 Or System.Math.Abs(Mprime - M) < 0.0001)
                While Not (MSS >= M And Mprime <= M And Mprime >= 0 Or MSS <= M And Mprime >= M And MSS > 0 Or A2d = 1)
                    MSS = Mprime
                    A2d = A2d + AA
                    Bd = (m1 - A2d) * n1 / (1 - A2d)
                    s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                    s1 = ea * s5 * (1 - A2d) / A2d
                    Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                    If s1 < 0 Or s5 < 0 Then Mprime = 0
                    If MSS = Mprime And MSS > 0 And AA < 0.00001 Then Exit While

                    If MSS > 0 And Mprime > 0 And (MSS > M And Mprime > MSS Or MSS < M And Mprime < MSS) Or MSS > 0 And Mprime = 0 Then
                        A2d = A2d - AA * 2
                        If A2d < 0 Then A2d = 0.001
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        MSS = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then MSS = 0
                        A2d = A2d + AA
                        Bd = (m1 - A2d) * n1 / (1 - A2d)
                        s5 = (m1 - A2d) * Bd / 2 / (A2d / 2 - ea * kd * (1 - A2d) / A2d)
                        s1 = ea * s5 * (1 - A2d) / A2d
                        Mprime = (s1 * Astmin * (d - A2d * d / 3) + Bd / 2 * 1000 * (m1 * d - A2d * d) * (m1 * d * 2 / 3)) / 10 ^ 6
                        If s1 < 0 Or s5 < 0 Then Mprime = 0
                        Exit While
                    End If

                End While
                If MSS = Mprime And MSS > 0 And AA < 0.00001 Then
                    Exit Do
                End If
                A2d = A2d - AA
                AA = AA / 10
                Mprime = MSS
            Loop

            'cracked second moment of area including the deck
            Icr = 1000 / 3 * System.Math.Pow(A2d * d, 3) + ea * Astmin * System.Math.Pow(d - A2d * d, 2) + ea * Zcsmin

            ' Both long-term cracked results depend on a successful search. When none is found,
            ' creep and shrinkage curvature both fall back to the uncracked values below.
            If MSS = Mprime And System.Math.Abs(MSS - M) > 0.001 Then
                CrackingPermLongTerm = 0 : CrackingShrink = 0
            Else
                ' Long-term curvature is the creep-reduced strain s5 / Ec over the neutral axis
                ' depth.
                CrackingPermLongTerm = s5 / Ec / d / A2d
                ' Shrinkage curvature on the cracked section: the shrinkage strain times ea times
                ' the steel area times the steel's distance below the neutral axis, divided by
                ' Icr.
                CrackingShrink = ShrinkStrain(n) * ea * Astmin * d * (1 - A2d) / Icr
            End If

            ' Closed-form uncracked neutral axis with the long-term ea. The gross-section
            ' shrinkage below depends on this A2d, so this line must come first.
            A2d = (2 * ea * kd + System.Math.Pow(m1, 2)) / (2 * ea * kd + 2 * m1)
            s5 = M * 10 ^ 6 / 1000 / (System.Math.Pow(d, 2)) / (System.Math.Pow(m1 - A2d, 2) * m1 / 3 / A2d + ea * kd * System.Math.Pow(1 - A2d, 2) / A2d)
            n1 = s5 / A2d * (1 - A2d)                                           'Height of stress block
            s1 = ea * s5 * (1 - A2d) / A2d
            Bd = s5 * (m1 - A2d) / A2d
            ' Uncracked long-term curvature, or 0 when the check value n1 exceeds 1.
            If n1 <= 1 Then CurvatureminxPermLongTerm = s5 / Ec / A2d / d Else CurvatureminxPermLongTerm = 0
            ' Stores the long-term moment and steel area, and the cracked curvature or the
            ' uncracked one when cracked is 0.
            MPermLongTerm(n) = M : AstPermLongTerm(n) = Astmin
            SaveCurvPermLongTerm(n) = CrackingPermLongTerm
            If CrackingPermLongTerm = 0 Then SaveCurvPermLongTerm(n) = CurvatureminxPermLongTerm

            'Shrinkage on the gross section
            Igross = 1000 / 12 * System.Math.Pow(SpanInputCheck.SlabDepth(n), 3)
            ' Uncracked shrinkage curvature uses the gross moment of inertia, width times depth
            ' cubed over 12. For a 150 mm slab this is 1000 / 12 * 150^3 ≈ 2.81e8.
            CurvatureminxShrink = ShrinkStrain(n) * ea * Astmin * (d - A2d * d) / Igross
            SaveCurvShrinkage(n) = CrackingShrink
            ' Stores the cracked shrinkage curvature, or the uncracked one when cracked is 0.
            If CrackingShrink = 0 Then SaveCurvShrinkage(n) = CurvatureminxShrink

            ' These messages do not stop the calculation. The zeros are carried into the totals
            ' below.
            If CrackingPermLongTerm = 0 And CurvatureminxPermLongTerm = 0 Then MsgBox("Error - unsatisfactory design")
            If CrackingShrink = 0 And CurvatureminxShrink = 0 Then MsgBox("Error - unsatisfactory design")

            ea = Es / EcLong
            ' Long-term curvature is built as long-term permanent plus shrinkage, plus total
            ' immediate, minus permanent immediate. Each term uses its cracked value, or its
            ' uncracked value when the cracked value is 0.
            TotalImm = CrackingPermLongTerm + CrackingShrink
            ' Uncracked long-term curvature is substituted when the cracked value is 0.
            If CrackingPermLongTerm = 0 Then TotalImm = CurvatureminxPermLongTerm + CrackingShrink
            ' Uncracked shrinkage curvature is substituted when the cracked value is 0.
            If CrackingShrink = 0 Then TotalImm = TotalImm + CurvatureminxShrink
            ' When both long-term values exist and the uncracked one is larger, the first two
            ' terms are replaced by uncracked long-term plus uncracked shrinkage.
            If CrackingPermLongTerm <> 0 And CurvatureminxPermLongTerm <> 0 Then
                If CurvatureminxPermLongTerm > CrackingPermLongTerm Then TotalImm = CurvatureminxPermLongTerm + CurvatureminxShrink
            End If
            ' Adds the total immediate term with the same larger-of rule; for example, cracked
            ' 5e-6 with uncracked 7e-6 gives TotalImm - 5e-6 + 7e-6.
            TotalImm = TotalImm + Cracking
            If Cracking = 0 Then TotalImm = TotalImm + Curvatureminx
            If Cracking <> 0 And Curvatureminx <> 0 Then
                If Curvatureminx > Cracking Then TotalImm = TotalImm - Cracking + Curvatureminx
            End If
            ' Subtracts the permanent immediate term, again taking the uncracked value when it is
            ' larger or when the cracked value is 0.
            TotalImm = TotalImm - CrackingPermImm
            If CrackingPermImm = 0 Then TotalImm = TotalImm - CurvatureminxPermImm
            If CrackingPermImm <> 0 And CurvatureminxPermImm <> 0 Then
                If CurvatureminxPermImm > CrackingPermImm Then TotalImm = TotalImm + CrackingPermImm - CurvatureminxPermImm
            End If

            'Deflection coefficient
            If SpanInputCheck.SupportWidth(n) > 0 And SpanInputCheck.SupportWidth(n + 1) > 0 Then
                ' K uses row 3 + NoofSpans of the slab moment and shear arrays for span n. It
                ' divides the support moment difference by MLHS + V * L / 2 - w * (L / 2) * (L /
                ' 4), with the span length converted by / 1000.
                K = (-NegMomSlabLHS(3 + SpanInputCheck.NoofSpans, n) + NegMomSlabRHS(3 + SpanInputCheck.NoofSpans, n)) / (NegMomSlabLHS(3 + SpanInputCheck.NoofSpans, n) + ShearSlabLHS(3 + SpanInputCheck.NoofSpans, n) * SpanInputCheck.SpanLength(n) / 1000 / 2 - (SlabDeadLoad2(n) + SpanInputCheck.ImposedLoad(n)) * (SpanInputCheck.SpanLength(n) / 1000 / 2) * (SpanInputCheck.SpanLength(n) / 1000 / 4))
                ' Example: K = 0 gives 0.104, and K = 1 gives 0.104 * 0.9 = 0.0936.
                Deflx = 0.104 * (1 - K / 10)
            Else
                ' Used whenever either support width is 0.
                Deflx = 0.25 'propped or cantilever
            End If

            ' Total deflection is coefficient times span squared times combined curvature; for
            ' example, 0.104 * 4000^2 * 5e-6 ≈ 8.3.
            DeflectionTotal(n) = Deflx * System.Math.Pow(SpanInputCheck.SpanLength(n), 2) * TotalImm
            ' Keeps the coefficient so the same Deflx can be reused by other code.
            KLoad(n) = Deflx

            ' Immediate curvature: total immediate minus dead immediate, each with the same
            ' cracked, uncracked and larger-of rules.
            TotalImm = Cracking
            If Cracking = 0 Then TotalImm = Curvatureminx
            If Cracking <> 0 And Curvatureminx <> 0 Then
                If Curvatureminx > Cracking Then TotalImm = Curvatureminx
            End If

            ' Subtracts the dead-immediate term, using the uncracked value when the cracked value
            ' is 0, or when both exist and the uncracked one is larger.
            TotalImm = TotalImm - CrackingImm
            If CrackingImm = 0 Then TotalImm = TotalImm - CurvatureminxImm
            If CrackingImm <> 0 And CurvatureminxImm <> 0 Then
                If CurvatureminxImm > CrackingImm Then TotalImm = TotalImm + CrackingImm - CurvatureminxImm
            End If

            ' Uses the same coefficient Deflx as the total deflection.
            DeflectionImm(n) = Deflx * System.Math.Pow(SpanInputCheck.SpanLength(n), 2) * TotalImm

        Next n

        ' Leaves the Sub before the error handler label when every span has finished normally.
        Exit Sub

CalculationError:
        ' A cancel message ends quietly, without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Shows the runtime error text for any other error.
            MsgBox(ErrorToString(Err.Number))
        End If

        ' Tells the user to seek advice and that the project data will be saved.
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        ' Saves the project after any non-cancel error. Results for spans not yet processed keep
        ' their earlier contents.
        FileManagement.SaveProject()

    End Sub

End Module
