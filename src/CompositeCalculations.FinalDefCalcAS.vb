' Computes an effective second moment of area for each span of a continuous composite slab from a
' shrinkage strain, a cracking moment and a service moment, then runs the analyses and the
' factored deflection passes that use those values. For each span it evaluates the midspan
' section, then the left and right support sections when there is more than one span, and averages
' them into IeffSlab. With band beams, the support values go into ISlab1 and ISlab3 instead.
' Analyse1kPa, AnalyseDeadLoad and AnalysePointLoad are then called, and their results are summed
' into the moment and shear slots at index 3+NoofSpans and 3+NoofSpans+1. Those sums and the line
' loads FdefSlab1-3 are passed to CalcSlabDef, once per position when a single moving point load
' is stepped across the spans. Any runtime error jumps to a handler that reports it and saves the
' project.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Module CompositeCalculations
	
	
	''' <summary>
	''' The results are written only to module-level arrays indexed by span, such as IeffPos,
	''' IeffNegLHS, IeffNegRHS, IeffSlab, ISlab1-3, the SaveMcr and SaveMser arrays and FdefSlab1-3,
	''' so later routines read them after this returns.
	''' </summary>
	Public Sub FinalDefCalcAS()
		
		' La and J are set together by the BMT table below. La is subtracted from SlabDepth to
		' give a depth, and J is added to the reinforcement areas wherever transformed sections
		' are built.
		Dim La As Double
		Dim J As Single
		Dim M_Cr As Single
		Dim Ks As Single
		Dim BetaSel As Single
		Dim NoWheels As Short
		Dim MovingLoadPosn As Short
		Dim LoopAgain As Boolean
		Dim iLd As Short
		Dim FirstMaxR As Boolean
		Dim MaxTries As Short
		Dim ESH As Single
		Dim HypThick As Single
		Dim Kd As Single
		Dim KdNeg As Single
		Dim M As Single
		Dim MLHS As Single
		Dim MRHS As Single
		Dim U As Single
		Dim UNeg As Single
		Dim Lambda As Single
		' Indexed by span number, so it holds spans 1 to 10; index 0 is not used.
		Dim Xna(10) As Single
		Dim RightBit As Single
		Dim AC As Single
		Dim y1 As Double
		Dim Beta As Single
		Dim dEff As Single
		Dim BetaSh As Single
		Dim K1 As Single
		Dim K2 As Single
		Dim K3 As Single
		Dim K4 As Single
		' dbar is the ratio of the reinforcement on the face opposite the one being checked. It
		' stays 0 when that face has no bars, and it lowers the shrinkage reduction of the
		' cracking moment in the Amended formulas.
		Dim dbar As Single = 0

        ' Every runtime error in the span loop or in the analysis calls goes to L4 at the end,
        ' which reports it and saves the project.
        On Error GoTo L4
		
		' Four BMT values each select a matching triple of Ideck, La and J. Ideck enters each
		' transformed gross section as an extra (Lambda-1)·Ideck term.
		If BMT = 0.6 Then
			Ideck = 390399.99999999994
			La = 15.2
			J = 968.8
		ElseIf BMT = 0.75 Then 
			Ideck = 488000
			La = 15.29
			J = 1211
		ElseIf BMT = 0.9 Then 
			Ideck = 583000
			La = 15.36
			J = 1456
		ElseIf BMT = 1 Then 
			Ideck = 647000
			La = 15.41
			J = 1620
		End If

        Dim iVB6For1 As Integer
        ' The loop bound is read once here, so NoofSpans is fixed for the whole span loop.
        iVB6For1 = NoofSpans


        For n = 1 To iVB6For1 'FIND Ieff FOR EACH SPAN
            ESteel = 200000 'MPa
            ' Lambda is the modular ratio of steel to this span's slab modulus. For example, ESlab
            ' 30100 gives about 6.64; it scales the steel areas in every transformed section
            ' below.
            Lambda = ESteel / ESlab(n)

            ' The thickness is 2·A/(b+2t) for a strip with b = 10000 and t = SlabDepth. For
            ' example, a depth of 150 gives 2·1,500,000/10300 ≈ 291.
            HypThick = 2 * (10000 * SlabDepth(n)) / (10000 + 2 * SlabDepth(n))

            ' Exposure selects the factor Ks that multiplies the shrinkage strain in K3.
            If Exposure = "Interior" Then
                Ks = 0.65
            ElseIf Exposure = "Arid" Then 
                Ks = 0.7
            ElseIf Exposure = "Temperate" Then 
                Ks = 0.6
            ElseIf Exposure = "Tropical" Then 
                Ks = 0.5
            End If

            ' Epso defaults to 1000 (microstrain, scaled by 10^-6 in BetaSh). C1 lowers it to 800
            ' and C2 to 900, and any other location keeps 1000.
            Dim Epso As Integer = 1000
            If ThisLocation = clsThisLocation.C1 Then
                Epso = 800
            End If
            If ThisLocation = clsThisLocation.C2 Then
                Epso = 900
            End If
            If ThisLocation = clsThisLocation.C3 Or ThisLocation = clsThisLocation.C4 Then
                Epso = 1000
            End If
            ' For ConcStrength 32 and Epso 1000, BetaSh = (1 − 0.256)·1000·10^-6 = 744·10^-6.
            BetaSh = (1 - 0.008 * ConcStrength(n)) * Epso * 10 ^ (-6)

            ' K1 falls from 2.0 at zero thickness toward 0.8 as HypThick grows. At 291 it is 0.8 +
            ' 1.2·e^-1.456 ≈ 1.08.
            K1 = 0.8 + 1.2 * Math.E ^ (-0.005 * HypThick)
            ' The fixed constant makes K2 a slightly smaller fraction of K1 as HypThick increases.
            ' At 291 the ratio is about 0.975, giving K2 ≈ 1.05.
            K2 = K1 * 1704.2421228943033 / (1704.2421228943033 + 0.15 * HypThick)
            K3 = K2 * Ks * BetaSh

            ' K4 is 4.6·10^-5 for ConcStrength 32. It is zero at about 16.7 and negative below
            ' that.
            K4 = (0.06 * ConcStrength(n) - 1) * 0.00005 * 1

            ' ESH is the shrinkage strain in microstrain. Continuing the example with Ks 0.65, K3
            ' ≈ 1.05·0.65·744·10^-6 ≈ 509·10^-6, so ESH ≈ (46 + 509) ≈ 555.
            ESH = (K4 + K3) * 10 ^ 6
            SaveShrnkgStrain(n) = ESH
            SaveHypThickness(n) = HypThick

            ' And binds tighter than Or, so this is true for the first span with no left support
            ' or the last span with no right support. The zero makes the averaging below rely on
            ' the support sections.
            If n = 1 And SupportWidth(n) = 0 Or n = NoofSpans And SupportWidth(n + 1) = 0 Then 
                IeffPos(n) = 0 'NO SUPPORT
            ElseIf MidspanMoment(n) >= 0 Then 
                ' The composite branch runs when ASecPos is present, or when PosReoArea is present
                ' and its effective zone reaches midspan from both ends. Otherwise the
                ' conventional branch uses J alone at depth SlabDepth − La.
                If ASecPos(n) > 0 Or PosReoArea(n) > 0 And PosReoEffLHS(n) <= SpanLength(n) / 2 And SpanLength(n) - PosReoEffRHS(n) >= SpanLength(n) / 2 Then


                    'POSITIVE MOMENT
                    Xna(n) = ((SlabDepth(n) - La) * J + PosReoEffDepth(n) * PosReoArea(n) + ASecPos(n) * (SlabDepth(n) - 50)) / (J + PosReoArea(n) + ASecPos(n)) 'ESTIMATED DISTANCE OF NA FROM TOP of CONECK HP
                    ' AC is the total tension area (J plus the added bars), and Xna above is its
                    ' area-weighted depth from the top face.
                    AC = J + PosReoArea(n) + ASecPos(n)
                    ' RightBit is the transformed area of a 1000 wide strip, with (Lambda−1)
                    ' counting each steel area once beyond the concrete it displaces.
                    RightBit = (1000 * SlabDepth(n)) + (Lambda - 1) * AC
                    ' y1 is the centroid height above the bottom face. It is the first moment of
                    ' the concrete half-depth and of AC at height SlabDepth − Xna, divided by
                    ' RightBit.
                    y1 = ((1000 * SlabDepth(n) * SlabDepth(n) / 2) + ((Lambda - 1) * AC * (SlabDepth(n) - Xna(n)))) / RightBit
                    ' Each part's second moment is summed about the bottom face, and RightBit·y1²
                    ' is then subtracted to move the result to the centroid by the parallel-axis
                    ' rule.
                    IgrPos(n) = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (Lambda - 1) * (Ideck) + (Lambda - 1) * AC * (SlabDepth(n) - Xna(n)) ^ 2 - (RightBit * (y1) ^ 2)

                    ' Beta is the tension reinforcement ratio AC/(1000·Xna). The same value drives
                    ' Kd, the shrinkage term and the 0.005 cap test below.
                    Beta = AC / 1000 / Xna(n)
                    ' Kd is the positive root of the cracked-section neutral axis equation. For
                    ' example, Lambda·Beta = 0.0664 gives √(0.0044 + 0.1328) − 0.0664 ≈ 0.304.
                    Kd = -Lambda * Beta + Sqrt(((Lambda * Beta) ^ 2 + 2 * Lambda * Beta)) '1-x1/d
                    ' The cracked value is the compression block's b·(Kd·d)³/3 plus the
                    ' transformed steel Lambda·AC times its lever arm squared about the neutral
                    ' axis.
                    IcrPos(n) = 1000 / 3 * (Kd * Xna(n)) ^ 3 + Lambda * AC * (Xna(n) - Kd * Xna(n)) ^ 2

                    ' U is the section modulus to the bottom face, which is in tension under
                    ' positive moment.
                    U = IgrPos(n) / y1
                    ' The top bars give dbar as their total area over 1000 times their
                    ' area-weighted depth. ASecNeg is placed at the smaller non-zero NegReoCentre
                    ' of the two ends, or at 25 from the top when both are zero; for centres 30
                    ' and 40, 30 is used.
                    If ASecNeg(n) > 0 Or TopDefReoArea(n) > 0 Then

                        If NegReoCentre(n) = 0 And NegReoCentre(n + 1) > 0 Then
                            dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n + 1)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                        ElseIf NegReoCentre(n + 1) = 0 And NegReoCentre(n) > 0 Then 
                            dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                        ElseIf NegReoCentre(n + 1) = 0 And NegReoCentre(n) = 0 Then 
                            dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - 25) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                        ElseIf NegReoCentre(n) > 0 And NegReoCentre(n + 1) > 0 Then 
                            If NegReoCentre(n) <= NegReoCentre(n + 1) Then
                                dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                            Else


                                dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n + 1)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                            End If
                        End If
                    Else
                        dbar = 0
                    End If

                    ' Under Amended, the cracking stress 0.6·√f'c is reduced by a
                    ' restrained-shrinkage stress. With Beta 0.01, dbar 0 and ESH 555, that stress
                    ' is 0.025/1.5·200000·555·10^-6 ≈ 1.85 MPa, leaving 3.39 − 1.85 ≈ 1.54 MPa.
                    If Standard = "Amended" Then
                        M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                        ' A negative result is held at 0, which turns the interpolation below into
                        ' the fully cracked value.
                        If M_Cr < 0 Then
                            M_Cr = 0
                        End If
                    ElseIf Standard = "Current" Then 
                        M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                    End If

                    M = MaxSlabPosMomShortTerm(n) 'MOMENT UNDER LIVE LOAD ONLY
                    M = MidspanMoment(n) 'MOMENT UNDER DEAD AND LIVE LOAD
                    ' Ieff interpolates from the cracked toward the gross value by (M_Cr/M)³. For
                    ' example, Icr 40, Igr 280, M_Cr 12.7 and M 25 give 40 + 240·0.131 ≈ 71.5
                    ' (×10^6 mm⁴).
                    IeffPos(n) = IcrPos(n) + (IgrPos(n) - IcrPos(n)) * (M_Cr / M) ^ 3

                    If Standard = "Amended" Then
                        ' Amended caps the result at Igr when Beta is at least 0.005 and at
                        ' 0.6·Igr for lighter reinforcement. Current caps it at Igr only.
                        If Beta >= 0.005 And IeffPos(n) > IgrPos(n) Then IeffPos(n) = IgrPos(n)
                        If Beta < 0.005 And IeffPos(n) > 0.6 * IgrPos(n) Then IeffPos(n) = 0.6 * IgrPos(n)
                    ElseIf Standard = "Current" Then 
                        If IeffPos(n) > IgrPos(n) Then IeffPos(n) = IgrPos(n)
                    End If
                    ' The cracking and service moments are stored per span alongside the Ieff
                    ' result.
                    SaveMcrPos(n) = M_Cr
                    SaveMserPos(n) = M
                Else


                    'Conventional analysis
                    Xna(n) = SlabDepth(n) - La

                    ' The conventional section has only J, with La as its height above the bottom
                    ' face in both y1 and the parallel-axis term.
                    RightBit = (1000 * SlabDepth(n)) + (Lambda - 1) * J
                    y1 = (1000 * SlabDepth(n) * SlabDepth(n) / 2 + (Lambda - 1) * J * La) / RightBit
                    IgrPos(n) = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (Lambda - 1) * (Ideck) + (Lambda - 1) * J * (La) ^ 2 - (RightBit * (y1) ^ 2)

                    ' Beta and Kd use J over the depth SlabDepth − La set in Xna.
                    Beta = J / 1000 / Xna(n)

                    Kd = (-Lambda) * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                    IcrPos(n) = ((1000 / 3 * (Kd * Xna(n)) ^ 3) + (Lambda * J * (Xna(n) - Kd * Xna(n)) ^ 2))

                    U = IgrPos(n) / y1
                    ' The top-bar ratio is chosen with the same NegReoCentre rules as in the
                    ' composite branch.
                    If ASecNeg(n) > 0 Or TopDefReoArea(n) > 0 Then
                        If NegReoCentre(n) = 0 And NegReoCentre(n + 1) > 0 Then
                            dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n + 1)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                        ElseIf NegReoCentre(n + 1) = 0 And NegReoCentre(n) > 0 Then 
                            dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                        ElseIf NegReoCentre(n + 1) = 0 And NegReoCentre(n) = 0 Then 
                            dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - 25) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                        ElseIf NegReoCentre(n) > 0 And NegReoCentre(n + 1) > 0 Then 
                            If NegReoCentre(n) <= NegReoCentre(n + 1) Then
                                dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                            Else


                                dbar = (ASecNeg(n) + TopDefReoArea(n)) / 1000 / (((SlabDepth(n) - NegReoCentre(n + 1)) * ASecNeg(n) + (SlabDepth(n) - TopDefReoCentre(n)) * TopDefReoArea(n)) / (ASecNeg(n) + TopDefReoArea(n)))
                            End If
                        End If
                    Else
                        dbar = 0
                    End If
                    If Standard = "Amended" Then
                        Dim Fsr As Single = (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6) 'POS
                        M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                        If M_Cr < 0 Then
                            M_Cr = 0
                        End If
                    ElseIf Standard = "Current" Then 
                        M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                    End If

                    SaveMcrPos(n) = M_Cr

                    M = MaxSlabPosMomShortTerm(n) 'MOMENT UNDER LIVE LOAD ONLY
                    M = MidspanMoment(n) 'MOMENT UNDER DEAD AND LIVE LOAD

                    SaveMserPos(n) = M
                    ' The same cubic interpolation and caps are applied as in the composite
                    ' branch, with M the midspan moment.
                    IeffPos(n) = IcrPos(n) + (IgrPos(n) - IcrPos(n)) * (M_Cr / M) ^ 3
                    If Standard = "Amended" Then

                        If Beta >= 0.005 And IeffPos(n) > IgrPos(n) Then IeffPos(n) = IgrPos(n)
                        If Beta < 0.005 And IeffPos(n) > 0.6 * IgrPos(n) Then IeffPos(n) = 0.6 * IgrPos(n)
                    Else

                        If IeffPos(n) > IgrPos(n) Then IeffPos(n) = IgrPos(n)

                    End If
                End If
            Else


                'NEGATIVE MOMENT
                Dim Yrho As Single = 0
                ' Midspan hogging selects one top-bar area. Yrho holds the area chosen so far and
                ' BetaSel its ratio, starting from a quarter of the left support bars (but not
                ' less than ASecNeg). For example, 800 and 150 give 200.
                If AstnegLHS(n) > 0 Then
                    Xna(n) = SlabDepth(n) - NegReoCentre(n)
                    'PLaced 1/4 of L (Approx)
                    x1 = AstnegLHS(n) / 4
                    If x1 < ASecNeg(n) Then x1 = ASecNeg(n)
                    
                    Yrho = x1
                    Beta = x1 / 1000 / Xna(n)
                    BetaSel = Beta
                End If

                ' And binds tighter than Or, so the right end is considered when it has less steel
                ' than a non-zero left end, or when the left end has none. It replaces the choice
                ' only if its quarter area is smaller or nothing was chosen.
                If AstnegRHS(n) < AstnegLHS(n) And AstnegRHS(n) > 0 Or AstnegLHS(n) = 0 Then
                    Xna(n) = SlabDepth(n) - NegReoCentre(n + 1)
                    x1 = AstnegRHS(n) / 4
                    If x1 < ASecNeg(n) Then x1 = ASecNeg(n)
                    Beta = x1 / 1000 / Xna(n)
                    If Yrho = 0 Or Yrho > x1 Then
                        Yrho = x1
                        BetaSel = Beta
                    End If
                End If

                ' Midspan top bars replace the choice only when they exceed both quarter support
                ' areas and ASecNeg, and only if larger than Yrho. The deeper of the two
                ' NegReoCentre positions gives the depth.
                If AstNegMidspan(n) > 0 Then
                    If AstNegMidspan(n) > AstnegLHS(n) / 4 And AstNegMidspan(n) > AstnegRHS(n) / 4 And AstNegMidspan(n) > ASecNeg(n) Then
                        Xna(n) = SlabDepth(n) - NegReoCentre(n)
                        If NegReoCentre(n + 1) > NegReoCentre(n) Then Xna(n) = SlabDepth(n) - NegReoCentre(n + 1)
                        x1 = AstNegMidspan(n)
                        Beta = x1 / 1000 / Xna(n)
                        If Yrho < x1 Then
                            Yrho = x1
                            BetaSel = Beta
                        End If
                    End If
                End If
                ' Deflection top reinforcement wins when it is larger than everything chosen so
                ' far.
                If TopDefReoArea(n) > 0 Then
                    If TopDefReoArea(n) > Yrho Then
                        Xna(n) = SlabDepth(n) - TopDefReoCentre(n)
                        x1 = TopDefReoArea(n)
                        Beta = x1 / 1000 / Xna(n)
                        If Yrho < x1 Then
                            Yrho = x1
                            BetaSel = Beta
                        End If
                    End If
                End If

                ' Beta comes from the chosen area, while Xna(n) and x1 are the values left by the
                ' last of the branches above that ran.
                Beta = BetaSel
                Kd = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                IcrPos(n) = ((1000 / 3 * (Kd * Xna(n)) ^ 3) + (Lambda * x1 * (Xna(n) - Kd * Xna(n)) ^ 2))

                ' In hogging, the gross section is the plain 1000 wide concrete strip with no
                ' transformed steel, so y1 is half the depth. For example, a depth of 150 gives
                ' Igr 281.25·10^6, U 3.75·10^6 and, for ConcStrength 32 under Current, M_Cr ≈ 12.7
                ' kN·m.
                IgrPos(n) = 1000 / 12 * SlabDepth(n) ^ 3
                y1 = SlabDepth(n) / 2
                U = IgrPos(n) / y1
                ' Here the bottom bars are on the compression side, so they set dbar. ASecPos is
                ' placed 50 above the bottom and PosReoArea at its own effective depth.
                If PosReoArea(n) > 0 Or ASecPos(n) > 0 Then

                    Dim Term1 As Single = (PosReoEffDepth(n) * PosReoArea(n) + ASecPos(n) * (SlabDepth(n) - 50)) / (PosReoArea(n) + ASecPos(n))
                    Dim Term2 As Single = PosReoArea(n) + ASecPos(n)
                    dbar = Term2 / 1000 / Term1
                Else
                    dbar = 0
                End If
                If Standard = "Amended" Then

                    M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                    If M_Cr < 0 Then
                        M_Cr = 0
                    End If
                ElseIf Standard = "Current" Then 
                    M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                End If
                M = -MaxSlabPosMomShortTerm(n) 'MOMENT UNDER LIVE LOAD ONLY
                ' The sign is flipped so that M is positive for the cubic ratio, because
                ' MidspanMoment is negative in this branch.
                M = -MidspanMoment(n) 'MOMENT UNDER DEAD AND LIVE LOAD
                IeffPos(n) = IcrPos(n) + (IgrPos(n) - IcrPos(n)) * (M_Cr / M) ^ 3
                If Standard = "Amended" Then

                    If Beta >= 0.005 And IeffPos(n) > IgrPos(n) Then IeffPos(n) = IgrPos(n)
                    If Beta < 0.005 And IeffPos(n) > 0.6 * IgrPos(n) Then IeffPos(n) = 0.6 * IgrPos(n)

                Else

                    If IeffPos(n) > IgrPos(n) Then IeffPos(n) = IgrPos(n)

                End If
                SaveMcrPos(n) = M_Cr
                SaveMserPos(n) = M
            End If

            ' A single span has no support sections, so the midspan value is used directly.
            If NoofSpans = 1 Then
                IeffSlab(n) = IeffPos(n)
            Else


                ' IgrNeg is the plain concrete strip, and UNeg is its modulus to mid-depth. Both
                ' support checks share them.
                IgrNeg(n) = 1000 / 12 * SlabDepth(n) ^ 3
                y1 = SlabDepth(n) / 2
                UNeg = IgrNeg(n) / y1

                ' Zeros at the free ends tell the averaging further down to drop that end.
                If n = 1 Then
                    IeffNegLHS(n) = 0 'NO SUPPORT
                End If
                If n = NoofSpans Then
                    IeffNegRHS(n) = 0 'NO SUPPORT
                End If


                ' Without band beams the left support moment is used directly. With band beams the
                ' moment is evaluated at ChangeDist1 from the left support, working from the
                ' support moment and shear.
                If n > 1 Then
                    If BandBeam = clsBandBeam.No Then
                        MLHS = MaxSlabNegMomShortTermLHS(n)
                    Else


                        ' The point-load positions saved for this span's maximum short-term case
                        ' are restored before PTLocation. The two slots past NoofPointloads hold
                        ' the wheel length and spacing.
                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPointloads
                                PA(Ln) = SavePosMomMaxShortPA(n, Ln)
                                If Wheel(Ln) = True Then
                                    ThisWheelLength = SavePosMomMaxShortPA(n, NoofPointloads + 1)
                                    ThisWheelSpacing = SavePosMomMaxShortPA(n, NoofPointloads + 2)
                                End If
                            Next Ln
                            Call PTLocation()
                        End If
                        ' The span is split into three line-load zones at ChangeDist1 and
                        ' ChangeDist2, converted from mm to m. W1C to W3C are the dead loads of
                        ' those zones.
                        P1C = ChangeDist1(n) / 1000
                        P2C = ChangeDist2(n) / 1000
                        W1C = SlabDeadLoad1(n)
                        W2C = SlabDeadLoad2(n)
                        W3C = SlabDeadLoad3(n)


                        ' Short-term live load is added to every zone only when this span is
                        ' loaded (flag 1) in the left-end load case.
                        If ShortTermLiveLoad(LoadCaseShortTermLHS(n), n) = 1 Then
                            W1C = W1C + ImposedLoad(n) * ShortTermFac(n)
                            W2C = W2C + ImposedLoad(n) * ShortTermFac(n)
                            W3C = W3C + ImposedLoad(n) * ShortTermFac(n)

                        End If


                        x1 = ChangeDist1(n)

                        If x1 / 1000 <= P1C Then
                            ' The moment at x1 is the support moment plus shear·x minus the line
                            ' load to the left of x1. Each point load left of x1 is then removed
                            ' by its load times its lever arm in m, scaled by ShortTermFac for
                            ' live loads and unscaled for dead loads.
                            MLHS = MaxSlabShearShortTermLHS(n) * (x1 / 1000) - W1C * (x1 / 1000) ^ 2 / 2 + MaxSlabNegMomShortTermLHS(n) 'x1 (m) FROM LHS support
                            If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n) 'SUBTRACT THE MOMENT WHERE NECESSARY
                                    If PtLPosOnSpan(n, Ln) < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(LoadCaseShortTermLHS(n), n) > 0 Then

                                            MLHS = MLHS - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then 
                                            MLHS = MLHS - (1) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln
                            End If
                        ElseIf x1 / 1000 <= P2C Then 
                            ' When x1 lies in the second zone, the full first zone acts as a
                            ' resultant at P1C/2, plus the part of the second zone up to x1.
                            MLHS = MaxSlabShearShortTermLHS(n) * (x1 / 1000) - W1C * P1C * (x1 / 1000 - P1C / 2) - W2C * (x1 / 1000 - P1C) ^ 2 / 2 + MaxSlabNegMomShortTermLHS(n) 'x1 (m) FROM LHS support
                            If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n) 'SUBTRACT THE MOMENT WHERE NECESSARY
                                    If PtLPosOnSpan(n, Ln) < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(LoadCaseShortTermLHS(n), n) > 0 Then

                                            MLHS = MLHS - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then 
                                            MLHS = MLHS - (1) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln
                            End If
                        Else

                            ' In the third zone, the first two zones act as resultants at their
                            ' mid-points and only the third zone's part up to x1 is squared.
                            MLHS = MaxSlabShearShortTermLHS(n) * (x1 / 1000) - W1C * P1C * (x1 / 1000 - P1C / 2) - W2C * (P2C - P1C) * (x1 / 1000 - P1C - (P2C - P1C) / 2) - W3C * (x1 / 1000 - P2C) ^ 2 / 2 + MaxSlabNegMomShortTermLHS(n) 'x1 (m) FROM LHS support

                            If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n) 'SUBTRACT THE MOMENT WHERE NECESSARY
                                    If PtLPosOnSpan(n, Ln) < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(LoadCaseShortTermLHS(n), n) > 0 Then

                                            MLHS = MLHS - ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then 
                                            MLHS = MLHS - (1) * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln
                            End If
                        End If
                    End If


                    ' MLHS at or below zero is hogging, so the section is cracked with top steel
                    ' at depth SlabDepth − NegReoCentre(n). Without NegReoArea only AstnegLHS
                    ' counts; otherwise NegReoArea plus ASecNeg is used.
                    If MLHS <= 0 Then
                        dEff = SlabDepth(n) - NegReoCentre(n)
                        If NegReoArea(n) = 0 Then
                            Beta = AstnegLHS(n) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                            IcrNegLHS(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * AstnegLHS(n) * (dEff - KdNeg * dEff) ^ 2))

                        Else


                            Beta = (NegReoArea(n) + ASecNeg(n)) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))

                            IcrNegLHS(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * (NegReoArea(n) + ASecNeg(n)) * (dEff - KdNeg * dEff) ^ 2))

                        End If


                        ' ASecPos, 50 above the bottom, is the compression-side steel that sets
                        ' dbar for a hogging support.
                        If ASecPos(n) > 0 Then
                            Dim Term1 As Single = SlabDepth(n) - 50
                            Dim Term2 As Single = ASecPos(n)
                            dbar = Term2 / 1000 / Term1
                        Else
                            dbar = 0
                        End If

                        If Standard = "Amended" Then
                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                            If M_Cr < 0 Then
                                M_Cr = 0
                            End If
                        ElseIf Standard = "Current" Then 
                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))

                        End If

                        SaveMcrNegLHS(n) = M_Cr
                        ' SaveMserNegLHS stores the positive magnitude. The cubic ratio uses
                        ' IgrNeg, the plain strip, as the gross value.
                        M = -MLHS 'Convert into a positive number for use below
                        SaveMserNegLHS(n) = M
                        IeffNegLHS(n) = IcrNegLHS(n) + (IgrNeg(n) - IcrNegLHS(n)) * (M_Cr / M) ^ 3
                        If Standard = "Amended" Then

                            If Beta >= 0.005 And IeffNegLHS(n) > IgrNeg(n) Then IeffNegLHS(n) = IgrNeg(n)
                            If Beta < 0.005 And IeffNegLHS(n) > 0.6 * IgrNeg(n) Then IeffNegLHS(n) = 0.6 * IgrNeg(n)

                        ElseIf Standard = "Current" Then


                            If IeffNegLHS(n) > IgrNeg(n) Then IeffNegLHS(n) = IgrNeg(n)

                        End If

                    Else


                        ' A sagging moment at the left support section is handled with J and
                        ' ASecPos as tension steel. Their area-weighted depth is dEff; with
                        ' ASecPos 0 it reduces to SlabDepth − La.
                        dEff = (J * (SlabDepth(n) - La) + ASecPos(n) * (SlabDepth(n) - 50)) / (J + ASecPos(n))
                        RightBit = 1000 * SlabDepth(n) + (Lambda - 1) * (J + ASecPos(n))

                        y1 = (1000 * SlabDepth(n) * SlabDepth(n) / 2 + ((Lambda - 1) * (J * La + ASecPos(n) * 50))) / RightBit
                        ' IgrPos(n) is overwritten with this transformed gross value, which also
                        ' adds ASecPos at 50 above the bottom. IeffPos(n) was already computed
                        ' above and keeps its value.
                        IgrPos(n) = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (Lambda - 1) * (Ideck) + (Lambda - 1) * J * (La) ^ 2 + (Lambda - 1) * ASecPos(n) * 50 ^ 2 - (RightBit * (y1) ^ 2)

                        'REMOVING CONCRETE below the line
                        Beta = (J + ASecPos(n)) / 1000 / dEff
                        KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                        IcrNegLHS(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * (J + ASecPos(n)) * (dEff - KdNeg * dEff) ^ 2))

                        U = IgrPos(n) / y1
                        ' The left support top bars are the compression-side steel here and set
                        ' dbar.
                        If AstnegLHS(n) > 0 Then
                            Dim Term1 As Single = SlabDepth(n) - NegReoCentre(n)
                            Dim Term2 As Single = AstnegLHS(n)
                            dbar = Term2 / 1000 / Term1
                        Else
                            dbar = 0
                        End If
                        If Standard = "Amended" Then

                            M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                            If M_Cr < 0 Then
                                M_Cr = 0
                            End If
                        ElseIf Standard = "Current" Then 
                            M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                        End If

                        SaveMcrNegLHS(n) = M_Cr
                        ' MLHS is already positive in this branch, so it is stored without a sign
                        ' change.
                        M = MLHS
                        SaveMserNegLHS(n) = M

                        IeffNegLHS(n) = IcrNegLHS(n) + (IgrPos(n) - IcrNegLHS(n)) * (M_Cr / M) ^ 3
                        If Standard = "Amended" Then

                            If Beta >= 0.005 And IeffNegLHS(n) > IgrPos(n) Then IeffNegLHS(n) = IgrPos(n)
                            If Beta < 0.005 And IeffNegLHS(n) > 0.6 * IgrPos(n) Then IeffNegLHS(n) = 0.6 * IgrPos(n)
                        ElseIf Standard = "Current" Then

                            If IeffNegLHS(n) > IgrPos(n) Then IeffNegLHS(n) = IgrPos(n)
                        End If
                    End If
                End If

                ' The right support mirrors the left one with its own arrays. Distances are
                ' measured back from the right end, the zones run in reverse (SlabDeadLoad3 first)
                ' and the sign convention flips, so MRHS at or above zero is hogging.
                If n < NoofSpans Then
                    If BandBeam = clsBandBeam.No Then
                        MRHS = MaxSlabNegMomShortTermRHS(n)
                    Else


                        If PointLoadExists = True Then
                            For Ln = 1 To NoofPointloads
                                PA(Ln) = SavePosMomMaxShortPA(n, Ln)
                                If Wheel(Ln) = True Then
                                    ThisWheelLength = SavePosMomMaxShortPA(n, NoofPointloads + 1)
                                    ThisWheelSpacing = SavePosMomMaxShortPA(n, NoofPointloads + 2)
                                End If
                            Next Ln
                            Call PTLocation()
                        End If
                        P1C = (SpanLength(n)) / 1000 - ChangeDist2(n) / 1000
                        P2C = (SpanLength(n)) / 1000 - ChangeDist1(n) / 1000
                        W1C = SlabDeadLoad3(n)
                        W2C = SlabDeadLoad2(n)
                        W3C = SlabDeadLoad1(n)
                        If ShortTermLiveLoad(LoadCaseShortTermRHS(n), n) = 1 Then
                            W1C = W1C + ImposedLoad(n) * ShortTermFac(n)
                            W2C = W2C + ImposedLoad(n) * ShortTermFac(n)
                            W3C = W3C + ImposedLoad(n) * ShortTermFac(n)
                        End If

                        ' x1 is the distance of ChangeDist2 from the right end. A point load is
                        ' inside it when SpanLength − position < x1, and its lever arm is x1 −
                        ' (SpanLength − position).
                        x1 = (SpanLength(n)) - ChangeDist2(n)
                        If x1 / 1000 <= P1C Then
                            MRHS = -MaxSlabShearShortTermRHS(n) * (x1 / 1000) + W1C * (x1 / 1000) ^ 2 / 2 + MaxSlabNegMomShortTermRHS(n) 'x1 (m) FROM LHS support

                            If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n) 'SUBTRACT THE MOMENT WHERE NECESSARY
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(LoadCaseShortTermRHS(n), n) > 0 Then

                                            MRHS = MRHS + ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - SpanLength(n) + PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then 
                                            MRHS = MRHS + (1) * PTLOnSpan(n, Ln) * (x1 - SpanLength(n) + PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln
                            End If

                        ElseIf x1 / 1000 <= P2C Then 

                            MRHS = -MaxSlabShearShortTermRHS(n) * (x1 / 1000) + W1C * P1C * (x1 / 1000 - P1C / 2) + W2C * (x1 / 1000 - P1C) ^ 2 / 2 + MaxSlabNegMomShortTermRHS(n) 'x1 (m) FROM LHS support
                            If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n) 'SUBTRACT THE MOMENT WHERE NECESSARY
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(LoadCaseShortTermRHS(n), n) > 0 Then

                                            MRHS = MRHS + ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - SpanLength(n) + PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then 
                                            MRHS = MRHS + (1) * PTLOnSpan(n, Ln) * (x1 - SpanLength(n) + PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln
                            End If
                        Else
                            MRHS = -MaxSlabShearShortTermRHS(n) * (x1 / 1000) + W1C * P1C * (x1 / 1000 - P1C / 2) + W2C * (P2C - P1C) * (x1 / 1000 - P1C - (P2C - P1C) / 2) + W3C * (x1 / 1000 - P2C) ^ 2 / 2 + MaxSlabNegMomShortTermRHS(n) 'x1 (m) FROM LHS support
                            If PointLoadExists = True And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n) 'SUBTRACT THE MOMENT WHERE NECESSARY
                                    If SpanLength(n) - PtLPosOnSpan(n, Ln) < x1 Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(LoadCaseShortTermRHS(n), n) > 0 Then

                                            MRHS = MRHS + ShortTermFac(n) * PTLOnSpan(n, Ln) * (x1 - SpanLength(n) + PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then 
                                            MRHS = MRHS + (1) * PTLOnSpan(n, Ln) * (x1 - SpanLength(n) + PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln
                            End If
                        End If
                    End If

                    If MRHS >= 0 Then

                        ' The right support bars use NegReoCentre(n + 1) and NegReoArea(n + 1),
                        ' the data of the support shared with the next span, together with this
                        ' span's ASecNeg.
                        dEff = SlabDepth(n) - NegReoCentre(n + 1)
                        If NegReoArea(n + 1) = 0 Then
                            Beta = AstnegRHS(n) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                            IcrNegRHS(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * AstnegRHS(n) * (dEff - KdNeg * dEff) ^ 2))

                        Else


                            Beta = (NegReoArea(n + 1) + ASecNeg(n)) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))

                            IcrNegRHS(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * (NegReoArea(n + 1) + ASecNeg(n)) * (dEff - KdNeg * dEff) ^ 2))

                        End If


                        If ASecPos(n) > 0 Then
                            Dim Term1 As Single = SlabDepth(n) - 50
                            Dim Term2 As Single = ASecPos(n)
                            dbar = Term2 / 1000 / Term1
                        Else
                            dbar = 0
                        End If
                        If Standard = "Amended" Then
                            Dim Fsr As Single = (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6) 'NEG

                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                            If M_Cr < 0 Then
                                M_Cr = 0
                            End If
                        ElseIf Standard = "Current" Then 
                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))

                        End If

                        SaveMcrNegRHS(n) = M_Cr
                        M = MRHS
                        SaveMserNegRHS(n) = M
                        IeffNegRHS(n) = IcrNegRHS(n) + (IgrNeg(n) - IcrNegRHS(n)) * (M_Cr / M) ^ 3
                        If Standard = "Amended" Then

                            If Beta >= 0.005 And IeffNegRHS(n) > IgrNeg(n) Then IeffNegRHS(n) = IgrNeg(n)
                            If Beta < 0.005 And IeffNegRHS(n) > 0.6 * IgrNeg(n) Then IeffNegRHS(n) = 0.6 * IgrNeg(n)
                        ElseIf Standard = "Current" Then

                            If IeffNegRHS(n) > IgrNeg(n) Then IeffNegRHS(n) = IgrNeg(n)

                        End If

                    Else


                        ' A sagging moment at the right support uses the same J plus ASecPos
                        ' section as the left side and again overwrites IgrPos(n).
                        dEff = (J * (SlabDepth(n) - La) + ASecPos(n) * (SlabDepth(n) - 50)) / (J + ASecPos(n))
                        RightBit = 1000 * SlabDepth(n) + (Lambda - 1) * (J + ASecPos(n))

                        y1 = (1000 * SlabDepth(n) * SlabDepth(n) / 2 + ((Lambda - 1) * (J * La + ASecPos(n) * 50))) / RightBit
                        IgrPos(n) = 1000 / 12 * SlabDepth(n) ^ 3 + 1000 * SlabDepth(n) * (SlabDepth(n) / 2) ^ 2 + (Lambda - 1) * (Ideck) + (Lambda - 1) * J * (La) ^ 2 + (Lambda - 1) * ASecPos(n) * 50 ^ 2 - (RightBit * (y1) ^ 2)

                        Beta = (J + ASecPos(n)) / 1000 / dEff
                        KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                        IcrNegRHS(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * (J + ASecPos(n)) * (dEff - KdNeg * dEff) ^ 2))

                        U = IgrPos(n) / y1
                        If AstnegRHS(n) > 0 Then
                            Dim Term1 As Single = SlabDepth(n) - NegReoCentre(n + 1)
                            Dim Term2 As Single = AstnegRHS(n)
                            dbar = Term2 / 1000 / Term1
                        Else
                            dbar = 0
                        End If
                        If Standard = "Amended" Then

                            M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                            If M_Cr < 0 Then
                                M_Cr = 0
                            End If
                        ElseIf Standard = "Current" Then 
                            M_Cr = U * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                        End If

                        SaveMcrNegRHS(n) = M_Cr
                        ' MRHS is negative in this branch, so it is negated to give a positive M.
                        M = -MRHS
                        SaveMserNegRHS(n) = M

                        IeffNegRHS(n) = IcrNegRHS(n) + (IgrPos(n) - IcrNegRHS(n)) * (M_Cr / M) ^ 3
                        If Standard = "Amended" Then

                            If Beta >= 0.005 And IeffNegRHS(n) > IgrPos(n) Then IeffNegRHS(n) = IgrPos(n)
                            If Beta < 0.005 And IeffNegRHS(n) > 0.6 * IgrPos(n) Then IeffNegRHS(n) = 0.6 * IgrPos(n)


                        ElseIf Standard = "Current" Then

                            If IeffNegRHS(n) > IgrPos(n) Then IeffNegRHS(n) = IgrPos(n)


                        End If
                    End If
                End If

                ' A zero end value means there is no support there, and the remaining values are
                ' averaged. Otherwise the mix is (L + 2·Mid + R)/4; for example, 100, 200 and 150
                ' give 162.5.
                If IeffNegLHS(n) = 0 Then
                    If IeffPos(n) = 0 Then
                        IeffSlab(n) = IeffNegRHS(n)
                    Else


                        IeffSlab(n) = (IeffPos(n) + IeffNegRHS(n)) / 2
                    End If
                Else


                    If IeffNegRHS(n) = 0 Then
                        If IeffPos(n) = 0 Then
                            IeffSlab(n) = IeffNegLHS(n)
                        Else


                            IeffSlab(n) = (IeffPos(n) + IeffNegLHS(n)) / 2
                        End If
                    Else


                        IeffSlab(n) = (IeffNegLHS(n) + 2 * IeffPos(n) + IeffNegRHS(n)) / 4
                    End If
                End If
            End If

            ' With band beams, the support stiffnesses come from BandBeamDepth at supports n and n
            ' + 1, and IeffSlab is kept for the middle zone.
            If BandBeam = clsBandBeam.Yes Then


                If n = 1 Then
                    ' At an outer support only half of the gross band-beam strip is used, and no
                    ' cracking check is made there.
                    IBeam(n) = 1000 / 12 * BandBeamDepth(n) ^ 3 / 2
                End If
                If n = NoofSpans Then
                    IBeam(n + 1) = 1000 / 12 * BandBeamDepth(n + 1) ^ 3 / 2
                End If
                If NoofSpans > 1 And n > 1 Then
                    'IAt Left End
                    IGrBeam(n) = 1000 / 12 * BandBeamDepth(n) ^ 3
                    y1 = BandBeamDepth(n) / 2
                    UNeg = IGrBeam(n) / y1

                    ' The interior band-beam check uses the left support moment directly rather
                    ' than the moment at ChangeDist1 found for the slab.
                    MLHS = MaxSlabNegMomShortTermLHS(n)
                    If MLHS <= 0 Then
                        dEff = BandBeamDepth(n) - NegReoCentre(n)
                        If NegReoArea(n) = 0 Then
                            Beta = AstNegBandBeamLHS(n) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                            ICrBeam(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * AstNegBandBeamLHS(n) * (dEff - KdNeg * dEff) ^ 2))

                        Else


                            Beta = (NegReoArea(n) + ASecNeg(n)) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))

                            ICrBeam(n) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * (NegReoArea(n) + ASecNeg(n)) * (dEff - KdNeg * dEff) ^ 2))

                        End If

                        ' No compression-side steel is counted in band beams.
                        dbar = 0

                        If Standard = "Amended" Then
                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                            If M_Cr < 0 Then
                                M_Cr = 0
                            End If
                        ElseIf Standard = "Current" Then 
                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                        End If

                        M = -MLHS 'Convert into a positive number for use below
                        IBeam(n) = ICrBeam(n) + (IGrBeam(n) - ICrBeam(n)) * (M_Cr / M) ^ 3
                        If Standard = "Amended" Then

                            If Beta >= 0.005 And IBeam(n) > IGrBeam(n) Then IBeam(n) = IGrBeam(n)
                            If Beta < 0.005 And IBeam(n) > 0.6 * IGrBeam(n) Then IBeam(n) = 0.6 * IGrBeam(n)
                        ElseIf Standard = "Current" Then

                            If IBeam(n) > IGrBeam(n) Then IBeam(n) = IGrBeam(n)


                        End If
                    Else


                        ' A sagging moment at an interior band-beam support shows a notice and
                        ' takes the uncracked gross value.
                        msg = MsgBox("Positive moment in band beam under service conditions. Igross assumed", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        IBeam(n) = 1000 / 12 * BandBeamDepth(n) ^ 3


                    End If
                    ' ISlab1 is the left-zone stiffness that the analyses later use for band-beam
                    ' spans.
                    ISlab1(n) = IBeam(n)
                End If

                ' The right support's band-beam value is stored at index n + 1, so the next span's
                ' left check writes into the same IBeam slot.
                If NoofSpans > 1 And n < NoofSpans Then
                    IGrBeam(n + 1) = 1000 / 12 * BandBeamDepth(n + 1) ^ 3
                    y1 = BandBeamDepth(n + 1) / 2
                    UNeg = IGrBeam(n + 1) / y1

                    MRHS = MaxSlabNegMomShortTermRHS(n)

                    If MRHS >= 0 Then

                        dEff = BandBeamDepth(n + 1) - NegReoCentre(n + 1)

                        If NegReoArea(n + 1) = 0 Then
                            Beta = AstNegBandBeamRHS(n) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))
                            ICrBeam(n + 1) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * AstNegBandBeamRHS(n) * (dEff - KdNeg * dEff) ^ 2))

                        Else


                            Beta = (NegReoArea(n + 1) + ASecNeg(n + 1)) / 1000 / dEff
                            KdNeg = -Lambda * Beta + Sqrt((((Lambda * Beta) ^ 2) + (2 * Lambda * Beta)))

                            ICrBeam(n + 1) = ((1000 / 3 * (KdNeg * dEff) ^ 3) + (Lambda * (NegReoArea(n + 1) + ASecNeg(n + 1)) * (dEff - KdNeg * dEff) ^ 2))

                        End If

                        dbar = 0

                        If Standard = "Amended" Then

                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)) - (2.5 * Beta - 0.8 * dbar) / (1 + 50 * Beta) * ESteel * ESH * 10 ^ (-6))
                            If M_Cr < 0 Then
                                M_Cr = 0
                            End If
                        ElseIf Standard = "Current" Then 
                            M_Cr = UNeg * 10 ^ (-6) * (0.6 * Sqrt(ConcStrength(n)))
                        End If

                        M = MRHS
                        IBeam(n + 1) = ICrBeam(n + 1) + (IGrBeam(n + 1) - ICrBeam(n + 1)) * (M_Cr / M) ^ 3

                        If Standard = "Amended" Then


                            If Beta >= 0.005 And IBeam(n + 1) > IGrBeam(n + 1) Then IBeam(n + 1) = IGrBeam(n + 1)
                            If Beta < 0.005 And IBeam(n + 1) > 0.6 * IGrBeam(n + 1) Then IBeam(n + 1) = 0.6 * IGrBeam(n + 1)
                        ElseIf Standard = "Current" Then


                            If IBeam(n + 1) > IGrBeam(n + 1) Then IBeam(n + 1) = IGrBeam(n + 1)
                        End If
                    Else

                        msg = MsgBox("Positive moment in band beam under service conditions. Igross assumed", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        IBeam(n + 1) = 1000 / 12 * BandBeamDepth(n + 1) ^ 3
                    End If

                    ISlab3(n) = IBeam(n + 1)
                End If
            End If
            
            ' For band beams, the end-zone values are filled for the first and last spans, and
            ' ISlab2 takes the averaged slab value. Without band beams all three zones use
            ' IeffSlab.
            If BandBeam = clsBandBeam.Yes Then 
                If n = 1 Then
                    ISlab1(n) = IBeam(n)
                End If
                ISlab2(n) = IeffSlab(n)
                If n = NoofSpans Then
                    ISlab3(n) = IBeam(n + 1)
                Else 
                End If
            Else
                'No band beams
                ISlab1(n) = IeffSlab(n)
                ISlab2(n) = IeffSlab(n)
                ISlab3(n) = IeffSlab(n)
            End If
        Next n

        ' The stiffnesses are now fixed, so the unit-load and dead-load analyses run with them.
        TRY_Renamed = 3 + NoofSpans
        Call Analyse1kPa()
        Call AnalyseDeadLoad()
        If PointLoadExists = True Then
            For n = 1 To NoofSpans
                ' The dead-load coefficients from AnalyseDeadLoad are kept here so that each later
                ' adjustment starts from them rather than from a value that was already adjusted.
                SaveC3Dead(n) = C3SlabDefDeadLd(n)
                SaveC4Dead(n) = C4SlabDefDeadLd(n)
                SaveC5Dead(n) = C5SlabDefDeadLd(n)
                SaveC6Dead(n) = C6SlabDefDeadLd(n)
            Next n
        End If

        TRY_Renamed = 3 + NoofSpans

        TryBendingShear = 1 'Setup up 2 loops to try loading both adjacent spans loaded = 1, then alternate loaded spans loaded=2
        ' With point loads the passes are TryBendingShear 1 and 4 (1 + 3 = 4, then 7 stops).
        ' Without point loads the step is 3 + 1, so only pass 1 runs (1 → 5).
        MaxTries = 4
        Do Until TryBendingShear > MaxTries
            TRY_Renamed = 3 + NoofSpans
            EndMoving = False
            StartMoving = True
            MaximumSaved = True
            ' MaxDefSaved starts false on the first pass only. Later passes start with it true.
            If TryBendingShear = 1 Then
                MaxDefSaved = False
            Else


                MaxDefSaved = True

            End If
            ClearDiagrams = False

            ' The per-span point-load counts are cleared before PTLocation refills them. With no
            ' point loads, EndMoving is set at once.
            If PointLoadExists = True Then
                For n = 1 To NoofSpans
                    NoofPtloadonSpan(n) = 0
                Next n
            Else


                EndMoving = True
            End If
            ' The position starts at −1 so that the first increment in the moving-load loop gives
            ' position 0.
            MovingLoadPosn = -1
            LoopAgain = True
            'TryBendingShear means each loading system except if AltLoadedSpans, use 0.5m increments gradually moving moving load across
            'JUST CLEAR MOMENT DIAGRAM
            For n = 1 To NoofSpans
                ' The result slot 3+NoofSpans is cleared before summing. kcs is set to 2 where
                ' midspan is hogging; otherwise CALCkcs is called with the crack-control input
                ' selected.
                NegMomSlabLHS(TRY_Renamed, n) = 0
                NegMomSlabRHS(TRY_Renamed, n) = 0
                ShearSlabLHS(TRY_Renamed, n) = 0
                ShearSlabRHS(TRY_Renamed, n) = 0
                If MidspanMoment(n) < 0 Then
                    kcs(n) = 2
                Else
                    'For positive
                    If CrackControlReoPos = "Bottom" Then
                        ShowCompositeinput = clsInputFacility.CrackControl
                        Call CALCkcs()
                    ElseIf CrackControlReoPos = "Top" Then 
                        'For crack control of negative reo
                        ShowCompositeinput = clsInputFacility.CrackControl
                        Call CALCkcs()
                    End If
                End If

            Next n

            '*********Deflection shapes CHECK DEFLECTION*************
            '**Set up Arrays to account for up movement of crack plane due to coecks above
            TRY_Renamed = 3 + NoofSpans + 1
            ' The second slot, 3+NoofSpans+1, is cleared the same way. It collects unfactored dead
            ' load plus short-term live load further down.
            For n = 1 To NoofSpans
                NegMomSlabLHS(TRY_Renamed, n) = 0
                NegMomSlabRHS(TRY_Renamed, n) = 0
                ShearSlabLHS(TRY_Renamed, n) = 0
                ShearSlabRHS(TRY_Renamed, n) = 0
            Next n
            TRY_Renamed = 3 + NoofSpans

            NoofMovLds = 0
            If PointLoadExists = True Then
                NoofMovLds = 0
                NoWheels = 0
                ' Each moving load starts at its StartPoint. Wheel dimensions are taken from the
                ' last wheel load found.
                For Ln = 1 To NoofPointloads
                    If MovingLoad(Ln) = True Then
                        NoofMovLds = NoofMovLds + 1
                        PA(Ln) = StartPoint(Ln)
                    End If

                    If Wheel(Ln) = True Then
                        NoWheels = NoWheels + 1
                        ThisWheelSpacing = WheelWidth(Ln)
                        ThisWheelLength = WheelLength(Ln)
                    End If
                Next Ln
                If NoofMovLds = 0 Then EndMoving = True
                TRY_Renamed = 3 + NoofSpans
                Call PTLocation()
                For n = 1 To NoofSpans

                    For Ln = 1 To NoofPtloadonSpan(n)
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then

                            ' Dead point loads are scaled in place by 1 + kcs for the Total
                            ' criterion or by kcs for Incremental. With kcs 2 this gives ×3 or ×2,
                            ' matching the dead line-load factors used later.
                            If SlabDefCriterion(n) = "Total" Then

                                x1 = 1 + kcs(n)
                            ElseIf SlabDefCriterion(n) = "Incremental" Then 
                                x1 = kcs(n)
                            End If
                            PTLOnSpan(n, Ln) = PTLOnSpan(n, Ln) * x1
                        End If
                    Next Ln
                Next n
                ' The dead point-load results at index 0 are copied into the DeadPtDef arrays.
                ' They are added to the sums below at most once per span.
                AnalyseDead = True
                Call AnalysePointLoad()
                For n = 1 To NoofSpans
                    DeadPtDefFEMLHS(n) = NegativeMomentPtLHS(0, n)
                    DeadPtDefFEMRHS(n) = NegativeMomentPtRHS(0, n)
                    DeadPtDefShearLHS(n) = ShearForcePtLHS(0, n)
                    DeadPtDefShearRHS(n) = ShearForcePtRHS(0, n)
                Next n
                ' The dead point-load analysis is run again with TRY_Renamed at 1 before the slot
                ' index returns to 3+NoofSpans.
                TRY_Renamed = 1
                Call PTLocation()
                AnalyseDead = True
                Call AnalysePointLoad()
                AnalyseDead = False
                'Determine truncated dead line load
                'modify SLABDEADLOAD(WITH THE MOMENT AND SHEAR FACTOR
                TRY_Renamed = 3 + NoofSpans
                For n = 1 To NoofSpans
                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000
                    W1C = SlabDeadLoad1(n)
                    W2C = SlabDeadLoad2(n)
                    W3C = SlabDeadLoad3(n)
                    If NoofPtloadonSpan(n) > 0 Then
                        ' The coefficients of spans that carry point loads are rebuilt from the
                        ' values saved after AnalyseDeadLoad, adding or removing closed-form terms
                        ' for the three zone loads. Rebuilding from the saved values keeps
                        ' repeated runs from building on one another.
                        C3SlabDefDeadLd(n) = SaveC3Dead(n) - W1C * P1C ^ 3 / 8 + W2C * P1C ^ 3 / 6
                        C5SlabDefDeadLd(n) = SaveC5Dead(n) - W1C * P1C ^ 3 / 8 - W2C * (P2C - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + W3C * P2C ^ 3 / 6
                        C4SlabDefDeadLd(n) = SaveC4Dead(n) + W1C * P1C ^ 4 / 12 / 8 - W2C / 6 * P1C ^ 4 / 4

                        C6SlabDefDeadLd(n) = SaveC6Dead(n) + W1C * P1C ^ 4 / 6 / 8 + W2C * (P2C - P1C) / 6 * (P1C + P2C) ^ 3 / 8 - W3C / 24 * P2C ^ 4
                    End If
                Next n
                AnalyseDead = False
            End If


            FirstMaxR = True

            ' Each pass of this loop performs one analysis, either the single fixed-load case or
            ' one position of the moving load, and then sums the diagrams and calls CalcSlabDef.
            Do While LoopAgain = True
                ' With no moving load, a single analysis is enough. On the first pass the diagrams
                ' are cleared first.
                If NoofMovLds = 0 Then
                    MaximumSaved = True
                    If TryBendingShear = 1 Then
                        ClearDiagrams = True
                    End If
                    Call AnalysePointLoad()

                ElseIf NoofMovLds = 1 Then 
                    'Find position of ponit load
                    For iLd = 1 To NoofPointloads
                        'You get here the first time you analyse for the load
                        If MovingLoad(iLd) = True Then

                            ' A wheel is swept twice: first with WheelWidth as the spacing along
                            ' the span, then, after FirstMaxR turns false, with length and width
                            ' swapped.
                            If Wheel(iLd) = True Then
                                If FirstMaxR = True Then
                                    ThisWheelSpacing = WheelWidth(iLd)
                                    ThisWheelLength = WheelLength(iLd)
                                Else
                                    ThisWheelSpacing = WheelLength(iLd)
                                    ThisWheelLength = WheelWidth(iLd)
                                End If
                            Else

                                ThisWheelSpacing = 0
                                ThisWheelLength = 0
                            End If
                            ClearDiagrams = False
                            MovingLoadPosn = MovingLoadPosn + 1
                            If StartMoving = True And MovingLoadPosn > 0 Then
                                StartMoving = False
                            End If
                            'This deals with wheels being nearly coincident and the first maximum hasn't been stored
                            If MovingLoadPosn = 0 And StartMoving = False And MaximumSaved = False Then

                                If Wheel(iLd) = False Then
                                    MaximumSaved = True
                                    If TryBendingShear = 1 Then
                                        ClearDiagrams = True
                                    End If
                                ElseIf ThisWheelSpacing = WheelWidth(iLd) Then 
                                    MaximumSaved = True
                                    If TryBendingShear = 1 Then
                                        ClearDiagrams = True
                                    End If
                                End If
                            End If
                            ' At the final step of a sweep, EndMoving is set only if a maximum has
                            ' been saved. Otherwise the sweep carries on.
                            If Wheel(iLd) = True And FirstMaxR = False And MovingLoadPosn = MovLdAnalPos(iLd) Then
                                'will be true when the last of the two coincident wheel loads is in position
                                If MaximumSaved = True Then 'DONT CLEAR DIAGAME frame
                                    EndMoving = True
                                Else
                                    'If no maximum has been saved yet when the LOAD is moved off of the beam
                                    'CLEAR MOMENT DIAGRAM(or just carry on and after the loop is exited due to the
                                    'variable EndMoving)
                                    EndMoving = False
                                    StartMoving = False
                                End If
                            ElseIf Wheel(iLd) = False And MovingLoadPosn = MovLdAnalPos(iLd) Then 
                                If MaximumSaved = True Then

                                    EndMoving = True

                                Else

                                    StartMoving = False
                                    EndMoving = False
                                End If
                            Else

                                EndMoving = False
                            End If
                            ' Positions run from 0 to MovLdAnalPos in equal steps over the travel
                            ' length less the wheel spacing. For example, StartPoint 0, EndPoint
                            ' 10000, spacing 2000 and 16 steps give 500 per step, so position 4 is
                            ' at 2000.
                            If Not (MovingLoadPosn > MovLdAnalPos(iLd)) Then
                                PA(iLd) = StartPoint(iLd) + ((EndPoint(iLd) - StartPoint(iLd)) - ThisWheelSpacing) / MovLdAnalPos(iLd) * MovingLoadPosn
                                Call PTLocation()
                                TRY_Renamed = 3 + NoofSpans
                                For n = 1 To NoofSpans
                                    ' Both result slots are cleared, kcs is reset, and the dead
                                    ' coefficients are rebuilt from the saved values before each
                                    ' position is analysed.
                                    NegMomSlabLHS(TRY_Renamed, n) = 0
                                    NegMomSlabRHS(TRY_Renamed, n) = 0
                                    ShearSlabLHS(TRY_Renamed, n) = 0
                                    ShearSlabRHS(TRY_Renamed, n) = 0
                                    NegMomSlabLHS(TRY_Renamed + 1, n) = 0
                                    NegMomSlabRHS(TRY_Renamed + 1, n) = 0
                                    ShearSlabLHS(TRY_Renamed + 1, n) = 0
                                    ShearSlabRHS(TRY_Renamed + 1, n) = 0
                                    If MidspanMoment(n) < 0 Then
                                        kcs(n) = 2
                                    Else
                                        If CrackControlReoPos = "Bottom" Then
                                            ShowCompositeinput = clsInputFacility.CrackControl
                                            Call CALCkcs()
                                        ElseIf CrackControlReoPos = "Top" Then 
                                            ShowCompositeinput = clsInputFacility.CrackControl
                                            Call CALCkcs()

                                        End If
                                    End If
                                Next n
                                For n = 1 To NoofSpans
                                    P1C = ChangeDist1(n) / 1000
                                    P2C = ChangeDist2(n) / 1000
                                    W1C = SlabDeadLoad1(n)
                                    W2C = SlabDeadLoad2(n)
                                    W3C = SlabDeadLoad3(n)
                                    If NoofPtloadonSpan(n) > 0 Then
                                        C3SlabDefDeadLd(n) = SaveC3Dead(n) - W1C * P1C ^ 3 / 8 + W2C * P1C ^ 3 / 6
                                        C5SlabDefDeadLd(n) = SaveC5Dead(n) - W1C * P1C ^ 3 / 8 - W2C * (P2C - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + W3C * P2C ^ 3 / 6
                                        C4SlabDefDeadLd(n) = SaveC4Dead(n) + W1C * P1C ^ 4 / 12 / 8 - W2C / 6 * P1C ^ 4 / 4

                                        C6SlabDefDeadLd(n) = SaveC6Dead(n) + W1C * P1C ^ 4 / 6 / 8 + W2C * (P2C - P1C) / 6 * (P1C + P2C) ^ 3 / 8 - W3C / 24 * P2C ^ 4
                                    End If
                                Next n
                                AnalyseDead = False
                                Call AnalysePointLoad()
                            End If

                            ' After the last step, a wheel's first sweep restarts in the swapped
                            ' orientation. Otherwise the loop stops if a maximum was saved, or
                            ' restarts both sweeps if none was.
                            If MovingLoadPosn = MovLdAnalPos(iLd) Then
                                If FirstMaxR = True And Wheel(iLd) = True Then
                                    MovingLoadPosn = -1
                                    FirstMaxR = False
                                Else

                                    'This loops around for a second time (second maximum in the case of a wheel load atttempting to find the maximum defequis
                                    If MaximumSaved = True Then
                                        LoopAgain = False
                                    Else


                                        LoopAgain = True
                                        MovingLoadPosn = -1
                                        FirstMaxR = True
                                    End If
                                End If
                            End If

                        End If
                    Next iLd
                Else

                    ' Only one moving load is supported. With more, a message is shown and the
                    ' loop ends after this pass's sums.
                    MsgBox("Too many moving loads, maximum one")
                    LoopAgain = False
                End If

                'Need to Cycle through, TP get the moving load effects
                For p = 1 To NoofSpans
                    If SlabDefCriterion(p) = "Total" Then
                        x1 = 1 + kcs(p)
                    Else

                        x1 = kcs(p)
                    End If
                    For n = 1 To NoofSpans
                        NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + NegativeMomentDeadLoadLHS(p, n) * x1
                        NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + NegativeMomentDeadLoadRHS(p, n) * x1

                        ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + ShearForceDeadLoadLHS(p, n) * x1
                        ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + ShearForceDeadLoadRHS(p, n) * x1
                        If PointLoadExists = True And p = 1 Then
                            NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + DeadPtDefFEMLHS(n)
                            NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + DeadPtDefFEMRHS(n)

                            ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + DeadPtDefShearLHS(n)
                            ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + DeadPtDefShearRHS(n)
                        End If
                    Next n
                Next p

                For n = 1 To NoofSpans
                    For p = 1 To NoofSpans
                        ' Live load from span p is factored by ShortTermFac + kcs·LongTermFac. For
                        ' example, 0.7, 2 and 0.4 give 1.5. Live point loads take the factor of
                        ' the span they stand on, once per span n.
                        x1 = ShortTermFac(p) + kcs(p) * LongTermFac(p)
                        NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * NegativeMomentLiveLoadLHS(p, n)
                        NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * NegativeMomentLiveLoadRHS(p, n)

                        ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * ShearForceLiveLoadLHS(p, n)
                        ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * ShearForceLiveLoadRHS(p, n)
                        If PointLoadExists = True And p = 1 Then
                            For Ln = 1 To TotalLivePtLds
                                x1 = ShortTermFac(WhichLiveLoadSpan(Ln)) + kcs(WhichLiveLoadSpan(Ln)) * LongTermFac(WhichLiveLoadSpan(Ln))
                                NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + x1 * NegativeMomentPtLHS(Ln, n)
                                NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + x1 * NegativeMomentPtRHS(Ln, n)

                                ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + x1 * ShearForcePtLHS(Ln, n)
                                ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + x1 * ShearForcePtRHS(Ln, n)
                            Next Ln
                        End If
                    Next p
                Next n

                '*********REMOVE INCREMENTAL DEAD LOAD FROM TOTAL MOMENT AND SHEAR DIAGRAMS AND SAVE EFFECT OF DEAD LOAD
                TRY_Renamed = 3 + NoofSpans + 1 'SET UP IN CASE THERE ARE COECKS ABOVE THE BLINE
                'GET EFFECT OF INCREMENTAL DEAD LOAD
                For p = 1 To NoofSpans
                    For n = 1 To NoofSpans
                        NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + NegativeMomentDeadLoadLHS(p, n)
                        NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + NegativeMomentDeadLoadRHS(p, n)

                        ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + ShearForceDeadLoadLHS(p, n)
                        ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + ShearForceDeadLoadRHS(p, n)
                        If PointLoadExists = True And p = 1 Then
                            NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + NegativeMomentPtLHS(0, n)
                            NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + NegativeMomentPtRHS(0, n)

                            ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + ShearForcePtLHS(0, n)
                            ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + ShearForcePtRHS(0, n)
                        End If
                    Next n
                Next p
                For n = 1 To NoofSpans
                    For p = 1 To NoofSpans
                        x1 = ShortTermFac(p)
                        NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * NegativeMomentLiveLoadLHS(p, n)
                        NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * NegativeMomentLiveLoadRHS(p, n)

                        ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * ShearForceLiveLoadLHS(p, n)
                        ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + ImposedLoad(p) * x1 * ShearForceLiveLoadRHS(p, n)
                        If PointLoadExists = True And p = 1 Then
                            For Ln = 1 To TotalLivePtLds
                                x1 = ShortTermFac(WhichLiveLoadSpan(Ln))
                                NegMomSlabLHS(TRY_Renamed, n) = NegMomSlabLHS(TRY_Renamed, n) + x1 * NegativeMomentPtLHS(Ln, n)
                                NegMomSlabRHS(TRY_Renamed, n) = NegMomSlabRHS(TRY_Renamed, n) + x1 * NegativeMomentPtRHS(Ln, n)

                                ShearSlabLHS(TRY_Renamed, n) = ShearSlabLHS(TRY_Renamed, n) + x1 * ShearForcePtLHS(Ln, n)
                                ShearSlabRHS(TRY_Renamed, n) = ShearSlabRHS(TRY_Renamed, n) + x1 * ShearForcePtRHS(Ln, n)
                            Next Ln
                        End If
                    Next p
                Next n

                ' The slot index returns to the factored sums before the line loads are formed and
                ' CalcSlabDef is called.
                TRY_Renamed = 3 + NoofSpans

                For n = 1 To NoofSpans
                    ' The zone line loads use the same factors as the diagrams. For example, dead
                    ' 4, live 3, kcs 2, ShortTermFac 0.7 and LongTermFac 0.4 give 3·4 + 1.5·3 =
                    ' 16.5 under Total and 2·4 + 4.5 = 12.5 under Incremental.
                    If SlabDefCriterion(n) = "Total" Then
                        FdefSlab1(n) = (1 + kcs(n)) * SlabDeadLoad1(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab2(n) = (1 + kcs(n)) * SlabDeadLoad2(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab3(n) = (1 + kcs(n)) * SlabDeadLoad3(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                    Else

                        FdefSlab1(n) = kcs(n) * SlabDeadLoad1(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab2(n) = kcs(n) * SlabDeadLoad2(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                        FdefSlab3(n) = kcs(n) * SlabDeadLoad3(n) + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * ImposedLoad(n)
                    End If
                Next n
                TRY_Renamed = 3 + NoofSpans
                ' CalcSlabDef reads the current slot index, the summed diagrams and FdefSlab1-3,
                ' all set just above.
                Call CalcSlabDef()

                ' The loop repeats only while a moving point load exists. Otherwise a single pass
                ' is enough.
                If NoofPointloads = 0 Then
                    LoopAgain = False
                Else

                    iLd = 0
                    For Ln = 1 To NoofPointloads
                        If MovingLoad(Ln) = True Then iLd = 1
                    Next Ln
                    If iLd = 0 Then
                        LoopAgain = False
                    End If
                End If

                If LoopAgain = True Then
                    x1 = 1
                    ' Intermediate moving-load positions are drawn only after the first bending
                    ' pass.
                    If TryBendingShear > 1 Then Call DrawSlabDef()
                End If

            Loop
            x1 = 1
            ' And binds tighter than Or, so the final state is drawn on later passes, or on the
            ' first pass when nothing moved.
            If TryBendingShear > 1 Or TryBendingShear = 1 And NoofMovLds = 0 Then Call DrawSlabDef()

            ' Passes advance by 3, and by 4 without point loads, giving the pass counts described
            ' at the loop head.
            TryBendingShear = TryBendingShear + 3
            If PointLoadExists = False Then TryBendingShear = TryBendingShear + 1
        Loop
        ' Exit Sub keeps normal completion from falling into the error handler.
        Exit Sub


L4: 
        ' A cancelled operation exits quietly. Any other error is shown, followed by a notice, and
        ' SaveProject is called.
        If ErrorToString(Err().Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()

    End Sub
End Module
