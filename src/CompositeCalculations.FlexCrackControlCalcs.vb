' Sizes top (negative-moment) reinforcement per metre width for continuous slabs and, when
' BandBeam = 1, for band beams, writing results into arrays held outside this method. Three passes
' run in order: the left-hand support of spans 2 to NoofSpans, the right-hand support of spans 1
' to NoofSpans - 1 using the next support's steel data, and the span itself using whichever end
' gives the smaller effective depth. Each pass clamps the concrete factors, reduces the effective
' depth for secondary bars, derives a capacity reduction factor and computes a steel area. A loop
' then fixes 10 mm bars, finds the uncracked cracking moment, the cracked lever arm and a capped
' bar spacing, and checks two moment ratios against limits. Later passes overwrite PhiNegMom
' entries written by earlier ones, so only the side-specific arrays keep each pass's factor, and
' any runtime error other than a cancel shows a message and saves the project.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Takes no arguments and returns nothing; every input and result is an array or value held
    ''' outside the method and indexed by span or support from 1. The span pass reads index n + 1
    ''' for n = NoofSpans, so NegReoCentre, NegReoStrength, ASecNeg, NegReoDuctility and PhiNegReo
    ''' need at least NoofSpans + 1 entries.
    ''' </summary>
    Private Sub FlexCrackControlCalcs()

        ' Area of one bar in mm², set inside each sizing loop and read again after the loop to
        ' recompute spacing, so it carries the last loop's value; with the diameter fixed at 10 it
        ' is 78.5 on every pass.
        Dim BarArea As Single

        ' Any runtime error in the body jumps to ErrHand; results already written for earlier
        ' spans or supports stay in their arrays.
        On Error GoTo ErrHand

        ' Reinforcement and Concrete properties
        Dim Alpha1 As Double
        ' Dimensionless ratio; the product Alpha1 * x * e acts as the compression depth in the
        ' steel-area formula.
        Dim x As Double
        ' c and d hold successive transformed-section centroid depths scaled by 1000 and form the
        ' loop's convergence pair; e is the working effective depth, possibly reduced for
        ' secondary bars, and e_d keeps the unreduced depth.
        Dim c, d, e, e_b, e_d, Ymax, zLeverArm As Single
        ' Fld and fs are the two candidate steel stress limits whose larger value becomes TempFsp;
        ' Sigma1 and Sigma2 are the values checked against TempFsp and 0.8 times the steel
        ' strength.
        Dim Fld, fs, TempFsp, Sigma1, Sigma2 As Single
        ' Uncracked transformed section for a 1000 mm strip: total area, centroid depth, second
        ' moment about the centroid, and I_concrete, which is that second moment divided by the
        ' centroid depth.
        Dim ModularRatio, Area, FirstMoment, SecondMoment, I_concrete As Single
        ' Cracked elastic section: steel ratio, ModularRatio times that ratio, neutral axis depth,
        ' and the internal lever arm zz.
        Dim p_mesh, aa, x1, zz As Single
        ' Previous-iteration areas used by the convergence tests; TempFlexNegReoLHS is also reused
        ' by the RHS and span passes, and TempFlexNegReoBandBeamLHS by the RHS band-beam pass.
        Dim TempFlexNegReoLHS, TempFlexNegReoBandBeamLHS As Single
        ' Steel data copied from whichever support governs in the span pass.
        Dim TempNegReoCentre, TempNegReoMold, TempASecNeg, PhiNegReoData As Single

        ' elastic modulus of steel
        ESteel = 200000

        ' A single span skips all three passes and leaves every result array as it was, since each
        ' pass needs a support shared with a neighbouring span.
        If NoofSpans > 1 Then

            ' LHS negative reinforcement

            For n = 2 To NoofSpans

                ' NEGATIVE MOMENT

                ' Calculate alpha1
                Alpha1 = 1.05 - 0.007 * ConcStrength(n)
                ' Keeps Alpha1 within 0.67 to 0.85: f'c 20 gives 0.91, cut to 0.85; f'c 40 gives
                ' 0.77, kept; f'c 65 gives 0.595, raised to 0.67.
                If Alpha1 > 0.85 Then
                    Alpha1 = 0.85
                End If
                If Alpha1 < 0.67 Then
                    Alpha1 = 0.67
                End If

                ' alpha2 is written only in this loop, for spans 2 onward; the RHS and span passes
                ' also read alpha2(1), so that entry must hold a value on entry. Example: f'c 32
                ' gives 0.904, capped to 0.85; f'c 65 gives 0.805, kept.
                alpha2(n) = 1 - 0.003 * ConcStrength(n)
                If alpha2(n) > 0.85 Then
                    alpha2(n) = 0.85
                End If
                If alpha2(n) < 0.67 Then
                    alpha2(n) = 0.67
                End If

                ' Effective depth from the slab face to the centroid of the top steel at this
                ' support; e may be reduced below, while e_d stays as the full depth for the
                ' lever-arm ratio.
                e = SlabDepth(n) - NegReoCentre(n)
                e_d = SlabDepth(n) - NegReoCentre(n)

                Ymax = e

                ' reduce depth by secondary bar diameter
                e_b = 0
                ' The allowance e_b = 1.5 × secondary bar diameter + 6 (8 mm bars: 8 + 4 + 6 = 18
                ' mm) is taken whenever secondary steel exists, except when MomRedist is not 0,
                ' ShrinkReoRedist is not 1 and DuctileMesh is Low, where the full depth is kept.
                If ASecNeg(n) > 0 Then
                    If MomRedist = 0 Then
                        e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                        e -= e_b
                    Else

                        If ShrinkReoRedist = 1 Then
                            e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                            e -= e_b
                        Else

                            If DuctileMesh = "Low" Then
                                e = e
                            Else
                                e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                e -= e_b
                            End If
                        End If
                    End If
                End If

                ' c and d start 10 apart (200 mm slab: 100000 and 99990), which forces at least
                ' one pass of the loop so the bar, spacing, Mcrit and zz results get filled.
                c = SlabDepth(n) / 2 * 1000
                d = SlabDepth(n) / 2 * 1000 - 10

                ' x is depth of stress block
                x = (1 - Math.Sqrt(1 - 0.24 / (alpha2(n) * Math.Sqrt(ConcStrength(n)) * (e / SlabDepth(n)) ^ 2))) / Alpha1
                ' zLeverArm is Alpha1 * x scaled by reduced over full depth, so it equals Alpha1 *
                ' x when no allowance was taken. Example for x: alpha2 0.85, f'c 32, e 150, depth
                ' 200 gives 0.24 / (0.85 × 5.657 × 0.5625) ≈ 0.0887 and x = (1 − √0.9113) / 0.826
                ' ≈ 0.055. If the term under the root goes negative, Math.Sqrt returns NaN, which
                ' then carries into every later result for this support.
                zLeverArm = Alpha1 * x * e / e_d
                ' The factor falls as zLeverArm grows: 0.046 gives about 1.14, later capped; 0.5
                ' gives about 0.648. The floor of 0.6 applies first, then the ductility caps.
                PhiNegMom(n) = 1.19 - 13 * zLeverArm / 12
                ' 0.6 is min value
                If PhiNegMom(n) < 0.6 Then
                    PhiNegMom(n) = 0.6
                End If

                ' 0.8 is limit for Normal Ductility reo
                If NegReoDuctility(n) = "Normal" Then
                    ' Normal main steel caps at 0.8 and drops to 0.64 when low-ductility mesh with
                    ' secondary bars counts toward capacity. In that condition And binds tighter
                    ' than Or, so it reads MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist =
                    ' 1). A ductility string other than Normal or Low gets no upper cap.
                    If PhiNegMom(n) > 0.8 Then
                        PhiNegMom(n) = 0.8
                    End If

                    ' 0.64 for Low ductility mesh in RC ductile bar participation condition
                    If DuctileMesh = "Low" And ASecNeg(n) > 0 And (MomRedist = 0 Or MomRedist = 1 And ShrinkReoRedist = 1) Then
                        If PhiNegMom(n) > 0.64 Then
                            PhiNegMom(n) = 0.64
                        End If
                    End If

                ElseIf NegReoDuctility(n) = "Low" Then
                    If PhiNegMom(n) > 0.64 Then
                        PhiNegMom(n) = 0.64
                    End If
                End If

                ' PhiNegReoLHS keeps this pass's factor; the same PhiNegMom index is later
                ' replaced by the RHS pass, as PhiNegMom(n + 1), and again by the span pass.
                PhiNegReoLHS(n) = PhiNegMom(n)

                ' calculate phi factor for secondary bars
                If ASecNeg(n) > 0 Then
                    PhiNegReoAsecLHS(n) = PhiNegMom(n)
                    ' 0.6 is min value
                    If PhiNegReoAsecLHS(n) < 0.6 Then
                        PhiNegReoAsecLHS(n) = 0.6
                    End If

                    PhiNegReoAsecLHS(n) = PhiNegMom(n)
                End If

                ' Steel area per metre from force balance: compression alpha2 × f'c × 1000 mm ×
                ' Alpha1 × x × e, divided by the steel strength. With the numbers above: 0.85 × 32
                ' × 1000 × 0.826 × 0.055 × 150 / 500 ≈ 371 mm²/m.
                FlexNegReoLHS(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n)

                ' Now find best bar size
                TempFlexNegReoLHS = FlexNegReoLHS(n) - 10
                ' Repeats until successive centroid values c and d differ by at most 1, which is
                ' 0.001 mm of depth, and the area lies within 1 of TempFlexNegReoLHS; starting the
                ' temp value 10 below the area also forces the first pass.
                Do While c - d > 1 Or c - d < -1 Or FlexNegReoLHS(n) - TempFlexNegReoLHS > 1 Or FlexNegReoLHS(n) - TempFlexNegReoLHS < -1

                    c = d

                    ' x, e and the strengths are fixed for this support, so each pass gives the
                    ' same area.
                    FlexNegReoLHS(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n)

                    FlexBarDiaLHS(n) = 10
                    If FlexBarDiaLHS(n) = 10 Then
                        BarArea = 78.5
                    End If
                    If FlexBarDiaLHS(n) = 12 Then
                        BarArea = 113
                    End If

                    ' Diameter-based stress limit on a log curve chosen by depth. For 10 mm bars
                    ' ln 10 ≈ 2.303, giving 580 − 262.5 ≈ 317.5 at depth ≤ 300 and 760 − 398.3 ≈
                    ' 361.7 above; the result is then capped at the steel strength.
                    If SlabDepth(n) <= 300 Then
                        Fld = -114 * Math.Log(FlexBarDiaLHS(n)) + 580
                    Else
                        Fld = -173 * Math.Log(FlexBarDiaLHS(n)) + 760
                    End If

                    If Fld > NegReoStrength(n) Then
                        Fld = NegReoStrength(n)
                    End If

                    ' cracking calcs for composite slab
                    ModularRatio = (ESteel / ESlab(n))
                    ' Uncracked transformed section for a 1000 mm strip: the steel adds
                    ' (ModularRatio − 1) × As of area at NegReoCentre, and FirstMoment comes out
                    ' as the centroid depth measured from the same face as NegReoCentre. ESlab(n)
                    ' must be non-zero for ModularRatio.
                    Area = 1000 * SlabDepth(n) + (ModularRatio - 1) * FlexNegReoLHS(n)
                    FirstMoment = (1000 * SlabDepth(n) * SlabDepth(n) / 2 + (ModularRatio - 1) * FlexNegReoLHS(n) * NegReoCentre(n)) / Area
                    ' d tracks the new centroid, scaled by 1000, so the loop test compares it with
                    ' the previous pass's value held in c.
                    d = 1000 * FirstMoment
                    ' Second moment about the centroid by the parallel-axis rule: rectangle about
                    ' its own axis plus its area times (depth/2)², plus the steel term, minus Area
                    ' × centroid².
                    SecondMoment = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (ModularRatio - 1) * FlexNegReoLHS(n) * NegReoCentre(n) ^ 2 - Area * FirstMoment ^ 2
                    I_concrete = SecondMoment / FirstMoment
                    ' Cracking moment is three times the section modulus I_concrete, divided by
                    ' 10^6.
                    McritLHS(n) = I_concrete * 3 / 10 ^ 6

                    ' Cracked elastic analysis: with aa = ModularRatio × p, the neutral axis is
                    ' (−aa + √(aa² + 2aa)) × e and zz = e − x1/3. Example: As 1000, e 150,
                    ' ModularRatio 6.67 gives p 0.00667, aa 0.0444, x1 ≈ 38.6, zz ≈ 137.1.
                    p_mesh = FlexNegReoLHS(n) / 1000 / e
                    aa = ModularRatio * p_mesh
                    x1 = (-aa + Math.Sqrt(aa ^ 2 + 2 * aa)) * e
                    zz = e - x1 / 3

                    ' Rebuilds the secondary-bar factor with caps from both the mesh and main
                    ' steel ductility: 0.8 only when mesh is Normal and main steel is Normal or
                    ' blank, 0.64 when either is Low, otherwise only the 0.6 floor. The band-beam
                    ' block writes the same array, so with BandBeam = 1 its value replaces this
                    ' one.
                    If ASecNeg(n) > 0 Then

                        ' phi factor for secondary negative reinforcement
                        PhiNegReoAsecLHS(n) = 1.19 - 13 * zLeverArm / 12
                        ' 0.6 is min value
                        If PhiNegReoAsecLHS(n) < 0.6 Then
                            PhiNegReoAsecLHS(n) = 0.6
                        End If

                        ' 0.8 is limit for Normal Ductility reo
                        If DuctileMesh = "Normal" And (NegReoDuctility(n) = "Normal" Or NegReoDuctility(n) = "") Then
                            If PhiNegReoAsecLHS(n) > 0.8 Then
                                PhiNegReoAsecLHS(n) = 0.8
                            End If

                        ElseIf DuctileMesh = "Low" Or NegReoDuctility(n) = "Low" Then
                            If PhiNegReoAsecLHS(n) > 0.64 Then
                                PhiNegReoAsecLHS(n) = 0.64
                            End If
                        End If
                    End If

                    ' Spacing of 10 mm bars carrying the area beyond the secondary steel, 1000 /
                    ' ((As − ASecNeg) / BarArea): 400 mm²/m with no secondary steel gives 196 mm.
                    ' Top placement caps it at 200 mm; otherwise the cap is the lesser of twice
                    ' the depth and 300 mm.
                    FlexBarSpacingLHS(n) = 1000 / ((FlexNegReoLHS(n) - ASecNeg(n)) / BarArea)
                    If CrackControlReoPos = "Top" Then
                        If FlexBarSpacingLHS(n) > 200 Then
                            FlexBarSpacingLHS(n) = 200
                        End If

                    Else
                        If FlexBarSpacingLHS(n) > 2 * SlabDepth(n) Then
                            FlexBarSpacingLHS(n) = 2 * SlabDepth(n)
                        End If
                        If FlexBarSpacingLHS(n) > 300 Then
                            FlexBarSpacingLHS(n) = 300
                        End If
                    End If

                    ' fs = 400 − 0.8 × spacing, so 196 mm gives about 243; TempFsp takes the
                    ' larger of fs and Fld, so with Fld ≈ 317.5 the limit stays 317.5.
                    fs = -0.8 * FlexBarSpacingLHS(n) + 400
                    TempFsp = Fld
                    If fs > Fld Then
                        TempFsp = fs
                    End If

                    ' ULS stress
                    Sigma1 = -MaxSlabDesNegMomShortTermLHS(n) * 10 ^ 6 / NegReoStrength(n) / zz
                    Sigma2 = -MaxSlabDesNegMomShortTerm1LHS(n) * 10 ^ 6 / NegReoStrength(n) / zz
                    ' Sigma1 and Sigma2 are the two design moments × 10^6 with the sign flipped,
                    ' so a negative stored moment gives a positive value, divided by the steel
                    ' strength and zz. Either limit being exceeded sets the temp value one above
                    ' the area; passing both sets it equal.
                    If Sigma2 > 0.8 * NegReoStrength(n) Or Sigma1 > TempFsp Then
                        TempFlexNegReoLHS = FlexNegReoLHS(n) + 1
                    Else
                        TempFlexNegReoLHS = FlexNegReoLHS(n)
                    End If

                Loop
                ' Clears area, diameter and spacing when the area is not positive or the spacing
                ' came out negative, which happens when the area is below ASecNeg.
                If FlexNegReoLHS(n) <= 0 Or FlexBarSpacingLHS(n) <= 0 Or FlexBarSpacingLHS(n) >= 5000 Then
                    FlexNegReoLHS(n) = 0
                    FlexBarDiaLHS(n) = 0
                    FlexBarSpacingLHS(n) = 0
                End If

                ' Replaces the capped spacing used in the check with the raw spacing for the final
                ' area, using the BarArea left by the loop.
                If FlexNegReoLHS(n) > 0 Then
                    FlexBarSpacingLHS(n) = 1000 / ((FlexNegReoLHS(n) - ASecNeg(n)) / BarArea)
                End If

                ' Band Beam negative
                If BandBeam = 1 Then

                    ' Band beam at the same support repeats the slab steps with BandBeamDepth in
                    ' place of SlabDepth, keeping this span's Alpha1, alpha2 and concrete
                    ' strength.
                    e = BandBeamDepth(n) - NegReoCentre(n)
                    e_d = BandBeamDepth(n) - NegReoCentre(n)

                    Ymax = e

                    e_b = 0
                    If ASecNeg(n) > 0 Then
                        If MomRedist = 0 Then
                            e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                            e -= e_b
                        Else

                            If ShrinkReoRedist = 1 Then
                                e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                e -= e_b
                            Else

                                If DuctileMesh = "Low" Then
                                    e = e
                                Else
                                    e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                    e -= e_b
                                End If
                            End If
                        End If
                    End If

                    ' Same 10-apart start as the slab, scaled from the band-beam depth: 400 mm
                    ' gives 200000 and 199990.
                    c = BandBeamDepth(n) / 2 * 1000
                    d = BandBeamDepth(n) / 2 * 1000 - 10

                    ' x is depth of stress block
                    x = (1 - Math.Sqrt(1 - 0.24 / (alpha2(n) * Math.Sqrt(ConcStrength(n)) * (e / BandBeamDepth(n)) ^ 2))) / Alpha1
                    zLeverArm = Alpha1 * x * e / e_d

                    ' Held in PhiNegMomBandBeam, so the slab factor PhiNegMom(n) from above is not
                    ' touched by this block.
                    PhiNegMomBandBeam(n) = 1.19 - 13 * zLeverArm / 12
                    ' 0.6 is min value
                    If PhiNegMomBandBeam(n) < 0.6 Then
                        PhiNegMomBandBeam(n) = 0.6
                    End If

                    ' 0.8 is limit for Normal Ductility reo
                    If NegReoDuctility(n) = "Normal" Then
                        If PhiNegMomBandBeam(n) > 0.8 Then
                            PhiNegMomBandBeam(n) = 0.8
                        End If

                        ' 0.64 for Low ductility mesh in RC ductile bar participation condition
                        If DuctileMesh = "Low" And ASecNeg(n) > 0 And (MomRedist = 0 Or MomRedist = 1 And ShrinkReoRedist = 1) Then
                            If PhiNegMomBandBeam(n) > 0.64 Then
                                PhiNegMomBandBeam(n) = 0.64
                            End If
                        End If

                    ElseIf NegReoDuctility(n) = "Low" Then
                        If PhiNegMomBandBeam(n) > 0.64 Then
                            PhiNegMomBandBeam(n) = 0.64
                        End If
                    End If

                    ' Band-beam area has no phi term; it is the same force balance on the deeper
                    ' section.
                    FlexNegReoBandBeamLHS(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n)

                    TempFlexNegReoBandBeamLHS = FlexNegReoBandBeamLHS(n) - 10
                    Do While c - d > 1 Or c - d < -1 Or FlexNegReoBandBeamLHS(n) - TempFlexNegReoBandBeamLHS > 1 Or FlexNegReoBandBeamLHS(n) - TempFlexNegReoBandBeamLHS < -1

                        c = d

                        FlexNegReoBandBeamLHS(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n)

                        FlexBarDiaBandBeamLHS(n) = 10
                        If FlexBarDiaBandBeamLHS(n) = 10 Then
                            BarArea = 78.5
                        End If
                        If FlexBarDiaBandBeamLHS(n) = 12 Then
                            BarArea = 113
                        End If

                        ' Depth threshold for the stress curve uses the band-beam depth, so a 400
                        ' mm band beam takes the 760 − 173 ln d branch even over a thinner slab.
                        If BandBeamDepth(n) <= 300 Then
                            Fld = -114 * Math.Log(FlexBarDiaBandBeamLHS(n)) + 580
                        Else
                            Fld = -173 * Math.Log(FlexBarDiaBandBeamLHS(n)) + 760
                        End If

                        If Fld > NegReoStrength(n) Then
                            Fld = NegReoStrength(n)
                        End If

                        ' cracking calcs for composite slab
                        ModularRatio = (ESteel / ESlab(n))
                        Area = 1000 * BandBeamDepth(n) + (ModularRatio - 1) * FlexNegReoBandBeamLHS(n)
                        FirstMoment = (1000 * BandBeamDepth(n) * BandBeamDepth(n) / 2 + (ModularRatio - 1) * FlexNegReoBandBeamLHS(n) * NegReoCentre(n)) / Area
                        d = 1000 * FirstMoment
                        SecondMoment = 1000 / 12 * BandBeamDepth(n) ^ 3 + 1000 * BandBeamDepth(n) * (BandBeamDepth(n) / 2) ^ 2 + (ModularRatio - 1) * FlexNegReoBandBeamLHS(n) * NegReoCentre(n) ^ 2 - Area * FirstMoment ^ 2
                        I_concrete = SecondMoment / FirstMoment
                        McritBandBeamLHS(n) = I_concrete * 3 / 10 ^ 6

                        p_mesh = FlexNegReoBandBeamLHS(n) / 1000 / e
                        aa = ModularRatio * p_mesh
                        x1 = (-aa + Math.Sqrt(aa ^ 2 + 2 * aa)) * e
                        zz = e - x1 / 3

                        If ASecNeg(n) > 0 Then

                            ' phi factor for secondary negative reinforcement
                            PhiNegReoAsecLHS(n) = 1.19 - 13 * Alpha1 * x * e / e_d / 12
                            ' 0.6 is min value
                            If PhiNegReoAsecLHS(n) < 0.6 Then
                                PhiNegReoAsecLHS(n) = 0.6
                            End If

                            ' 0.8 is limit for Normal Ductility reo
                            If DuctileMesh = "Normal" And (NegReoDuctility(n) = "Normal" Or NegReoDuctility(n) = "") Then
                                If PhiNegReoAsecLHS(n) > 0.8 Then
                                    PhiNegReoAsecLHS(n) = 0.8
                                End If

                            ElseIf DuctileMesh = "Low" Or NegReoDuctility(n) = "Low" Then
                                If PhiNegReoAsecLHS(n) > 0.64 Then
                                    PhiNegReoAsecLHS(n) = 0.64
                                End If
                            End If
                        End If

                        ' Without Top placement, the spacing cap becomes twice the band-beam depth
                        ' or 300 mm, whichever is less.
                        FlexBarSpacingBandBeamLHS(n) = 1000 / ((FlexNegReoBandBeamLHS(n) - ASecNeg(n)) / BarArea)
                        If CrackControlReoPos = "Top" Then
                            If FlexBarSpacingBandBeamLHS(n) > 200 Then
                                FlexBarSpacingBandBeamLHS(n) = 200
                            End If

                        Else
                            If FlexBarSpacingBandBeamLHS(n) > 2 * BandBeamDepth(n) Then
                                FlexBarSpacingBandBeamLHS(n) = 2 * BandBeamDepth(n)
                            End If
                            If FlexBarSpacingBandBeamLHS(n) > 300 Then
                                FlexBarSpacingBandBeamLHS(n) = 300
                            End If
                        End If

                        fs = -0.8 * FlexBarSpacingBandBeamLHS(n) + 400
                        TempFsp = Fld
                        If fs > Fld Then
                            TempFsp = fs
                        End If

                        ' ULS stress
                        Sigma1 = -MaxSlabNegMomShortTermLHS(n) * 10 ^ 6 / NegReoStrength(n) / zz
                        Sigma2 = -MaxSlabNegMomShortTerm1LHS(n) * 10 ^ 6 / NegReoStrength(n) / zz
                        ' Band-beam checks read the MaxSlabNegMomShortTerm arrays, while the slab
                        ' checks above read the MaxSlabDesNegMomShortTerm arrays.
                        If Sigma2 > 0.8 * NegReoStrength(n) Or Sigma1 > TempFsp Then
                            TempFlexNegReoBandBeamLHS = FlexNegReoBandBeamLHS(n) + 1
                        Else
                            TempFlexNegReoBandBeamLHS = FlexNegReoBandBeamLHS(n)
                        End If
                    Loop
                    ' Same reset rule as the slab, applied to the band-beam area and spacing.
                    If FlexNegReoBandBeamLHS(n) <= 0 Or FlexBarSpacingBandBeamLHS(n) <= 0 Or FlexBarSpacingBandBeamLHS(n) >= 5000 Then
                        FlexNegReoBandBeamLHS(n) = 0
                        FlexBarDiaBandBeamLHS(n) = 0
                        FlexBarSpacingBandBeamLHS(n) = 0
                    End If

                    If FlexNegReoBandBeamLHS(n) > 0 Then
                        FlexBarSpacingBandBeamLHS(n) = 1000 / ((FlexNegReoBandBeamLHS(n) - ASecNeg(n)) / BarArea)
                    End If
                End If

            Next

            ' RHS negative main steel

            For n = 1 To NoofSpans - 1

                ' NEGATIVE MOMENT

                ' Calculate alpha1
                Alpha1 = 1.05 - 0.007 * ConcStrength(n)
                ' Same clamp as the LHS pass, recomputed because Alpha1 is a local shared by all
                ' passes.
                If Alpha1 > 0.85 Then
                    Alpha1 = 0.85
                End If
                If Alpha1 < 0.67 Then
                    Alpha1 = 0.67
                End If

                ' Right-hand support of span n: depth and concrete come from span n, but steel
                ' centre, strength and ductility come from index n + 1, while ASecNeg and
                ' AsecBarDia still use index n.
                e = SlabDepth(n) - NegReoCentre(n + 1)
                e_d = SlabDepth(n) - NegReoCentre(n + 1)

                Ymax = e

                ' reduce depth by secondary bar diameter
                e_b = 0
                If ASecNeg(n) > 0 Then
                    If MomRedist = 0 Then
                        e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                        e -= e_b
                    Else

                        If ShrinkReoRedist = 1 Then
                            e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                            e -= e_b
                        Else

                            If DuctileMesh = "Low" Then
                                e = e
                            Else
                                e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                e -= e_b
                            End If
                        End If
                    End If
                End If

                ' x is depth of stress block
                x = (1 - Math.Sqrt(1 - 0.24 / (alpha2(n) * Math.Sqrt(ConcStrength(n)) * (e / SlabDepth(n)) ^ 2))) / Alpha1
                zLeverArm = Alpha1 * x * e / e_d
                ' Writes PhiNegMom(n + 1), replacing what the LHS pass stored at that index for
                ' span n + 1.
                PhiNegMom(n + 1) = 1.19 - 13 * zLeverArm / 12
                ' 0.6 is min value
                If PhiNegMom(n + 1) < 0.6 Then
                    PhiNegMom(n + 1) = 0.6
                End If

                ' 0.8 is limit for Normal Ductility reo
                If NegReoDuctility(n + 1) = "Normal" Then
                    If PhiNegMom(n + 1) > 0.8 Then
                        PhiNegMom(n + 1) = 0.8
                    End If

                    ' 0.64 for Low ductility mesh in RC ductile bar participation condition
                    If DuctileMesh = "Low" And ASecNeg(n) > 0 And (MomRedist = 0 Or MomRedist = 1 And ShrinkReoRedist = 1) Then
                        If PhiNegMom(n + 1) > 0.64 Then
                            PhiNegMom(n + 1) = 0.64
                        End If
                    End If

                ElseIf NegReoDuctility(n + 1) = "Low" Then
                    If PhiNegMom(n + 1) > 0.64 Then
                        PhiNegMom(n + 1) = 0.64
                    End If
                End If

                ' PhiNegReoRHS keeps the right-hand factor, and the same value divides the area
                ' formula inside the loop.
                PhiNegReoRHS(n) = PhiNegMom(n + 1)

                ' calculate phi factor for secondary bars
                If ASecNeg(n) > 0 Then
                    PhiNegReoAsecRHS(n) = PhiNegMom(n + 1)
                    ' 0.6 is min value
                    If PhiNegReoAsecRHS(n) < 0.6 Then
                        PhiNegReoAsecRHS(n) = 0.6
                    End If

                    PhiNegReoAsecRHS(n) = PhiNegMom(n + 1)
                End If

                c = SlabDepth(n) / 2 * 1000
                d = SlabDepth(n) / 2 * 1000 - 10

                ' x is depth of stress block
                x = (1 - Math.Sqrt(1 - 0.24 / (alpha2(n) * Math.Sqrt(ConcStrength(n)) * (e / SlabDepth(n)) ^ 2))) / Alpha1
                zLeverArm = Alpha1 * x * e / e_d
                PhiNegMom(n + 1) = 1.19 - 13 * zLeverArm / 12
                ' 0.6 is min value
                If PhiNegMom(n + 1) < 0.6 Then
                    PhiNegMom(n + 1) = 0.6
                End If

                ' 0.8 is limit for Normal Ductility reo
                If NegReoDuctility(n + 1) = "Normal" Then
                    If PhiNegMom(n + 1) > 0.8 Then
                        PhiNegMom(n + 1) = 0.8
                    End If

                    ' 0.64 for Low ductility mesh in RC ductile bar participation condition
                    If DuctileMesh = "Low" And ASecNeg(n) > 0 And (MomRedist = 0 Or MomRedist = 1 And ShrinkReoRedist = 1) Then
                        If PhiNegMom(n + 1) > 0.64 Then
                            PhiNegMom(n + 1) = 0.64
                        End If
                    End If

                ElseIf NegReoDuctility(n + 1) = "Low" Then
                    If PhiNegMom(n + 1) > 0.64 Then
                        PhiNegMom(n + 1) = 0.64
                    End If
                End If

                PhiNegReoRHS(n) = PhiNegMom(n + 1)

                ' The starting area uses NegReoStrength(n + 1), the support's steel, with span n's
                ' concrete.
                FlexNegReoRHS(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n + 1)

                TempFlexNegReoLHS = FlexNegReoRHS(n) - 10
                ' Same convergence rule as the LHS pass, again using TempFlexNegReoLHS as the
                ' previous area.
                Do While c - d > 1 Or c - d < -1 Or FlexNegReoRHS(n) - TempFlexNegReoLHS > 1 Or FlexNegReoRHS(n) - TempFlexNegReoLHS < -1

                    ' The phi ratio in the area formula below equals 1, because PhiNegReoRHS(n)
                    ' was set to PhiNegMom(n + 1) just before the loop, so the area matches the
                    ' value computed before the loop.
                    c = d

                    'design strength
                    FlexNegReoRHS(n) = PhiNegMom(n + 1) * alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n + 1) / PhiNegReoRHS(n)

                    FlexBarDiaRHS(n) = 10
                    If FlexBarDiaRHS(n) = 10 Then
                        BarArea = 78.5
                    End If
                    If FlexBarDiaRHS(n) = 12 Then
                        BarArea = 113
                    End If

                    If SlabDepth(n) <= 300 Then
                        Fld = -114 * Math.Log(FlexBarDiaRHS(n)) + 580
                    Else
                        Fld = -173 * Math.Log(FlexBarDiaRHS(n)) + 760
                    End If

                    If Fld > NegReoStrength(n + 1) Then
                        Fld = NegReoStrength(n + 1)
                    End If

                    ' cracking calcs for composite slab
                    ModularRatio = (ESteel / ESlab(n))
                    Area = 1000 * SlabDepth(n) + (ModularRatio - 1) * FlexNegReoRHS(n)
                    ' Transformed section places the steel at NegReoCentre(n + 1) within span n's
                    ' slab depth.
                    FirstMoment = (1000 * SlabDepth(n) * SlabDepth(n) / 2 + (ModularRatio - 1) * FlexNegReoRHS(n) * NegReoCentre(n + 1)) / Area
                    d = 1000 * FirstMoment
                    SecondMoment = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (ModularRatio - 1) * FlexNegReoRHS(n) * NegReoCentre(n + 1) ^ 2 - Area * FirstMoment ^ 2
                    I_concrete = SecondMoment / FirstMoment
                    McritRHS(n) = I_concrete * 3 / 10 ^ 6

                    p_mesh = FlexNegReoRHS(n) / 1000 / e
                    aa = ModularRatio * p_mesh
                    x1 = (-aa + Math.Sqrt(aa ^ 2 + 2 * aa)) * e
                    zz = e - x1 / 3

                    FlexBarSpacingRHS(n) = 1000 / ((FlexNegReoRHS(n) - ASecNeg(n)) / BarArea)
                    If CrackControlReoPos = "Top" Then
                        If FlexBarSpacingRHS(n) > 200 Then
                            FlexBarSpacingRHS(n) = 200
                        End If

                    Else
                        If FlexBarSpacingRHS(n) > 2 * SlabDepth(n) Then
                            FlexBarSpacingRHS(n) = 2 * SlabDepth(n)
                        End If
                        If FlexBarSpacingRHS(n) > 300 Then
                            FlexBarSpacingRHS(n) = 300
                        End If
                    End If

                    fs = -0.8 * FlexBarSpacingRHS(n) + 400
                    TempFsp = Fld
                    If fs > Fld Then
                        TempFsp = fs
                    End If

                    ' ULS stress
                    Sigma1 = MaxSlabDesNegMomShortTermRHS(n) * 10 ^ 6 / NegReoStrength(n + 1) / zz
                    Sigma2 = MaxSlabDesNegMomShortTerm1RHS(n) * 10 ^ 6 / NegReoStrength(n + 1) / zz
                    ' RHS moments are used with their stored sign, unlike the LHS pass, which
                    ' negates them.
                    If Sigma2 > 0.8 * NegReoStrength(n + 1) Or Sigma1 > TempFsp Then
                        TempFlexNegReoLHS = FlexNegReoRHS(n) + 1
                    Else
                        TempFlexNegReoLHS = FlexNegReoRHS(n)
                    End If
                Loop
                ' Same reset rule on the right-hand results.
                If FlexNegReoRHS(n) <= 0 Or FlexBarSpacingRHS(n) <= 0 Or FlexBarSpacingRHS(n) >= 5000 Then
                    FlexNegReoRHS(n) = 0
                    FlexBarDiaRHS(n) = 0
                    FlexBarSpacingRHS(n) = 0
                End If

                If FlexNegReoRHS(n) > 0 Then
                    FlexBarSpacingRHS(n) = 1000 / ((FlexNegReoRHS(n) - ASecNeg(n)) / BarArea)
                End If

                ' Band Beam negative
                If BandBeam = 1 Then

                    ' Right-hand band beam takes its depth from BandBeamDepth(n + 1) but its
                    ' concrete strength and alpha2 from span n.
                    e = BandBeamDepth(n + 1) - NegReoCentre(n + 1)
                    e_d = BandBeamDepth(n + 1) - NegReoCentre(n + 1)

                    Ymax = e

                    e_b = 0
                    If ASecNeg(n) > 0 Then
                        If MomRedist = 0 Then
                            e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                            e -= e_b
                            ' With secondary bars counted and low-ductility mesh, also caps the
                            ' factor stored at PhiNegMom(n) at 0.64.
                            If DuctileMesh = "Low" And PhiNegMom(n) > 0.64 Then
                                PhiNegMom(n) = 0.64
                            End If

                        Else

                            If ShrinkReoRedist = 1 Then
                                e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                e -= e_b
                                If DuctileMesh = "Low" And PhiNegMom(n) > 0.64 Then
                                    PhiNegMom(n) = 0.64
                                End If

                            Else

                                If DuctileMesh = "Low" Then
                                    e = e
                                Else
                                    e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                    e -= e_b
                                End If
                            End If
                        End If
                    End If

                    c = BandBeamDepth(n + 1) / 2 * 1000
                    d = BandBeamDepth(n + 1) / 2 * 1000 - 10

                    ' x is depth of stress block
                    x = (1 - Math.Sqrt(1 - 0.24 / (alpha2(n) * Math.Sqrt(ConcStrength(n)) * (e / BandBeamDepth(n + 1)) ^ 2))) / Alpha1
                    zLeverArm = Alpha1 * x * e / e_d

                    ' Band-beam factor stored at index n + 1, matching the support numbering used
                    ' by the LHS band-beam block.
                    PhiNegMomBandBeam(n + 1) = 1.19 - 13 * zLeverArm / 12
                    ' 0.6 is min value
                    If PhiNegMomBandBeam(n + 1) < 0.6 Then
                        PhiNegMomBandBeam(n + 1) = 0.6
                    End If

                    ' 0.8 is limit for Normal Ductility reo
                    If NegReoDuctility(n + 1) = "Normal" Then
                        If PhiNegMomBandBeam(n + 1) > 0.8 Then
                            PhiNegMomBandBeam(n + 1) = 0.8
                        End If

                        ' 0.64 for Low ductility mesh in RC ductile bar participation condition
                        If DuctileMesh = "Low" And ASecNeg(n) > 0 And (MomRedist = 0 Or MomRedist = 1 And ShrinkReoRedist = 1) Then
                            If PhiNegMomBandBeam(n + 1) > 0.64 Then
                                PhiNegMomBandBeam(n + 1) = 0.64
                            End If
                        End If

                    ElseIf NegReoDuctility(n + 1) = "Low" Then
                        If PhiNegMomBandBeam(n + 1) > 0.64 Then
                            PhiNegMomBandBeam(n + 1) = 0.64
                        End If
                    End If

                    ' Scales the area by the band-beam factor over the slab right-hand factor: 0.8
                    ' over 0.64 raises it by 25%, and equal factors leave it unchanged.
                    FlexNegReoBandBeamRHS(n) = PhiNegMomBandBeam(n + 1) * alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n + 1) / PhiNegReoRHS(n)
                    TempFlexNegReoBandBeamLHS = FlexNegReoBandBeamRHS(n) - 10
                    ' Convergence test reuses TempFlexNegReoBandBeamLHS for the right-hand
                    ' band-beam area.
                    Do While c - d > 1 Or c - d < -1 Or FlexNegReoBandBeamRHS(n) - TempFlexNegReoBandBeamLHS > 1 Or FlexNegReoBandBeamRHS(n) - TempFlexNegReoBandBeamLHS < -1

                        c = d

                        FlexNegReoBandBeamRHS(n) = PhiNegMomBandBeam(n + 1) * alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / NegReoStrength(n + 1) / PhiNegReoRHS(n)

                        FlexBarDiaBandBeamRHS(n) = 10
                        If FlexBarDiaBandBeamRHS(n) = 10 Then
                            BarArea = 78.5
                        End If
                        If FlexBarDiaBandBeamRHS(n) = 12 Then
                            BarArea = 113
                        End If

                        If BandBeamDepth(n + 1) <= 300 Then
                            Fld = -114 * Math.Log(FlexBarDiaBandBeamRHS(n)) + 580
                        Else
                            Fld = -173 * Math.Log(FlexBarDiaBandBeamRHS(n)) + 760
                        End If

                        If Fld > NegReoStrength(n + 1) Then
                            Fld = NegReoStrength(n + 1)
                        End If

                        ' cracking calcs for composite slab
                        ModularRatio = (ESteel / ESlab(n))
                        Area = 1000 * BandBeamDepth(n + 1) + (ModularRatio - 1) * FlexNegReoBandBeamRHS(n)
                        FirstMoment = (1000 * BandBeamDepth(n + 1) * BandBeamDepth(n + 1) / 2 + (ModularRatio - 1) * FlexNegReoBandBeamRHS(n) * NegReoCentre(n + 1)) / Area
                        d = 1000 * FirstMoment
                        ' Same parallel-axis sum as the other blocks, grouped before Area ×
                        ' centroid² is subtracted.
                        SecondMoment = (1000 / 12 * BandBeamDepth(n + 1) ^ 3 + 1000 * BandBeamDepth(n + 1) * (BandBeamDepth(n + 1) / 2) ^ 2 + (ModularRatio - 1) * FlexNegReoBandBeamRHS(n) * NegReoCentre(n + 1) ^ 2) - Area * FirstMoment ^ 2
                        I_concrete = SecondMoment / FirstMoment
                        McritBandBeamRHS(n) = I_concrete * 3 / 10 ^ 6

                        p_mesh = FlexNegReoBandBeamRHS(n) / 1000 / e
                        aa = ModularRatio * p_mesh
                        x1 = (-aa + Math.Sqrt(aa ^ 2 + 2 * aa)) * e
                        zz = e - x1 / 3

                        FlexBarSpacingBandBeamRHS(n) = 1000 / ((FlexNegReoBandBeamRHS(n) - ASecNeg(n)) / BarArea)
                        If CrackControlReoPos = "Top" Then
                            If FlexBarSpacingBandBeamRHS(n) > 200 Then
                                FlexBarSpacingBandBeamRHS(n) = 200
                            End If

                        Else
                            If FlexBarSpacingBandBeamRHS(n) > 2 * BandBeamDepth(n + 1) Then
                                FlexBarSpacingBandBeamRHS(n) = 2 * BandBeamDepth(n + 1)
                            End If
                            If FlexBarSpacingBandBeamRHS(n) > 300 Then
                                FlexBarSpacingBandBeamRHS(n) = 300
                            End If
                        End If

                        fs = -0.8 * FlexBarSpacingBandBeamRHS(n) + 400
                        TempFsp = Fld
                        If fs > Fld Then
                            TempFsp = fs
                        End If

                        ' ULS stress
                        Sigma1 = MaxSlabNegMomShortTermRHS(n) * 10 ^ 6 / NegReoStrength(n + 1) / zz
                        Sigma2 = MaxSlabNegMomShortTerm1RHS(n) * 10 ^ 6 / NegReoStrength(n + 1) / zz
                        ' Band-beam right-hand checks use MaxSlabNegMomShortTermRHS, again without
                        ' a sign change.
                        If Sigma2 > 0.8 * NegReoStrength(n + 1) Or Sigma1 > TempFsp Then
                            TempFlexNegReoBandBeamLHS = FlexNegReoBandBeamRHS(n) + 1
                        Else
                            TempFlexNegReoBandBeamLHS = FlexNegReoBandBeamRHS(n)
                        End If
                    Loop

                    ' Same reset rule on the right-hand band-beam results.
                    If FlexNegReoBandBeamRHS(n) <= 0 Or FlexBarSpacingBandBeamRHS(n) <= 0 Or FlexBarSpacingBandBeamRHS(n) >= 5000 Then
                        FlexNegReoBandBeamRHS(n) = 0
                        FlexBarDiaBandBeamRHS(n) = 0
                        FlexBarSpacingBandBeamRHS(n) = 0
                    End If

                    If FlexNegReoBandBeamRHS(n) > 0 Then
                        FlexBarSpacingBandBeamRHS(n) = 1000 / ((FlexNegReoBandBeamRHS(n) - ASecNeg(n)) / BarArea)
                    End If
                End If

            Next

            ' Span negative reinforcement

            For n = 1 To NoofSpans

                ' NEGATIVE MOMENT

                ' Calculate alpha1
                Alpha1 = 1.05 - 0.007 * ConcStrength(n)
                ' Same clamp again, for span n's concrete.
                If Alpha1 > 0.85 Then
                    Alpha1 = 0.85
                End If
                If Alpha1 < 0.67 Then
                    Alpha1 = 0.67
                End If

                ' Starts as Normal but is replaced by the governing support's ductility a few
                ' lines below.
                Dim FlexNegReoType As String = "Normal"

                ' flex design
                e = SlabDepth(n) - NegReoCentre(n)

                ' Before any allowance, e_d equals e, so zLeverArm equals Alpha1 * x when no
                ' secondary allowance is taken.
                e_d = e

                ' Defaults to the left support's data, index n.
                TempNegReoCentre = NegReoCentre(n)
                TempNegReoMold = NegReoStrength(n)
                TempASecNeg = ASecNeg(n)
                FlexNegReoType = NegReoDuctility(n)
                PhiNegReoData = PhiNegReo(n)

                ' When the right support gives the smaller effective depth, its centre, strength,
                ' secondary area, ductility and phi are used instead; a tie keeps the left.
                ' Example: depth 200, centres 30 and 40 give 170 and 160, so the right support
                ' governs.
                If SlabDepth(n) - NegReoCentre(n + 1) < e Then
                    e = SlabDepth(n) - NegReoCentre(n + 1)
                    e_d = e

                    TempNegReoCentre = NegReoCentre(n + 1)
                    TempNegReoMold = NegReoStrength(n + 1)
                    TempASecNeg = ASecNeg(n + 1)
                    FlexNegReoType = NegReoDuctility(n + 1)
                    PhiNegReoData = PhiNegReo(n + 1)

                End If

                Ymax = e

                e_b = 0
                ' The allowance is gated on the governing support's secondary area but takes its
                ' bar size from AsecBarDia(n).
                If TempASecNeg > 0 Then
                    If MomRedist = 0 Then
                        e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                        e -= e_b
                        If DuctileMesh = "Low" And PhiNegMom(n) > 0.64 Then
                            PhiNegMom(n) = 0.64
                        End If

                    Else

                        If ShrinkReoRedist = 1 Then
                            e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                            e -= e_b
                            If DuctileMesh = "Low" And PhiNegMom(n) > 0.64 Then
                                PhiNegMom(n) = 0.64
                            End If

                        Else

                            If DuctileMesh = "Low" Then
                                e = e
                            Else
                                e_b = AsecBarDia(n) + AsecBarDia(n) / 2 + 6
                                e -= e_b
                            End If
                        End If
                    End If
                End If

                ' Convergence pair starts 10 apart from the span's slab depth, as in the support
                ' passes.
                c = SlabDepth(n) / 2 * 1000
                d = SlabDepth(n) / 2 * 1000 - 10

                ' x is depth of stress block
                x = (1 - Math.Sqrt(1 - 0.24 / (alpha2(n) * Math.Sqrt(ConcStrength(n)) * (e / SlabDepth(n)) ^ 2))) / Alpha1

                zLeverArm = Alpha1 * x * e / e_d

                ' The span factor is written to PhiNegMom(n), replacing any value earlier passes
                ' or the caps above left there.
                PhiNegMom(n) = 1.19 - 13 * zLeverArm / 12
                ' 0.6 is min value
                If PhiNegMom(n) < 0.6 Then
                    PhiNegMom(n) = 0.6
                End If

                ' 0.8 is limit for Normal Ductility reo
                If FlexNegReoType = "Normal" Then
                    ' Caps follow the governing support's ductility, but the low-mesh condition
                    ' below tests ASecNeg(n) rather than TempASecNeg.
                    If PhiNegMom(n) > 0.8 Then
                        PhiNegMom(n) = 0.8
                    End If

                    ' 0.64 for Low ductility mesh in RC ductile bar participation condition
                    If DuctileMesh = "Low" And ASecNeg(n) > 0 And (MomRedist = 0 Or MomRedist = 1 And ShrinkReoRedist = 1) Then
                        If PhiNegMom(n) > 0.64 Then
                            PhiNegMom(n) = 0.64
                        End If
                    End If

                ElseIf FlexNegReoType = "Low" Then
                    If PhiNegMom(n) > 0.64 Then
                        PhiNegMom(n) = 0.64
                    End If
                End If

                ' PhiNegReo(n) receives the span factor; its previous value was copied into
                ' PhiNegReoData before this.
                PhiNegReo(n) = PhiNegMom(n)

                If ASecNeg(n) > 0 Then
                    ' The span's secondary factor is gated on ASecNeg(n) and capped by mesh
                    ' ductility only: Normal caps at 0.8, Low at 0.64, and any other value keeps
                    ' just the 0.6 floor.
                    PhiNegReoAsec(n) = 1.19 - 13 * zLeverArm / 12
                    ' 0.6 is min value
                    If PhiNegReoAsec(n) < 0.6 Then
                        PhiNegReoAsec(n) = 0.6
                    End If

                    ' 0.8 is limit for Normal Ductility reo
                    If DuctileMesh = "Normal" Then
                        If PhiNegReoAsec(n) > 0.8 Then
                            PhiNegReoAsec(n) = 0.8
                        End If

                    ElseIf DuctileMesh = "Low" Then
                        If PhiNegReoAsec(n) > 0.64 Then
                            PhiNegReoAsec(n) = 0.64
                        End If
                    End If

                End If

                ' Area uses the governing support's steel strength TempNegReoMold.
                FlexNegReoSpan(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / TempNegReoMold

                TempFlexNegReoLHS = FlexNegReoSpan(n) - 10
                ' Same convergence rule, with TempFlexNegReoLHS holding the previous span area.
                Do While c - d > 1 Or c - d < -1 Or FlexNegReoSpan(n) - TempFlexNegReoLHS > 1 Or FlexNegReoSpan(n) - TempFlexNegReoLHS < -1

                    c = d

                    FlexNegReoSpan(n) = alpha2(n) * ConcStrength(n) * 1000 * Alpha1 * x * e / TempNegReoMold

                    FlexBarDiaSpan(n) = 10
                    If FlexBarDiaSpan(n) = 10 Then
                        BarArea = 78.5
                    End If
                    If FlexBarDiaSpan(n) = 12 Then
                        BarArea = 113
                    End If

                    If SlabDepth(n) <= 300 Then
                        Fld = -114 * Math.Log(FlexBarDiaSpan(n)) + 580
                    Else
                        Fld = -173 * Math.Log(FlexBarDiaSpan(n)) + 760
                    End If

                    If Fld > TempNegReoMold Then
                        Fld = TempNegReoMold
                    End If

                    ' cracking calcs for composite slab
                    ModularRatio = (ESteel / ESlab(n))
                    Area = 1000 * SlabDepth(n) + (ModularRatio - 1) * FlexNegReoSpan(n)
                    ' Steel sits at the governing support's centre TempNegReoCentre in the
                    ' transformed section.
                    FirstMoment = (1000 * SlabDepth(n) * SlabDepth(n) / 2 + (ModularRatio - 1) * FlexNegReoSpan(n) * TempNegReoCentre) / Area
                    d = 1000 * FirstMoment
                    SecondMoment = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (ModularRatio - 1) * FlexNegReoSpan(n) * TempNegReoCentre ^ 2 - Area * FirstMoment ^ 2
                    I_concrete = SecondMoment / FirstMoment
                    McritSpan(n) = I_concrete * 3 / 10 ^ 6

                    p_mesh = FlexNegReoSpan(n) / 1000 / e
                    aa = ModularRatio * p_mesh
                    x1 = (-aa + Math.Sqrt(aa ^ 2 + 2 * aa)) * e
                    zz = e - x1 / 3

                    ' Spacing subtracts the governing support's secondary area TempASecNeg.
                    FlexBarSpacingSpan(n) = 1000 / ((FlexNegReoSpan(n) - TempASecNeg) / BarArea)
                    If CrackControlReoPos = "Top" Then
                        If FlexBarSpacingSpan(n) > 200 Then
                            FlexBarSpacingSpan(n) = 200
                        End If

                    Else
                        If FlexBarSpacingSpan(n) > 2 * SlabDepth(n) Then
                            FlexBarSpacingSpan(n) = 2 * SlabDepth(n)
                        End If
                        If FlexBarSpacingSpan(n) > 300 Then
                            FlexBarSpacingSpan(n) = 300
                        End If
                    End If

                    fs = -0.8 * FlexBarSpacingSpan(n) + 400
                    TempFsp = Fld
                    If fs > Fld Then
                        TempFsp = fs
                    End If

                    ' ULS stress
                    Sigma1 = -MinSlabPosMomShortTerm(n) * 10 ^ 6 / TempNegReoMold / zz
                    Sigma2 = -MinSlabPosMomShortTerm(n) * 10 ^ 6 / TempNegReoMold / zz
                    ' Both values come from MinSlabPosMomShortTerm(n), negated so a negative
                    ' minimum moment gives a positive value, so the two limits are checked on the
                    ' same number.
                    If Sigma2 > 0.8 * TempNegReoMold Or Sigma1 > TempFsp Then
                        TempFlexNegReoLHS = FlexNegReoSpan(n) + 1
                    Else
                        TempFlexNegReoLHS = FlexNegReoSpan(n)
                    End If

                Loop
                ' The span reset tests only for a non-positive area or spacing.
                If FlexNegReoSpan(n) <= 0 Or FlexBarSpacingSpan(n) <= 0 Then
                    FlexNegReoSpan(n) = 0
                    FlexBarDiaSpan(n) = 0
                    FlexBarSpacingSpan(n) = 0
                End If

                ' Final span spacing is the uncapped value for the converged area, using the
                ' BarArea left by the loop.
                If FlexNegReoSpan(n) > 0 Then
                    FlexBarSpacingSpan(n) = 1000 / ((FlexNegReoSpan(n) - TempASecNeg) / BarArea)
                End If

            Next

        End If

        ' The normal path leaves here, before the handler, so it shows no message and does not
        ' save.
        Exit Sub
ErrHand:

        ' ErrorToString gives the message text for the error number; a cancel ends the method
        ' quietly with whatever results were already written.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error is shown to the user, and execution then falls through to
            ' SaveProject.
            MsgBox(ErrorToString(Err.Number))
        End If

        ' Reached only after a non-cancel error, so the project is saved with any results the
        ' passes completed before the error.
        SaveProject()

    End Sub

End Module
