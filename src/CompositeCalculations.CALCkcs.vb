' Computes a kcs factor for each span of a composite slab under the "AS" design standard and, when
' the composite input form is showing, writes the values into its text boxes. For each span it
' first settles a working mesh area FloatArea and an increment FloatST. These come from one mesh
' name shared by all spans, from a per-span mesh name, or from Asec values keyed on the
' crack-control level. It then derives ESlab and the ratio Ec, and picks one of eight layouts from
' CrackControlReoPos, the support widths at entries i and i+1, and the sign of MidspanMomkcs(i).
' In each layout it solves a quadratic for kubout, drops the second layer to zero when kubout
' falls short of it, and sets kcs(i) = 2 - 1.2*Astot/Ast, floored at 0.8. Inputs and outputs are
' module-level arrays and flags shared with the rest of the program, so values left by earlier
' calls (kcs, ChosenMeshAreaPrim/Sec, MidspanMomkcs) carry into this one.
Partial Module CompositeCalculations
    ''' <summary>
    ''' Span data is read at index i and support data at i and i+1, so those shared arrays need
    ''' entries up to NoofSpans + 1. The local arrays Ast, Astot, FloatArea and FloatST stop at
    ''' index 10, so more than ten spans raises an index error that HandleErr catches. Results land
    ''' in shared state: kcs(i), ESlab(i), the Asec arrays, ChosenMeshAreaPrim/Sec and the form text
    ''' boxes.
    ''' </summary>
    Public Sub CALCkcs()
        'Calculates kcs adjustment factor for HP-flutes separately in each span
        Dim ReqTopIncr, kcsTemp As Single
        ' Ast(i) and Astot(i) are the two layers fed into kubout and into kcs = 2 - 1.2*Astot/Ast;
        ' which physical layer each one holds changes from branch to branch below.
        Dim Ast(10), Astot(10) As Double
        Dim i As Short
        ' c is the distance to the Ast layer and CompDepth the distance to the Astot layer, both
        ' on the same basis in the kubout formula. As a local, c keeps its last value between
        ' passes of the span loop when a branch does not set it.
        Dim c, CompDepth, kubout, kuboutemp As Single
        Dim FloatArea(10) As Double
        Dim FloatST(10) As Double
        ' Ec holds 200000 / ESlab(i), e.g. about 7.49 for ESlab 26700. ecabletemp and eytemp are
        ' Ast and Astot divided by 1000 and by c.
        Dim Ec, ecabletemp, eytemp As Single
        Dim kcswarning As String = ""

        ' Any runtime error in the body, including an index error, jumps to HandleErr, which ends
        ' the routine without resuming, so spans not yet reached keep their earlier kcs values.
        On Error GoTo HandleErr
        Dim kcserror As Boolean = False

        ' Only the "AS" standard does any work; any other value falls straight to the exit with
        ' kcs untouched.
        If DesignStandard = "AS" Then

            ' Only span 1's strength is tested here. When CrackControl is empty or that strength
            ' is below 15, every span gets kcs = 2 in the Else branch.
            If CrackControl <> "" And ConcStrength(1) >= 15 Then

                ' With kcsChanged = 1 the per-span accumulators are cleared. Because
                ' MidspanMomkcs(i) then reads 0, every span with both supports takes the
                ' MidspanMomkcs >= 0 branch in this call, and the edge branches see
                ' AstnegLHS/AstnegRHS as 0. kcsChanged itself is not reset here.
                If kcsChanged = 1 Then
                    For i = 1 To NoofSpans
                        AstnegLHS(i) = 0
                        AstnegRHS(i) = 0
                        AstNegMidspan(i) = 0
                        MidspanMomkcs(i) = 0
                    Next
                End If

                'Calculate the required tension reinforcement
                For i = 1 To NoofSpans
                    ' Each Asec value scales with slab depth above 55. For SlabDepth 155,
                    ' "Amended" gives 175, 350 and 600, and "Current" gives 140, 280 and 500. Any
                    ' other Standard leaves the Asec arrays holding their earlier values.
                    If Standard = "Amended" Then
                        AsecLt(i) = 1750.0 * (SlabDepth(i) - 55) / 1000
                        AsecMod(i) = 3500.0 * (SlabDepth(i) - 55) / 1000
                        AsecStr(i) = 6000 * (SlabDepth(i) - 55) / 1000
                    ElseIf Standard = "Current" Then
                        AsecLt(i) = 700.0 * (SlabDepth(i) - 55) / 500
                        AsecMod(i) = 1400.0 * (SlabDepth(i) - 55) / 500
                        AsecStr(i) = 2500.0 * (SlabDepth(i) - 55) / 500
                    End If
                Next

                'Use Mesh area if a mesh number was selected else use required tension reo area (Asec).
                If ChosenMeshSize <> "" Then
                    ' One mesh name applies to every span: each exact name sets the primary and
                    ' secondary areas and ReqTopIncr. A name matching none of them leaves
                    ' ChosenMeshAreaPrim/Sec at their earlier values and ReqTopIncr at 0. Only
                    ' ChosenMeshAreaSec feeds the spans.
                    If ChosenMeshSize = "SL62" Then
                        ChosenMeshAreaPrim = 141 : ChosenMeshAreaSec = 141 : ReqTopIncr = 6
                    End If
                    If ChosenMeshSize = "SL72" Then
                        ChosenMeshAreaPrim = 179 : ChosenMeshAreaSec = 179 : ReqTopIncr = 6.75
                    End If
                    If ChosenMeshSize = "SL82" Then
                        ChosenMeshAreaPrim = 227 : ChosenMeshAreaSec = 227 : ReqTopIncr = 7.6
                    End If
                    If ChosenMeshSize = "SL92" Then
                        ChosenMeshAreaPrim = 290 : ChosenMeshAreaSec = 290 : ReqTopIncr = 8.6
                    End If
                    If ChosenMeshSize = "SL102" Then
                        ChosenMeshAreaPrim = 354 : ChosenMeshAreaSec = 354 : ReqTopIncr = 9.5
                    End If
                    If ChosenMeshSize = "RL718" Then
                        ChosenMeshAreaPrim = 358 : ChosenMeshAreaSec = 227 : ReqTopIncr = 7.175
                    End If
                    If ChosenMeshSize = "RL818" Then
                        ChosenMeshAreaPrim = 454 : ChosenMeshAreaSec = 227 : ReqTopIncr = 7.6
                    End If
                    If ChosenMeshSize = "RL918" Then
                        ChosenMeshAreaPrim = 581 : ChosenMeshAreaSec = 227 : ReqTopIncr = 8.1
                    End If
                    If ChosenMeshSize = "RL1018" Then
                        ChosenMeshAreaPrim = 709 : ChosenMeshAreaSec = 227 : ReqTopIncr = 8.55
                    End If
                    If ChosenMeshSize = "RL1118" Then
                        ChosenMeshAreaPrim = 899 : ChosenMeshAreaSec = 227 : ReqTopIncr = 9.15
                    End If
                    If ChosenMeshSize = "RL1218" Then
                        ChosenMeshAreaPrim = 1112 : ChosenMeshAreaSec = 227 : ReqTopIncr = 9.75
                    End If
                    If ChosenMeshSize = "2 of RL1218" Then
                        ChosenMeshAreaPrim = 2224 : ChosenMeshAreaSec = 454 : ReqTopIncr = 19.5
                    End If
                    If ChosenMeshSize = "ARCN102" Then
                        ChosenMeshAreaPrim = 410 : ChosenMeshAreaSec = 410 : ReqTopIncr = 10
                    End If
                    If ChosenMeshSize = "ARCN101.5" Then
                        ChosenMeshAreaPrim = 545 : ChosenMeshAreaSec = 545 : ReqTopIncr = 12
                    End If
                    If ChosenMeshSize = "ARCN101" Then
                        ChosenMeshAreaPrim = 820 : ChosenMeshAreaSec = 820 : ReqTopIncr = 16
                    End If
                    If ChosenMeshSize = "2 of ARCN101" Then
                        ChosenMeshAreaPrim = 1640 : ChosenMeshAreaSec = 1640 : ReqTopIncr = 20
                    End If
                    If ChosenMeshSize = "3 of ARCN101" Then
                        ChosenMeshAreaPrim = 2460 : ChosenMeshAreaSec = 2460 : ReqTopIncr = 24
                    End If
                    ' Every span gets the same secondary area and increment. With a global mesh
                    ' chosen, the per-span block below is skipped for all spans, because both of
                    ' its conditions need ChosenMeshSize to be empty.
                    For i = 1 To NoofSpans
                        FloatArea(i) = ChosenMeshAreaSec
                        FloatST(i) = ReqTopIncr
                    Next
                End If

                'Required kcs initial conditions
                For i = 1 To NoofSpans
                    ' With no mesh name at all, the area comes from the Asec value for the
                    ' crack-control level. A CrackControl other than the three listed leaves
                    ' FloatArea(i) at 0 before the mapping below.
                    If ChosenMeshSize = "" And SpanMeshSize(i) = "" Then
                        If CrackControl = "Minor" Then
                            FloatArea(i) = AsecLt(i)
                        End If
                        If CrackControl = "Moderate" Then
                            FloatArea(i) = AsecMod(i)
                        End If
                        If CrackControl = "Strong" Then
                            FloatArea(i) = AsecStr(i)
                        End If
                        ' This check runs after the three level checks, so "Amended" with
                        ' "Unrestrained" overrides any level and uses AsecLt.
                        If Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                            FloatArea(i) = AsecLt(i)
                        End If
                        ' For Low or unset ductility, the required area is mapped onto a fixed
                        ' list of areas, each paired with a FloatST. For example, 200 is above 179
                        ' but not above 227, so it becomes 227 with FloatST 7.6. The 140 from a
                        ' 155 deep "Current" "Minor" slab becomes 141 with FloatST 6. A
                        ' DuctileMesh value outside these cases leaves FloatArea(i) as computed
                        ' and FloatST(i) at 0.
                        If DuctileMesh = "Low" Or DuctileMesh = "" Then
                            If FloatArea(i) > 354 Then : FloatArea(i) = 227 : FloatST(i) = 7.6
                            ElseIf FloatArea(i) > 290 Then : FloatArea(i) = 354 : FloatST(i) = 9.5
                            ElseIf FloatArea(i) > 227 Then : FloatArea(i) = 290 : FloatST(i) = 8.6
                            ElseIf FloatArea(i) > 179 Then : FloatArea(i) = 227 : FloatST(i) = 7.6
                            ElseIf FloatArea(i) > 141 Then : FloatArea(i) = 179 : FloatST(i) = 6.75
                            Else : FloatArea(i) = 141 : FloatST(i) = 6
                            End If
                        ElseIf DuctileMesh = "Normal" Then
                            If FloatArea(i) > 820 Then : FloatArea(i) = 546 : FloatST(i) = 24
                            ElseIf FloatArea(i) > 273 Then : FloatArea(i) = 273 : FloatST(i) = 10
                            Else : FloatArea(i) = 410 : FloatST(i) = 12
                            End If
                        End If
                    ElseIf ChosenMeshSize = "" And SpanMeshSize(i) <> "" Then
                        ' Per-span mesh names use the same table but write through the shared
                        ' ChosenMeshAreaPrim/Sec, so after the loop those hold the last matched
                        ' span's areas. An unmatched name takes the secondary area left by an
                        ' earlier span or call, with FloatST(i) at 0.
                        If SpanMeshSize(i) = "SL62" Then
                            ChosenMeshAreaPrim = 141 : ChosenMeshAreaSec = 141 : FloatST(i) = 6
                        End If
                        If SpanMeshSize(i) = "SL72" Then
                            ChosenMeshAreaPrim = 179 : ChosenMeshAreaSec = 179 : FloatST(i) = 6.75
                        End If
                        If SpanMeshSize(i) = "SL82" Then
                            ChosenMeshAreaPrim = 227 : ChosenMeshAreaSec = 227 : FloatST(i) = 7.6
                        End If
                        If SpanMeshSize(i) = "SL92" Then
                            ChosenMeshAreaPrim = 290 : ChosenMeshAreaSec = 290 : FloatST(i) = 8.6
                        End If
                        If SpanMeshSize(i) = "SL102" Then
                            ChosenMeshAreaPrim = 354 : ChosenMeshAreaSec = 354 : FloatST(i) = 9.5
                        End If
                        If SpanMeshSize(i) = "RL718" Then
                            ChosenMeshAreaPrim = 358 : ChosenMeshAreaSec = 227 : FloatST(i) = 7.175
                        End If
                        If SpanMeshSize(i) = "RL818" Then
                            ChosenMeshAreaPrim = 454 : ChosenMeshAreaSec = 227 : FloatST(i) = 7.6
                        End If
                        If SpanMeshSize(i) = "RL918" Then
                            ChosenMeshAreaPrim = 581 : ChosenMeshAreaSec = 227 : FloatST(i) = 8.1
                        End If
                        If SpanMeshSize(i) = "RL1018" Then
                            ChosenMeshAreaPrim = 709 : ChosenMeshAreaSec = 227 : FloatST(i) = 8.55
                        End If
                        If SpanMeshSize(i) = "RL1118" Then
                            ChosenMeshAreaPrim = 899 : ChosenMeshAreaSec = 227 : FloatST(i) = 9.15
                        End If
                        If SpanMeshSize(i) = "RL1218" Then
                            ChosenMeshAreaPrim = 1112 : ChosenMeshAreaSec = 227 : FloatST(i) = 9.75
                        End If
                        If SpanMeshSize(i) = "2 of RL1218" Then
                            ChosenMeshAreaPrim = 2224 : ChosenMeshAreaSec = 454 : FloatST(i) = 19.5
                        End If
                        If SpanMeshSize(i) = "ARCN102" Then
                            ChosenMeshAreaPrim = 410 : ChosenMeshAreaSec = 410 : FloatST(i) = 10
                        End If
                        If SpanMeshSize(i) = "ARCN101.5" Then
                            ChosenMeshAreaPrim = 545 : ChosenMeshAreaSec = 545 : FloatST(i) = 12
                        End If
                        If SpanMeshSize(i) = "ARCN101" Then
                            ChosenMeshAreaPrim = 820 : ChosenMeshAreaSec = 820 : FloatST(i) = 16
                        End If
                        If SpanMeshSize(i) = "2 of ARCN101" Then
                            ChosenMeshAreaPrim = 1640 : ChosenMeshAreaSec = 1640 : FloatST(i) = 20
                        End If
                        If SpanMeshSize(i) = "3 of ARCN101" Then
                            ChosenMeshAreaPrim = 2460 : ChosenMeshAreaSec = 2460 : FloatST(i) = 24
                        End If
                        ' As with the global mesh, only the secondary area becomes the span's
                        ' working area.
                        FloatArea(i) = ChosenMeshAreaSec
                    End If
                Next

                ' Main per-span pass: ESlab and Ec first, then exactly one layout branch, each
                ' ending with the same kcs update and floor.
                For i = 1 To NoofSpans
                    ' Strengths 25, 32 and 40 take fixed values before the range formulas are
                    ' tried, so 25 never reaches the 25 to 37 formula. Other strengths use
                    ' ConcDens(i)^1.5 with a square-root term. A strength below 15 matches no
                    ' branch, and ESlab(i) keeps its earlier value for the Ec division.
                    If ConcStrength(i) = 25 Then
                        ESlab(i) = 26700
                    ElseIf ConcStrength(i) = 32 Then
                        ESlab(i) = 30100
                    ElseIf ConcStrength(i) = 40 Then
                        ESlab(i) = 32800
                    ElseIf ConcStrength(i) < 25 And ConcStrength(i) >= 20 Then
                        ESlab(i) = 0.043 * ConcDens(i) ^ 1.5 * Math.Sqrt(ConcStrength(i) + 2)
                    ElseIf ConcStrength(i) >= 25 And ConcStrength(i) <= 37 Then
                        ESlab(i) = 0.043 * ConcDens(i) ^ 1.5 * Math.Sqrt(ConcStrength(i) + 3)
                    ElseIf ConcStrength(i) > 37 Then
                        ESlab(i) = ConcDens(i) ^ 1.5 * (0.024 * Math.Sqrt(ConcStrength(i) + 3) + 0.12)
                    ElseIf ConcStrength(i) < 20 And ConcStrength(i) >= 15 Then
                        ESlab(i) = 0.043 * ConcDens(i) ^ 1.5 * Math.Sqrt(ConcStrength(i))
                    End If

                    ' For strength 32, Ec = 200000 / 30100, about 6.64.
                    Ec = 200000 / ESlab(i)

                    ' Top and Bottom differ in which layer the mesh area joins. Any other position
                    ' leaves kcs(i) unchanged for this span.
                    If CrackControlReoPos = "Top" Then
                        ' With both supports present, MidspanMomkcs(i) >= 0 takes the support case
                        ' and a negative value takes the midspan case. If SupportWidth(i) is 0,
                        ' the next ElseIf wins even when SupportWidth(i + 1) is also 0; negative
                        ' widths match no branch.
                        If SupportWidth(i) > 0 And SupportWidth(i + 1) > 0 Then
                            If MidspanMomkcs(i) >= 0 Then
                                'At support - include any effective (continuous) reo at the beam support
                                Astot(i) = FloatArea(i) + TopDefReoArea(i)

                                ' Here Ast(i) is the 1620*BMT layer at distance c, and Astot(i) is
                                ' the mesh plus TopDefReoArea at CompDepth. For example, BMT 0.6
                                ' gives Ast 972 and c = SlabDepth - 15.2. A BMT outside the four
                                ' listed values leaves c at whatever it held from the previous
                                ' span, or 0 on the first.
                                Ast(i) = 1620 * BMT
                                If BMT = 0.6 Then
                                    c = SlabDepth(i) - 15.2 'AS3600-01, C8.2.6
                                ElseIf BMT = 0.75 Then
                                    c = SlabDepth(i) - 15.29
                                ElseIf BMT = 0.9 Then
                                    c = SlabDepth(i) - 15.36
                                ElseIf BMT = 1 Then
                                    c = SlabDepth(i) - 15.41
                                End If

                                'Include effects of tension reinforcement due to shrinkage?
                                If PosReoArea(i) > 0 Then
                                    ' Positive reinforcement counts only when both its effective
                                    ' extents are within half the span. c then becomes the
                                    ' area-weighted distance: c 134.8 with Ast 972 and PosReoArea
                                    ' 200 at 100 gives (134.8*972 + 200*100) / 1172, about 128.9,
                                    ' and Ast grows to 1172.
                                    If PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2 Then
                                        c = (c * Ast(i) + PosReoArea(i) * PosReoEffDepth(i)) / (Ast(i) + PosReoArea(i))
                                        Ast(i) = Ast(i) + PosReoArea(i)
                                    End If
                                End If

                                ' CompDepth takes the deeper of the two NegReoCentre values.
                                ' kcsTemp keeps this mesh-only depth for the retries below, before
                                ' any weighting with TopDefReo.
                                CompDepth = NegReoCentre(i)
                                If NegReoCentre(i + 1) > NegReoCentre(i) Then
                                    CompDepth = NegReoCentre(i + 1)
                                End If
                                kcsTemp = CompDepth

                                ' With no negative or TopDef centres, the mesh sits at 20 +
                                ' FloatST/2, e.g. 23.8 for FloatST 7.6. Otherwise CompDepth
                                ' becomes the area-weighted centre of TopDefReo and mesh:
                                ' TopDefReoArea 100 at 40 with FloatArea 227 at 23.8 gives (4000 +
                                ' 5402.6) / 327, about 28.75.
                                If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 And TopDefReoCentre(i) = 0 Then
                                    CompDepth = 20 + FloatST(i) / 2
                                    kcsTemp = CompDepth
                                Else
                                    If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 Then
                                        CompDepth = 20 + FloatST(i) / 2 'Assumes lap length located with tension reinforcement.
                                        kcsTemp = CompDepth
                                    End If
                                    CompDepth = (TopDefReoArea(i) * TopDefReoCentre(i) + FloatArea(i) * CompDepth) / (TopDefReoArea(i) + FloatArea(i))
                                End If

                                ' ecabletemp and eytemp are the two layers per 1000 over c. kubout
                                ' is c times the positive root of k² + 2A·k - 2B = 0, where A =
                                ' Ec*ecabletemp + (Ec - 1)*eytemp and B = Ec*ecabletemp + (Ec -
                                ' 1)*eytemp*CompDepth/c. The same expression recurs in every
                                ' branch.
                                ecabletemp = Ast(i) / 1000 / c
                                eytemp = Astot(i) / 1000 / c
                                kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c

                                ' When kubout falls short of CompDepth, TopDefReoCentre(i) or the
                                ' mesh depth kcsTemp, Astot is reduced to a single layer or to
                                ' zero.
                                If kubout < CompDepth Or kubout < TopDefReoCentre(i) Or kubout < kcsTemp Then
                                    ' And binds tighter than Or, so this reads TopDefReoArea = 0
                                    ' Or (kubout and kcsTemp both below TopDefReoCentre). In that
                                    ' case the mesh alone is retried at kcsTemp.
                                    If TopDefReoArea(i) = 0 Or kubout < TopDefReoCentre(i) And kcsTemp < TopDefReoCentre(i) Then 'Make no existing TopDefReoArea as soffit concrete > Ast. Included to fix bug kcs=2 when Astot=Ast.
                                        Astot(i) = FloatArea(i)
                                        CompDepth = kcsTemp
                                        eytemp = Astot(i) / 1000 / c
                                        kuboutemp = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        ' If the mesh-only retry still falls short of kcsTemp, the
                                        ' layer is dropped, giving kcs 2. Otherwise Astot keeps
                                        ' the mesh area alone.
                                        If kuboutemp < kcsTemp Then
                                            Astot(i) = 0
                                        End If
                                    ElseIf kubout < kcsTemp Then
                                        ' With TopDefReo present, it alone is retried at its
                                        ' centre and dropped if kuboutemp is still below that
                                        ' centre. With none, Astot is 0 outright.
                                        If TopDefReoArea(i) > 0 Then
                                            CompDepth = TopDefReoCentre(i)
                                            Astot(i) = TopDefReoArea(i)
                                            eytemp = Astot(i) / 1000 / c
                                            kuboutemp = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                            If kuboutemp < TopDefReoCentre(i) Then
                                                Astot(i) = 0
                                            End If
                                        Else
                                            Astot(i) = 0
                                        End If
                                    End If
                                End If

                                If kcsChanged = 0 Then kcsChanged = 0
                                ' kcs(i) is rewritten only when the new value differs by more than
                                ' 0.001 or a change flag is set, so a stored kcs survives smaller
                                ' differences. Astot = Ast gives 0.8, Astot = Ast/2 gives 1.4, and
                                ' Astot = 0 gives 2. The floor that follows applies whether or not
                                ' kcs was rewritten.
                                If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    'Set kcs when the calculated value differs from the one recorded.
                                    kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                                End If
                                If kcs(i) < 0.8 Then kcs(i) = 0.8

                            ElseIf MidspanMomkcs(i) < 0 Then
                                'At Midspan
                                Ast(i) = FloatArea(i) + TopDefReoArea(i) + AstNegMidspan(i)

                                ' Midspan swaps roles: the mesh, TopDefReo and AstNegMidspan form
                                ' Ast at distance c, while Astot is 1000*BMT at BMT/2, e.g. 750 at
                                ' 0.375 for BMT 0.75.
                                Astot(i) = 1000 * BMT

                                Dim cttemp As Single = BMT / 2
                                CompDepth = cttemp
                                kcsTemp = 0

                                'Include effects of tension reinforcement due to shrinkage?
                                If PosReoArea(i) > 0 Then
                                    ' kcsTemp records the positive reinforcement's depth from the
                                    ' opposite face. The retries read it even when the
                                    ' reinforcement's extents are too long for it to join Astot.
                                    kcsTemp = SlabDepth(i) - PosReoEffDepth(i)
                                    If PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2 Then
                                        CompDepth = (CompDepth * Astot(i) + PosReoArea(i) * (SlabDepth(i) - PosReoEffDepth(i))) / (Astot(i) + PosReoArea(i))
                                        Astot(i) = Astot(i) + PosReoArea(i)
                                    End If
                                End If

                                'Neg. Reo (reinf. provisions)
                                c = SlabDepth(i) - NegReoCentre(i)
                                ' c is SlabDepth minus the top layer's centre, using the deeper
                                ' NegReoCentre or, with no negative centres, 20 + FloatST/2. When
                                ' any centre is set, it is then area-weighted with TopDefReo and
                                ' AstNegMidspan.
                                If NegReoCentre(i + 1) > NegReoCentre(i) Then
                                    c = SlabDepth(i) - NegReoCentre(i + 1)
                                End If
                                If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 And TopDefReoCentre(i) = 0 Then
                                    c = SlabDepth(i) - (20 + FloatST(i) / 2)
                                Else
                                    If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 Then
                                        c = SlabDepth(i) - (20 + FloatST(i) / 2)
                                    End If
                                    c = (TopDefReoArea(i) * (SlabDepth(i) - TopDefReoCentre(i)) + FloatArea(i) * c + AstNegMidspan(i) * c) / (TopDefReoArea(i) + FloatArea(i) + AstNegMidspan(i))
                                End If

                                ecabletemp = Ast(i) / 1000 / c
                                eytemp = Astot(i) / 1000 / c
                                kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c

                                ' The retries follow the support case. With no PosReo, or kubout
                                ' below kcsTemp, Astot falls back to BMT alone at BMT/2 and goes
                                ' to 0 if still short. Otherwise, when BMT/2 exceeds kcsTemp,
                                ' PosReo alone is tried at its depth.
                                If kubout < CompDepth Or kubout < cttemp Or kubout < kcsTemp Then
                                    If PosReoArea(i) = 0 Or kubout < kcsTemp Then
                                        Astot(i) = 1000 * BMT
                                        CompDepth = BMT / 2
                                        eytemp = Astot(i) / 1000 / c
                                        kuboutemp = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        If kuboutemp < cttemp Then
                                            Astot(i) = 0
                                        End If
                                    ElseIf cttemp > kcsTemp Then
                                        Astot(i) = PosReoArea(i)
                                        CompDepth = SlabDepth(i) - PosReoEffDepth(i)
                                        eytemp = Astot(i) / 1000 / c
                                        kuboutemp = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        If kuboutemp < kcsTemp Then
                                            Astot(i) = 0
                                        End If
                                    End If
                                End If

                                ' Same tolerance rule and 0.8 floor as the support case.
                                If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    'Set kcs when the calculated value differs from the one recorded.
                                    kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                                End If
                                If kcs(i) < 0.8 Then kcs(i) = 0.8

                            End If
                        ElseIf SupportWidth(i) = 0 Then
                            ' With the left support absent, the right-hand NegReoArea(i + 1) joins
                            ' the mesh in Ast. Without it, AnalFormStartSlab = 0 leaves the mesh
                            ' alone and any other value adds AstnegRHS(i).
                            Dim cttemp, Atens As Single
                            If NegReoArea(i + 1) > 0 Then
                                Ast(i) = FloatArea(i) + NegReoArea(i + 1)
                                Atens = NegReoArea(i + 1)
                            Else
                                If AnalFormStartSlab = 0 Then
                                    Ast(i) = FloatArea(i)
                                    Atens = 0
                                Else
                                    Ast(i) = FloatArea(i) + AstnegRHS(i)
                                    Atens = AstnegRHS(i)
                                End If
                            End If
                            ' Astot is BMT alone at BMT/2, e.g. 600 at 0.3 for BMT 0.6.
                            Astot(i) = 1000 * BMT
                            cttemp = BMT / 2
                            CompDepth = cttemp
                            kcsTemp = 0
                            c = SlabDepth(i) - NegReoCentre(i + 1)
                            ' With no right-hand centre, c places the top layer at 20 + FloatST/2
                            ' below the top face.
                            If NegReoCentre(i + 1) = 0 Then
                                c = SlabDepth(i) - (20 + FloatST(i) / 2) 'Assumes that reo precision will place reo on outside of spiral reo centre.
                            Else
                                c = (FloatArea(i) * c + Atens * c) / (FloatArea(i) + Atens)
                            End If
                            ecabletemp = Ast(i) / 1000 / c
                            eytemp = Astot(i) / 1000 / c
                            kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                            ' Only a single test here: kubout below BMT/2 drops Astot to 0, giving
                            ' kcs 2.
                            If kubout < CompDepth Or kubout < cttemp Then
                                Astot(i) = 0
                            End If
                            If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                'Set kcs when the calculated value differs from the one recorded.
                                kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                            End If
                            If kcs(i) < 0.8 Then kcs(i) = 0.8
                        ElseIf SupportWidth(i + 1) = 0 Then
                            Dim cttemp, Atens As Single
                            ' Mirrors the previous branch using the left-hand NegReoArea(i),
                            ' NegReoCentre(i) and AstnegLHS(i).
                            If NegReoArea(i) > 0 Then
                                Ast(i) = FloatArea(i) + NegReoArea(i)
                                Atens = NegReoArea(i)
                            Else
                                If AnalFormStartSlab = 0 Then
                                    Ast(i) = FloatArea(i)
                                    Atens = 0
                                Else
                                    Ast(i) = FloatArea(i) + AstnegLHS(i)
                                    Atens = AstnegLHS(i)
                                End If
                            End If
                            Astot(i) = 1000 * BMT
                            cttemp = BMT / 2
                            CompDepth = cttemp
                            kcsTemp = 0
                            c = SlabDepth(i) - NegReoCentre(i)
                            If NegReoCentre(i) = 0 Then
                                c = SlabDepth(i) - (20 + FloatST(i) / 2) 'Assumes that reo precision will place reo on outside of spiral reo centre.
                            Else
                                c = (FloatArea(i) * c + Atens * c) / (FloatArea(i) + Atens)
                            End If
                            ecabletemp = Ast(i) / 1000 / c
                            eytemp = Astot(i) / 1000 / c
                            kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                            If kubout < CompDepth Or kubout < cttemp Then
                                Astot(i) = 0
                            End If
                            If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                'Set kcs when the calculated value differs from the one recorded.
                                kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                            End If
                            If kcs(i) < 0.8 Then kcs(i) = 0.8
                        End If
                    ElseIf CrackControlReoPos = "Bottom" Then
                        If SupportWidth(i) > 0 And SupportWidth(i + 1) > 0 Then
                            If MidspanMomkcs(i) >= 0 Then
                                'At support
                                Astot(i) = TopDefReoArea(i)
                                ' For Bottom at a support, the mesh joins the 1620*BMT layer as
                                ' Ast, and Astot is TopDefReoArea alone, so with none of it kcs
                                ' ends at 2.
                                Ast(i) = FloatArea(i) + 1620 * BMT
                                If BMT = 0.6 Then
                                    c = SlabDepth(i) - 15.2 'AS3600-01, C8.6.2
                                ElseIf BMT = 0.75 Then
                                    c = SlabDepth(i) - 15.29
                                ElseIf BMT = 0.9 Then
                                    c = SlabDepth(i) - 15.36
                                ElseIf BMT = 1 Then
                                    c = SlabDepth(i) - 15.41
                                End If

                                'Include effects of tension reinforcement due to shrinkage?
                                'Assume shrinkage has contributed to supports cracking up to the end of the flute/mesh only.
                                If PosReoArea(i) > 0 Then
                                    If PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2 Then
                                        ' The weighted c places the 1620*BMT layer at c, the mesh
                                        ' at SlabDepth - 55 and the positive reinforcement at its
                                        ' own depth, all divided by Ast plus PosReoArea.
                                        c = (c * 1620 * BMT + FloatArea(i) * (SlabDepth(i) - 55) + PosReoArea(i) * PosReoEffDepth(i)) / (Ast(i) + PosReoArea(i))
                                        Ast(i) = Ast(i) + PosReoArea(i)
                                    End If
                                End If

                                'Neg. Reo (reinf. provisions)
                                CompDepth = NegReoCentre(i)
                                If NegReoCentre(i + 1) > NegReoCentre(i) Then
                                    CompDepth = NegReoCentre(i + 1)
                                End If
                                kcsTemp = SlabDepth(i) - 55
                                ' With no negative or TopDef centres, CompDepth is fixed at 26.
                                If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 And TopDefReoCentre(i) = 0 Then
                                    CompDepth = 26
                                Else
                                    If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 Then
                                        CompDepth = 20 + FloatST(i) / 2 'Assumes lap length located with tension reinforcement.
                                    End If
                                    CompDepth = (TopDefReoArea(i) * TopDefReoCentre(i)) / TopDefReoArea(i)
                                End If

                                ecabletemp = Ast(i) / 1000 / c
                                eytemp = Astot(i) / 1000 / c
                                kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c

                                ' Astot drops to 0 when kubout is below TopDefReoCentre(i), or
                                ' below CompDepth with no TopDefReo. This case has no single-layer
                                ' retry.
                                If kubout < CompDepth Or kubout < TopDefReoCentre(i) Then
                                    If TopDefReoArea(i) = 0 Or kubout < TopDefReoCentre(i) Then
                                        Astot(i) = 0
                                    End If
                                End If

                                If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    'Set kcs when the calculated value differs from the one recorded.
                                    kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                                End If
                                If kcs(i) < 0.8 Then kcs(i) = 0.8

                            ElseIf MidspanMomkcs(i) < 0 Then
                                'At Midspan
                                Ast(i) = TopDefReoArea(i) + AstNegMidspan(i)

                                ' For Bottom at midspan, Astot is BMT plus the mesh, and CompDepth
                                ' is their area-weighted centre with the mesh at 55. For example,
                                ' BMT 1 and FloatArea 227 give (500 + 12485) / 1227, about 10.58.
                                Astot(i) = 1000 * BMT + FloatArea(i)

                                Dim cttemp As Single = BMT / 2
                                CompDepth = (cttemp * 1000 * BMT + FloatArea(i) * 55) / Astot(i)
                                kcsTemp = 0

                                'Include effects of tension reinforcement due to shrinkage?
                                If PosReoArea(i) > 0 Then
                                    kcsTemp = SlabDepth(i) - PosReoEffDepth(i)
                                    If PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2 Then
                                        CompDepth = (CompDepth * Astot(i) + PosReoArea(i) * (SlabDepth(i) - PosReoEffDepth(i))) / (Astot(i) + PosReoArea(i))
                                        Astot(i) = Astot(i) + PosReoArea(i)
                                    End If
                                End If

                                'Neg. Reo (reinf. provisions)
                                c = SlabDepth(i) - NegReoCentre(i)
                                If NegReoCentre(i + 1) > NegReoCentre(i) Then
                                    c = SlabDepth(i) - NegReoCentre(i + 1)
                                End If
                                If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 And TopDefReoCentre(i) = 0 Then
                                    c = SlabDepth(i) - 26
                                Else
                                    If NegReoCentre(i) = 0 And NegReoCentre(i + 1) = 0 Then
                                        c = SlabDepth(i) - 26
                                    End If
                                    ' c is weighted between TopDefReo and AstNegMidspan only,
                                    ' because the mesh now belongs to Astot.
                                    c = (TopDefReoArea(i) * (SlabDepth(i) - TopDefReoCentre(i)) + AstNegMidspan(i) * c) / (TopDefReoArea(i) + AstNegMidspan(i))
                                End If

                                ecabletemp = Ast(i) / 1000 / c
                                eytemp = Astot(i) / 1000 / c
                                kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c

                                If kubout < CompDepth Or kubout < cttemp Or kubout < kcsTemp Then
                                    ' Retries with BMT alone at BMT/2 when there is no PosReo or
                                    ' kubout is below kcsTemp. Otherwise, when BMT/2 exceeds
                                    ' kcsTemp, it retries with PosReo plus mesh at their weighted
                                    ' centre.
                                    If PosReoArea(i) = 0 Or kubout < kcsTemp Then
                                        Astot(i) = 1000 * BMT
                                        CompDepth = BMT / 2
                                        eytemp = Astot(i) / 1000 / c
                                        kuboutemp = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        If kuboutemp < cttemp Then
                                            Astot(i) = 0
                                        End If
                                    ElseIf cttemp > kcsTemp Then
                                        Astot(i) = PosReoArea(i) + FloatArea(i)
                                        CompDepth = (PosReoArea(i) * (SlabDepth(i) - PosReoEffDepth(i)) + FloatArea(i) * 55) / Astot(i)
                                        eytemp = Astot(i) / 1000 / c
                                        kuboutemp = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        If kuboutemp < kcsTemp Then
                                            Astot(i) = 0
                                        End If
                                    End If
                                End If

                                If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    'Set kcs when the calculated value differs from the one recorded.
                                    kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                                End If
                                If kcs(i) < 0.8 Then kcs(i) = 0.8

                            End If
                        ElseIf SupportWidth(i) = 0 Then
                            ' With the left support absent, no form start and no right-hand
                            ' negative reinforcement, kcs is set straight to 2, skipping the
                            ' tolerance test, the change flags and the floor.
                            If AnalFormStartSlab = 0 And NegReoArea(i + 1) = 0 Then
                                kcs(i) = 2
                            Else
                                Dim cttemp, Atens As Single
                                ' Ast here is the negative reinforcement alone, since the mesh has
                                ' moved into Astot with the BMT layer.
                                If NegReoArea(i + 1) > 0 Then
                                    Ast(i) = NegReoArea(i + 1)
                                    Atens = NegReoArea(i + 1)
                                Else
                                    If AnalFormStartSlab = 0 Then
                                        Ast(i) = 0
                                        Atens = 0
                                    Else
                                        Ast(i) = AstnegRHS(i)
                                        Atens = AstnegRHS(i)
                                    End If
                                End If
                                Astot(i) = 1000 * BMT + FloatArea(i)
                                cttemp = BMT / 2
                                ' The mesh centre is taken as 55 - FloatST/2. BMT 1, FloatArea 227
                                ' and FloatST 7.6 give (500 + 227*51.2) / 1227, about 9.88.
                                CompDepth = (cttemp * 1000 * BMT + FloatArea(i) * (55 - FloatST(i) / 2)) / Astot(i)
                                kcsTemp = 0
                                c = SlabDepth(i) - NegReoCentre(i + 1)
                                ' A zero right-hand centre places the layer at SlabDepth - 26.
                                ' Otherwise c stays at SlabDepth - NegReoCentre(i + 1).
                                If NegReoCentre(i + 1) = 0 Then
                                    c = SlabDepth(i) - 26 'Assumes precision placement of mesh/reo to position of spiral reo centre.
                                Else
                                End If

                                ecabletemp = Ast(i) / 1000 / c
                                eytemp = Astot(i) / 1000 / c
                                kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c

                                ' kubout is tested against the fixed 55 as well as BMT/2. Below
                                ' BMT/2, Astot is 0. Between BMT/2 and 55, the calculation is
                                ' repeated with BMT alone at BMT/2, dropping the mesh, and Astot
                                ' goes to 0 only if that kubout is also below BMT/2. With BMT 1, a
                                ' kubout of 30 triggers the repeat.
                                If kubout < 55 Or kubout < cttemp Then
                                    If kubout < cttemp Then
                                        Astot(i) = 0
                                    ElseIf kubout >= cttemp And kubout < 55 Then
                                        'Recalculate with mesh area = 0 if 55 of concrete above mesh
                                        Astot(i) = 1000 * BMT
                                        cttemp = BMT / 2
                                        CompDepth = cttemp
                                        kcsTemp = 0
                                        c = SlabDepth(i) - NegReoCentre(i + 1)
                                        If NegReoCentre(i + 1) = 0 Then
                                            c = SlabDepth(i) - 26 'Assumes precision placement of mesh/reo to position of spiral reo centre.
                                        Else
                                        End If

                                        ecabletemp = Ast(i) / 1000 / c
                                        eytemp = Astot(i) / 1000 / c
                                        kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        If kubout < cttemp Then
                                            Astot(i) = 0
                                        End If
                                    End If
                                End If

                                If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    'Set kcs when the calculated value differs from the one recorded.
                                    kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                                End If
                                If kcs(i) < 0.8 Then kcs(i) = 0.8
                            End If
                        ElseIf SupportWidth(i + 1) = 0 Then
                            ' Mirrors the left-edge case using NegReoArea(i), NegReoCentre(i) and
                            ' AstnegLHS(i), including the direct kcs = 2 shortcut.
                            If AnalFormStartSlab = 0 And NegReoArea(i) = 0 Then
                                kcs(i) = 2
                            Else
                                Dim cttemp, Atens As Single
                                If NegReoArea(i) > 0 Then
                                    Ast(i) = NegReoArea(i)
                                    Atens = NegReoArea(i)
                                Else
                                    If AnalFormStartSlab = 0 Then
                                        Ast(i) = 0
                                        Atens = 0
                                    Else
                                        Ast(i) = AstnegLHS(i)
                                        Atens = AstnegLHS(i)
                                    End If
                                End If
                                Astot(i) = 1000 * BMT + FloatArea(i)
                                cttemp = BMT / 2
                                CompDepth = (cttemp * 1000 * BMT + FloatArea(i) * (55 - FloatST(i) / 2)) / Astot(i)
                                kcsTemp = 0

                                c = SlabDepth(i) - NegReoCentre(i)
                                If NegReoCentre(i) = 0 Then
                                    c = SlabDepth(i) - 26 'Assumes precision placement of mesh/reo to position of spiral reo centre.
                                Else
                                End If

                                ecabletemp = Ast(i) / 1000 / c
                                eytemp = Astot(i) / 1000 / c
                                kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c

                                ' Same 55 threshold and BMT-only repeat as the left-edge case.
                                If kubout < 55 Or kubout < cttemp Then
                                    If kubout < cttemp Then
                                        Astot(i) = 0
                                    ElseIf kubout >= cttemp And kubout < 55 Then
                                        'Recalculate with mesh area = 0 if 55 of concrete above mesh
                                        Astot(i) = 1000 * BMT 'Mesh area = 0
                                        cttemp = BMT / 2
                                        CompDepth = cttemp
                                        kcsTemp = 0
                                        c = SlabDepth(i) - NegReoCentre(i)
                                        If NegReoCentre(i) = 0 Then
                                            c = SlabDepth(i) - 26 'Assumes precision placement of mesh/reo to position of spiral reo centre.
                                        Else
                                        End If

                                        ecabletemp = Ast(i) / 1000 / c
                                        eytemp = Astot(i) / 1000 / c
                                        kubout = (-(Ec * ecabletemp + (Ec - 1) * eytemp) + Math.Sqrt(((Ec * ecabletemp + (Ec - 1) * eytemp) ^ 2) + 2 * (Ec * ecabletemp + (Ec - 1) * eytemp * CompDepth / c))) * c
                                        If kubout < cttemp Then
                                            Astot(i) = 0
                                        End If
                                    End If
                                End If

                                If 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) > 0.001 Or 2 - 1.2 * Astot(i) / Ast(i) - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    'Set kcs when the calculated value differs from the one recorded.
                                    kcs(i) = 2 - 1.2 * Astot(i) / Ast(i)
                                End If
                                If kcs(i) < 0.8 Then kcs(i) = 0.8
                            End If
                        End If
                    End If
                Next
            Else
                ' Without crack control, or with span 1 below 15, every span gets kcs = 2.
                For i = 1 To NoofSpans
                    kcs(i) = 2
                Next i
            End If

            ' Text boxes are filled only when composite input is shown, Brochure is 0 and the form
            ' is visible; the empty Then branch skips a hidden form.
            If ShowCompositeinput = 1 Then
                If Brochure = 0 Then
                    If Not CompositeInputForm.Visible Then
                    Else
                        'Writes the kcs value to the relevant text box if on the form.
                        For i = 1 To NoofSpans
                            ' A value of 2 is written as it is. Other values are rounded half up
                            ' to three places, e.g. 1.23456 gives Int(1235.06) / 1000 = 1.235.
                            If kcs(i) = 2 Then
                                CompositeInputForm.txtkcs(i).Text = kcs(i)
                            Else
                                CompositeInputForm.txtkcs(i).Text = Int(kcs(i) * 1000 + 1 / 2) / 1000
                            End If
                        Next i
                    End If
                End If
            End If
        End If

        If kcserror = True Then
            kcswarning = Left(Trim(kcswarning), Len(Trim(kcswarning)) - 1)
            msg = MsgBox("kcs value for span(s) " & kcswarning & " is unconservative and is being adjusted.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
        End If
        Exit Sub

HandleErr:
        ' A cancellation, recognised by its message text, ends the routine quietly. Any other
        ' error is shown, followed by a request for advice and a project save.
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        End If

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' The routine ends here without resuming, so kcs values already set for earlier spans stay
        ' in shared state and are saved with the project.
        Call SaveProject()

    End Sub
End Module
