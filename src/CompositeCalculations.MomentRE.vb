' Computes reduced (redistributed) support moments, end shears, design shears and positive span
' moments for a continuous slab, then prepares and runs the deflection calculations. When
' MomRedist is 1, each hogging support moment is cut by a factor taken from a neutral-axis depth
' ratio. Pattern-load cases indexed by TRY_Renamed are then solved again for end shears and
' critical-section shears. The positive moment is searched at the PosMomPos positions that become
' available after FindMaxPosPoint is called on a sorted break list built here. All inputs and
' results are module-level arrays shared across the partial module, with TRY_Renamed as the
' load-case row.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module CompositeCalculations
#Region "Calculate Max Slab Moments Alternatively"
    ''' <summary>
    ''' Takes no parameters and returns nothing: every input and result is a module-level variable
    ''' of CompositeCalculations. Before the call, the unreduced support moments and shears for each
    ''' load case, the SlabLoad pattern table, the span geometry and the point-load tables must
    ''' already be filled, because every pass reads them by case index TRY_Renamed and span index n.
    ''' The loop variables n, Ln, TRY_Renamed, x1, x2 and x3 are not declared locally. Their last
    ''' values therefore stay visible to other routines after this one returns.
    ''' </summary>
    Sub MomentRE()
        'This subroutine calculates the required moments at the allowable points where the shear is checked
        On Error GoTo MyErrorHandler
        ' The left and right design shears at the critical section for the current case and span,
        ' kept before they are folded into the running maximum and minimum design-shear arrays.
        Dim ShearSlabRedistTemp As Single, ShearSlabRTemp As Single
        ' Effective depths to the top bars at the left and right supports of the span being
        ' reduced. They are rebuilt for each span, and for a band beam they are switched to the
        ' beam depth for the second of the two ku calculations.
        Dim ReoDepth1 As Single, ReoDepth2 As Single
        ' kutemp1 and kutemp2 are the two candidate neutral-axis depth ratios from the two
        ' quadratic solutions, and kutemp is the one kept. GammaTemp is the stress-block depth
        ' factor clamped to 0.67..0.85. etemp is fixed at 1 as the leading term of the first
        ' solution. ULSMoment1 is the moment at the position being checked in the positive-moment
        ' search.
        Dim ULSMoment1 As Double, kutemp1 As Double, kutemp2 As Double, kutemp As Double, etemp As Double, GammaTemp As Double
        ' z is the alternative shear depth used where a support carries no real hogging moment;
        ' dTemp1 and dTemp2 are the top-bar depths used otherwise.
        Dim z As Single, dTemp1 As Single, dTemp2 As Single
        ' NoofLimitsPos counts the entries of the sorted break list LimitPos and is later reused
        ' as a loop index once the count has been copied to MaxLimitsPos; TempCount walks the gaps
        ' of that list.
        Dim NoofLimitsPos As Short, TempCount As Short
        Dim LoadVariationTemp1(10) As Double, LoadVariationTemp2(10) As Double, LoadVariationTemp3(10) As Double
        ' PtNo holds the index of the first point load that acts in the current case; it decides
        ' which load seeds the sorted break list.
        Dim LoadVariationAdditional(10, 10) As Double, LoadVariationDeductions(10, 10) As Double, PtNo As Short
        ' SpanLoadNo is the span whose load is being added in the deflection sums near the end,
        ' while n is the span receiving its effect.
        Dim SpanLoadNo As Short
        ' M is the shift index used to move entries one slot up when a new position is inserted
        ' into the sorted break list.
        Dim SpanPtLoadPositions(11) As Double, SpanPtLoadValues(11) As Double, SpanPtLoadDeductions(11) As Double, SpanPtLoadAdditions(11) As Double, M As Short
        ' Flags, 1 or 0, saying whether the left (NegMomBlack1) or right (NegMomBlack2) support
        ' moment of the current span may be reduced.
        Dim NegMomBlack1 As Short, NegMomBlack2 As Short
        Dim TempStr As String

        ' Everything up to the matching End If runs only when redistribution is switched on: the
        ' ku-based reduction, the three shear passes and the positive-moment passes. The
        ' deflection and BS sections after it run whatever MomRedist holds.
        If MomRedist = 1 Then  'If Moment redistribution has been applied
            ' alpha2 must be set for every span before any ku calculation, because every x1 and x2
            ' term divides by it.
            For Sp As Integer = 1 To NoofSpans  'Alpha2 depends on the size of the concrete stress block and therefore varies with the concrete strength
                ' Linear in concrete strength, then clamped to 0.67..0.85. A strength of 32 gives
                ' 1 - 0.096 = 0.904, which is cut to 0.85. A strength of 60 gives 0.82 and is
                ' kept. A strength of 120 gives 0.64, which is raised to 0.67.
                alpha2(Sp) = 1 - 0.003 * ConcStrength(Sp)
                If alpha2(Sp) > 0.85 Then
                    alpha2(Sp) = 0.85
                End If
                If alpha2(Sp) < 0.67 Then
                    alpha2(Sp) = 0.67
                End If
            Next
            'READ IN THE FIXED NEGATIVE MOMENT
            If PointLoadExists = False Or (TryBendingShear = 1 And MaximumSaved = False) Or (TryBendingShear = 1 And NoofMovLds = 0) Then 'If there are no point loads on the span or shear is being checked in batches(because the are too many load positions to store all the shears and moments) then the moving point load cannot be accommodated within the influence line method
                'Find the ultimate moment applied at the red points in the fixed condition
                For n = 1 To NoofSpans
                    ' Both flags are cleared at the start of every span, so a permission granted
                    ' to the previous span never carries over to this one.
                    NegMomBlack1 = 0
                    NegMomBlack2 = 0
                    ' A reduction is considered only when both supports of span n have a non-zero
                    ' width. Otherwise both flags stay 0, and the else branches below copy the
                    ' unreduced moments across unchanged.
                    If SupportWidth(n) <> 0 And SupportWidth(n + 1) <> 0 Then
                        If n = 1 Then
                            NegMomBlack1 = 0
                        End If
                        If n = NoofSpans Then
                            NegMomBlack2 = 0
                        End If
                        ' The n > 1 guard keeps SupportWidth(n - 1) from reading index 0, so span
                        ' 1 never has its left moment reduced.
                        If n > 1 Then
                            ' The left moment may be reduced only if the support one further out
                            ' on the left also has width and the design moment there is negative,
                            ' which is the hogging sign at a left end throughout this routine.
                            If SupportWidth(n - 1) <> 0 And MaxSlabDesNegMomLHS(n) < 0 Then
                                NegMomBlack1 = 1
                            End If
                        End If
                        ' Mirror of the left test. SupportWidth(n + 2) is read only when n <
                        ' NoofSpans, so the highest index touched is NoofSpans + 1 and the last
                        ' span never has its right moment reduced.
                        If n < NoofSpans Then
                            ' At a right end hogging is positive, so the right design moment must
                            ' be above zero for NegMomBlack2 to be set.
                            If SupportWidth(n + 2) <> 0 And MaxSlabDesNegMomRHS(n) > 0 Then
                                NegMomBlack2 = 1
                            End If
                        End If
                    End If
                    ' The reduction block runs only for DesignStandard "AS". GammaTemp is
                    ' recomputed for each span from its own concrete strength.
                    If DesignStandard = "AS" Then
                        ' Linear in concrete strength and clamped to 0.67..0.85. A strength of 32
                        ' gives 1.05 - 0.224 = 0.826. A strength of 20 gives 0.91, which is cut to
                        ' 0.85. A strength of 60 gives 0.63, which is raised to 0.67. GammaTemp
                        ' divides both ku solutions and the x1 term.
                        GammaTemp = 1.05 - 0.007 * ConcStrength(n)
                        If GammaTemp < 0.67 Then
                            GammaTemp = 0.67
                        End If
                        If GammaTemp > 0.85 Then
                            GammaTemp = 0.85
                        End If
                        '3.2.3(c) AS 3600-2001 Allows a 30%, redistribution
                        'Use the ku value to constrain the redistribution
                        'RHP Depth is Slab Depth-NegMomCentre(as top bars are defined to be first) when there is a normal slab
                        If NegMomBlack1 = 1 Then 'Alpha2 can be found based on the strength of concrete used
                            ' Depth to the left top bars is SlabDepth less NegReoCentre(n). In the
                            ' worked example used below, SlabDepth 180 and NegReoCentre 30 give
                            ' ReoDepth1 = 150.
                            ReoDepth1 = SlabDepth(n) - NegReoCentre(n)
                            ' Negates the left design moment so that x3 is positive, scales it by
                            ' 1000000 / 1000, then divides by the depth squared. Example: a left
                            ' moment of -50 at depth 150 gives x3 = 50 * 1000 / 22500 = 2.222. x1,
                            ' x2 and x3 are shared module variables and are overwritten on every
                            ' use.
                            x3 = -MaxSlabDesNegMomLHS(n) * 1000000 / 1000 / (ReoDepth1 ^ 2)
                            ' x2 is the quantity under both square roots. With x3 = 2.222, alpha2
                            ' = 0.85 and ConcStrength = 32, it is 1.4 * 2.222 / 0.85 / 0.8 / 32 =
                            ' 3.111 / 21.76 = 0.143. A real first solution needs x2 no larger than
                            ' 1.
                            x2 = 1.4 * x3 / alpha2(n) / 0.8 / ConcStrength(n)
                            etemp = 1
                            TRY_Renamed = 1
                            ' First solution, with leading term etemp = 1: ku = (1 - sqrt(1 - x2))
                            ' / GammaTemp. The minus sign gives the smaller root. With x2 = 0.143
                            ' and GammaTemp = 0.826 this is (1 - 0.9258) / 0.826 = 0.090.
                            If etemp ^ 2 - x2 >= 0 Then
                                kutemp1 = (etemp - Sqrt(etemp ^ 2 - x2)) / GammaTemp
                            Else
                                ' A negative discriminant has no real root, so 0.5 is used. That
                                ' value is above both limits tested below, so it ends in the
                                ' warning branch unless the second solution lands in (0.2, 0.4].
                                kutemp1 = 0.5
                            End If
                            ' Leading term of the second solution. 3 / 4 is floating division in
                            ' Visual Basic, so the factor is 0.75. In the example, 0.75 * 2.222 /
                            ' 0.85 / 0.8 / 0.826 / 32 = 0.093, so x1 = 0.907.
                            x1 = 1 - 3 / 4 * x3 / alpha2(n) / 0.8 / GammaTemp / ConcStrength(n)
                            ' Second solution: (x1 - sqrt(x1² - x2)) / GammaTemp. In the example,
                            ' x1² - x2 = 0.680, its root is 0.825, and kutemp2 = (0.907 - 0.825) /
                            ' 0.826 = 0.100.
                            If x1 ^ 2 - x2 >= 0 Then
                                kutemp2 = (x1 - Sqrt(x1 ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp2 = 0.5
                            End If
                            ' The first solution is kept when it is 0.2 or less. Otherwise the
                            ' second is kept when it lies in (0.2, 0.4]. In every other case a
                            ' warning is shown and the second is still kept, so kutemp can arrive
                            ' above 0.4, or at the 0.5 fallback.
                            If kutemp1 <= 0.2 Then
                                kutemp = kutemp1
                            Else
                                If kutemp2 <= 0.4 And kutemp2 > 0.2 Then
                                    kutemp = kutemp2
                                Else
                                    TempStr = "Value of ku in negative moment region exceeds 0.4 for span " & n
                                    ' The message box is modal, so the whole calculation pauses
                                    ' until OK is pressed and then carries on with kutemp2 as the
                                    ' chosen ratio.
                                    TempStr = MsgBox(TempStr, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                    kutemp = kutemp2
                                End If
                            End If
                            ' Reduction factor by ku: at 0.2 or less it is 0.7. Between 0.2 and
                            ' 0.4 it is 1 - (0.3 - 0.75 ku), so 0.3 gives 0.925 and 0.4 gives 1.0.
                            ' Above 0.4 there is no reduction. With the example ku of 0.090, a
                            ' left design moment of -50 becomes -35.
                            If kutemp <= 0.2 Then  'Allowable moment redistribution from AS3600-2001
                                MaxSlabDesNegMomRedistLHS(n) = MaxSlabDesNegMomLHS(n) * (0.7)
                            Else
                                If kutemp <= 0.4 Then
                                    ' Worked value: ku = 0.25 gives 0.3 - 0.1875 = 0.1125, a
                                    ' factor of 0.8875, so -50 becomes -44.375. The factor rises
                                    ' linearly to 1.0 at ku = 0.4.
                                    MaxSlabDesNegMomRedistLHS(n) = (1 - (0.3 - 0.75 * kutemp)) * MaxSlabDesNegMomLHS(n)
                                Else
                                    MaxSlabDesNegMomRedistLHS(n) = MaxSlabDesNegMomLHS(n)
                                    kutemp = 0.4
                                End If
                            End If
                            ' The second ku calculation repeats the same steps for
                            ' MaxSlabNegMomLHS. That is the array whose reduced value every load
                            ' case below starts from, while the first calculation reduced the
                            ' design array used to choose the shear depth. With a band beam,
                            ' BandBeamDepth(n) replaces SlabDepth, and ReoDepth1 keeps that value
                            ' for the rest of the span.
                            If BandBeam = 1 Then
                                ReoDepth1 = BandBeamDepth(n) - NegReoCentre(n)
                            End If
                            ' Same scaling as the design moment but a different source array. The
                            ' two arrays can therefore get different ku values, and different
                            ' reduction factors, at the same support.
                            x3 = -MaxSlabNegMomLHS(n) * 1000000 / 1000 / (ReoDepth1 ^ 2)
                            x2 = 1.4 * x3 / alpha2(n) / 0.8 / ConcStrength(n)
                            etemp = 1
                            TRY_Renamed = 1
                            If etemp ^ 2 - x2 >= 0 Then
                                kutemp1 = (etemp - Sqrt(etemp ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp1 = 0.5
                            End If
                            ' Same second-solution leading term as before, now built from the x3
                            ' of MaxSlabNegMomLHS and the possibly band-beam depth.
                            x1 = 1 - 3 / 4 * x3 / alpha2(n) / 0.8 / GammaTemp / ConcStrength(n)
                            If x1 ^ 2 - x2 >= 0 Then
                                kutemp2 = (x1 - Sqrt(x1 ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp2 = 0.5
                            End If
                            ' The selection order here matches the design-moment case, including
                            ' the warning when neither solution fits, so both arrays follow
                            ' identical rules.
                            If kutemp1 <= 0.2 Then
                                kutemp = kutemp1
                            Else
                                If kutemp2 > 0.2 And kutemp2 <= 0.4 Then
                                    kutemp = kutemp2
                                Else
                                    TempStr = "Value of ku in negative moment region exceeds 0.4 for span " & n
                                    TempStr = MsgBox(TempStr, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                    kutemp = kutemp2
                                End If
                            End If
                            ' Result MaxSlabNegMomRedistLHS is copied into each load case in the
                            ' shear passes, where it may still be replaced by a smaller-magnitude
                            ' case moment.
                            If kutemp <= 0.2 Then 'Allowable moment redistribution from AS3600-2001
                                MaxSlabNegMomRedistLHS(n) = MaxSlabNegMomLHS(n) * (0.7)
                            Else
                                If kutemp <= 0.4 Then
                                    MaxSlabNegMomRedistLHS(n) = (1 - (0.3 - 0.75 * kutemp)) * MaxSlabNegMomLHS(n)
                                Else
                                    MaxSlabNegMomRedistLHS(n) = MaxSlabNegMomLHS(n)
                                    kutemp = 0.4
                                End If
                            End If
                        Else
                            ' When the left support may not be reduced, both redistributed arrays
                            ' carry the unreduced values. Later passes can then read the
                            ' redistributed arrays for every span without testing the flag again.
                            MaxSlabNegMomRedistLHS(n) = MaxSlabNegMomLHS(n)
                            MaxSlabDesNegMomRedistLHS(n) = MaxSlabDesNegMomLHS(n)
                        End If
                        ' The right support follows the same two-step procedure. The bar depth
                        ' uses NegReoCentre(n + 1), the support to the right of span n, while
                        ' alpha2, GammaTemp and ConcStrength still come from span n.
                        If NegMomBlack2 = 1 Then
                            ReoDepth2 = SlabDepth(n) - NegReoCentre(n + 1)
                            ' No negation is applied because hogging is positive at a right end. A
                            ' right design moment of 50 at depth 150 gives the same x3 = 2.222 as
                            ' the left example, and so the same ku and factor.
                            x3 = MaxSlabDesNegMomRHS(n) * 1000000 / 1000 / (ReoDepth2 ^ 2)
                            x2 = 1.4 * x3 / alpha2(n) / 0.8 / ConcStrength(n)
                            etemp = 1
                            TRY_Renamed = 1
                            If etemp ^ 2 - x2 >= 0 Then
                                kutemp1 = (etemp - Sqrt(etemp ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp1 = 0.5
                            End If
                            x1 = 1 - 3 / 4 * x3 / alpha2(n) / 0.8 / GammaTemp / ConcStrength(n)
                            If x1 ^ 2 - x2 >= 0 Then
                                kutemp2 = (x1 - Sqrt(x1 ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp2 = 0.5
                            End If
                            If kutemp1 <= 0.2 Then
                                kutemp = kutemp1
                            Else
                                If kutemp2 <= 0.4 And kutemp2 > 0.2 Then
                                    kutemp = kutemp2
                                Else
                                    TempStr = "Value of ku in negative moment region exceeds 0.4 for span " & n
                                    TempStr = MsgBox(TempStr, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                    kutemp = kutemp2
                                End If
                            End If
                            ' Same factor rule as on the left. With ku = 0.35 the factor is 1 -
                            ' (0.3 - 0.2625) = 0.9625, so a right moment of 50 becomes 48.125.
                            If kutemp <= 0.2 Then 'Allowable moment redistribution from AS3600-2001
                                MaxSlabDesNegMomRedistRHS(n) = MaxSlabDesNegMomRHS(n) * (0.7)
                            Else
                                If kutemp <= 0.4 Then
                                    MaxSlabDesNegMomRedistRHS(n) = (1 - (0.3 - 0.75 * kutemp)) * MaxSlabDesNegMomRHS(n)
                                Else
                                    MaxSlabDesNegMomRedistRHS(n) = MaxSlabDesNegMomRHS(n)
                                    kutemp = 0.4
                                End If
                            End If
                            If BandBeam = 1 Then
                                ' For a band beam the right depth uses BandBeamDepth(n + 1), the
                                ' beam at the right support, whereas the left calculation used
                                ' BandBeamDepth(n).
                                ReoDepth2 = BandBeamDepth(n + 1) - NegReoCentre(n + 1)
                            End If
                            ' Second right calculation, on MaxSlabNegMomRHS, which feeds the
                            ' per-case right moments in the shear passes.
                            x3 = MaxSlabNegMomRHS(n) * 1000000 / 1000 / (ReoDepth2 ^ 2)
                            x2 = 1.4 * x3 / alpha2(n) / 0.8 / ConcStrength(n)
                            etemp = 1
                            TRY_Renamed = 1
                            If etemp ^ 2 - x2 >= 0 Then
                                kutemp1 = (etemp - Sqrt(etemp ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp1 = 0.5
                            End If
                            x1 = 1 - 3 / 4 * x3 / alpha2(n) / 0.8 / GammaTemp / ConcStrength(n)
                            If x1 ^ 2 - x2 >= 0 Then
                                kutemp2 = (x1 - Sqrt(x1 ^ 2 - x2)) / GammaTemp
                            Else
                                kutemp2 = 0.5
                            End If
                            If kutemp1 <= 0.2 Then
                                kutemp = kutemp1
                            Else
                                If kutemp2 > 0.2 And kutemp2 <= 0.4 Then
                                    kutemp = kutemp2
                                Else
                                    TempStr = "Value of ku in negative moment region exceeds 0.4 for span " & n
                                    TempStr = MsgBox(TempStr, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                    kutemp = kutemp2
                                End If
                            End If
                            If kutemp <= 0.2 Then 'Allowable moment redistribution from AS3600-2001
                                MaxSlabNegMomRedistRHS(n) = MaxSlabNegMomRHS(n) * (0.7)
                            Else
                                If kutemp <= 0.4 Then
                                    MaxSlabNegMomRedistRHS(n) = (1 - (0.3 - 0.75 * kutemp)) * MaxSlabNegMomRHS(n)
                                Else
                                    MaxSlabNegMomRedistRHS(n) = MaxSlabNegMomRHS(n)
                                    kutemp = 0.4
                                End If
                            End If
                            ' ReoDepth2 is put back to the slab-based bar depth once the band-beam
                            ' calculation for this support is done.
                            ReoDepth2 = SlabDepth(n) - NegReoCentre(n + 1)
                        Else
                            ' An unreduced right support simply copies both arrays, matching the
                            ' left-hand else branch.
                            MaxSlabNegMomRedistRHS(n) = MaxSlabNegMomRHS(n)
                            MaxSlabDesNegMomRedistRHS(n) = MaxSlabDesNegMomRHS(n)
                        End If
                    ElseIf DesignStandard = "BS" Then  'Should not really reach this stage as no redistribution possible under BS5950 code
                        MsgBox("not done yet")
                    End If
                Next
            End If
            'Pick And Find the most critical moment generated under redistribution
            For TRY_Renamed = 1 To (3 + NoofSpans - 1) 'TRY_Renamed is a variable which is dependent on the actual value of the output(Used in diified moving load analysis)
                ' First shear pass over cases 1 to NoofSpans + 2, with dead load factored by
                ' DeadLoadFacMax; for three spans that is cases 1 to 5. Each case and span gets
                ' its own end moments, end shears and critical-section design shears, stored in
                ' the row given by TRY_Renamed.
                For n = 1 To NoofSpans
                    'Change Save Max Shear to hold the left and right maximums as the max and minimum produced by different load combinations
                    If BMT = 0.6 Then
                        ' z is picked by BMT, and each of the four accepted values subtracts its
                        ' own constant from SlabDepth. Any other BMT leaves z at the value it had
                        ' from the previous span or case.
                        z = SlabDepth(n) - 15.2
                    Else
                        If BMT = 0.75 Then
                            z = SlabDepth(n) - 15.29
                        Else
                            If BMT = 0.9 Then
                                z = SlabDepth(n) - 15.36
                            Else
                                If BMT = 1 Then
                                    z = SlabDepth(n) - 15.41
                                End If
                            End If
                        End If
                    End If
                    ' Top-bar depths at the left and right supports. They become the shear depths
                    ' whenever the support does carry a hogging moment.
                    dTemp1 = SlabDepth(n) - NegReoCentre(n)
                    dTemp2 = SlabDepth(n) - NegReoCentre(n + 1)
                    ' W1C, W2C and W3C are the line loads on the three zones of the span: 0 to
                    ' ChangeDist1, ChangeDist1 to ChangeDist2, and ChangeDist2 to SpanLength. They
                    ' are shared variables and are rebuilt for every case and span.
                    W1C = SlabDeadLoad1(n)
                    W2C = SlabDeadLoad2(n)
                    W3C = SlabDeadLoad3(n)
                    ' Pattern loading: when SlabLoad marks span n as loaded in this case, factored
                    ' imposed load is added to factored dead load; otherwise only dead load acts.
                    ' Example with dead 5, imposed 3, DeadLoadFacMax 1.2 and LiveLoadFac 1.5: a
                    ' loaded span carries 10.5 and an unloaded span 6.0.
                    If SlabLoad(TRY_Renamed, n) = 1 Then
                        W1C = W1C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                    Else
                        W1C = W1C * DeadLoadFacMax
                        W2C = W2C * DeadLoadFacMax
                        W3C = W3C * DeadLoadFacMax
                    End If
                    ' The shear work for this pass is done only under DesignStandard "AS"; other
                    ' standards leave this case's redistributed arrays as they were.
                    If DesignStandard = "AS" Then

                        'The following code will only take place if a moment redistribution factor is specified
                        If PointLoadExists = False Or TryBendingShear = 1 Then  'If there are no point loads on the span then the moving point load cannot be accommodated within the influence line method
                            'Changes have to be made and checked whether they are reasonable for the slab and if they are it will modify the moment, shear and deflection values

                            NegMomSlabRedistLHS(TRY_Renamed, n) = MaxSlabNegMomRedistLHS(n) 'Min and Max values are set the same since a zero redistribution return an ultimate moment that can be achieved with no actual redistribution factor
                            NegMomSlabRedistRHS(TRY_Renamed, n) = MaxSlabNegMomRedistRHS(n)
                            ' Each case keeps the smaller-magnitude moment at each end. The left
                            ' moment is negative, so the larger value wins; the right is positive,
                            ' so the smaller wins. Example: a reduced left moment of -35 against a
                            ' case moment of -28 keeps -28, while against -40 it keeps -35.
                            If NegMomSlabLHS(TRY_Renamed, n) > NegMomSlabRedistLHS(TRY_Renamed, n) Then
                                NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                            End If
                            If NegMomSlabRHS(TRY_Renamed, n) < NegMomSlabRedistRHS(TRY_Renamed, n) Then
                                NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                            End If
                        End If
                        'Allowable moment redistribution from AS3600-2001
                        If SupportWidth(n) > 0 And SupportWidth(n + 1) > 0 Then
                            If PointLoadExists = False Or TryBendingShear = 1 Then 'If there are no load points in the span then interpolation using influence lines can be used
                                ' If the support one further out on the left has no width, this
                                ' case's left moment falls back to the unreduced case moment. This
                                ' matches the NegMomBlack1 rule used when the reduced values were
                                ' worked out.
                                If n > 1 Then
                                    If SupportWidth(n - 1) = 0 Then
                                        NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                    End If
                                End If
                                ' Same fallback on the right: a zero-width SupportWidth(n + 2)
                                ' restores the unreduced right moment for this case.
                                If n < NoofSpans Then
                                    If SupportWidth(n + 2) = 0 Then
                                        NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                    End If
                                End If
                            End If
                            ' Left reaction of a simply supported span with three line-load zones,
                            ' plus an end-moment correction. Each zone load times the distance
                            ' from its centroid to the right end, divided by SpanLength, gives its
                            ' share. Example: SpanLength 6000, ChangeDist1 1000, ChangeDist2 5000,
                            ' all loads 10, end moments -30 and 20. The shares are 9.167 + 20 +
                            ' 0.833 = 30, minus (-10) / 6000 * 1000, giving 31.667.
                            ShearSlabRedistLHS(TRY_Renamed, n) = (W1C * ChangeDist1(n) / SpanLength(n) * (SpanLength(n) - ChangeDist1(n) / 2) / 1000 + W2C * (ChangeDist2(n) - ChangeDist1(n)) / SpanLength(n) * (SpanLength(n) - ChangeDist1(n) - (ChangeDist2(n) - ChangeDist1(n)) / 2) / 1000 + W3C * (SpanLength(n) - ChangeDist2(n)) ^ 2 / 2 / SpanLength(n) / 1000 - (NegMomSlabRedistLHS(TRY_Renamed, n) + NegMomSlabRedistRHS(TRY_Renamed, n)) / SpanLength(n) * 1000) 'Shear values recalculated using moment redistributed LHS and RHS moments
                            ' The right reaction is the total zone load less the left reaction, so
                            ' vertical equilibrium holds by construction: 60 - 31.667 = 28.333 in
                            ' the example. Point loads are added to both ends afterwards and must
                            ' not be counted here.
                            ShearSlabRedistRHS(TRY_Renamed, n) = (W1C * ChangeDist1(n) + W2C * (ChangeDist2(n) - ChangeDist1(n)) + W3C * (SpanLength(n) - ChangeDist2(n))) / 1000 - ShearSlabRedistLHS(TRY_Renamed, n)
                            'Point loads are added to the shears
                            If PointLoadExists = True Then 'Point loads have to be proceessed with the code below as well as the influence line method
                                ' Each point load is split between the ends by the lever rule: a
                                ' load at position a gives (L - a) / L to the left and a / L to
                                ' the right. Example: 20 at 1500 on a 6000 span adds 15 to the
                                ' left and 5 to the right, before the factor is applied.
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ' Dead point loads always count in full with
                                        ' DeadLoadFacMax, whatever the pattern says for the span.
                                        ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabRedistLHS(TRY_Renamed, n) + DeadLoadFacMax * PTLOnSpan(n, Ln) * ((SpanLength(n) - PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                        ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRedistRHS(TRY_Renamed, n) + DeadLoadFacMax * PTLOnSpan(n, Ln) * ((PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                    Else
                                        ' Live point loads count only when this case loads span n,
                                        ' so an unloaded span ignores them just as it ignores the
                                        ' distributed imposed load.
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                            ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabRedistLHS(TRY_Renamed, n) + LiveLoadFac * PTLOnSpan(n, Ln) * ((SpanLength(n) - PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                            ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRedistRHS(TRY_Renamed, n) + LiveLoadFac * PTLOnSpan(n, Ln) * ((PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                        End If
                                    End If
                                Next
                            End If
                            ' End-shear extremes are tracked only when there are no point loads or
                            ' TryBendingShear is 2.
                            If PointLoadExists = False Or TryBendingShear = 2 Then
                                ' The first case of a run, when StartMoving is set, seeds maximum
                                ' and minimum with its own values so results from an earlier run
                                ' cannot survive; later cases only widen the range.
                                If TRY_Renamed = 1 And StartMoving = True Then
                                    MaxSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    MaxSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    MinSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    MinSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                Else
                                    If MaxSlabShearRedistLHS(n) < ShearSlabRedistLHS(TRY_Renamed, n) Then
                                        MaxSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    End If
                                    If MaxSlabShearRedistRHS(n) < ShearSlabRedistRHS(TRY_Renamed, n) Then
                                        MaxSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    End If
                                    If MinSlabShearRedistLHS(n) > ShearSlabRedistLHS(TRY_Renamed, n) Then
                                        MinSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    End If
                                    If MinSlabShearRedistRHS(n) > ShearSlabRedistRHS(TRY_Renamed, n) Then
                                        MinSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    End If
                                End If
                            End If
                        Else
                            'This section of code may never be used as SupportWidth = 0 only takes place of the end of a continuous slab. There is no redistribution allowed for such slab as there is no fixing at the end of the slab for such a case.
                            If PointLoadExists = False Or TryBendingShear = 1 Then
                                'Min and Max values are set the same since a zero redistribution return an ultimate moment that can be acheived with no actual redistribution factor
                                NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n)
                                ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n)
                            End If
                            If PointLoadExists = False Or TryBendingShear = 2 Then
                                NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n)
                                ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n)
                            End If
                        End If
                        If PointLoadExists = False Or TryBendingShear = 2 Then 'If shear is being calculated using only 2 load combinations then use the pattern loading shears and dead load reflected shear to calculate the design shears
                            'Find the Depth needed to Calculate the Design Shear (as the reinforcement needs to be constant for the whole span, the least depth is taken as worst case)
                            dShearLHS(n) = dTemp1
                            ' The left shear depth becomes z when the reduced design moment there
                            ' is not meaningfully negative (tolerance -0.00001) and the support
                            ' has width; otherwise it stays at the bar depth dTemp1.
                            If MaxSlabDesNegMomRedistLHS(n) >= -0.00001 And SupportWidth(n) > 0 Then
                                dShearLHS(n) = z
                            End If
                            dShearRHS(n) = dTemp2
                            ' The right test uses a positive tolerance, 0.000001, because hogging
                            ' is positive at the right end; a right design moment at or below it
                            ' counts as no hogging.
                            If MaxSlabDesNegMomRedistRHS(n) <= 0.000001 And SupportWidth(n + 1) > 0 Then
                                dShearRHS(n) = z
                            End If
                            ' A band beam puts the critical section at the support face, so both
                            ' depth terms are zero. A zero-width support does the same on its
                            ' side, and that test runs last so it overrides the others.
                            If BandBeam = 1 Then 'Design Shear is taken at the face of a band beam in a slab
                                dShearLHS(n) = 0
                                dShearRHS(n) = 0
                            End If
                            If SupportWidth(n) = 0 Then
                                dShearLHS(n) = 0
                            End If
                            If SupportWidth(n + 1) = 0 Then
                                dShearRHS(n) = 0
                            End If
                            ' Design shear at the critical section: the end reaction less the
                            ' zone-1 load over half the support width and the zone-2 load over the
                            ' shear depth. Example: reaction 31.667, W1C = W2C = 10, SupportWidth
                            ' 300 and depth 150 give 31.667 - 1.5 - 1.5 = 28.667.
                            ShearSlabRedistTemp = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                            ' On the right, the half-width term uses W3C, the zone touching the
                            ' right support, while the depth term still uses W2C.
                            ShearSlabRTemp = ShearSlabRedistRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                            ' Point loads between the support centreline and the critical section
                            ' go straight into the support, so their factored value is taken off
                            ' the design shear in full.
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ' The test is strict: a load exactly at half the support
                                        ' width plus the shear depth stays in the design shear.
                                        If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                            ShearSlabRedistTemp = ShearSlabRedistTemp - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                        End If
                                        ' The right side measures the load from the right end as
                                        ' SpanLength - a and compares it with the right half-width
                                        ' plus depth.
                                        If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                            ShearSlabRTemp = ShearSlabRTemp - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                        End If
                                    Else
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                            If SlabLoad(TRY_Renamed, n) = 1 Then
                                                ' Live point loads are removed only when this case
                                                ' loads the span, matching how they were added to
                                                ' the end reactions.
                                                If PtLPosOnSpan(n, Ln) < dShearLHS(n) + SupportWidth(n) / 2 Then
                                                    ShearSlabRedistTemp = ShearSlabRedistTemp - LiveLoadFac * PTLOnSpan(n, Ln)
                                                End If
                                                If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                                    ShearSlabRTemp = ShearSlabRTemp - LiveLoadFac * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            'Save Max Shear value from dynamic load as Governing Shear force value
                            If MaxSlabDesShearRedistLHS(n) < ShearSlabRedistTemp Then
                                ' The design-shear extremes are only compared here, never seeded,
                                ' so they accumulate across all three passes starting from the
                                ' values they held when the routine was entered.
                                MaxSlabDesShearRedistLHS(n) = ShearSlabRedistTemp
                            End If
                            If MaxSlabDesShearRedistRHS(n) < ShearSlabRTemp Then
                                MaxSlabDesShearRedistRHS(n) = ShearSlabRTemp
                            End If
                            ' Minimum design shears are kept alongside the maxima so callers can
                            ' see the full range produced by the pattern cases.
                            If MinSlabDesShearRedistLHS(n) > ShearSlabRedistTemp Then
                                MinSlabDesShearRedistLHS(n) = ShearSlabRedistTemp
                            End If
                            If MinSlabDesShearRedistRHS(n) > ShearSlabRTemp Then
                                MinSlabDesShearRedistRHS(n) = ShearSlabRTemp
                            End If

                        End If
                    ElseIf DesignStandard = "BS" Then
                        MsgBox("not done yet")
                    End If
                Next
            Next

            'Load to find Unrestructed deflection
            For TRY_Renamed = (2 * NoofSpans + 11) To (2 * NoofSpans + 11) 'TRY_Renamed is a variable which is dependent on the actual value of the output(Used in diified moving load analysis)
                ' Second shear pass, for the single case 2 * NoofSpans + 11; the For loop runs
                ' exactly once. Its results go into the same per-case arrays and can widen the
                ' same extremes.
                For n = 1 To NoofSpans
                    If BMT = 0.6 Then
                        z = SlabDepth(n) - 15.2
                    Else
                        If BMT = 0.75 Then
                            z = SlabDepth(n) - 15.29
                        Else
                            If BMT = 0.9 Then
                                z = SlabDepth(n) - 15.36
                            Else
                                If BMT = 1 Then
                                    z = SlabDepth(n) - 15.41
                                End If
                            End If
                        End If
                    End If
                    dTemp1 = SlabDepth(n) - NegReoCentre(n)
                    dTemp2 = SlabDepth(n) - NegReoCentre(n + 1)
                    ' No pattern switch here: every span carries only its dead load times
                    ' DeadLoadFac, and imposed load is left out entirely.
                    W1C = SlabDeadLoad1(n) * DeadLoadFac
                    W2C = SlabDeadLoad2(n) * DeadLoadFac
                    W3C = SlabDeadLoad3(n) * DeadLoadFac

                    ' This pass also does its shear work only under DesignStandard "AS".
                    If DesignStandard = "AS" Then
                        ' Same starting rule as the first pass: the reduced moments are copied in,
                        ' and a smaller-magnitude moment from this case replaces them at either
                        ' end.
                        If PointLoadExists = False Or TryBendingShear = 1 Then 'If there are no point loads on the span then the moving point load cannot be accommodated within the influence line method
                            'Changes have to be made and checked whether they are reasonable for the slab and if they are it will modify the moment, shear and deflection values
                            NegMomSlabRedistLHS(TRY_Renamed, n) = MaxSlabNegMomRedistLHS(n)
                            NegMomSlabRedistRHS(TRY_Renamed, n) = MaxSlabNegMomRedistRHS(n)
                            If NegMomSlabLHS(TRY_Renamed, n) > NegMomSlabRedistLHS(TRY_Renamed, n) Then
                                NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                            End If
                            If NegMomSlabRHS(TRY_Renamed, n) < NegMomSlabRedistRHS(TRY_Renamed, n) Then
                                NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                            End If
                        End If
                        'Allowable moment redistribution from AS3600-2001
                        If SupportWidth(n) > 0 And SupportWidth(n + 1) > 0 Then
                            If PointLoadExists = False Or TryBendingShear = 1 Then 'If there are no load points in the span then interpolation using influence lines can be used
                                If n > 1 Then
                                    If SupportWidth(n - 1) = 0 Then
                                        NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                    End If
                                End If
                                If n < NoofSpans Then
                                    If SupportWidth(n + 2) = 0 Then
                                        NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                    End If
                                End If
                            End If
                            ' Same three-zone reaction formula, now with the dead-only loads of
                            ' this case.
                            ShearSlabRedistLHS(TRY_Renamed, n) = (W1C * ChangeDist1(n) / SpanLength(n) * (SpanLength(n) - ChangeDist1(n) / 2) / 1000 + W2C * (ChangeDist2(n) - ChangeDist1(n)) / SpanLength(n) * (SpanLength(n) - ChangeDist1(n) - (ChangeDist2(n) - ChangeDist1(n)) / 2) / 1000 + W3C * (SpanLength(n) - ChangeDist2(n)) ^ 2 / 2 / SpanLength(n) / 1000 - (NegMomSlabRedistLHS(TRY_Renamed, n) + NegMomSlabRedistRHS(TRY_Renamed, n)) / SpanLength(n) * 1000) 'Shear values recalculated using moment redistributed LHS and RHS moments
                            ShearSlabRedistRHS(TRY_Renamed, n) = (W1C * ChangeDist1(n) + W2C * (ChangeDist2(n) - ChangeDist1(n)) + W3C * (SpanLength(n) - ChangeDist2(n))) / 1000 - ShearSlabRedistLHS(TRY_Renamed, n)
                            'Point loads are added to the shears
                            If PointLoadExists = True Then 'Point loads have to be proceessed with the code below as well as the Influence line method
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ' Dead point loads use DeadLoadFac in this pass, the same
                                        ' factor as the distributed loads; live point loads add
                                        ' nothing to the reactions.
                                        ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabRedistLHS(TRY_Renamed, n) + DeadLoadFac * PTLOnSpan(n, Ln) * ((SpanLength(n) - PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                        ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRedistRHS(TRY_Renamed, n) + DeadLoadFac * PTLOnSpan(n, Ln) * ((PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                    Else
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                        End If
                                    End If
                                Next
                            End If
                            ' The extreme tracking is the same as in the first pass, so the
                            ' dead-only case can raise a maximum or lower a minimum.
                            If PointLoadExists = False Or TryBendingShear = 2 Then
                                If TRY_Renamed = 1 And StartMoving = True Then
                                    MaxSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    MaxSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    MinSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    MinSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                Else
                                    If MaxSlabShearRedistLHS(n) < ShearSlabRedistLHS(TRY_Renamed, n) Then
                                        MaxSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    End If
                                    If MaxSlabShearRedistRHS(n) < ShearSlabRedistRHS(TRY_Renamed, n) Then
                                        MaxSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    End If
                                    If MinSlabShearRedistLHS(n) > ShearSlabRedistLHS(TRY_Renamed, n) Then
                                        MinSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    End If
                                    If MinSlabShearRedistRHS(n) > ShearSlabRedistRHS(TRY_Renamed, n) Then
                                        MinSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    End If
                                End If
                            End If
                        Else
                            'This section of code may never be used as SupportWidth = 0 only takes place of the end of a continuous slab. There is no redistribution allowed for such slab as there is no fixing at the end of the slab for such a case.
                            If PointLoadExists = False Or TryBendingShear = 1 Then
                                NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n)
                                ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n)
                            End If
                            If PointLoadExists = False Or TryBendingShear = 2 Then
                                NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n)
                                ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n)
                            End If
                        End If
                        ' The critical-section depth rules are the same as in the first pass, so
                        ' the dead-only design shear is directly comparable with the pattern
                        ' cases.
                        If PointLoadExists = False Or TryBendingShear = 2 Then 'If shear is being calculated using only 2 load combinations then use the pattern loading shears and dead load reflected shear to calculate the design shears
                            'Find the Depth needed to Calculate the Design Shear (as the reinforcement needs to be constant for the whole span, the least depth is taken as worst case)
                            dShearLHS(n) = dTemp1
                            If MaxSlabDesNegMomRedistLHS(n) >= -0.00001 And SupportWidth(n) > 0 Then
                                dShearLHS(n) = z
                            End If
                            dShearRHS(n) = dTemp2
                            If MaxSlabDesNegMomRedistRHS(n) <= 0.000001 And SupportWidth(n + 1) > 0 Then
                                dShearRHS(n) = z
                            End If
                            If BandBeam = 1 Then 'Design Shear is taken at the face of a band beam in a slab
                                dShearLHS(n) = 0
                                dShearRHS(n) = 0
                            End If
                            If SupportWidth(n) = 0 Then
                                dShearLHS(n) = 0
                            End If
                            If SupportWidth(n + 1) = 0 Then
                                dShearRHS(n) = 0
                            End If
                            ' Critical-section shear for the dead-only case: reaction less the
                            ' zone-1 load over half the support width and the zone-2 load over the
                            ' shear depth.
                            ShearSlabRedistTemp = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                            ShearSlabRTemp = ShearSlabRedistRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ' Only dead point loads inside the critical distance are
                                        ' removed here, using DeadLoadFac.
                                        If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                            ShearSlabRedistTemp = ShearSlabRedistTemp - DeadLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                            ShearSlabRTemp = ShearSlabRTemp - DeadLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                    Else
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        End If
                                    End If
                                Next
                            End If

                            'Save Max Shear value from dynamic load as Governing Shear force value
                            If MaxSlabDesShearRedistLHS(n) < ShearSlabRedistTemp Then
                                MaxSlabDesShearRedistLHS(n) = ShearSlabRedistTemp
                            End If
                            If MaxSlabDesShearRedistRHS(n) < ShearSlabRTemp Then
                                MaxSlabDesShearRedistRHS(n) = ShearSlabRTemp
                            End If
                            If MinSlabDesShearRedistLHS(n) > ShearSlabRedistTemp Then
                                MinSlabDesShearRedistLHS(n) = ShearSlabRedistTemp
                            End If
                            If MinSlabDesShearRedistRHS(n) > ShearSlabRTemp Then
                                MinSlabDesShearRedistRHS(n) = ShearSlabRTemp
                            End If
                        End If
                    ElseIf DesignStandard = "BS" Then
                        MsgBox("not done yet")
                    End If
                Next
            Next

            'Load values with point load
            For TRY_Renamed = (3 + NoofSpans + 2) To (3 + NoofSpans + 1 + 3 + NoofSpans - 1) 'TRY_Renamed is a variable which is dependent on the actual value of the output(Used in moving load analysis)
                ' Third pass over cases NoofSpans + 5 to 2 * NoofSpans + 6, again NoofSpans + 2
                ' cases; for three spans that is cases 8 to 12. The distributed-load rule differs
                ' from the first pass only in using DeadLoadFacMin. This pass does not test
                ' DesignStandard.
                For n = 1 To NoofSpans
                    W1C = SlabDeadLoad1(n)
                    W2C = SlabDeadLoad2(n)
                    W3C = SlabDeadLoad3(n)
                    If SlabLoad(TRY_Renamed, n) = 1 Then
                        ' Example with dead 5, imposed 3, DeadLoadFacMin 0.9 and LiveLoadFac 1.5:
                        ' a loaded span carries 9.0 and an unloaded span 4.5.
                        W1C = W1C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                    Else
                        W1C = W1C * DeadLoadFacMin
                        W2C = W2C * DeadLoadFacMin
                        W3C = W3C * DeadLoadFacMin
                    End If
                    ' As in the first pass, the reduced moments are the starting point and the
                    ' smaller-magnitude case moment wins at each end.
                    If PointLoadExists = False Or TryBendingShear = 1 Then 'If there are no point loads on the span then the moving point load cannot be accommodated within the influence line method
                        'Changes have to be made and checked whether they are reasonable for the slab and if they are it will modify the moment, shear and deflection values
                        NegMomSlabRedistLHS(TRY_Renamed, n) = MaxSlabNegMomRedistLHS(n)
                        NegMomSlabRedistRHS(TRY_Renamed, n) = MaxSlabNegMomRedistRHS(n)
                        If NegMomSlabLHS(TRY_Renamed, n) > NegMomSlabRedistLHS(TRY_Renamed, n) Then
                            NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                        End If
                        If NegMomSlabRHS(TRY_Renamed, n) < NegMomSlabRedistRHS(TRY_Renamed, n) Then
                            NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                        End If
                    End If
                    'Allowable moment redistribution from AS3600-2001
                    If SupportWidth(n) > 0 And SupportWidth(n + 1) > 0 Then
                        If PointLoadExists = False Or TryBendingShear = 1 Then 'If there are no load points in the span then interpolation using influence lines can be used
                            If n > 1 Then
                                If SupportWidth(n - 1) = 0 Then
                                    NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                                End If
                            End If
                            If n < NoofSpans Then
                                If SupportWidth(n + 2) = 0 Then
                                    NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                                End If
                            End If
                        End If
                        ' Same three-zone reaction formula, now with loads factored by
                        ' DeadLoadFacMin.
                        ShearSlabRedistLHS(TRY_Renamed, n) = (W1C * ChangeDist1(n) / SpanLength(n) * (SpanLength(n) - ChangeDist1(n) / 2) / 1000 + W2C * (ChangeDist2(n) - ChangeDist1(n)) / SpanLength(n) * (SpanLength(n) - ChangeDist1(n) - (ChangeDist2(n) - ChangeDist1(n)) / 2) / 1000 + W3C * (SpanLength(n) - ChangeDist2(n)) ^ 2 / 2 / SpanLength(n) / 1000 - (NegMomSlabRedistLHS(TRY_Renamed, n) + NegMomSlabRedistRHS(TRY_Renamed, n)) / SpanLength(n) * 1000) 'Shear values recalculated using moment redistributed LHS and RHS moments
                        ShearSlabRedistRHS(TRY_Renamed, n) = (W1C * ChangeDist1(n) + W2C * (ChangeDist2(n) - ChangeDist1(n)) + W3C * (SpanLength(n) - ChangeDist2(n))) / 1000 - ShearSlabRedistLHS(TRY_Renamed, n)
                        'Point loads are added to the shears
                        If PointLoadExists = True Then 'Point loads have to be proceessed with the code below as well as the influence line method
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    ' Dead point loads use DeadLoadFacMin here, so every part of
                                    ' the dead load in this pass is factored at the minimum.
                                    ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabRedistLHS(TRY_Renamed, n) + DeadLoadFacMin * PTLOnSpan(n, Ln) * ((SpanLength(n) - PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                    ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRedistRHS(TRY_Renamed, n) + DeadLoadFacMin * PTLOnSpan(n, Ln) * ((PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                Else
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                        ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabRedistLHS(TRY_Renamed, n) + LiveLoadFac * PTLOnSpan(n, Ln) * ((SpanLength(n) - PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                        ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRedistRHS(TRY_Renamed, n) + LiveLoadFac * PTLOnSpan(n, Ln) * ((PtLPosOnSpan(n, Ln)) / SpanLength(n)) 'Shear values recalculated using moment redistributed LHS and RHS moments
                                    End If
                                End If
                            Next
                        End If
                        ' There is no seeding here, unlike the first pass: these cases can only
                        ' widen the extremes already built by earlier cases.
                        If PointLoadExists = False Or TryBendingShear = 2 Then
                            If MaxSlabShearRedistLHS(n) < ShearSlabRedistLHS(TRY_Renamed, n) Then
                                MaxSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                            End If
                            If MaxSlabShearRedistRHS(n) < ShearSlabRedistRHS(TRY_Renamed, n) Then
                                MaxSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                            End If
                            If MinSlabShearRedistLHS(n) > ShearSlabRedistLHS(TRY_Renamed, n) Then
                                MinSlabShearRedistLHS(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                            End If
                            If MinSlabShearRedistRHS(n) > ShearSlabRedistRHS(TRY_Renamed, n) Then
                                MinSlabShearRedistRHS(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                            End If
                        End If
                    Else
                        'This section of code may never be used as SupportWidth = 0 only takes place of the end of a continuous slab. There is no redistribution allowed for such slab as there is no fixing at the end of the slab for such a case.
                        If PointLoadExists = False Or TryBendingShear = 1 Then
                            NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                            NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                            ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n)
                            ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n)
                        End If
                        If PointLoadExists = False Or TryBendingShear = 2 Then
                            NegMomSlabRedistLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n)
                            NegMomSlabRedistRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n)
                            ShearSlabRedistLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n)
                            ShearSlabRedistRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n)
                        End If
                    End If
                    ' In this pass z and the bar depths are computed only inside this block;
                    ' nothing else in the pass reads them.
                    If PointLoadExists = False Or TryBendingShear = 2 Then 'If shear is being calculated using only 2 load combinations then use the pattern loading shears and dead load reflected shear to calculate the design shears
                        'Find the Depth needed to Calculate the Design Shear (as the reinforcement needs to be constant for the whole span, the least depth is taken as worst case)
                        If BMT = 0.6 Then
                            z = SlabDepth(n) - 15.2
                        Else
                            If BMT = 0.75 Then
                                z = SlabDepth(n) - 15.29
                            Else
                                If BMT = 0.9 Then
                                    z = SlabDepth(n) - 15.36
                                Else
                                    If BMT = 1 Then
                                        z = SlabDepth(n) - 15.41
                                    End If
                                End If
                            End If
                        End If
                        dTemp1 = SlabDepth(n) - NegReoCentre(n)
                        dTemp2 = SlabDepth(n) - NegReoCentre(n + 1)
                        dShearLHS(n) = dTemp1
                        ' Same depth choice as before: z where the reduced left design moment is
                        ' not meaningfully negative and the support has width, otherwise the bar
                        ' depth.
                        If MaxSlabDesNegMomRedistLHS(n) >= -0.00001 And SupportWidth(n) > 0 Then
                            dShearLHS(n) = z
                        End If
                        dShearRHS(n) = dTemp2
                        If MaxSlabDesNegMomRedistRHS(n) <= 0.000001 And SupportWidth(n + 1) > 0 Then
                            dShearRHS(n) = z
                        End If
                        If BandBeam = 1 Then 'Design Shear is taken at the face of a band beam in a slab
                            dShearLHS(n) = 0
                            dShearRHS(n) = 0
                        End If
                        If SupportWidth(n) = 0 Then
                            dShearLHS(n) = 0
                        End If
                        If SupportWidth(n + 1) = 0 Then
                            dShearRHS(n) = 0
                        End If
                        ' Critical-section shear with the minimum-factored loads of this case.
                        ' Point loads inside the critical distance are removed next, using
                        ' DeadLoadFacMin for dead loads.
                        ShearSlabRedistTemp = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * SupportWidth(n) / 2 / 1000 - W2C * dShearLHS(n) / 1000
                        ShearSlabRTemp = ShearSlabRedistRHS(TRY_Renamed, n) - W3C * SupportWidth(n + 1) / 2 / 1000 - W2C * dShearRHS(n) / 1000
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If PtLPosOnSpan(n, Ln) < SupportWidth(n) / 2 + dShearLHS(n) Then
                                        ShearSlabRedistTemp = ShearSlabRedistTemp - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    End If
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                        ShearSlabRTemp = ShearSlabRTemp - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                    End If
                                Else
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                        If SlabLoad(TRY_Renamed, n) = 1 Then
                                            If PtLPosOnSpan(n, Ln) < dShearLHS(n) + SupportWidth(n) / 2 Then
                                                ShearSlabRedistTemp = ShearSlabRedistTemp - LiveLoadFac * PTLOnSpan(n, Ln)
                                            End If
                                            If SpanLength(n) - PtLPosOnSpan(n, Ln) < dShearRHS(n) + SupportWidth(n + 1) / 2 Then
                                                ShearSlabRTemp = ShearSlabRTemp - LiveLoadFac * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        'Save Max Shear value from dynamic load as Governing Shear force value
                        If MaxSlabDesShearRedistLHS(n) < ShearSlabRedistTemp Then
                            MaxSlabDesShearRedistLHS(n) = ShearSlabRedistTemp
                        End If
                        If MaxSlabDesShearRedistRHS(n) < ShearSlabRTemp Then
                            MaxSlabDesShearRedistRHS(n) = ShearSlabRTemp
                        End If
                        If MinSlabDesShearRedistLHS(n) > ShearSlabRedistTemp Then
                            MinSlabDesShearRedistLHS(n) = ShearSlabRedistTemp
                        End If
                        If MinSlabDesShearRedistRHS(n) > ShearSlabRTemp Then
                            MinSlabDesShearRedistRHS(n) = ShearSlabRTemp
                        End If
                    End If
                Next
            Next

            ' Positive-moment search. It runs when there are no point loads, or in batch mode once
            ' MaximumSaved is true, which is the opposite MaximumSaved state to the one that
            ' allows the fixed moments to be read at the top. It reuses the per-case end shears
            ' and moments stored by the shear passes.
            If PointLoadExists = False Or (TryBendingShear = 1 And MaximumSaved = True) Then 'If there are no point loads on the span then the moving point load cannot be accommodated within the influence line method
                'Interpolation using influence lines can be used
                'Find the Positive Moment and other properties at the span
                For TRY_Renamed = 1 To (3 + NoofSpans - 1) 'TRY_Renamed is a variable which is dependent on the actual value of the output (Used in diified moving load analysis)
                    'This is done in spans not points
                    'Changes have to be made and checked whether they are reasonable for the slab and if they are it will modify the moment, shear and deflection values
                    For n = 1 To NoofSpans
                        ' The zone loads are rebuilt with the same maximum-factor pattern rule as
                        ' the first shear pass, so the moment line is consistent with the shears
                        ' stored for this case.
                        W1C = SlabDeadLoad1(n)
                        W2C = SlabDeadLoad2(n)
                        W3C = SlabDeadLoad3(n)
                        If SlabLoad(TRY_Renamed, n) = 1 Then
                            W1C = W1C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac
                        Else
                            W1C = W1C * DeadLoadFacMax
                            W2C = W2C * DeadLoadFacMax
                            W3C = W3C * DeadLoadFacMax
                        End If
                        ' At the first case of a run, the redistributed maximum and minimum are
                        ' seeded from the unredistributed maximum MaxSlabPosMom and its position
                        ' is saved. From then on the redistributed maximum can only stay equal to
                        ' it or rise.
                        If TRY_Renamed = 1 And StartMoving = True Then
                            MaxSlabPosMomRedist(n) = MaxSlabPosMom(n)
                            MinSlabPosMomRedist(n) = MaxSlabPosMomRedist(n)
                            NegMomLHSPosMomRedist(n) = NegMomLHSPosMom(n)
                            ShearSlabLHSPosMomRedist(n) = ShearSlabLHSPosMom(n)
                            SavePosMomMaxPointPosition()
                        End If
                        'Save the Original Shear Force than compare against the constrained redistributed hyperstatic shears
                        PosShear1 = ShearSlabRedistLHS(TRY_Renamed, n)
                        ' The PosShear values write the shear in each zone as PosShearK - WkC * x,
                        ' with x in the length unit divided by 1000. Zone-2 shear V - W1C*c1 -
                        ' W2C*(x - c1) rearranges to PosShear2 - W2C*x, so zero shear in zone k
                        ' lies at PosShearK / WkC. They are set before FindMaxPosPoint is called.
                        PosShear2 = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                        PosShear3 = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000
                        ' The sorted break list is rebuilt from empty for each case and span.
                        ' LimitPos holds positions divided by 1000, and LimitLoadValue holds the
                        ' matching factored loads.
                        NoofLimitsPos = 0
                        If PointLoadExists = True Then
                            ' PtNo becomes the index of the first point load acting in this case:
                            ' dead loads always, live loads only on a loaded span. That load seeds
                            ' the list; if none acts, the list stays empty and only the zone
                            ' boundaries are added.
                            PtNo = 1
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                    PtNo = Ln
                                    Exit For
                                End If
                            Next
                            ' Insertion sort by position. Each acting load goes to the front if it
                            ' is at or before the first entry, to the end if at or after the last,
                            ' and otherwise into the gap where it fits, shifting later entries up
                            ' one slot. Example: list 1.0, 3.0 plus a load at 2.0 becomes 1.0,
                            ' 2.0, 3.0.
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                    ' Because PtNo is the first acting load, this branch fires
                                    ' exactly once per span and resets the count to 1, starting
                                    ' the list.
                                    If Ln = 1 Or Ln = PtNo Then
                                        LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                        ' The stored value is the dead factor times the load,
                                        ' replaced by the live factor for a live load on a loaded
                                        ' span, so each entry carries its factored magnitude.
                                        LimitLoadValue(1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                            LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        NoofLimitsPos = 1
                                    Else
                                        ' A load at the same position as the first entry takes the
                                        ' front branch, so it is placed before that entry.
                                        If LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                            For M = NoofLimitsPos To 1 Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                            LimitLoadValue(1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                                LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                            End If
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            'Find Position in the Limit list
                                        Else
                                            ' A load at or beyond the current last entry is
                                            ' appended without shifting anything.
                                            If LimitPos(NoofLimitsPos) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                                LimitPos(NoofLimitsPos + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                LimitLoadValue(NoofLimitsPos + 1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                                If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                                    LimitLoadValue(NoofLimitsPos + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                                End If
                                                NoofLimitsPos = NoofLimitsPos + 1
                                            Else
                                                For TempCount = 1 To NoofLimitsPos - 1
                                                    ' The gap test uses half-open intervals
                                                    ' [LimitPos(k), LimitPos(k + 1)) and stops at the
                                                    ' first match, so each load takes exactly one slot.
                                                    If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(TempCount) And PtLPosOnSpan(n, Ln) / 1000 < (LimitPos(TempCount + 1)) Then
                                                        For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                            LimitPos(M + 1) = LimitPos(M)
                                                            LimitLoadValue(M + 1) = LimitLoadValue(M)
                                                        Next
                                                        LimitPos(TempCount + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                        LimitLoadValue(TempCount + 1) = DeadLoadFacMax * PTLOnSpan(n, Ln)
                                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                                            LimitLoadValue(TempCount + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                                        End If
                                                        NoofLimitsPos = NoofLimitsPos + 1
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        'enter the values in the list in asending distance values
                        If NoofLimitsPos = 0 Then
                            ' With no acting point loads, the list is just the two zone
                            ' boundaries. ChangeDist1 entries always carry 1000000 and ChangeDist2
                            ' entries 2000000 in LimitLoadValue, here and in every insertion
                            ' below.
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            LimitLoadValue(2) = 2000000
                            LimitPos(2) = ChangeDist2(n) / 1000
                            NoofLimitsPos = 2
                        Else
                            ' Otherwise ChangeDist1 is inserted by the same front, end or gap
                            ' rule, and ChangeDist2 after it, so the final list mixes loads and
                            ' zone boundaries in ascending order. Example: loads at 2.0 and 4.0
                            ' with boundaries 1.0 and 5.0 give 1.0, 2.0, 4.0, 5.0.
                            If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                                For M = NoofLimitsPos To 1 Step -1
                                    LimitPos(M + 1) = LimitPos(M)
                                    LimitLoadValue(M + 1) = LimitLoadValue(M)
                                Next
                                LimitPos(1) = ChangeDist1(n) / 1000
                                LimitLoadValue(1) = 1000000
                                NoofLimitsPos = NoofLimitsPos + 1
                            Else
                                If ChangeDist1(n) / 1000 >= LimitPos(NoofLimitsPos) Then
                                    LimitPos(NoofLimitsPos + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(NoofLimitsPos + 1) = 1000000
                                    NoofLimitsPos = NoofLimitsPos + 1
                                Else
                                    For TempCount = 1 To NoofLimitsPos - 1
                                        If ChangeDist1(n) / 1000 >= LimitPos(TempCount) And ChangeDist1(n) / 1000 < (LimitPos(TempCount + 1)) Then
                                            For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(TempCount + 1) = ChangeDist1(n) / 1000
                                            LimitLoadValue(TempCount + 1) = 1000000
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            ' ChangeDist2 is inserted after ChangeDist1, so when both boundaries
                            ' equal a load position the later insertion sits in front of the
                            ' earlier entries at that position.
                            If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                                For M = NoofLimitsPos To 1 Step -1
                                    LimitPos(M + 1) = LimitPos(M)
                                    LimitLoadValue(M + 1) = LimitLoadValue(M)
                                Next
                                LimitPos(1) = ChangeDist2(n) / 1000
                                LimitLoadValue(1) = 2000000
                                NoofLimitsPos = NoofLimitsPos + 1
                            Else
                                If ChangeDist2(n) / 1000 >= LimitPos(NoofLimitsPos) Then
                                    LimitPos(NoofLimitsPos + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(NoofLimitsPos + 1) = 2000000
                                    NoofLimitsPos = NoofLimitsPos + 1
                                Else
                                    For TempCount = 1 To NoofLimitsPos - 1
                                        If ChangeDist2(n) / 1000 >= LimitPos(TempCount) And ChangeDist2(n) / 1000 < (LimitPos(TempCount + 1)) Then
                                            For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(TempCount + 1) = ChangeDist2(n) / 1000
                                            LimitLoadValue(TempCount + 1) = 2000000
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        ' MaxLimitsPos keeps the entry count, and the slot just past the last
                        ' entry is set to the span length, so the list always closes at the right
                        ' end of the span.
                        MaxLimitsPos = NoofLimitsPos
                        LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000

                        ' Order matters: the list and MaxLimitsPos must be complete before this
                        ' call, and NoofMaxPoints, PosMomPos, DeductPoints and AddPointMom are
                        ' read only after it.
                        FindMaxPosPoint()
                        'Now that all the possible locations have been setup the NoofMaxPoints needs to be deducted and added at these points.
                        'Find the moment at allowable check positions with a distributed load
                        ULSMoment1 = 0
                        ' Each position from PosMomPos is placed in its zone, and the moment is
                        ' built from the left: end shear times x, minus the zone loads to the left
                        ' taken about x, plus the left end moment. DeductPoints times x is then
                        ' subtracted and AddPointMom added. If x1 falls in no zone, ULSMoment1
                        ' keeps its previous value.
                        For TempCount = 1 To NoofMaxPoints
                            x1 = PosMomPos(TempCount)
                            ' Zone 1 applies only without a band beam, and at exactly ChangeDist1
                            ' this branch wins over zone 2. Example: V 31.667, W1C 10 and a left
                            ' moment of -30 at x = 0.8 give 25.333 - 3.2 - 30 = -7.867.
                            If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                                ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * (x1) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                            Else
                                ' Zone 2: the whole zone-1 load acts at its centroid, c1 / 2, and
                                ' the zone-2 load up to x acts at its own centroid. Example with
                                ' c1 = 1.0 and x = 3.167: 100.28 - 26.67 - 23.47 - 30 = 20.14, the
                                ' same as a uniform span would give.
                                If x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                    ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                    ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                                Else
                                    ' Zone 3, again only without a band beam: the full zone-2 load
                                    ' acts at the zone-2 midpoint and the zone-3 load up to x at
                                    ' its centroid.
                                    If x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                                        ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                        ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                                    End If
                                End If
                            End If 'These signs are not changed so so that the effect of the Constant Temperature change can be accounted for
                            ' Values within 0.000001 of zero are snapped to exactly 0, so rounding
                            ' noise cannot register as a new maximum or minimum.
                            If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                ULSMoment1 = 0
                            End If
                            ' A new maximum records the case that produced it: both end shears,
                            ' both end moments and the SlabLoad flag of span n.
                            ' SavePosMomMaxPointPosition is then called every time the maximum
                            ' changes.
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            ' The minimum is updated only from these candidate positions, not from
                            ' the support or point-load checks that follow.
                            If ULSMoment1 < MinSlabPosMomRedist(n) Then
                                MinSlabPosMomRedist(n) = ULSMoment1
                            End If
                        Next
                        ' Without a band beam, the support moments themselves are compared with
                        ' the running maximum. With a band beam, the moments at ChangeDist1 and
                        ' ChangeDist2 are checked instead.
                        If BandBeam = 0 Then
                            'Before checking the RHS moment calculation needs to be done at the supports itself This is not incorporated in the section that calculates the moment at the midpoints
                            If NegMomSlabRedistLHS(TRY_Renamed, n) > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            ' The right support moment is negated because its sign convention is
                            ' opposite to the left, so both ends are compared on the same footing.
                            If -NegMomSlabRedistRHS(TRY_Renamed, n) > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = -NegMomSlabRedistRHS(TRY_Renamed, n)
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                        Else
                            'Check the Moments at LHS supports and band beam
                            x1 = ChangeDist1(n) / 1000
                            ' Moment at ChangeDist1 from the zone-1 load only. Each acting point
                            ' load to the left then subtracts its factored value times its lever
                            ' arm to x1.
                            ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * (x1) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    ' The strict test leaves out a load exactly at x1, whose lever
                                    ' arm would be zero anyway.
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                If SlabLoad(TRY_Renamed, n) = 1 Then
                                                    ULSMoment1 = ULSMoment1 - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            'Check the Moments at RHS supports and band beam
                            x1 = ChangeDist2(n) / 1000
                            ' Moment at ChangeDist2 in the zone-2 form. Any acting point load left
                            ' of ChangeDist2 is taken off in the same way.
                            ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                If SlabLoad(TRY_Renamed, n) = 1 Then
                                                    ULSMoment1 = ULSMoment1 - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            ' Same snapping of near-zero values as the candidate loop, applied
                            ' before the ChangeDist2 moment is compared.
                            If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                ULSMoment1 = 0
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                        End If
                        If PointLoadExists = True Then
                            ' Moments are also checked exactly at each point-load position, where
                            ' the moment line has a kink. NoofLimitsPos is reused as the loop
                            ' index; the list count was already copied to MaxLimitsPos.
                            For NoofLimitsPos = 1 To NoofPtloadonSpan(n)
                                'Find the moment at allowable check positions with a localised point load
                                x1 = PtLPosOnSpan(n, NoofLimitsPos) / 1000
                                ' The base moment is end shear times x plus the left end moment;
                                ' the zone loads and point loads to the left are subtracted below.
                                ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 + NegMomSlabRedistLHS(TRY_Renamed, n)

                                ' Zone bounds here are closed on the right, so a point load
                                ' exactly at ChangeDist1 uses the zone-1 form.
                                If x1 <= ChangeDist1(n) / 1000 Then
                                    ULSMoment1 = ULSMoment1 - W1C * (x1) ^ 2 / 2
                                Else
                                    If x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                        ULSMoment1 = ULSMoment1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                                    Else
                                        If x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                                            ' The zone-3 form writes the zone-2 lever arm as x
                                            ' minus the zone-2 midpoint, (ChangeDist1 +
                                            ' ChangeDist2) / 2, which equals the longer form used
                                            ' in the candidate loop.
                                            ULSMoment1 = ULSMoment1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                                        End If
                                    End If
                                End If
                                'Add Point loads
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    ' Each point load strictly left of x1 reduces the moment by
                                    ' its factored value times (x1 - a); the load at x1 itself
                                    ' adds nothing.
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                If SlabLoad(TRY_Renamed, n) = 1 Then
                                                    ULSMoment1 = ULSMoment1 - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                                If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                    ULSMoment1 = 0
                                End If
                                ' A maximum found at a point-load position records the same case
                                ' data as the candidate loop, so callers see one consistent set
                                ' whichever check found it.
                                If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                    MaxSlabPosMomRedist(n) = ULSMoment1
                                    ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                    NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                    LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                    SavePosMomMaxPointPosition()
                                End If
                            Next
                        End If
                    Next
                Next

                'Pattern Loading Analysis Is Not needed IF Mom Redist with Point loads is specified as END REACTIONS CAUSE A POINT LOAD MOMENT TO GO UP WITH CHANGE IN STIFFNESS
                For TRY_Renamed = (2 * NoofSpans + 11) To (2 * NoofSpans + 11) 'TRY_Renamed is a variable which is dependent on the actual value of the output(Used in moving load analysis)
                    ' Dead-only positive-moment pass for case 2 * NoofSpans + 11, matching the
                    ' second shear pass; the loop runs exactly once.
                    For n = 1 To NoofSpans
                        ' Every zone carries dead load times DeadLoadFac and imposed load is not
                        ' added, so the result is comparable with the dead-only shears stored
                        ' earlier.
                        W1C = SlabDeadLoad1(n) * DeadLoadFac
                        W2C = SlabDeadLoad2(n) * DeadLoadFac
                        W3C = SlabDeadLoad3(n) * DeadLoadFac
                        If SlabLoad(TRY_Renamed, n) = 1 Then
                        Else
                        End If

                        If TRY_Renamed = 1 And StartMoving = True Then
                            MaxSlabPosMomRedist(n) = MaxSlabPosMom(n)
                            MinSlabPosMomRedist(n) = MaxSlabPosMomRedist(n)
                            NegMomLHSPosMomRedist(n) = NegMomLHSPosMom(n)
                            ShearSlabLHSPosMomRedist(n) = ShearSlabLHSPosMom(n)
                            SavePosMomMaxPointPosition()
                        End If
                        'Save the Original Shear Force than compare against the constrained redistributed hyperstatic shears
                        PosShear1 = ShearSlabRedistLHS(TRY_Renamed, n)
                        ' Same zone-shear intercepts as in the first positive pass, computed from
                        ' the dead-only reaction of this case.
                        PosShear2 = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                        PosShear3 = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000
                        NoofLimitsPos = 0
                        If PointLoadExists = True Then
                            PtNo = 1
                            ' Only dead point loads act in this case, so PtNo and the break list
                            ' are built from dead loads alone.
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    PtNo = Ln
                                    Exit For
                                End If
                            Next
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If Ln = 1 Or Ln = PtNo Then
                                        LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                        ' Entries in this pass store DeadLoadFac times the load,
                                        ' matching the factor used for the distributed loads.
                                        LimitLoadValue(1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                        NoofLimitsPos = 1
                                    Else
                                        If LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                            For M = NoofLimitsPos To 1 Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                            LimitLoadValue(1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            'Find Position in the Limit list
                                        Else
                                            If LimitPos(NoofLimitsPos) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                                LimitPos(NoofLimitsPos + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                LimitLoadValue(NoofLimitsPos + 1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                                NoofLimitsPos = NoofLimitsPos + 1
                                            Else
                                                For TempCount = 1 To NoofLimitsPos - 1
                                                    If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(TempCount) And PtLPosOnSpan(n, Ln) / 1000 < (LimitPos(TempCount + 1)) Then
                                                        For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                            LimitPos(M + 1) = LimitPos(M)
                                                            LimitLoadValue(M + 1) = LimitLoadValue(M)
                                                        Next
                                                        LimitPos(TempCount + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                        LimitLoadValue(TempCount + 1) = DeadLoadFac * PTLOnSpan(n, Ln)
                                                        NoofLimitsPos = NoofLimitsPos + 1
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        'enter the values in the list in ascending distance values
                        If NoofLimitsPos = 0 Then
                            ' With no dead point loads on the span, the list again holds just the
                            ' two zone boundaries with their fixed LimitLoadValue entries.
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            LimitLoadValue(2) = 2000000
                            LimitPos(2) = ChangeDist2(n) / 1000
                            NoofLimitsPos = 2
                        Else
                            If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                                For M = NoofLimitsPos To 1 Step -1
                                    LimitPos(M + 1) = LimitPos(M)
                                    LimitLoadValue(M + 1) = LimitLoadValue(M)
                                Next
                                LimitPos(1) = ChangeDist1(n) / 1000
                                LimitLoadValue(1) = 1000000
                                NoofLimitsPos = NoofLimitsPos + 1
                            Else
                                If ChangeDist1(n) / 1000 >= LimitPos(NoofLimitsPos) Then
                                    LimitPos(NoofLimitsPos + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(NoofLimitsPos + 1) = 1000000
                                    NoofLimitsPos = NoofLimitsPos + 1
                                Else
                                    For TempCount = 1 To NoofLimitsPos - 1
                                        If ChangeDist1(n) / 1000 >= LimitPos(TempCount) And ChangeDist1(n) / 1000 < (LimitPos(TempCount + 1)) Then
                                            For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(TempCount + 1) = ChangeDist1(n) / 1000
                                            LimitLoadValue(TempCount + 1) = 1000000
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                                For M = NoofLimitsPos To 1 Step -1
                                    LimitPos(M + 1) = LimitPos(M)
                                    LimitLoadValue(M + 1) = LimitLoadValue(M)
                                Next
                                LimitPos(1) = ChangeDist2(n) / 1000
                                LimitLoadValue(1) = 2000000
                                NoofLimitsPos = NoofLimitsPos + 1
                            Else
                                If ChangeDist2(n) / 1000 >= LimitPos(NoofLimitsPos) Then
                                    LimitPos(NoofLimitsPos + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(NoofLimitsPos + 1) = 2000000
                                    NoofLimitsPos = NoofLimitsPos + 1
                                Else
                                    For TempCount = 1 To NoofLimitsPos - 1
                                        If ChangeDist2(n) / 1000 >= LimitPos(TempCount) And ChangeDist2(n) / 1000 < (LimitPos(TempCount + 1)) Then
                                            For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(TempCount + 1) = ChangeDist2(n) / 1000
                                            LimitLoadValue(TempCount + 1) = 2000000
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        ' The list is closed with the span length before FindMaxPosPoint, whose
                        ' outputs drive the candidate loop that follows.
                        MaxLimitsPos = NoofLimitsPos
                        LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000

                        FindMaxPosPoint()
                        'Now that all the possible locations have been setup the NoofMaxPoints needs to be deducted and added at these points.
                        'Find the moment at allowable check positions with a distributed load
                        ULSMoment1 = 0
                        For TempCount = 1 To NoofMaxPoints
                            x1 = PosMomPos(TempCount)
                            ' Same zone placement and moment build as the first positive pass, now
                            ' with dead-only loads.
                            If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                                ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * (x1) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                            Else
                                If x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                    ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                    ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                                Else
                                    If x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                                        ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                        ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                                    End If
                                End If
                            End If 'These signs are not changed so so that the effect of the Constant Temperature change can be accounted for
                            If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                ULSMoment1 = 0
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            If ULSMoment1 < MinSlabPosMomRedist(n) Then
                                MinSlabPosMomRedist(n) = ULSMoment1
                            End If
                        Next
                        ' Support checks as before: the left moment directly, the right negated,
                        ' or the ChangeDist1 and ChangeDist2 moments when a band beam is present.
                        If BandBeam = 0 Then
                            'Before checking the RHS moment calculation needs to be done at the supports itself This is not incorporated in the section that calculates the moment at the midpoints
                            If NegMomSlabRedistLHS(TRY_Renamed, n) > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            If -NegMomSlabRedistRHS(TRY_Renamed, n) > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = -NegMomSlabRedistRHS(TRY_Renamed, n)
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                        Else
                            'Check the Moments at LHS supports and band beam
                            x1 = ChangeDist1(n) / 1000
                            ' Band-beam moment at ChangeDist1 from the dead-only zone-1 load; only
                            ' dead point loads to the left are subtracted, using DeadLoadFac.
                            ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * (x1) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            'Check the Moments at RHS supports and band beam
                            x1 = ChangeDist2(n) / 1000
                            ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then

                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                ULSMoment1 = 0
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                        End If
                        ' Point-load positions are checked as in the first positive pass, with
                        ' only dead point loads reducing the moment.
                        If PointLoadExists = True Then
                            For NoofLimitsPos = 1 To NoofPtloadonSpan(n)
                                'Find the moment at allowable check positions with a localised point load
                                x1 = PtLPosOnSpan(n, NoofLimitsPos) / 1000
                                ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 + NegMomSlabRedistLHS(TRY_Renamed, n)

                                If x1 <= ChangeDist1(n) / 1000 Then
                                    ULSMoment1 = ULSMoment1 - W1C * (x1) ^ 2 / 2
                                Else
                                    If x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                        ULSMoment1 = ULSMoment1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                                    Else
                                        If x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                                            ULSMoment1 = ULSMoment1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                                        End If
                                    End If
                                End If
                                'Add Point Loads
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ' Dead point loads left of x1 use DeadLoadFac here;
                                            ' live point loads do not change the moment in this
                                            ' pass.
                                            ULSMoment1 = ULSMoment1 - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                            End If
                                        End If
                                    End If
                                Next
                                If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                    ULSMoment1 = 0
                                End If
                                If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                    MaxSlabPosMomRedist(n) = ULSMoment1
                                    ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                    NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                    LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                    SavePosMomMaxPointPosition()
                                End If
                            Next
                        End If
                    Next
                Next


                'Load values with point loads
                For TRY_Renamed = (3 + NoofSpans + 2) To (3 + NoofSpans + 1 + 3 + NoofSpans - 1) 'TRY_Renamed is a variable which is dependent on the actual value of the output(Used in moving load analysis)
                    ' Minimum-dead-factor positive pass over the same case range as the third
                    ' shear pass. Nothing is seeded here, so its cases only raise the maximum or
                    ' lower the minimum already held.
                    For n = 1 To NoofSpans
                        ' Zone loads use DeadLoadFacMin plus factored imposed load on loaded
                        ' spans, matching the loads that produced this case's stored shears.
                        W1C = SlabDeadLoad1(n)
                        W2C = SlabDeadLoad2(n)
                        W3C = SlabDeadLoad3(n)
                        If SlabLoad(TRY_Renamed, n) = 1 Then
                            W1C = W1C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C * DeadLoadFacMin + ImposedLoad(n) * LiveLoadFac
                        Else
                            W1C = W1C * DeadLoadFacMin
                            W2C = W2C * DeadLoadFacMin
                            W3C = W3C * DeadLoadFacMin
                        End If
                        ' The zone-shear intercepts are rebuilt from this case's reaction and the
                        ' minimum-factored loads before FindMaxPosPoint is called.
                        PosShear1 = ShearSlabRedistLHS(TRY_Renamed, n)
                        PosShear2 = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 + W2C * ChangeDist1(n) / 1000
                        PosShear3 = ShearSlabRedistLHS(TRY_Renamed, n) - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) + W3C * ChangeDist2(n) / 1000
                        NoofLimitsPos = 0
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                ' The first acting load is chosen by the same rule as the first
                                ' positive pass: dead loads, or live loads on a loaded span.
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                    PtNo = Ln
                                    Exit For
                                End If
                            Next
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If LoadClass(PtLdNo(n, Ln)) = "Dead" Or (LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1) Then
                                    If Ln = 1 Or Ln = PtNo Then
                                        LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                        ' Entries in this pass store DeadLoadFacMin times dead
                                        ' loads, or LiveLoadFac times live loads on a loaded span.
                                        LimitLoadValue(1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                            LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                        End If
                                        NoofLimitsPos = 1
                                    Else
                                        If LimitPos(1) >= PtLPosOnSpan(n, Ln) / 1000 Then
                                            For M = NoofLimitsPos To 1 Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(1) = PtLPosOnSpan(n, Ln) / 1000
                                            LimitLoadValue(1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                                LimitLoadValue(1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                            End If
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            'Find Position in the Limit list
                                        Else
                                            If LimitPos(NoofLimitsPos) <= PtLPosOnSpan(n, Ln) / 1000 Then
                                                LimitPos(NoofLimitsPos + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                LimitLoadValue(NoofLimitsPos + 1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                                If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                                    LimitLoadValue(NoofLimitsPos + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                                End If
                                                NoofLimitsPos = NoofLimitsPos + 1
                                            Else
                                                For TempCount = 1 To NoofLimitsPos - 1
                                                    If PtLPosOnSpan(n, Ln) / 1000 >= LimitPos(TempCount) And PtLPosOnSpan(n, Ln) / 1000 < (LimitPos(TempCount + 1)) Then
                                                        For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                            LimitPos(M + 1) = LimitPos(M)
                                                            LimitLoadValue(M + 1) = LimitLoadValue(M)
                                                        Next
                                                        LimitPos(TempCount + 1) = PtLPosOnSpan(n, Ln) / 1000
                                                        LimitLoadValue(TempCount + 1) = DeadLoadFacMin * PTLOnSpan(n, Ln)
                                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TRY_Renamed, n) = 1 Then
                                                            LimitLoadValue(TempCount + 1) = LiveLoadFac * PTLOnSpan(n, Ln)
                                                        End If
                                                        NoofLimitsPos = NoofLimitsPos + 1
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        'enter the values in the list in ascending distance values
                        If NoofLimitsPos = 0 Then
                            LimitPos(1) = ChangeDist1(n) / 1000
                            LimitLoadValue(1) = 1000000
                            LimitLoadValue(2) = 2000000
                            LimitPos(2) = ChangeDist2(n) / 1000
                            NoofLimitsPos = 2
                        Else
                            If ChangeDist1(n) / 1000 <= LimitPos(1) Then
                                For M = NoofLimitsPos To 1 Step -1
                                    LimitPos(M + 1) = LimitPos(M)
                                    LimitLoadValue(M + 1) = LimitLoadValue(M)
                                Next
                                LimitPos(1) = ChangeDist1(n) / 1000
                                LimitLoadValue(1) = 1000000
                                NoofLimitsPos = NoofLimitsPos + 1
                            Else
                                If ChangeDist1(n) / 1000 >= LimitPos(NoofLimitsPos) Then
                                    LimitPos(NoofLimitsPos + 1) = ChangeDist1(n) / 1000
                                    LimitLoadValue(NoofLimitsPos + 1) = 1000000
                                    NoofLimitsPos = NoofLimitsPos + 1
                                Else
                                    For TempCount = 1 To NoofLimitsPos - 1
                                        If ChangeDist1(n) / 1000 >= LimitPos(TempCount) And ChangeDist1(n) / 1000 < (LimitPos(TempCount + 1)) Then
                                            For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(TempCount + 1) = ChangeDist1(n) / 1000
                                            LimitLoadValue(TempCount + 1) = 1000000
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            If ChangeDist2(n) / 1000 <= LimitPos(1) Then
                                For M = NoofLimitsPos To 1 Step -1
                                    LimitPos(M + 1) = LimitPos(M)
                                    LimitLoadValue(M + 1) = LimitLoadValue(M)
                                Next
                                LimitPos(1) = ChangeDist2(n) / 1000
                                LimitLoadValue(1) = 2000000
                                NoofLimitsPos = NoofLimitsPos + 1
                            Else
                                If ChangeDist2(n) / 1000 >= LimitPos(NoofLimitsPos) Then
                                    LimitPos(NoofLimitsPos + 1) = ChangeDist2(n) / 1000
                                    LimitLoadValue(NoofLimitsPos + 1) = 2000000
                                    NoofLimitsPos = NoofLimitsPos + 1
                                Else
                                    For TempCount = 1 To NoofLimitsPos - 1
                                        If ChangeDist2(n) / 1000 >= LimitPos(TempCount) And ChangeDist2(n) / 1000 < (LimitPos(TempCount + 1)) Then
                                            For M = NoofLimitsPos To (TempCount + 1) Step -1
                                                LimitPos(M + 1) = LimitPos(M)
                                                LimitLoadValue(M + 1) = LimitLoadValue(M)
                                            Next
                                            LimitPos(TempCount + 1) = ChangeDist2(n) / 1000
                                            LimitLoadValue(TempCount + 1) = 2000000
                                            NoofLimitsPos = NoofLimitsPos + 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        MaxLimitsPos = NoofLimitsPos
                        LimitPos(MaxLimitsPos + 1) = SpanLength(n) / 1000

                        ' Called only after the list has been closed with the span length, as in
                        ' the other passes.
                        FindMaxPosPoint()
                        'Now that all the possible locations have been setup the NoofMaxPoints needs to be deducted and added at these points.
                        'Find the moment at allowable check positions with a distributed load
                        For TempCount = 1 To NoofMaxPoints
                            ' Same zone placement and moment build as before, with the
                            ' minimum-factored loads of this case.
                            x1 = PosMomPos(TempCount)
                            If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 And BandBeam = 0 Then
                                ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * (x1) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                            Else
                                If x1 >= ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                    ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                    ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                                Else
                                    If x1 >= ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 And BandBeam = 0 Then
                                        ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                                        ULSMoment1 = ULSMoment1 - DeductPoints(TempCount) * x1 + AddPointMom(TempCount) 'Point loads are added to the moment
                                    End If
                                End If
                            End If 'These signs are not changed so so that the effect of the Constant Temperature change can be accounted for
                            If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                ULSMoment1 = 0
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            If ULSMoment1 < MinSlabPosMomRedist(n) Then
                                MinSlabPosMomRedist(n) = ULSMoment1
                            End If
                        Next
                        ' Support and band-beam checks follow the same rules as the other two
                        ' positive passes.
                        If BandBeam = 0 Then
                            'Before checking the RHS moment calculation needs to be done at the supports itself This is not incorporated in the section that calculates the moment at the midpoints
                            If NegMomSlabRedistLHS(TRY_Renamed, n) > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            If -NegMomSlabRedistRHS(TRY_Renamed, n) > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = -NegMomSlabRedistRHS(TRY_Renamed, n)
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                        Else
                            'Check the Moments at LHS supports and band beam
                            x1 = ChangeDist1(n) / 1000
                            ' Band-beam moment at ChangeDist1. Point loads to the left subtract
                            ' DeadLoadFacMin for dead loads, and LiveLoadFac for live loads only
                            ' on a loaded span.
                            ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * (x1) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFacMin * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                If SlabLoad(TRY_Renamed, n) = 1 Then
                                                    ULSMoment1 = ULSMoment1 - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                            'Check the Moments at RHS supports and band beam
                            x1 = ChangeDist2(n) / 1000
                            ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2 + NegMomSlabRedistLHS(TRY_Renamed, n)
                            If PointLoadExists = True Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFacMin * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                If SlabLoad(TRY_Renamed, n) = 1 Then
                                                    ULSMoment1 = ULSMoment1 - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                ULSMoment1 = 0
                            End If
                            If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                MaxSlabPosMomRedist(n) = ULSMoment1
                                ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                SavePosMomMaxPointPosition()
                            End If
                        End If
                        If PointLoadExists = True Then
                            ' Point-load positions are checked again with this pass's factors, so
                            ' a kink under a point load can still set the maximum.
                            For NoofLimitsPos = 1 To NoofPtloadonSpan(n)
                                'Find the moment at allowable check positions with a localised point load
                                x1 = PtLPosOnSpan(n, NoofLimitsPos) / 1000
                                ULSMoment1 = ShearSlabRedistLHS(TRY_Renamed, n) * x1 + NegMomSlabRedistLHS(TRY_Renamed, n)

                                If x1 <= ChangeDist1(n) / 1000 Then
                                    ULSMoment1 = ULSMoment1 - W1C * (x1) ^ 2 / 2
                                Else
                                    If x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
                                        ULSMoment1 = ULSMoment1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2
                                    Else
                                        If x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
                                            ULSMoment1 = ULSMoment1 - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - (ChangeDist2(n) / 1000 + ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2
                                        End If
                                    End If
                                End If
                                'Add point loads
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ULSMoment1 = ULSMoment1 - DeadLoadFacMin * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                        Else
                                            If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                                If SlabLoad(TRY_Renamed, n) = 1 Then
                                                    ULSMoment1 = ULSMoment1 - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                                If ULSMoment1 < 0.000001 And ULSMoment1 > -0.000001 Then
                                    ULSMoment1 = 0
                                End If
                                If ULSMoment1 > MaxSlabPosMomRedist(n) Then
                                    MaxSlabPosMomRedist(n) = ULSMoment1
                                    ShearSlabLHSPosMomRedist(n) = ShearSlabRedistLHS(TRY_Renamed, n)
                                    ShearSlabRHSPosMomRedist(n) = ShearSlabRedistRHS(TRY_Renamed, n)
                                    NegMomLHSPosMomRedist(n) = NegMomSlabRedistLHS(TRY_Renamed, n)
                                    NegMomRHSPosMomRedist(n) = NegMomSlabRedistRHS(TRY_Renamed, n)
                                    LoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                                    SavePosMomMaxPointPosition()
                                End If
                            Next
                        End If
                    Next
                Next

            End If
        End If
        ' Deflection inputs are prepared whether or not redistribution ran, but only when point
        ' loads are absent or TryBendingShear is 1.
        If PointLoadExists = False Or TryBendingShear = 1 Then
            'Calculate unrestrained deflection
            TRY_Renamed = 3 + NoofSpans 'This is all the self weight
            ' Under "AS" the deflection load depends on SlabDefCriterion, and the multipliers kcs,
            ' ShortTermFac and LongTermFac are taken per span.
            If DesignStandard = "AS" Then
                For n = 1 To NoofSpans
                    'Suitable for cracked condition
                    If SlabDefCriterion(n) = "Total" Then 'Calculated deflection for total deflections should take into account final, final condition.
                        ' For "Total", dead load is multiplied by 1 + kcs and imposed load by
                        ' ShortTermFac + kcs * LongTermFac. Example: kcs 2, ShortTermFac 0.7,
                        ' LongTermFac 0.4, dead 5 and imposed 3 give 15 + 4.5 = 19.5.
                        FdefSlab1(n) = (1 + kcs(n)) * SlabDeadLoad1(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab2(n) = (1 + kcs(n)) * SlabDeadLoad2(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab3(n) = (1 + kcs(n)) * SlabDeadLoad3(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                    Else 'Calculated deflection for incremental deflections should take only initial deflections into account
                        ' Any other criterion drops the 1 on dead load: with the same numbers the
                        ' result is 10 + 4.5 = 14.5. The imposed part is identical in both
                        ' branches.
                        FdefSlab1(n) = kcs(n) * SlabDeadLoad1(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab2(n) = kcs(n) * SlabDeadLoad2(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab3(n) = kcs(n) * SlabDeadLoad3(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                    End If
                Next
            Else
                ' For other standards the deflection load is plain dead plus imposed for each
                ' zone.
                For n = 1 To NoofSpans
                    FdefSlab1(n) = SlabDeadLoad1(n) + ImposedLoad(n)
                    FdefSlab2(n) = SlabDeadLoad2(n) + ImposedLoad(n)
                    FdefSlab3(n) = SlabDeadLoad3(n) + ImposedLoad(n)
                    ' Only this branch records the load case, NoofSpans + 3, and copies the
                    ' middle-zone load FdefSlab2 into SlabLoadDef; the "AS" branch leaves those
                    ' two arrays as they were.
                    LoadCaseDef(n) = TRY_Renamed
                    SlabLoadDef(n) = FdefSlab2(n)
                Next
            End If
            ' TRY_Renamed must hold NoofSpans + 3 when CalcSlabDef runs.
            TRY_Renamed = 3 + NoofSpans
            CalcSlabDef()
        End If

        'Calculation of predistribution moments(when deflections are calculated for braced base metal based on pretension concrete only)
        If DesignStandard = "BS" Then 'As BS 5950 has base metal unpropped until testing is complete the live load is removed
            ' BS-only deflection sequence: imposed-load deflection first, then two runs over every
            ' pattern, then a combined case. Each run clears the Def arrays first, so no totals
            ' carry over from the run before.
            TRY_Renamed = 3 + NoofSpans + 1 'Calculate the deflection for the total dead load
            For n = 1 To NoofSpans
                'Suitable for cracked condition
                FdefSlab1(n) = ImposedLoad(n) 'Calculated deflection for incremental deflections should take only initial deflections into account
                ' Only imposed load is used, uniform over all three zones, and case NoofSpans + 4
                ' is recorded for every span before CalcSlabDefImpLd.
                FdefSlab2(n) = ImposedLoad(n)
                FdefSlab3(n) = ImposedLoad(n)
                TRY_Renamed = 3 + NoofSpans + 1
                LoadCaseDefImpLd(n) = TRY_Renamed
            Next
            'Now the Imposed load results can be calculated and added
            CalcSlabDefImpLd()

            ' First pattern run, over patterns 1 to NoofSpans + 2 with MaxImpLoadDef 0. Each
            ' span's totals are rebuilt from zero for every pattern before CalcSlabDefBSPattern is
            ' called.
            For PatternNo = 1 To (3 + NoofSpans - 1) 'Calculates the effect of Imposed loads in patterns.
                'Get the Imposed LoadX values(deduct the dead load effects)
                For n = 1 To NoofSpans
                    ' Moments, shears and SlabLoadDef are cleared for every span, so each pattern
                    ' starts from zero.
                    NegMomSlabDefLHS(n) = 0
                    NegMomSlabDefRHS(n) = 0
                    ShearSlabDefLHS(n) = 0
                    ShearSlabDefRHS(n) = 0
                    SlabLoadDef(n) = 0
                Next
                ' Dead load acts on every span in every pattern. The outer loop adds the effect of
                ' load on span SpanLoadNo to each span n.
                For SpanLoadNo = 1 To NoofSpans
                    SlabLoadDef(SpanLoadNo) = SlabDeadLoad2(SpanLoadNo)
                    For n = 1 To NoofSpans
                        ' The dead-load tables are added as stored, while the live-load tables
                        ' below are multiplied by ImposedLoad.
                        NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(SpanLoadNo, n)
                        NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(SpanLoadNo, n)
                        ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(SpanLoadNo, n)
                        ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(SpanLoadNo, n)
                    Next
                Next
                ' Imposed load is added only on spans that this pattern loads.
                For SpanLoadNo = 1 To NoofSpans
                    If SlabLoad(PatternNo, SpanLoadNo) = 1 Then
                        ' Example with two spans, pattern loading span 1 only, dead 4 and imposed
                        ' 3: SlabLoadDef becomes 7 on span 1 and 4 on span 2.
                        SlabLoadDef(SpanLoadNo) = SlabLoadDef(SpanLoadNo) + ImposedLoad(SpanLoadNo)
                    End If
                    For n = 1 To NoofSpans
                        If SlabLoad(PatternNo, SpanLoadNo) = 1 Then
                            ' Each loaded span adds ImposedLoad times its live-load influence to
                            ' the totals of every span n, so an unloaded span still picks up
                            ' effects from loaded neighbours.
                            NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + ImposedLoad(SpanLoadNo) * NegativeMomentLiveLoadLHS(SpanLoadNo, n)
                            NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + ImposedLoad(SpanLoadNo) * NegativeMomentLiveLoadRHS(SpanLoadNo, n)
                            ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ImposedLoad(SpanLoadNo) * ShearForceLiveLoadLHS(SpanLoadNo, n)
                            ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ImposedLoad(SpanLoadNo) * ShearForceLiveLoadRHS(SpanLoadNo, n)
                        End If
                    Next
                Next
                MaxImpLoadDef = 0 'Indicates that it is pattern loading not full ImposedLoads
                CalcSlabDefBSPattern()
            Next
            ' Second pattern run, over the same patterns with MaxImpLoadDef set to 1.
            For PatternNo = 1 To (3 + NoofSpans - 1) 'Calculates the effect of Imposed loads in patterns.
                'Get the Imposed LoadX values(deduct the dead load effects)
                For n = 1 To NoofSpans
                    NegMomSlabDefLHS(n) = 0
                    NegMomSlabDefRHS(n) = 0
                    ShearSlabDefLHS(n) = 0
                    ShearSlabDefRHS(n) = 0
                    SlabLoadDef(n) = 0
                Next
                For SpanLoadNo = 1 To NoofSpans
                    ' In this run the starting SlabLoadDef and every dead-load term are divided by
                    ' 1000000, while the imposed terms below are added at full size.
                    SlabLoadDef(SpanLoadNo) = SlabDeadLoad2(SpanLoadNo) / 1000000
                    For n = 1 To NoofSpans
                        NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(SpanLoadNo, n) / 1000000
                        NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(SpanLoadNo, n) / 1000000
                        ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(SpanLoadNo, n) / 1000000
                        ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(SpanLoadNo, n) / 1000000
                    Next
                Next
                For SpanLoadNo = 1 To NoofSpans
                    If SlabLoad(PatternNo, SpanLoadNo) = 1 Then
                        ' Imposed load is added on loaded spans exactly as in the first run, so
                        ' the two runs differ only in the dead-load scaling and MaxImpLoadDef.
                        SlabLoadDef(SpanLoadNo) = SlabLoadDef(SpanLoadNo) + ImposedLoad(SpanLoadNo)
                    End If
                    For n = 1 To NoofSpans
                        If SlabLoad(PatternNo, SpanLoadNo) = 1 Then
                            NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + ImposedLoad(SpanLoadNo) * NegativeMomentLiveLoadLHS(SpanLoadNo, n)
                            NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + ImposedLoad(SpanLoadNo) * NegativeMomentLiveLoadRHS(SpanLoadNo, n)
                            ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ImposedLoad(SpanLoadNo) * ShearForceLiveLoadLHS(SpanLoadNo, n)
                            ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ImposedLoad(SpanLoadNo) * ShearForceLiveLoadRHS(SpanLoadNo, n)
                        End If
                    Next
                Next
                MaxImpLoadDef = 1 'Indicates that it is if the shears are generated by pattern loading not full ImposedLoads
                CalcSlabDefBSPattern()
            Next
            ' x1 is the share of imposed load in the final combined case: one third for "Normal"
            ' usage and full load otherwise.
            If Usage = "Normal" Then
                x1 = 1 / 3
            Else
                x1 = 1
            End If
            For n = 1 To NoofSpans
                ' Only moments and shears are cleared here; SlabLoadDef is overwritten for every
                ' span in the loop below.
                NegMomSlabDefLHS(n) = 0
                NegMomSlabDefRHS(n) = 0
                ShearSlabDefLHS(n) = 0
                ShearSlabDefRHS(n) = 0
            Next
            For SpanLoadNo = 1 To NoofSpans
                ' Example: dead 4 and imposed 3 give SlabLoadDef 5 with x1 = 1/3, and 7 otherwise.
                SlabLoadDef(SpanLoadNo) = SlabDeadLoad2(SpanLoadNo) + x1 * ImposedLoad(SpanLoadNo)
                For n = 1 To NoofSpans
                    ' Every span's dead effect plus x1 times its imposed effect is summed at each
                    ' span n, so all spans carry the reduced imposed share at once, with no
                    ' patterning.
                    NegMomSlabDefLHS(n) = NegMomSlabDefLHS(n) + NegativeMomentDeadLoadLHS(SpanLoadNo, n) + x1 * ImposedLoad(SpanLoadNo) * NegativeMomentLiveLoadLHS(SpanLoadNo, n)
                    NegMomSlabDefRHS(n) = NegMomSlabDefRHS(n) + NegativeMomentDeadLoadRHS(SpanLoadNo, n) + x1 * ImposedLoad(SpanLoadNo) * NegativeMomentLiveLoadRHS(SpanLoadNo, n)
                    ShearSlabDefLHS(n) = ShearSlabDefLHS(n) + ShearForceDeadLoadLHS(SpanLoadNo, n) + x1 * ImposedLoad(SpanLoadNo) * ShearForceLiveLoadLHS(SpanLoadNo, n)
                    ShearSlabDefRHS(n) = ShearSlabDefRHS(n) + ShearForceDeadLoadRHS(SpanLoadNo, n) + x1 * ImposedLoad(SpanLoadNo) * ShearForceLiveLoadRHS(SpanLoadNo, n)
                Next
            Next
            ' The combined totals are passed on only when FlexCrackControl is 4; for other values
            ' they just remain in the shared arrays.
            If FlexCrackControl = 4 Then
                CalcDefBSAccurate()
            End If
        End If 'End of deflection Check
        ' Normal completion leaves before the handler label, so the handler runs only after an
        ' error.
        Exit Sub
MyErrorHandler:
        ' A cancel, recognised by its error text, ends the routine quietly without a message.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error is shown as its text; the routine then returns with whatever partial
            ' results had already been written.
            MsgBox(ErrorToString(Err.Number))
            ' FileManagement.SaveProject is called after the message, so the project is saved in
            ' whatever state the calculation reached.
            Call FileManagement.SaveProject()
        End If
    End Sub
#End Region
End Module
