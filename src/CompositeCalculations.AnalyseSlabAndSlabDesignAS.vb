Option Strict Off
Option Explicit On
Partial Module CompositeCalculations

    'Building location (ThisLocation): 1 Sydney/Brisbane, 2 Melbourne, 3 other
    Public Enum clsThisLocation
        C1 = 1
        C2 = 2
        C3 = 3
        C4 = 4
    End Enum

    'BandBeam input: 1 = band beams included
    Public Enum clsBandBeam
        No = 0
        Yes = 1
    End Enum

    'ShowCompositeinput: 1 writes kcs back to the composite input screen, so the crack control
    'recalculation during the deflection run uses another value
    Public Enum clsInputFacility
        CrackControl = 2
    End Enum

    Public Sub AnalyseSlab()
        'Composite slab analysis: loads, unit load analyses, patterned load rows, design actions,
        'deflections and the drawing of the analysis results
        Dim J, k, Pat, NoofPasses, PassStep, w, MovPositions As Short
        Dim ConcWt, LiveFac, ShortFac As Double
        Dim Dd(4), Ll(4), Ss(4) As Double

        On Error GoTo Err_Handler

        If ProgressformForm Is Nothing Then ProgressformForm = New Progressform
        ProgressformForm.Text = "Analysing composite slab ..."
        ProgressformForm.ProgressBar.Value = 5
        ProgressformForm.Show()
        ProgressformForm.Refresh()

        ErasingArraysComposite()
        ReDimensioningArraysComposite()
        PointLoadExists = NoofPointloads > 0
        BendingDesign = False
        Composite = 1
        Formwork = 0

        'Deck self weight (same values as the audit report uses)
        If SelfwtDeck = 0 Then
            If BMT = 0.6 Then
                SelfwtDeck = 0.007957872 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.007761672 * 10
            ElseIf BMT = 0.75 Then
                SelfwtDeck = 0.00994734 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.00970209 * 10
            ElseIf BMT = 0.9 Then
                SelfwtDeck = 0.01181124 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.0115758 * 10
            Else
                SelfwtDeck = 0.01305711 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.01282167 * 10
            End If
            If RibAttach = 1 Then SelfwtDeckPlus = 0.03561575
        End If

        If DesignStandard = "AS" Then
            DeadLoadFacMax = 1.25 : DeadLoadFacMin = 0.8 : LiveLoadFac = 1.5
        Else
            'BS5950 Part 4: the same dead load factor on all spans
            DeadLoadFacMax = 1.4 : DeadLoadFacMin = 1.4 : LiveLoadFac = 1.6
            BSEsteel = 205000
        End If

        'Dead loads (concrete weight as in the formwork analysis), I values and the change of
        'section (band beam edge) distances
        For n = 1 To NoofSpans
            ConcWt = (ConcDens(n) + ReoAllow(n)) * 9.81 / 1000000.0#
            SlabDeadLoad2(n) = SlabDepth(n) * ConcWt + SuperDeadLoad(n) + SelfwtDeck
            If RibAttach = 1 And HPPlusEnds = 0 Then SlabDeadLoad2(n) = SlabDeadLoad2(n) + SelfwtDeckPlus
            SlabDeadLoad1(n) = SlabDeadLoad2(n)
            SlabDeadLoad3(n) = SlabDeadLoad2(n)
            Alpha(n) = 10
            If ConcDens(n) < 2000 Then Alpha(n) = 15
            ISlab2(n) = 1000 / 12 * SlabDepth(n) ^ 3
            If DesignStandard = "BS" Then ISlab2(n) = ISlab2(n) / Alpha(n)
            ISlab1(n) = ISlab2(n)
            ISlab3(n) = ISlab2(n)
            If BandBeam = clsBandBeam.Yes Then
                SlabDeadLoad1(n) = BandBeamDepth(n) * ConcWt + SuperDeadLoad(n)
                SlabDeadLoad3(n) = BandBeamDepth(n + 1) * ConcWt + SuperDeadLoad(n)
                ISlab1(n) = ISlab2(n) * (BandBeamDepth(n) / SlabDepth(n)) ^ 3
                ISlab3(n) = ISlab2(n) * (BandBeamDepth(n + 1) / SlabDepth(n)) ^ 3
            End If
            ChangeDist1(n) = SupportWidth(n) / 2
            ChangeDist2(n) = SpanLength(n) - SupportWidth(n + 1) / 2
            IeffSlab(n) = ISlab2(n)
            Asup(n) = SupportWidth(n) / 2
            'no design yet: the deflection takes no support bars from an earlier design
            AstnegLHS(n) = 0 : AstnegRHS(n) = 0 : AstNegMidspan(n) = 0
            AstNegBandBeamLHS(n) = 0 : AstNegBandBeamRHS(n) = 0
        Next n
        Asup(NoofSpans + 1) = SupportWidth(NoofSpans + 1) / 2

        'Live load patterns: 1 all spans, 2 odd spans, 3 even spans, 4 on two adjacent spans
        For Pat = 1 To 3 + NoofSpans - 1
            For J = 1 To NoofSpans
                k = 0
                If Pat = 1 Or (Pat = 2 And J Mod 2 = 1) Or (Pat = 3 And J Mod 2 = 0) Or (Pat > 3 And (J = Pat - 3 Or J = Pat - 2)) Then k = 1
                SlabLoad(Pat, J) = k
                SlabLoad(Pat + NoofSpans + 4, J) = k
                ShortTermLiveLoad(Pat, J) = k
                ShortTerm1LiveLoad(Pat, J) = k
            Next J
        Next Pat

        MaxDefSaved = False
        NoofMovLds = 0
        MovPositions = 0
        For Ln = 1 To NoofPointloads
            If MovingLoad(Ln) Then
                'a wheel load is moved in both orientations, MovLdAnalPos + 1 positions each
                NoofMovLds = NoofMovLds + 1
                MovPositions = MovLdAnalPos(Ln)
                If Wheel(Ln) Then MovPositions = MovLdAnalPos(Ln) * 2 + 1
            End If
            MaxPunchShear(Ln) = 0
            MaxPunchShear(Ln + 1) = 0
        Next Ln
        NoofPasses = 1
        If PointLoadExists Then NoofPasses = 2
        'Pass 1 gives the bending actions (point loads over their bending widths), pass 2 the shears.
        'Each pass moves the moving load from StartPoint to EndPoint twice: the first time keeps the
        'envelopes, the second draws each position to the scale of the whole envelope
        For PassStep = 0 To NoofPasses * (2 * MovPositions + 2) - 1
            TryBendingShear = PassStep \ (2 * MovPositions + 2) + 1
            w = PassStep Mod (2 * MovPositions + 2)
            StartMoving = w = 0
            EndMoving = w = 2 * MovPositions + 1
            'with a moving load, MomentRE redistributes the support moments of the whole envelope over
            'pass 1's first sweep, then searches the redistributed positive moments over its second
            MaximumSaved = NoofMovLds = 0 Or w > MovPositions
            If w Mod (MovPositions + 1) = 0 Then
                Analyse1kPa()
                AnalyseDeadLoad()
            End If
            If PointLoadExists Then
                For Ln = 1 To NoofPointloads
                    If MovingLoad(Ln) Then
                        ThisWheelSpacing = 0
                        ThisWheelLength = 0
                        k = w Mod (MovPositions + 1)
                        If Wheel(Ln) Then
                            ThisWheelSpacing = WheelWidth(Ln)
                            ThisWheelLength = WheelLength(Ln)
                            If k > MovLdAnalPos(Ln) Then
                                ThisWheelSpacing = WheelLength(Ln)
                                ThisWheelLength = WheelWidth(Ln)
                                k = k - MovLdAnalPos(Ln) - 1
                            End If
                        End If
                        PA(Ln) = StartPoint(Ln) + (EndPoint(Ln) - StartPoint(Ln) - ThisWheelSpacing) / MovLdAnalPos(Ln) * k
                    End If
                Next Ln
                TRY_Renamed = 1
                PTLocation()
                AnalyseDead = True
                AnalysePointLoad()
                AnalyseDead = False
                AnalysePointLoad()
                'the moving load's figures at this position, where the audit reads them: row w + 1, or
                'w * 2 + 1 for a wheel and w * 2 + 2 for its partner (the turned wheels' rows follow)
                k = w Mod (MovPositions + 1) + 1
                If LinkedLoad(2) > 0 Then k = 2 * k - 1
                If NoofMovLds > 0 And k + Sign(LinkedLoad(2)) <= UBound(SaveNegMomPtMovLHS, 1) Then
                    For J = 0 To Sign(LinkedLoad(2))
                        Pat = IIf(J = 0, MovingLoad1, MovingLoad2)
                        For n = 1 To NoofSpans
                            SaveNegMomPtMovLHS(k + J, n, TryBendingShear) = NegativeMomentPtLHS(Pat, n)
                            SaveNegMomPtMovRHS(k + J, n, TryBendingShear) = NegativeMomentPtRHS(Pat, n)
                            SaveShearPtMovLHS(k + J, n, TryBendingShear) = ShearForcePtLHS(Pat, n)
                            SaveShearPtMovRHS(k + J, n, TryBendingShear) = ShearForcePtRHS(Pat, n)
                        Next n
                    Next J
                End If
            End If
            ProgressformForm.ProgressBar.Value = 20 + 20 * (TryBendingShear - 1)
            ProgressformForm.Refresh()

            For n = 1 To NoofSpans
                For k = 1 To 4
                    Dd(k) = 0
                Next k
                For J = 1 To NoofSpans
                    Dd(1) = Dd(1) + NegativeMomentDeadLoadLHS(J, n)
                    Dd(2) = Dd(2) + NegativeMomentDeadLoadRHS(J, n)
                    Dd(3) = Dd(3) + ShearForceDeadLoadLHS(J, n)
                    Dd(4) = Dd(4) + ShearForceDeadLoadRHS(J, n)
                Next J
                If PointLoadExists Then
                    Dd(1) = Dd(1) + NegativeMomentPtLHS(0, n)
                    Dd(2) = Dd(2) + NegativeMomentPtRHS(0, n)
                    Dd(3) = Dd(3) + ShearForcePtLHS(0, n)
                    Dd(4) = Dd(4) + ShearForcePtRHS(0, n)
                End If
                For Pat = 1 To 3 + NoofSpans - 1
                    For k = 1 To 4
                        Ll(k) = 0
                        Ss(k) = 0
                    Next k
                    For J = 1 To NoofSpans
                        If SlabLoad(Pat, J) = 1 Then
                            ShortFac = 1
                            If DesignStandard = "AS" Then ShortFac = ShortTermFac(J)
                            LiveFac = ImposedLoad(J)
                            Ll(1) = Ll(1) + LiveFac * NegativeMomentLiveLoadLHS(J, n)
                            Ll(2) = Ll(2) + LiveFac * NegativeMomentLiveLoadRHS(J, n)
                            Ll(3) = Ll(3) + LiveFac * ShearForceLiveLoadLHS(J, n)
                            Ll(4) = Ll(4) + LiveFac * ShearForceLiveLoadRHS(J, n)
                            Ss(1) = Ss(1) + ShortFac * LiveFac * NegativeMomentLiveLoadLHS(J, n)
                            Ss(2) = Ss(2) + ShortFac * LiveFac * NegativeMomentLiveLoadRHS(J, n)
                            Ss(3) = Ss(3) + ShortFac * LiveFac * ShearForceLiveLoadLHS(J, n)
                            Ss(4) = Ss(4) + ShortFac * LiveFac * ShearForceLiveLoadRHS(J, n)
                        End If
                    Next J
                    If PointLoadExists Then
                        For Ln = 1 To TotalLivePtLds
                            J = WhichLiveLoadSpan(Ln)
                            If SlabLoad(Pat, J) = 1 Then
                                ShortFac = 1
                                If DesignStandard = "AS" Then ShortFac = ShortTermFac(J)
                                Ll(1) = Ll(1) + NegativeMomentPtLHS(Ln, n)
                                Ll(2) = Ll(2) + NegativeMomentPtRHS(Ln, n)
                                Ll(3) = Ll(3) + ShearForcePtLHS(Ln, n)
                                Ll(4) = Ll(4) + ShearForcePtRHS(Ln, n)
                                Ss(1) = Ss(1) + ShortFac * NegativeMomentPtLHS(Ln, n)
                                Ss(2) = Ss(2) + ShortFac * NegativeMomentPtRHS(Ln, n)
                                Ss(3) = Ss(3) + ShortFac * ShearForcePtLHS(Ln, n)
                                Ss(4) = Ss(4) + ShortFac * ShearForcePtRHS(Ln, n)
                            End If
                        Next Ln
                    End If
                    'Factored rows: maximum dead load factor 1 to NoofSpans + 2, minimum dead load
                    'factor NoofSpans + 5 to 2 * NoofSpans + 6
                    k = Pat + NoofSpans + 4
                    NegMomSlabLHS(Pat, n) = DeadLoadFacMax * Dd(1) + LiveLoadFac * Ll(1)
                    NegMomSlabRHS(Pat, n) = DeadLoadFacMax * Dd(2) + LiveLoadFac * Ll(2)
                    ShearSlabLHS(Pat, n) = DeadLoadFacMax * Dd(3) + LiveLoadFac * Ll(3)
                    ShearSlabRHS(Pat, n) = DeadLoadFacMax * Dd(4) + LiveLoadFac * Ll(4)
                    NegMomSlabLHS(k, n) = DeadLoadFacMin * Dd(1) + LiveLoadFac * Ll(1)
                    NegMomSlabRHS(k, n) = DeadLoadFacMin * Dd(2) + LiveLoadFac * Ll(2)
                    ShearSlabLHS(k, n) = DeadLoadFacMin * Dd(3) + LiveLoadFac * Ll(3)
                    ShearSlabRHS(k, n) = DeadLoadFacMin * Dd(4) + LiveLoadFac * Ll(4)
                    'Service rows: short term live load factor, and dead plus full live load
                    ShortTermNegMomLHS(Pat, n) = Dd(1) + Ss(1)
                    ShortTermNegMomRHS(Pat, n) = Dd(2) + Ss(2)
                    ShortTermShearLHS(Pat, n) = Dd(3) + Ss(3)
                    ShortTermShearRHS(Pat, n) = Dd(4) + Ss(4)
                    ShortTerm1NegMomLHS(Pat, n) = Dd(1) + Ll(1)
                    ShortTerm1NegMomRHS(Pat, n) = Dd(2) + Ll(2)
                    ShortTerm1ShearLHS(Pat, n) = Dd(3) + Ll(3)
                    ShortTerm1ShearRHS(Pat, n) = Dd(4) + Ll(4)
                Next Pat
                If w <= MovPositions Then
                    'Row 3 + NoofSpans + 1: all spans under service loads
                    k = 3 + NoofSpans + 1
                    NegMomSlabLHS(k, n) = ShortTermNegMomLHS(1, n)
                    NegMomSlabRHS(k, n) = ShortTermNegMomRHS(1, n)
                    ShearSlabLHS(k, n) = ShortTermShearLHS(1, n)
                    ShearSlabRHS(k, n) = ShortTermShearRHS(1, n)
                    'Row 3 + NoofSpans: all spans under dead and imposed loads (deflection)
                    NegMomSlabLHS(k - 1, n) = ShortTerm1NegMomLHS(1, n)
                    NegMomSlabRHS(k - 1, n) = ShortTerm1NegMomRHS(1, n)
                    ShearSlabLHS(k - 1, n) = ShortTerm1ShearLHS(1, n)
                    ShearSlabRHS(k - 1, n) = ShortTerm1ShearRHS(1, n)
                End If
            Next n

            If w <= MovPositions Then
                MaxBMShear()
            ElseIf MomRedist = 1 And TryBendingShear = 1 And NoofMovLds > 0 Then
                If w = MovPositions + 1 Then
                    'the redistributed search starts from the elastic maxima of the whole envelope
                    For n = 1 To NoofSpans
                        MaxSlabPosMomRedist(n) = MaxSlabPosMom(n) : MinSlabPosMomRedist(n) = MaxSlabPosMom(n)
                        NegMomLHSPosMomRedist(n) = NegMomLHSPosMom(n) : ShearSlabLHSPosMomRedist(n) = ShearSlabLHSPosMom(n)
                    Next n
                End If
                MomentRE()
            End If
            If TryBendingShear = 2 And w <= MovPositions Then
                'Punching shear at each point load in each load pattern (FindPunchShearMom): the
                'largest shear with its moment, on the critical perimeter at half the effective
                'depth (the concrete above the ribs) from the load
                For n = 1 To NoofSpans
                    For J = 1 To NoofPtloadonSpan(n)
                        k = PtLdNo(n, J)
                        x1 = PtLPosOnSpan(n, J) / 1000
                        For TRY_Renamed = 1 To 3 + NoofSpans - 1
                            W1C = SlabDeadLoad1(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TRY_Renamed, n)
                            W2C = SlabDeadLoad2(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TRY_Renamed, n)
                            W3C = SlabDeadLoad3(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TRY_Renamed, n)
                            FindPunchShearMom()
                            If Abs(PunchShear) > MaxPunchShear(k) Then
                                MaxPunchShear(k) = Abs(PunchShear)
                                MaxCorrMomPunchShear(k) = Abs(PosMomPunchShear)
                                MaxEffDepPunchShear(k) = SlabDepth(n) - 55
                                MaxWidthPunchShear(k) = IIf(LineLoad(k), LineLoadWidth(k), LoadWidth(k)) + MaxEffDepPunchShear(k)
                                MaxPerPunchShear(k) = 2 * (MaxWidthPunchShear(k) + IIf(LineLoad(k), 1000, LoadLength(k)) + MaxEffDepPunchShear(k))
                                MaxEffDepMomPunchShear(k) = MaxEffDepPunchShear(k)
                                MaxPerMomPunchShear(k) = MaxPerPunchShear(k)
                            End If
                        Next TRY_Renamed
                    Next J
                Next n
            End If

            'the cracked deflection after the first sweep of pass 1, and with redistribution and a moving
            'load again after the redistributed search of the second (MomentRE's deflection loads
            'overwrite it), before the drawing goes on at the last position
            If TryBendingShear = 1 And (w = MovPositions Or w = 2 * MovPositions + 1 And MomRedist = 1 And NoofMovLds > 0) Then
                ProgressformForm.ProgressBar.Value = 50
                ProgressformForm.Refresh()
                If DesignStandard = "AS" Then
                    heightfac = (CompAnalOutputForm.picDeflection.Height / 1395) / 1.7
                    widthfac = CompAnalOutputForm.picDeflection.Width / 10035
                    FinalDefCalcAS()
                    'back to the gross section properties for the shear pass
                    For n = 1 To NoofSpans
                        ISlab2(n) = 1000 / 12 * SlabDepth(n) ^ 3
                        ISlab1(n) = ISlab2(n)
                        ISlab3(n) = ISlab2(n)
                        If BandBeam = clsBandBeam.Yes Then
                            ISlab1(n) = ISlab2(n) * (BandBeamDepth(n) / SlabDepth(n)) ^ 3
                            ISlab3(n) = ISlab2(n) * (BandBeamDepth(n + 1) / SlabDepth(n)) ^ 3
                        End If
                    Next n
                Else
                    CalcSlabDef()
                End If
                ProgressformForm.ProgressBar.Value = 80
                ProgressformForm.Refresh()
                If w > MovPositions Then
                    TryBendingShear = 1 : StartMoving = False : EndMoving = True : TRY_Renamed = 1
                    PTLocation()
                End If
            End If
            If w > MovPositions Then DrawOutputSlab(DrawOutputSlabPictureType)
        Next PassStep
        TryBendingShear = 1
        CompAnalOutputForm.Refresh()

        ProgressformForm.ProgressBar.Value = 100
        ProgressformForm.Close()
        Exit Sub
Err_Handler:
        If ProgressformForm IsNot Nothing Then ProgressformForm.Close()
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Public Sub SlabDesignAS()
        'Slab design calculations - Australian Standard AS3600, built as SlabDesignBS is:
        'capacities at midspan and supports, shear, deflection, then the design checks
        Dim B1, Dn, D, C, a, Mu, Phi, Alpha2Fac, Gamma, Fsy, AsMin, Beta1 As Double
        Dim Dp, MStar, AsProv, AsMesh, Lhs, Rhs, ML, VL, M, VR, x, Tsh, Tysh, Tyst, Tysec, T, KFac, Worst, Key, DF, LF, Gt, Qt, Xz(3), Wz(3) As Double
        Dim J, S, B As Short
        Dim TotalLength As Single
        Dim Saved(,) As Single

        On Error GoTo Err_Handler
        CompAnalOutputForm.CompDesignButton.Visible = False
        CompAnalOutputForm.TabResults.Visible = False
        CompAnalOutputForm.txtWait.Visible = True
        CompAnalOutputForm.LinePosMom.BorderColor = Color.Magenta
        CompAnalOutputForm.lblPosMom.Text = "BM for Short Term Loads"

        '***** Decking cross-section properties (area, centroid height)
        If BMT = 0.6 Then
            B1 = 968.8 : Dn = 15.2
        ElseIf BMT = 0.75 Then
            B1 = 1211 : Dn = 15.29
        ElseIf BMT = 0.9 Then
            B1 = 1456 : Dn = 15.36
        ElseIf BMT = 1 Then
            B1 = 1620 : Dn = 15.41
        End If

        For n = 1 To NoofSpans
            'crack control mesh: the chosen mesh, else the area the degree of crack control needs
            AsMesh = AsecLt(n)
            If CrackControl = "Moderate" Then AsMesh = AsecMod(n)
            If CrackControl = "Strong" Then AsMesh = AsecStr(n)
            If ChosenMeshSize <> "" Then AsMesh = ChosenMeshAreaPrim
            ASecPos(n) = 0
            ASecNeg(n) = 0
            If CrackControlReoPos = "Bottom" Then ASecPos(n) = AsMesh Else ASecNeg(n) = AsMesh
            'stress block factors as used in the moment redistribution
            Alpha2Fac = 1 - 0.003 * ConcStrength(n)
            If Alpha2Fac > 0.85 Then Alpha2Fac = 0.85
            If Alpha2Fac < 0.67 Then Alpha2Fac = 0.67
            alpha2(n) = Alpha2Fac
        Next n

        '*****Positive Moment Capacity by partial shear connection: the tension in the sheeting
        'grows from the sheet ends by the mechanical resistance Hr over the length of sheet and
        'the friction Mew on the reaction of the support where the sheet ends, up to its yield
        'force (1620 mm2/m per mm BMT at 550 MPa); the sheeting keeps K times its own moment
        'capacity (11.6 kNm/m per mm BMT), K = 1.25 (1 - Tsh / Tysh) up to 1. Effective bottom
        'bars and ductile mesh add their yield forces. Checked at 101 sections of the span and
        'under each point load; stations 0, L/5 .. L in 1 to 6 and the critical cross section in 7:
        'where the moment exceeds the capacity the most, else the highest ratio of moment to
        'capacity. k = 1 design loads, k = 2 service loads for the deck slip check (phi 1). The moment at each section is taken by statics from the
        'governing pattern's LHS moment and shear, its three line load zones and the point loads
        'where that pattern put them, as FindPunchShearMom does. Hr (kPa) and Mew follow the
        'decking's coating as the span input's coating options set them.
        Hr = IIf(Coating = 1, 140, 210) : Mew = IIf(Coating = 1, 0.36, 0.5)
        Tysh = 1620 * BMT * 550 / 1000
        For n = 1 To NoofSpans
            If Not PointLoadExists Then NoofPtloadonSpan(n) = 0 'PTLocation ran for the last project with point loads
            If n = 1 Then
                Lhs = LHSDeckOverhang(1)
            ElseIf RHSDeckEnd(n - 1) = 1 Then
                Lhs = LHSDeckOverhang(n)
            Else
                Lhs = Lhs + SpanLength(n - 1)
            End If
            Rhs = 0
            For J = n To NoofSpans
                If J > n Then Rhs = Rhs + SpanLength(J)
                If RHSDeckEnd(J) = 1 Or J = NoofSpans Then Rhs = Rhs + RHSDeckOverhang(J) : Exit For
            Next J
            MewLeft(n) = IIf(n = 1 OrElse RHSDeckEnd(n - 1) = 1, Mew, 0)
            MewRight(n) = IIf(n = NoofSpans OrElse RHSDeckEnd(n) = 1, Mew, 0)
            PhiPosMom(n) = 0.8
            Xz(1) = ChangeDist1(n) : Xz(2) = ChangeDist2(n) : Xz(3) = SpanLength(n)
            For k As Short = 1 To 2
                If PointLoadExists Then
                    Saved = IIf(k = 1, SavePosMomMaxPA, SavePosMomMaxShortPA)
                    For Ln = 1 To NoofPointloads
                        PA(Ln) = Saved(n, Ln)
                        If Wheel(Ln) Then ThisWheelLength = Saved(n, NoofPointloads + 1) : ThisWheelSpacing = Saved(n, NoofPointloads + 2)
                    Next Ln
                    PTLocation()
                End If
                If k = 1 Then
                    ML = NegMomLHSPosMom(n) : VL = ShearSlabLHSPosMom(n) : Phi = PhiPosMom(n)
                    DF = IIf(DeadLdFacMaxPosMom(n) = 1, DeadLoadFacMax, DeadLoadFacMin) : LF = LiveLoadFac * MaxLoadSpanPosMom(n)
                    'with redistribution, the pattern MomentRE kept for the redistributed positive moment
                    '(where it did not keep its elastic seed): its LHS moment and shear and its loads; its
                    'rows carry DeadLoadFacMax or DeadLoadFacMin, and its end shears tell which
                    If MomRedist = 1 And MaxSlabPosMomRedist(n) <> MaxSlabPosMom(n) Then
                        ML = NegMomLHSPosMomRedist(n) : VL = ShearSlabLHSPosMomRedist(n)
                        DF = DeadLoadFacMax : LF = LiveLoadFac * LoadSpanPosMom(n)
                        Gt = (SlabDeadLoad1(n) * Xz(1) + SlabDeadLoad2(n) * (Xz(2) - Xz(1)) + SlabDeadLoad3(n) * (Xz(3) - Xz(2))) / 1000
                        Qt = ImposedLoad(n) * LF * SpanLength(n) / 1000
                        For J = 1 To NoofPtloadonSpan(n)
                            If LoadClass(PtLdNo(n, J)) = "Dead" Then Gt = Gt + PTLOnSpan(n, J) Else Qt = Qt + LF * PTLOnSpan(n, J)
                        Next J
                        If Abs(VL + ShearSlabRHSPosMomRedist(n) - Qt - DeadLoadFacMin * Gt) < Abs(VL + ShearSlabRHSPosMomRedist(n) - Qt - DeadLoadFacMax * Gt) Then DF = DeadLoadFacMin
                    End If
                Else
                    ML = MaxSlabPosMomShortTermNegMomLHS(n) : VL = MaxSlabPosMomShortTermShearLHS(n) : Phi = 1
                    DF = 1 : LF = ShortTermFac(n) * MaxMaxShortTermLiveLoad(n)
                End If
                Wz(1) = SlabDeadLoad1(n) * DF + ImposedLoad(n) * LF
                Wz(2) = SlabDeadLoad2(n) * DF + ImposedLoad(n) * LF
                Wz(3) = SlabDeadLoad3(n) * DF + ImposedLoad(n) * LF
                VR = -VL
                For J = 1 To 3
                    VR = VR + Wz(J) * (Xz(J) - Xz(J - 1)) / 1000
                Next J
                For J = 1 To NoofPtloadonSpan(n)
                    VR = VR + IIf(LoadClass(PtLdNo(n, J)) = "Dead", DF, LF) * PTLOnSpan(n, J)
                Next J
                Worst = -1.0E+30
                For S = 0 To 100 + NoofPtloadonSpan(n)
                    x = SpanLength(n) * S / 100
                    If S > 100 Then x = PtLPosOnSpan(n, S - 100)
                    Tsh = Min(Hr * (Lhs + x) / 1000 + MewLeft(n) * VL, Hr * (SpanLength(n) - x + Rhs) / 1000 + MewRight(n) * VR)
                    Tsh = Max(0, Min(Tysh, Tsh))
                    Tyst = 0
                    If PosReoArea(n) > 0 And PosReoEffLHS(n) <= x And SpanLength(n) - PosReoEffRHS(n) >= x Then Tyst = PosReoArea(n) * PosReoStrength(n) / 1000
                    Tysec = 0
                    If DuctileMesh <> "Low" Then Tysec = ASecPos(n) * 500 / 1000
                    T = Tsh + Tyst + Tysec
                    KFac = Min(1, 1.25 * (1 - Tsh / Tysh))
                    C = Dn
                    If T > 0 Then C = (Tsh * Dn + Tyst * (SlabDepth(n) - PosReoEffDepth(n)) + Tysec * 50) / T
                    a = T / (alpha2(n) * ConcStrength(n))
                    Mu = Phi * (T * (SlabDepth(n) - C - a / 2) / 1000 + KFac * 11.6 * BMT)
                    M = ML + VL * x / 1000
                    For J = 1 To 3
                        If x > Xz(J - 1) Then M = M - Wz(J) * (Min(x, Xz(J)) - Xz(J - 1)) / 1000 * (x - (Min(x, Xz(J)) + Xz(J - 1)) / 2) / 1000
                    Next J
                    For J = 1 To NoofPtloadonSpan(n)
                        If PtLPosOnSpan(n, J) < x Then M = M - IIf(LoadClass(PtLdNo(n, J)) = "Dead", DF, LF) * PTLOnSpan(n, J) * (x - PtLPosOnSpan(n, J)) / 1000
                    Next J
                    Key = IIf(M > Mu, 1000 + M - Mu, M / Mu)
                    For J = 1 To 2
                        B = 0
                        If J = 1 And S Mod 20 = 0 And S <= 100 Then B = S / 20 + 1
                        If J = 2 And Key > Worst Then B = 7
                        If B > 0 And k = 2 Then SaveMposSlabDef(n, B) = M
                        If B > 0 And k = 1 Then
                            SaveTsh(n, B) = Tsh : SaveTysh(n, B) = Tysh : SaveTyst(n, B) = Tyst : SaveTysec(n, B) = Tysec : SaveT(n, B) = T
                            SaveBeta1(n, B) = Tsh / Tysh : SaveK(n, B) = KFac : Saveysh(n, B) = Dn : Saveycst(n, B) = C
                            SavePhimuo(n, B) = Mu : SaveMposSlab(n, B) = M
                        End If
                    Next J
                    If Key > Worst Then
                        Worst = Key
                        If k = 1 Then
                            CCSPosMom(n) = x : PosMomCCS(n) = M : PosMomCapCCS(n) = Mu
                        Else
                            CCSPosMomDef(n) = x : PosMomDefCCS(n) = M : PosMomDefCapCCS(n) = Mu
                        End If
                    End If
                Next S
            Next k
        Next n

        '*****Negative moments at the supports (LHS of spans 2.., RHS of spans ..NoofSpans-1): the
        'slab section (Sect = 0) with the slab depth, and with band beams the band section (Sect = 1)
        'with the band depth at the support centreline under the centreline support moment
        For n = 1 To NoofSpans
            Gamma = Min(0.85, Max(0.67, 1.05 - 0.007 * ConcStrength(n)))
            For k As Short = 1 To 2
                If (k = 1 And n > 1) Or (k = 2 And n < NoofSpans) Then
                    J = n + k - 1
                    For Sect As Short = 0 To If(BandBeam = clsBandBeam.Yes, 1S, 0S)
                        Dp = If(Sect = 0, SlabDepth(n), BandBeamDepth(J))
                        C = Dp - NegReoCentre(J)
                        Fsy = NegReoStrength(J)
                        If Fsy = 0 Then Fsy = 500
                        Phi = 0.8
                        If NegReoDuctility(J) = "Low" Then Phi = 0.64
                        If Sect = 0 Then
                            If k = 1 Then MStar = -MaxSlabDesNegMomLHS(n) Else MStar = MaxSlabDesNegMomRHS(n)
                            If MomRedist = 1 Then
                                If k = 1 Then MStar = -MaxSlabDesNegMomRedistLHS(n) Else MStar = MaxSlabDesNegMomRedistRHS(n)
                            End If
                        ElseIf k = 1 Then
                            MaxBeamDesNegMomLHS(n) = MaxSlabNegMomLHS(n) : MaxBeamDesNegMomRedistLHS(n) = MaxSlabNegMomRedistLHS(n)
                            MStar = -If(MomRedist = 1, MaxBeamDesNegMomRedistLHS(n), MaxBeamDesNegMomLHS(n))
                        Else
                            MaxBeamDesNegMomRHS(n) = MaxSlabNegMomRHS(n) : MaxBeamDesNegMomRedistRHS(n) = MaxSlabNegMomRedistRHS(n)
                            MStar = If(MomRedist = 1, MaxBeamDesNegMomRedistRHS(n), MaxBeamDesNegMomRHS(n))
                        End If
                        If MStar < 0 Then MStar = 0
                        'required area from the rectangular stress block, at least the minimum
                        AsMin = 0.24 * (Dp / C) ^ 2 * 0.6 * Sqrt(ConcStrength(n)) / Fsy * 1000 * C
                        Beta1 = C * C - 2 * MStar * 1000000.0# / Phi / (alpha2(n) * ConcStrength(n) * 1000)
                        If Beta1 >= 0 Then
                            a = C - Sqrt(Beta1)
                            AsProv = alpha2(n) * ConcStrength(n) * 1000 * a / Fsy
                            If AsProv < AsMin Then AsProv = AsMin
                        Else
                            msg = MsgBox("Compression reinforcement needed at support " & J & ". Increase slab depth/concrete strength or reduce span/load and try again.", , "Obsatra JalroLia® Slab Designer™")
                            AsProv = 0
                        End If
                        Mu = 0
                        If NegReoArea(J) > 0 Then
                            'the band section lies on the support centreline, which the bars cover
                            If Sect = 1 OrElse ((k = 1 And Asup(n) <= NegReoEffRHS(J)) Or (k = 2 And Asup(J) <= NegReoEffLHS(J))) Then
                                a = NegReoArea(J) * Fsy / (alpha2(n) * ConcStrength(n) * 1000)
                                Mu = Phi * NegReoArea(J) * Fsy * (C - a / 2) / 1000 / 1000
                                If NegReoArea(J) > AsProv Then AsProv = NegReoArea(J)
                            Else
                                msg = MsgBox("Negative reinforcement ineffective where needed. Increase length of reinforcement.", , "Obsatra JalroLia® Slab Designer™")
                            End If
                        End If
                        If Sect = 1 Then
                            If k = 1 Then
                                AstNegBandBeamLHS(n) = AsProv : MNegBandBeamLHS(n) = Mu
                            Else
                                AstNegBandBeamRHS(n) = AsProv : MNegBandBeamRHS(n) = Mu
                            End If
                        ElseIf k = 1 Then
                            AstnegLHS(n) = AsProv : MNegLHS(n) = Mu : SaveKuNegLHS(n) = a / Gamma / C
                        Else
                            AstnegRHS(n) = AsProv : MNegRHS(n) = Mu : SaveKuNegRHS(n) = a / Gamma / C
                        End If
                    Next Sect
                End If
            Next k
            'sagging under the minimum load pattern needs top steel in the span
            If MinSlabPosMom(n) < 0 And NoofSpans > 1 Then
                C = SlabDepth(n) - Max(NegReoCentre(n), NegReoCentre(n + 1))
                Beta1 = C * C + 2 * MinSlabPosMom(n) * 1000000.0# / 0.8 / (alpha2(n) * ConcStrength(n) * 1000)
                If Beta1 >= 0 Then AstNegMidspan(n) = alpha2(n) * ConcStrength(n) * 1000 * (C - Sqrt(Beta1)) / 500
            End If
        Next n

        '*****Shear capacity without shear reinforcement: support bars as tension steel at the
        'interior supports, the decking at the slab ends
        For n = 1 To NoofSpans
            For k As Short = 1 To 2
                J = n + k - 1
                'with band beams, the band section at an inner support (Sect = 1): the band depth and
                'the band's top bar area
                For Sect As Short = 0 To If(BandBeam = clsBandBeam.Yes And J > 1 And J <= NoofSpans, 1S, 0S)
                    If Sect = 1 Then
                        D = BandBeamDepth(J) - NegReoCentre(J) : AsProv = If(k = 1, AstNegBandBeamLHS(n), AstNegBandBeamRHS(n))
                    ElseIf k = 1 And n > 1 Then
                        D = SlabDepth(n) - NegReoCentre(n) : AsProv = AstnegLHS(n)
                    ElseIf k = 2 And n < NoofSpans Then
                        D = SlabDepth(n) - NegReoCentre(n + 1) : AsProv = AstnegRHS(n)
                    Else
                        D = SlabDepth(n) - Dn : AsProv = B1
                    End If
                    Beta1 = 1.1 * (1.6 - D / 1000)
                    If Beta1 < 1.1 Then Beta1 = 1.1
                    Mu = 0.7 * Beta1 * D * (AsProv * ConcStrength(n) / (1000 * D)) ^ (1 / 3)
                    If Sect = 1 Then
                        If k = 1 Then VucBandBeamLHS(n) = Mu Else VucBandBeamRHS(n) = Mu
                    ElseIf k = 1 Then
                        VucLHS(n) = Mu
                    Else
                        VucRHS(n) = Mu
                    End If
                Next Sect
            Next k
            PhiVucPos(n) = 0.7
        Next n

        '******* Composite deflection
        heightfac = (CompAnalOutputForm.picDeflection.Height / 1395) / 1.7
        widthfac = CompAnalOutputForm.picDeflection.Width / 10035
        FinalDefCalcAS()
        TryBendingShear = 1

        If FlexCrackControl = 1 And NoofSpans > 1 Then FlexCrackControlCalcs()
        If FireResPeriod > 0 Then FireDesignAS()
        If NoofPointloads > 0 Then PunchingShearDesign()

        '*****Design moment diagram, whole slab or the zoomed span
        If ZoomSpan = "" Then
            For n = 1 To NoofSpans
                TotalLength = TotalLength + SpanLength(n)
            Next n
            TotalLength = TotalLength + Max(SupportWidth(1) / 2, LHSDeckOverhang(1)) + Max(SupportWidth(NoofSpans + 1) / 2, RHSDeckOverhang(NoofSpans))
        Else
            TotalLength = SpanLength(ZoomSpan) + Max(SupportWidth(ZoomSpan) / 2, LHSDeckOverhang(ZoomSpan)) + Max(SupportWidth(ZoomSpan + 1) / 2, RHSDeckOverhang(ZoomSpan))
        End If
        heightfac = (CompAnalOutputForm.picStageI.Height / 1515) / 2.6
        widthfac = CompAnalOutputForm.picStageI.Width / 10035
        ScaleDrawLength = (CompAnalOutputForm.picStageI.ClientRectangle.Width - 40 / 669 * CompAnalOutputForm.picStageI.ClientRectangle.Width) / TotalLength
        Maximum = 0
        MaximumPositive = 0
        For n = 1 To NoofSpans
            Maximum = Max(Maximum, Max(-MaxSlabNegMomLHS(n), MaxSlabNegMomRHS(n)))
            MaximumPositive = Max(MaximumPositive, MaxSlabPosMom(n))
        Next n
        ScaleDrawHeight = 500 * heightfac / Max(Maximum, MaximumPositive)
        BendingDesign = True
        DrawOutputSlab(DrawOutputSlabPictureType)
        DrawDeckSup()
        CompAnalOutputForm.picStageI.Refresh()

        CheckDesign()
        CompDesDone = True
        CompAnalOutputForm.txtWait.Visible = False
        CompAnalOutputForm.BacktoAnalysis.Visible = True
        CompAnalOutputForm.TabResults.Visible = True

        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Public Sub TabulatedOutput()
        'Composite design results in tables: actions against capacities and OK per check, by span
        'and support, on the CompDesign form (its Load lays out the columns)
        Dim A, Cap, A2, Cap2 As Double
        Dim Ok As Boolean
        On Error GoTo Err_Handler
        If CompDesignForm Is Nothing Then
            InitializeCompDesign = False
            CompDesignForm = New CompDesign
        End If
        CompDesignForm.Show()
        With CompDesignForm
            .lblProjectName.Text = ProjectName
            'a column for each span and each support
            For J As Short = 1 To 11
                For Each Cell As String In {"_txtPosMom_", "_txtPosMomCap_", "_txtPosMomOK_", "_txtShortTermMom_", "_txtPosMomCapDef_", "_txtDef_", "_txtMaxDef1_", "_txtCompositeDefOK_", "_txtAsec_"}
                    If J <= 10 Then .Controls(Cell & J).Visible = J <= NoofSpans
                Next Cell
                For Each Cell As String In {"_txtFERReqd_", "_txtFireDesOK_"}
                    If J <= 10 Then .Controls(Cell & J).Visible = J <= NoofSpans And FireResPeriod > 0
                Next Cell
                For Each Cell As String In {"_lblSupportNo_", "_txtNegMom_", "_txtNegReo_", "_txtNegMomCap_", "_txtNegMomOK_", "_txtShear_", "_txtShearCap_", "_txtShearOK_"}
                    .Controls(Cell & J).Visible = J <= NoofSpans + 1
                Next Cell
            Next J
            For n = 1 To NoofSpans
                .Controls("_lblSpanNo_" & n).Text = n
                .Controls("_lblSpan_" & n).Text = SpanLength(n)
                .Controls("_lblSlabDepth_" & n).Text = SlabDepth(n)
                .Controls("_txtPosMom_" & n).Text = Int(PosMomCCS(n) * 100 + 0.5) / 100
                .Controls("_txtPosMomCap_" & n).Text = Int(PosMomCapCCS(n) * 100 + 0.5) / 100
                .Controls("_txtPosMomOK_" & n).Text = IIf(PosMomCCS(n) <= PosMomCapCCS(n) + 0.001, "OK", "NOT OK")
                .Controls("_txtShortTermMom_" & n).Text = Int(PosMomDefCCS(n) * 100 + 0.5) / 100
                .Controls("_txtPosMomCapDef_" & n).Text = Int(PosMomDefCapCCS(n) * 100 + 0.5) / 100
                .Controls("_txtDef_" & n).Text = Int(Max(Abs(MaxSlabDef(n)), Abs(MinSlabDef(n))) * 100 + 0.5) / 100
                .Controls("_txtMaxDef1_" & n).Text = Int(SpanLength(n) / SlabDefLimit(n) * 100 + 0.5) / 100
                Ok = Max(Abs(MaxSlabDef(n)), Max(Abs(MinSlabDef(n)), Abs(SlabDeflection(n)))) <= SpanLength(n) / SlabDefLimit(n) + 0.000001 And PosMomDefCCS(n) <= PosMomDefCapCCS(n) + 0.000001
                .Controls("_txtCompositeDefOK_" & n).Text = IIf(Ok, "OK", "NOT OK")
                .Controls("_txtAsec_" & n).Text = Int(ASecPos(n) + ASecNeg(n) + 0.5)
                If FireResPeriod > 0 Then
                    .Controls("_txtFERReqd_" & n).Text = Int(AstPosFire(n) + 0.5)
                    .Controls("_txtFireDesOK_" & n).Text = IIf(FERArea(n) = 0 Or AstPosFire(n) <= FERArea(n), "OK", "NOT OK")
                End If
            Next n
            'supports: the critical side of each support (both sides at the inner ones); with band
            'beams the band section's values follow in brackets
            Dim Band As Boolean = BandBeam = clsBandBeam.Yes
            Dim AB, CapB, AB2, CapB2 As Double
            For J As Short = 1 To NoofSpans + 1
                .Controls("_lblSupportNo_" & J).Text = J
                A = 0 : Cap = 0 : A2 = 0 : Cap2 = 0
                If J > 1 And J <= NoofSpans Then
                    A = Max(-MaxSlabDesNegMomLHS(J), MaxSlabDesNegMomRHS(J - 1))
                    If MomRedist = 1 Then A = Max(-MaxSlabDesNegMomRedistLHS(J), MaxSlabDesNegMomRedistRHS(J - 1))
                    Cap = Min(MNegLHS(J), MNegRHS(J - 1))
                    Ok = A <= Cap + 0.000001
                    msg = Int(Cap * 100 + 0.5) / 100
                    If Band Then
                        AB = Max(-MaxBeamDesNegMomLHS(J), MaxBeamDesNegMomRHS(J - 1))
                        If MomRedist = 1 Then AB = Max(-MaxBeamDesNegMomRedistLHS(J), MaxBeamDesNegMomRedistRHS(J - 1))
                        CapB = Min(MNegBandBeamLHS(J), MNegBandBeamRHS(J - 1))
                        Ok = Ok And AB <= CapB + 0.000001
                        msg = msg & " (" & Int(CapB * 10 + 0.5) / 10 & ")"
                    End If
                    .Controls("_txtNegMom_" & J).Text = Int(A * 100 + 0.5) / 100
                    .Controls("_txtNegReo_" & J).Text = Int(Max(NegReoArea(J), Max(AstnegLHS(J), AstnegRHS(J - 1))) + 0.5)
                    .Controls("_txtNegMomCap_" & J).Text = msg
                    .Controls("_txtNegMomOK_" & J).Text = IIf(NegReoArea(J) = 0 Or Ok, "OK", "NOT OK")
                End If
                If J <= NoofSpans Then
                    A = MaxSlabDesShearLHS(J) : Cap = VucLHS(J)
                    If MomRedist = 1 Then A = MaxSlabDesShearRedistLHS(J)
                End If
                If J > 1 Then
                    A2 = MaxSlabDesShearRHS(J - 1) : Cap2 = VucRHS(J - 1)
                    If MomRedist = 1 Then A2 = MaxSlabDesShearRedistRHS(J - 1)
                    If J > NoofSpans Or Cap2 - A2 < Cap - A Then
                        A = A2 : Cap = Cap2
                    End If
                End If
                Ok = Cap + 0.000001 > A
                .Controls("_txtShear_" & J).Text = Int(A * 100 + 0.5) / 100
                .Controls("_txtShearCap_" & J).Text = Int(Cap * 100 + 0.5) / 100
                'band section at an inner support: the centreline shear against the band capacity,
                'the side with the smaller margin
                If Band And J > 1 And J <= NoofSpans Then
                    AB = MaxSlabShearLHS(J) : CapB = VucBandBeamLHS(J)
                    AB2 = MaxSlabShearRHS(J - 1) : CapB2 = VucBandBeamRHS(J - 1)
                    If MomRedist = 1 Then AB = MaxSlabShearRedistLHS(J) : AB2 = MaxSlabShearRedistRHS(J - 1)
                    If CapB2 - AB2 < CapB - AB Then
                        AB = AB2 : CapB = CapB2
                    End If
                    Ok = Ok And CapB + 0.000001 > AB
                    .Controls("_txtShear_" & J).Text &= " (" & Int(AB * 10 + 0.5) / 10 & ")"
                    .Controls("_txtShearCap_" & J).Text &= " (" & Int(CapB * 10 + 0.5) / 10 & ")"
                End If
                .Controls("_txtShearOK_" & J).Text = IIf(Ok, "OK", "NOT OK")
                'flexural crack control bars: the heavier of the two sides of the support, for the
                'slab and (band beams) the band section
                If FlexCrackControl = 1 Then
                    For Sect As Short = 0 To If(Band, 1S, 0S)
                        Dim DiaL() As Short = If(Sect = 0, FlexBarDiaLHS, FlexBarDiaBandBeamLHS), DiaR() As Short = If(Sect = 0, FlexBarDiaRHS, FlexBarDiaBandBeamRHS)
                        Dim SpL() As Single = If(Sect = 0, FlexBarSpacingLHS, FlexBarSpacingBandBeamLHS), SpR() As Single = If(Sect = 0, FlexBarSpacingRHS, FlexBarSpacingBandBeamRHS)
                        msg = "N/A"
                        If J <= NoofSpans Then If DiaL(J) > 0 Then msg = Int(DiaL(J)) & "@" & Int(SpL(J) / 5) * 5
                        If J > 1 Then
                            If DiaR(J - 1) > 0 Then
                                If msg = "N/A" OrElse DiaL(J) ^ 2 / SpL(J) < DiaR(J - 1) ^ 2 / SpR(J - 1) Then msg = Int(DiaR(J - 1)) & "@" & Int(SpR(J - 1) / 5) * 5
                            End If
                        End If
                        .Controls(If(Sect = 0, "_txtSlabFlexCrack_", "_txtBeamFlexCrack_") & J).Text = msg
                    Next Sect
                End If
            Next J
            For Ln = 1 To NewNoofPointLoads
                .Controls("_lblPointLoadNo_" & Ln + 1).Text = Ln
                .Controls("_txtSecReo_" & Ln).Text = SecReoPtLd(Ln)
                .Controls("_txtPunchShear_" & Ln).Text = Int(MaxPunchShear(Ln) * 100 + 0.5) / 100
                .Controls("_txtPunchShearCap_" & Ln).Text = Int(VuPunchShear(Ln) * 100 + 0.5) / 100
            Next Ln
            .panelCover.Visible = False
            .Refresh()
        End With
        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

End Module
