' Works out, span by span, how much hogging moment each support can hold in a fire and how much
' extra bottom reinforcement the span then needs at midspan. FireResPeriod picks a
' temperature-against-distance table, which FindTemperature reads through the module-level Layer
' and Temperature pair. For continuous design, a trial loop per span scans the slab in thin
' slices. It balances heat-reduced concrete compression against heat-reduced negative steel to get
' the moments at both ends. Those moments, capped where a neighbouring span has a free end, go
' into span statics to find the largest sagging moment, the bar area, and a deduction when a deck
' is included. Results go to module arrays, and any run-time error is reported before the project
' is saved.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Takes no arguments and returns nothing; it reads geometry, loads, strengths and
    ''' reinforcement from module arrays. It writes SaveMomFireLHS, SaveMomFireRHS, AstPosFire,
    ''' SaveAstPosFire and SavePosMomFire for each span it reaches. An AstPosFire of -1000 marks a
    ''' span that failed a fire design check.
    ''' </summary>
    Private Sub FireDesignBS()
        Dim d, d1 As Single
        Dim cb, cbm As Single
        Dim Kreduc, KreducT, z As Single, zz As Single, Ttc As Single, cbT1 As Single
        Dim KreducT2, xMaxMom As Single
        Dim sl1, sl2 As Double
        Dim Ttl, Ttr As Single
        Dim pl, pr As Single
        Dim Cll, Clr, dl, dr As Single
        Dim Mcl, Mcr As Single
        Dim Esl, Esr As Single
        Dim xl, xr As Single
        Dim Tsl, Tsr As Single
        Dim iii, MM As Single
        Dim Mt1, Mt2 As Single
        Dim L1, Mul, Mur As Single
        Dim Temperature2 As Single
        Dim Deff As Single
        Dim CMm As Single
        Dim factor As Int16
        Dim s As Single
        Dim CMpos As Single
        Dim KN, KP As Single
        Dim layere, layerf As Single
        Dim pace, Mtl, Mtr As Single
        Dim FERPos() As Single

        ' FERPos(n) keeps the largest sagging moment found for span n; the ReDim gives it indices
        ' 0 to 10.
        ReDim FERPos(10)

        ' From here on, any run-time error jumps to errorhandler, so a failure in one span ends
        ' the calculation for all the spans after it.
        On Error GoTo errorhandler

        ' FireDist and Temp are filled as 14 matching pairs. The distances are the same for every
        ' period, and only the Temp column changes with FireResPeriod.
        FireDist(1) = 0
        FireDist(2) = 10
        FireDist(3) = 20
        FireDist(4) = 30
        FireDist(5) = 40
        FireDist(6) = 60
        FireDist(7) = 70
        FireDist(8) = 80
        FireDist(9) = 90
        FireDist(10) = 100
        FireDist(11) = 110
        FireDist(12) = 120
        FireDist(13) = 170
        FireDist(14) = 300

        ' Only periods 60, 90, 120, 180 and 240 load a Temp table; any other FireResPeriod leaves
        ' Temp holding whatever it held before this call.
        If FireResPeriod = 60 Then
            Temp(1) = 925
            Temp(2) = 679
            Temp(3) = 496
            Temp(4) = 364
            Temp(5) = 273
            Temp(6) = 173
            Temp(7) = 148
            Temp(8) = 132
            Temp(9) = 121
            Temp(10) = 110
            Temp(11) = 98
            Temp(12) = 85
            Temp(13) = 60
            Temp(14) = 30
        End If
        If FireResPeriod = 90 Then
            Temp(1) = 986
            Temp(2) = 790
            Temp(3) = 631
            Temp(4) = 505
            Temp(5) = 406
            Temp(6) = 267
            Temp(7) = 220
            Temp(8) = 183
            Temp(9) = 154
            Temp(10) = 131
            Temp(11) = 112
            Temp(12) = 96
            Temp(13) = 76
            Temp(14) = 40
        End If
        If FireResPeriod = 120 Then
            Temp(1) = 1029
            Temp(2) = 838
            Temp(3) = 691
            Temp(4) = 578
            Temp(5) = 491
            Temp(6) = 367
            Temp(7) = 319
            Temp(8) = 275
            Temp(9) = 233
            Temp(10) = 192
            Temp(11) = 152
            Temp(12) = 114
            Temp(13) = 88
            Temp(14) = 50
        End If
        If FireResPeriod = 180 Then
            Temp(1) = 1090
            Temp(2) = 948
            Temp(3) = 823
            Temp(4) = 712
            Temp(5) = 616
            Temp(6) = 462
            Temp(7) = 401
            Temp(8) = 349
            Temp(9) = 305
            Temp(10) = 269
            Temp(11) = 238
            Temp(12) = 211
            Temp(13) = 105
            Temp(14) = 70
        End If
        If FireResPeriod = 240 Then
            Temp(1) = 1133
            Temp(2) = 993
            Temp(3) = 871
            Temp(4) = 765
            Temp(5) = 675
            Temp(6) = 534
            Temp(7) = 480
            Temp(8) = 434
            Temp(9) = 395
            Temp(10) = 363
            Temp(11) = 333
            Temp(12) = 307
            Temp(13) = 153
            Temp(14) = 80
        End If

        ' s is chosen by the same five periods and stays 0 for any other; it only appears in the
        ' end tests on the trial values d and d1.
        If FireResPeriod = 60 Then
            s = 5
        End If
        If FireResPeriod = 90 Then
            s = 7.5
        End If
        If FireResPeriod = 120 Then
            s = 10
        End If
        If FireResPeriod = 180 Then
            s = 12.5
        End If
        If FireResPeriod = 240 Then
            s = 17.5
        End If

        ESteel = 200000


        ' n, Layer, Temperature, x1, x2, x3 and msg are not declared in this sub, so their values
        ' are shared with other code in the module and stay set after it returns.
        For n = 1 To NoofSpans
            ' d and d1 are the left and right trial values and start at a tenth of the depth. The
            ' next trials, cbm and cbT1, start at the full depth, so each pair differs and the
            ' While loop is entered.
            d = SlabDepth(n) / 10
            d1 = SlabDepth(n) / 10
            cbm = SlabDepth(n)
            cbT1 = SlabDepth(n)

            ' Per-span state is reset here. Mt1 and Mt2, the left and right support moments, stay
            ' 0 when the design is not Continuous or that side has no negative steel.
            factor = 0
            pace = 5
            Mt1 = 0
            Mt2 = 0
            FERPos(n) = 0



            ' CombFac(n) is overwritten with 0.8, so each load is dead load at factor 1 plus 0.8
            ' of the imposed load: dead 5 and imposed 3 give 7.4.
            CombFac(n) = 0.8

            ' Ttr, Ttl and Ttc use SlabDeadLoad1, 2 and 3 and act on the span's first, second and
            ' third segments, split at ChangeDist1 and ChangeDist2, as the statics further down
            ' use them.
            Ttr = 1 * SlabDeadLoad1(n) + CombFac(n) * ImposedLoad(n)
            Ttl = 1 * SlabDeadLoad2(n) + CombFac(n) * ImposedLoad(n)
            Ttc = 1 * SlabDeadLoad3(n) + CombFac(n) * ImposedLoad(n)

            ' A side keeps the loop going while it has negative steel and its next trial differs
            ' from its current one; its update ends it by setting cbm = d or cbT1 = d1. factor
            ' caps the passes at 10000, and the last Mt1 and Mt2 then stand.
            Do While CompDesMtd = "Continuous" And ((AstnegLHS(n) > 0 And cbm <> d And factor < 10000) Or (AstnegRHS(n) > 0 And cbT1 <> d1 And factor < 10000))

                factor = factor + 1

                '---Negative moment direction cases---

                Cll = 0
                Clr = 0
                Mcl = 0
                Mcr = 0

                ' Adopts the previous pass's next trial; on the first pass cbm equals the slab
                ' depth, so d keeps its starting value.
                If cbm < SlabDepth(n) Then
                    d = cbm
                End If

                If cbT1 < SlabDepth(n) Then
                    d1 = cbT1
                End If

                sl1 = NegReoStrength(n) / ESteel
                sl2 = NegReoStrength(n + 1) / ESteel

                ' Full-strength tensions are defaults, replaced below by reduced ones when the
                ' side has steel. The right side reads NegReoStrength(n + 1) and NegReoCentre(n +
                ' 1), the entries after this span's.
                Tsl = NegReoStrength(n) * AstnegLHS(n)
                Tsr = NegReoStrength(n + 1) * AstnegRHS(n)

                If AstnegLHS(n) > 0 Then
                    ' Layer is set to the steel's level before FindTemperature because that call
                    ' takes no arguments; Temperature is read straight after it.
                    Layer = SlabDepth(n) - NegReoCentre(n)

                    Call FindTemperature()

                    ' Steel factor: 1 up to 300, then 1.57 − 0.0019 T, floored at 0 (from about
                    ' 826). T = 500 gives 1.57 − 0.95 = 0.62, so the tension is 0.62 of full
                    ' strength.
                    If Temperature <= 300 Then
                        MM = 1
                    Else
                        MM = 1.57 - 0.0019 * Temperature
                        If MM < 0 Then
                            MM = 0
                        End If
                    End If
                    iii = 1

                    pl = MM * NegReoStrength(n)
                    Esl = iii * ESteel

                    xl = MM / iii
                    Tsl = AstnegLHS(n) * pl
                End If


                If AstnegRHS(n) > 0 Then
                    Layer = SlabDepth(n) - NegReoCentre(n + 1)

                    Call FindTemperature()


                    If Temperature <= 300 Then
                        MM = 1
                    Else
                        MM = (1.57 - 0.0019 * Temperature)
                        If MM < 0 Then
                            MM = 0
                        End If
                    End If
                    iii = 1

                    pr = MM * NegReoStrength(n + 1)
                    Esr = iii * ESteel

                    xr = MM / iii
                    Tsr = AstnegRHS(n) * pr
                End If

                cb = 0.856 * ConcStrength(n)
                x1 = 39000 / (0.856 * ConcStrength(n) + 7) ^ (0.953)
                x2 = 206600
                x3 = 65600 / (0.856 * ConcStrength(n) + 10) ^ (1.085) - 850
                Mtr = 0
                Mtl = 0
                ' A side with no negative steel gets its stop marker preset to 1, so the exit test
                ' waits only on the other side. Mtr marks the left side's scan and Mtl the right
                ' side's.
                If AstnegLHS(n) <= 0 Then
                    Mtr = 1
                End If
                If AstnegRHS(n) <= 0 Then
                    Mtl = 1
                End If
                ' Slices run from Layer 0 to the slab depth in steps of pace, on the same scale
                ' used above to place the steel for FindTemperature.
                For Layer = 0 To SlabDepth(n) + pace Step pace
                    If Mtl <> 0 And Mtr <> 0 Then
                        Exit For
                    End If
                    ' The For step can pass the depth: with SlabDepth 127 and pace 5 the counter
                    ' reaches 130, which is pulled back to 127 so the top is included. The next
                    ' value, 132, is exactly one step past 127 and ends the scan.
                    If Layer > SlabDepth(n) And Layer - pace < SlabDepth(n) Then
                        Layer = SlabDepth(n)
                    Else
                        If Layer - pace = SlabDepth(n) Then
                            Exit For
                        End If
                    End If

                    If Layer = 0 Then
                        layere = 0
                    End If

                    ' Each slice counts half the gap to the previous level plus half the gap to
                    ' the next, with the next level clamped to the depth. For 127 and pace 5 the
                    ' widths sum to the depth: 2.5 + 24 × 5 + 3.5 + 1 = 127.
                    layerf = Layer + pace
                    If layerf > SlabDepth(n) And Layer < SlabDepth(n) Then
                        layerf = SlabDepth(n)
                    Else
                        If Layer = SlabDepth(n) Then
                            layerf = SlabDepth(n)
                        End If
                    End If

                    ' Layer here is the For counter itself, so the lookup is at this slice's
                    ' level.
                    Call FindTemperature()

                    ' Concrete factor: 1 up to 350, 0 from 910, linear between. For example, T =
                    ' 630 gives 280/560 = 0.5.
                    If Temperature <= 350 Then
                        L1 = 1
                    Else
                        If Temperature >= 910 Then
                            L1 = 0
                        Else
                            L1 = (910 - Temperature) / 560
                        End If
                    End If
                    CMm = 1
                    If AstnegLHS(n) > 0 Then
                        Mul = Ttc
                        ' Concrete stress is the reduced strength over 1.3, taken negative so
                        ' compression forces come out below zero.
                        Mul = (-L1 * ConcStrength(n) / 1.3)
                        ' Force on a 1000 wide strip is width × 1000 × stress. With fcu 30, L1 1
                        ' and a 5 wide slice, that is 5 × 1000 × −23.08 ≈ −115,385.
                        CMpos = ((Layer - layere) / 2 + (layerf - Layer) / 2) * 1000 * Mul
                        ' dl is the distance from the slice up to the steel level. Slices past
                        ' that level and layer 0 get 0, so they add force but no moment.
                        If SlabDepth(n) - NegReoCentre(n) - Layer >= 0 And Layer > 0 Then
                            dl = SlabDepth(n) - NegReoCentre(n) - Layer
                        Else
                            dl = 0
                        End If
                        ' Compression is added only while it stays within the tension Tsl. A slice
                        ' that would exceed it is left out, and its level is kept in Mtr for the
                        ' finer search below.
                        If System.Math.Abs(Cll + CMpos) > Tsl Then
                            Mtr = Layer
                        Else
                            Mcl = Mcl + dl * CMpos
                            Cll = Cll + CMpos
                        End If
                    End If

                    If AstnegRHS(n) > 0 Then
                        Mur = (-L1 * ConcStrength(n) / 1.3)
                        CMpos = ((Layer - layere) / 2 + (layerf - Layer) / 2) * 1000 * Mur
                        If SlabDepth(n) - NegReoCentre(n + 1) - Layer >= 0 And Layer > 0 Then
                            dr = SlabDepth(n) - NegReoCentre(n + 1) - Layer
                        Else
                            dr = 0
                        End If
                        If System.Math.Abs(Clr + CMpos) > Tsr Then
                            Mtl = Layer
                        Else
                            Mcr = Mcr + dr * CMpos
                            Clr = Clr + CMpos
                        End If
                    End If

                    ' Carries this level into the next slice's half-gap.
                    layere = Layer

                Next Layer
                ' Refines the left side until compression and tension differ by less than 20,
                ' rescanning from Mtr with a smaller step each pass.
                Do While System.Math.Abs(System.Math.Abs(Cll) - System.Math.Abs(Tsl)) >= 20
                    ' The step shrinks 5, 2.5, 0.5, 0.1, 0.01, 0.001 and then stays at 0.001. The
                    ' checks run from the smallest value up, so each pass moves one stage only; in
                    ' the reverse order, 5 would fall straight through to 0.001. The F suffix
                    ' makes those two literals Single, matching pace.
                    If pace = 0.01F Then
                        pace = 0.001
                    End If
                    If pace = 0.1F Then
                        pace = 0.01
                    End If
                    If pace = 0.5 Then
                        pace = 0.1
                    End If
                    If pace = 2.5 Then
                        pace = 0.5
                    End If
                    If pace = 5 Then
                        pace = 2.5
                    End If
                    If AstnegLHS(n) <= 0 Then
                        Mtr = 1
                    End If

                    ' Resumes at the saved level Mtr, with the same overshoot handling as the
                    ' first scan.
                    For Layer = Mtr To SlabDepth(n) + pace Step pace

                        If Mtr = 0 Then
                            Exit For
                        End If
                        If Layer > SlabDepth(n) And Layer - pace < SlabDepth(n) Then
                            Layer = SlabDepth(n)
                        Else
                            If Layer - pace = SlabDepth(n) Then
                                Exit For
                            End If
                        End If

                        ' Above layer 0, the lower half-gap is measured from Mtr, since this line
                        ' resets layere on every slice.
                        If Layer = 0 Then
                            layere = 0
                        Else
                            layere = Mtr
                        End If
                        layerf = Layer + pace
                        If layerf > SlabDepth(n) And Layer < SlabDepth(n) Then
                            layerf = SlabDepth(n)
                        Else
                            If Layer = SlabDepth(n) Then
                                layerf = SlabDepth(n)
                            End If
                        End If

                        Call FindTemperature()

                        If Temperature <= 350 Then
                            L1 = 1
                        Else
                            If Temperature >= 910 Then
                                L1 = 0
                            Else
                                L1 = (910 - Temperature) / 560
                            End If
                        End If
                        CMm = 1
                        If AstnegLHS(n) > 0 Then
                            Mul = Ttc
                            Mul = (-L1 * ConcStrength(n) / 1.3)
                            CMpos = ((Layer - layere) / 2 + (layerf - Layer) / 2) * 1000 * Mul
                            If SlabDepth(n) - NegReoCentre(n) - Layer >= 0 And Layer > 0 Then
                                dl = SlabDepth(n) - NegReoCentre(n) - Layer
                            Else
                                dl = 0
                            End If
                            ' A slice that brings the compression within 20 of Tsl is accepted and
                            ' Mtr set to 0. The next slice then leaves the For, and the While
                            ' test, now met, ends the refinement.
                            If System.Math.Abs(System.Math.Abs(Cll + CMpos) - Tsl) < 20 Then
                                Cll = Cll + CMpos
                                Mcl = Mcl + dl * CMpos
                                Mtr = 0
                            Else
                                ' An overshoot saves the level and leaves the For, so the next
                                ' pass restarts there with a smaller step; otherwise the slice is
                                ' added as in the first scan.
                                If System.Math.Abs(Cll + CMpos) > Tsl Then
                                    Mtr = Layer
                                    Exit For
                                Else
                                    Cll = Cll + CMpos
                                    Mcl = Mcl + dl * CMpos
                                End If
                            End If

                        End If

                        layere = Layer


                    Next Layer
                Loop

                ' Reset so the right side runs through the same step sequence from 5.
                pace = 5
                ' Mirrors the left refinement for the right side with Clr, Mcr, Tsr and the marker
                ' Mtl.
                Do While System.Math.Abs(System.Math.Abs(Clr) - System.Math.Abs(Tsr)) >= 20
                    If pace = 0.01F Then
                        pace = 0.001
                    End If
                    If pace = 0.1F Then
                        pace = 0.01
                    End If
                    If pace = 0.5 Then
                        pace = 0.1
                    End If
                    If pace = 2.5 Then
                        pace = 0.5
                    End If
                    If pace = 5 Then
                        pace = 2.5
                    End If

                    If AstnegRHS(n) <= 0 Then
                        Mtl = 1
                    End If

                    For Layer = Mtl To SlabDepth(n) + pace Step pace
                        If Mtl = 0 Then
                            Exit For
                        End If
                        If Layer > SlabDepth(n) And Layer - pace < SlabDepth(n) Then
                            Layer = SlabDepth(n)
                        Else
                            If Layer - pace = SlabDepth(n) Then
                                Exit For
                            End If
                        End If

                        If Layer = 0 Then
                            layere = 0
                        Else
                            layere = Mtl
                        End If
                        layerf = Layer + pace
                        If layerf > SlabDepth(n) And Layer < SlabDepth(n) Then
                            layerf = SlabDepth(n)
                        Else
                            If Layer = SlabDepth(n) Then
                                layerf = SlabDepth(n)
                            End If
                        End If

                        Call FindTemperature()

                        If Temperature <= 350 Then
                            L1 = 1
                        Else
                            If Temperature >= 910 Then
                                L1 = 0
                            Else
                                L1 = (910 - Temperature) / 560
                            End If
                        End If
                        CMm = 1
                        If AstnegRHS(n) > 0 Then
                            Mur = (-L1 * ConcStrength(n) / 1.3)
                            CMpos = ((Layer - layere) / 2 + (layerf - Layer) / 2) * 1000 * Mur
                            If SlabDepth(n) - NegReoCentre(n + 1) - Layer >= 0 And Layer > 0 Then
                                dr = SlabDepth(n) - NegReoCentre(n + 1) - Layer
                            Else
                                dr = 0
                            End If
                            If System.Math.Abs(System.Math.Abs(Clr + CMpos) - Tsr) < 20 Then
                                Clr = Clr + CMpos
                                Mcr = Mcr + dr * CMpos
                                Mtl = 0
                            Else
                                If System.Math.Abs(Clr + CMpos) > Tsr Then
                                    Mtl = Layer
                                    Exit For
                                Else
                                    Clr = Clr + CMpos
                                    Mcr = Mcr + dr * CMpos
                                End If
                            End If

                        End If

                        layere = Layer

                    Next Layer

                Loop

                ' The next trial pass starts its first scan at this finer step.
                pace = 2.5

                ' KN = Mcl / Cll is the force-weighted mean of dl, the compression's lever arm
                ' about the steel. For example, Cll = −200000 and Mcl = −16000000 give KN = 80 and
                ' Mt1 = 80 × 200000 / 1000000 = 16.
                If AstnegLHS(n) > 0 Then
                    If Cll <> 0 Then
                        KN = Mcl / Cll
                    Else
                        KN = 0
                    End If
                    Mt1 = KN * (-1 * Cll) / 1000000
                    ' When the compression overshoots the tension, the smaller tension force is
                    ' used with the same arm.
                    If Tsl < System.Math.Abs(Cll) Then
                        Mt1 = Tsl * KN / 1000000
                    End If
                End If
                ' Same moment for the right side, giving Mt2 from Mcr, Clr and Tsr.
                If AstnegRHS(n) > 0 Then

                    If Clr <> 0 Then
                        KP = Mcr / Clr
                    Else
                        KP = 0
                    End If
                    Mt2 = KP * (-1 * Clr) / 1000000
                    If Tsr < System.Math.Abs(Clr) Then
                        Mt2 = Tsr * KP / 1000000
                    End If
                End If


                If AstnegLHS(n) > 0 Then
                    ' Ends the left trials (cbm = d) once forces agree within 20, or when d equals
                    ' exactly 0.6 × (depth − steel centre − s) + s.
                    If System.Math.Abs(System.Math.Abs(Cll) - System.Math.Abs(Tsl)) < 20 Or d = 0.6 * (SlabDepth(n) - NegReoCentre(n) - s) + s Then
                        cbm = d
                        GoTo LHS1
                    End If
                    ' A trial below a tenth of the depth is raised back to that floor.
                    If d < SlabDepth(n) / 10 Then
                        cbm = SlabDepth(n) / 10
                        GoTo LHS1
                    End If
                    If z < d Then
                        cbm = z
                        GoTo LHS1
                    End If

                    ' Otherwise the step follows the imbalance: over 10000 moves d down 0.05 or up
                    ' 1, over 1000 by 0.01, and smaller imbalances by 0.001. It moves down when
                    ' compression exceeds tension, so an imbalance of 5000 with |Cll| > |Tsl|
                    ' gives cbm = d − 0.01.
                    If System.Math.Abs(System.Math.Abs(Cll) - System.Math.Abs(Tsl)) > 10000 Then

                        If System.Math.Abs(Cll) > System.Math.Abs(Tsl) Then
                            cbm = d - 0.05
                        Else
                            cbm = d + 1
                        End If
                    Else

                        If System.Math.Abs(System.Math.Abs(Cll) - System.Math.Abs(Tsl)) > 1000 Then

                            If System.Math.Abs(Cll) > System.Math.Abs(Tsl) Then
                                cbm = d - 0.01
                            Else
                                cbm = d + 0.01
                            End If

                        Else

                            If System.Math.Abs(Cll) > System.Math.Abs(Tsl) Then
                                cbm = d - 0.001
                            Else
                                cbm = d + 0.001
                            End If

                        End If

                    End If
LHS1:
                End If

                ' Same update for the right side on d1 and cbT1, using NegReoCentre(n + 1).
                If AstnegRHS(n) > 0 Then
                    If System.Math.Abs(System.Math.Abs(Clr) - System.Math.Abs(Tsr)) < 20 Or d1 = 0.6 * (SlabDepth(n) - NegReoCentre(n + 1) - s) + s Then
                        cbT1 = d1
                        GoTo RHS1
                    End If
                    If d1 < SlabDepth(n) / 10 Then
                        cbT1 = SlabDepth(n) / 10
                        GoTo RHS1
                    End If
                    If zz < d1 Then
                        cbT1 = zz
                        GoTo RHS1
                    End If

                    If System.Math.Abs(System.Math.Abs(Clr) - System.Math.Abs(Tsr)) > 10000 Then

                        If System.Math.Abs(Clr) > System.Math.Abs(Tsr) Then
                            cbT1 = d1 - 0.05
                        Else
                            cbT1 = d1 + 1
                        End If
                    Else

                        If System.Math.Abs(System.Math.Abs(Clr) - System.Math.Abs(Tsr)) > 1000 Then

                            If System.Math.Abs(Clr) > System.Math.Abs(Tsr) Then
                                cbT1 = d1 - 0.01
                            Else
                                cbT1 = d1 + 0.01
                            End If

                        Else

                            If System.Math.Abs(Clr) > System.Math.Abs(Tsr) Then
                                cbT1 = d1 - 0.001
                            Else
                                cbT1 = d1 + 0.001
                            End If

                        End If

                    End If
RHS1:
                End If

            Loop

            ' If the previous span has zero width at its far support, Mt1 may not exceed x1. x1 is
            ' the moment of that span's dead loads, with no imposed part, about the shared
            ' support.
            If n > 1 Then
                If SupportWidth(n - 1) = 0 Then
                    ' Lengths are divided by 1000 here. With a uniform load of 4 on a 2000 span,
                    ' the three terms add to 4 × 2 × 1 = 8, wherever the change points fall.
                    x1 = (SlabDeadLoad1(n - 1) * ChangeDist1(n - 1) / 1000) * (SpanLength(n - 1) - ChangeDist1(n - 1) / 2) / 1000 + (SlabDeadLoad2(n - 1) * (ChangeDist2(n - 1) - ChangeDist1(n - 1)) / 1000) * (SpanLength(n - 1) - ChangeDist1(n - 1) - (ChangeDist2(n - 1) - ChangeDist1(n - 1)) / 2) / 1000 + (SlabDeadLoad3(n - 1) * (SpanLength(n - 1) - ChangeDist2(n - 1)) / 1000) * (SpanLength(n - 1) - ChangeDist2(n - 1)) / 2 / 1000
                    If x1 < Mt1 Then
                        Mt1 = x1
                    End If
                End If
            End If

            ' Likewise, Mt2 is capped by the next span's dead-load moment about its first end when
            ' SupportWidth(n + 2), that span's far support, is zero.
            If n < NoofSpans Then
                If SupportWidth(n + 2) = 0 Then
                    x1 = (SlabDeadLoad1(n + 1) * ChangeDist1(n + 1) / 1000) * (ChangeDist1(n + 1) / 2 / 1000) + (SlabDeadLoad2(n + 1) * (ChangeDist2(n + 1) / 1000 - ChangeDist1(n + 1) / 1000)) * (ChangeDist1(n + 1) / 1000 + (ChangeDist2(n + 1) - ChangeDist1(n + 1)) / 2 / 1000) + (SlabDeadLoad3(n + 1) * (SpanLength(n + 1) - ChangeDist2(n + 1)) / 1000) * (ChangeDist2(n + 1) / 1000 + (SpanLength(n + 1) - ChangeDist2(n + 1)) / 2 / 1000)

                    If x1 < Mt2 Then
                        Mt2 = x1
                    End If
                End If
            End If

            ' Saved after the caps; the same values feed the reaction below.
            SaveMomFireLHS(n) = Mt1
            SaveMomFireRHS(n) = Mt2

            'Calculate Shear
            If SupportWidth(n) > 0 And SupportWidth(n + 1) > 0 Then
                ' With width at both supports, cb becomes the left reaction. It is the segment
                ' loads' moments about the right end, plus Mt1 minus Mt2, over the span in metres.
                ' For 10 on all of a 6000 span with no end moments, cb = 180 / 6 = 30.
                cb = (Ttr * ChangeDist1(n) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 / 2) + Ttl * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (SpanLength(n) - ChangeDist1(n) - (ChangeDist2(n) - ChangeDist1(n)) / 2) / 1000 + Ttc * (SpanLength(n) - ChangeDist2(n)) / 1000 * (SpanLength(n) - ChangeDist2(n)) / 1000 / 2 + Mt1 - Mt2) / SpanLength(n) * 1000
                ' Sagging peaks where the shear is zero. x1, x2 and x3 are that point if it falls
                ' in the first, second or third segment, and one outside its segment leaves its
                ' moment at 0. In the example with ChangeDist1 at least 3000, x1 = 3 and KreducT =
                ' 90 − 45 = 45.
                x1 = cb / Ttr
                KreducT = 0
                Kreduc = 0
                KreducT2 = 0
                xMaxMom = 0

                If x1 >= 0 And x1 <= ChangeDist1(n) / 1000 Then
                    KreducT = cb * x1 - Ttr * x1 ^ 2 / 2 - Mt1
                End If

                x2 = (cb - Ttr * ChangeDist1(n) / 1000 + Ttl * ChangeDist1(n) / 1000) / Ttl
                If x2 >= ChangeDist1(n) / 1000 And x2 <= ChangeDist2(n) / 1000 Then
                    Kreduc = cb * x2 - Ttr * ChangeDist1(n) / 1000 * (x2 - ChangeDist1(n) / 2 / 1000) - Ttl * (x2 - ChangeDist1(n) / 1000) ^ 2 / 2 - Mt1
                End If

                x3 = (cb - Ttr * ChangeDist1(n) / 1000 - Ttl * (ChangeDist2(n) - ChangeDist1(n)) / 1000 + Ttc * ChangeDist2(n) / 1000) / Ttc
                If x3 >= ChangeDist2(n) / 1000 And x3 <= SpanLength(n) / 1000 Then
                    KreducT2 = cb * x3 - Ttr * ChangeDist1(n) / 1000 * (x3 - ChangeDist1(n) / 2 / 1000) - Ttl * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x3 - ChangeDist1(n) / 1000 - (ChangeDist2(n) - ChangeDist1(n)) / 1000 / 2) - Ttc * (x3 - ChangeDist2(n) / 1000) ^ 2 / 2 - Mt1
                End If

                ' FERPos(n) becomes the largest of the three candidates and xMaxMom its position;
                ' if all are 0, FERPos(n) stays 0 and xMaxMom is x1.
                FERPos(n) = KreducT
                xMaxMom = x1

                If Kreduc > KreducT Then
                    FERPos(n) = Kreduc
                    xMaxMom = x2
                End If

                If KreducT2 > FERPos(n) Then
                    FERPos(n) = KreducT2
                    xMaxMom = x3
                End If

                If FERPos(n) > 0 Then

                    ' New bars are designed alone at depth SlabDepth − 60 when there are no
                    ' existing bottom bars or they sit deeper than that. The same applies when
                    ' PosReoEffLHS lies beyond xMaxMom from the left end, or PosReoEffRHS beyond
                    ' it from the right.
                    If PosReoArea(n) = 0 Or PosReoEffDepth(n) > SlabDepth(n) - 60 Or PosReoEffLHS(n) / 1000 > xMaxMom Or PosReoEffRHS(n) / 1000 > SpanLength(n) / 1000 - xMaxMom Then
                        x1 = SlabDepth(n) - 60
                        ' x2 = M × 1000000 / (1000 d² fcu) for a 1000 wide strip; above 0.156, the
                        ' message is shown and -1000 marks the failure.
                        x2 = FERPos(n) * 1000000 / (1000 * x1 ^ 2 * ConcStrength(n))
                        If x2 > 0.156 Then

                            msg = MsgBox("Fire design not satisfactory. Needs compression reinforcement at midspan.", , "Obsatra JalroLia® Slab Designer™")
                            AstPosFire(n) = -1000

                        Else

                            ' Lever arm z = d (0.5 + √(0.25 − K / 0.9)), capped at 0.95 d. For d =
                            ' 140 and K = 0.05, z ≈ 140 × 0.941 ≈ 131.7, under the 133 cap.
                            x3 = x1 * (0.5 + System.Math.Sqrt(0.25 - x2 / 0.9))
                            If x3 > 0.95 * x1 Then
                                x3 = 0.95 * x1
                            End If
                            ' x1 is reused as the period's factor on bar strength: 1 at 60 and 90,
                            ' 0.854 at 120, 0.582 at 180, 0.476 at 240, and 0 for any other
                            ' period.
                            If FireResPeriod = 90 Then
                                x1 = 1
                            Else
                                If FireResPeriod = 120 Then
                                    x1 = 0.854
                                Else
                                    If FireResPeriod = 180 Then
                                        x1 = 0.582
                                    Else
                                        If FireResPeriod = 240 Then
                                            x1 = 0.476
                                        Else
                                            If FireResPeriod = 60 Then
                                                x1 = 1
                                            Else
                                                x1 = 0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Solves M = 0.95 × factor × FERStrength × As × z for As, with M
                            ' scaled by 1000000 as above.
                            AstPosFire(n) = FERPos(n) * 1000000 / (0.95 * x1 * FERStrength(n) * x3)
                            ' SaveAstPosFire keeps the area before any deck deduction, floored at
                            ' 0.
                            SaveAstPosFire(n) = AstPosFire(n)
                            If SaveAstPosFire(n) < 0 Then
                                SaveAstPosFire(n) = 0
                            End If

                            ' With a deck, an area set by period and BMT (0.75, 0.9 or 1) is taken
                            ' off and the result floored at 0. Periods 180 and 240, or any other
                            ' BMT, take nothing off.
                            If DeckIncluded = 1 Then
                                If FireResPeriod = 60 Then
                                    If BMT = 0.75 Then
                                        AstPosFire(n) = AstPosFire(n) - 261
                                    Else
                                        If BMT = 0.9 Then
                                            AstPosFire(n) = AstPosFire(n) - 313
                                        Else
                                            If BMT = 1 Then
                                                AstPosFire(n) = AstPosFire(n) - 348
                                            End If
                                        End If
                                    End If
                                Else
                                    If FireResPeriod = 90 Then
                                        If BMT = 0.75 Then
                                            AstPosFire(n) = AstPosFire(n) - 163
                                        Else
                                            If BMT = 0.9 Then
                                                AstPosFire(n) = AstPosFire(n) - 196
                                            Else
                                                If BMT = 1 Then
                                                    AstPosFire(n) = AstPosFire(n) - 217
                                                End If
                                            End If
                                        End If
                                    Else
                                        If FireResPeriod = 120 Then
                                            If BMT = 0.75 Then
                                                AstPosFire(n) = AstPosFire(n) - 154
                                            Else
                                                If BMT = 0.9 Then
                                                    AstPosFire(n) = AstPosFire(n) - 185
                                                Else
                                                    If BMT = 1 Then
                                                        AstPosFire(n) = AstPosFire(n) - 205
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                If AstPosFire(n) < 0 Then
                                    AstPosFire(n) = 0
                                End If
                            End If
                        End If
                    Else
                        ' Existing and new bars are combined, with both forces scaled by the same
                        ' period factor chosen here.
                        If FireResPeriod = 90 Then
                            x1 = 1
                        Else
                            If FireResPeriod = 120 Then
                                x1 = 0.854
                            Else
                                If FireResPeriod = 180 Then
                                    x1 = 0.582
                                Else
                                    If FireResPeriod = 240 Then
                                        x1 = 0.476
                                    Else
                                        If FireResPeriod = 60 Then
                                            x1 = 1
                                        Else
                                            x1 = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Temperature2 holds the depth of the new bars here, not a temperature.
                        Temperature2 = SlabDepth(n) - 60
                        x2 = FERPos(n) * 1000000 / (0.8 * alpha2(n) * ConcStrength(n) * 1000) - PosReoStrength(n) * PosReoArea(n) * x1 * (PosReoEffDepth(n) - Temperature2) / (alpha2(n) * ConcStrength(n) * 1000)
                        ' x3 is the smaller root of x² / 2 − Temperature2 · x + x2 = 0, the
                        ' compression depth for the moment. With no real root, it falls back to
                        ' half the slab depth.
                        If Temperature2 ^ 2 - 2 * x2 >= 0 Then
                            x3 = Temperature2 - System.Math.Sqrt(Temperature2 ^ 2 - 2 * x2)
                        Else
                            x3 = 0.5 * SlabDepth(n)
                        End If
                        ' Force balance: the concrete force alpha2 × fcu × 1000 × x3, less the
                        ' existing bars' factored force, is left for the new bars. A negative area
                        ' is floored in AstPosFire only inside the deck branch below.
                        AstPosFire(n) = (alpha2(n) * ConcStrength(n) * 1000 * x3 - PosReoStrength(n) * PosReoArea(n) * x1) / (x1 * FERStrength(n))

                        ' Force-weighted depth of old and new bars together: equal forces at 150
                        ' and 140 give 145.
                        Deff = (PosReoStrength(n) * PosReoArea(n) * PosReoEffDepth(n) + FERStrength(n) * AstPosFire(n) * Temperature2) / (PosReoStrength(n) * PosReoArea(n) + FERStrength(n) * AstPosFire(n))
                        ' cb, the reaction above, now takes the stress block's depth ratio, as x
                        ' in FireDesignAS: x3 above 0.4 * Deff * cb means ku is above 0.4.
                        cb = 0.85 - 0.007 * (ConcStrength(n) - 28)
                        ' Exit Sub here ends the whole run, so spans after n keep whatever their
                        ' arrays held before.
                        If x3 > 0.4 * Deff * cb Then
                            x3 = 0.4 * Deff * cb
                            msg = MsgBox("Error in fire design calculations, ku>0.4", , "Obsatra JalroLia® Slab Designer™")
                            AstPosFire(n) = -1000
                            Exit Sub
                        End If

                        ' Same rules as the first branch: the saved copy is taken before the deck
                        ' deduction and floored at 0.
                        SaveAstPosFire(n) = AstPosFire(n)
                        If SaveAstPosFire(n) < 0 Then
                            SaveAstPosFire(n) = 0
                        End If

                        If DeckIncluded = 1 Then
                            If FireResPeriod = 60 Then
                                If BMT = 0.75 Then
                                    AstPosFire(n) = AstPosFire(n) - 261
                                Else
                                    If BMT = 0.9 Then
                                        AstPosFire(n) = AstPosFire(n) - 313
                                    Else
                                        If BMT = 1 Then
                                            AstPosFire(n) = AstPosFire(n) - 348
                                        End If
                                    End If
                                End If
                            Else
                                If FireResPeriod = 90 Then
                                    If BMT = 0.75 Then
                                        AstPosFire(n) = AstPosFire(n) - 163
                                    Else
                                        If BMT = 0.9 Then
                                            AstPosFire(n) = AstPosFire(n) - 196
                                        Else
                                            If BMT = 1 Then
                                                AstPosFire(n) = AstPosFire(n) - 217
                                            End If
                                        End If
                                    End If
                                Else
                                    If FireResPeriod = 120 Then
                                        If BMT = 0.75 Then
                                            AstPosFire(n) = AstPosFire(n) - 154
                                        Else
                                            If BMT = 0.9 Then
                                                AstPosFire(n) = AstPosFire(n) - 185
                                            Else
                                                If BMT = 1 Then
                                                    AstPosFire(n) = AstPosFire(n) - 205
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            If AstPosFire(n) < 0 Then
                                AstPosFire(n) = 0
                            End If
                        End If

                    End If
                Else
                    ' No sagging moment means no fire bars for this span.
                    AstPosFire(n) = 0
                    SaveAstPosFire(n) = AstPosFire(n)
                    If SaveAstPosFire(n) < 0 Then
                        SaveAstPosFire(n) = 0
                    End If


                End If

            Else

                ' A span with a zero-width support gets x1, the moment of its loads about the
                ' other end, and no sagging design. FERPos(n) keeps the 0 set at the top of the
                ' loop.
                If SupportWidth(n) = 0 Then
                    x1 = Ttr * ChangeDist1(n) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 / 2) + Ttl * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (SpanLength(n) / 1000 - ChangeDist1(n) / 1000 - (ChangeDist2(n) - ChangeDist1(n)) / 2 / 1000) + Ttc * (SpanLength(n) / 1000 - ChangeDist2(n) / 1000) ^ 2 / 2
                Else
                    x1 = Ttc * (SpanLength(n) / 1000 - ChangeDist2(n) / 1000) * (SpanLength(n) / 1000 - (SpanLength(n) / 1000 - ChangeDist2(n) / 1000) / 2) + Ttl * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (ChangeDist1(n) / 1000 + (ChangeDist2(n) - ChangeDist1(n)) / 2 / 1000) + Ttr * ChangeDist1(n) / 1000 * (ChangeDist1(n) / 1000) / 2
                End If

            End If
            ' Stored for every span that reaches here, including the 0 for spans not designed for
            ' sagging.
            SavePosMomFire(n) = FERPos(n)

        Next n

        ' Normal exit, so the handler below runs only after a trapped error.
        Exit Sub

errorhandler:

        ' A cancel ends the sub without messages or saving; the test compares the error's message
        ' text, not its number.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' Any other error is shown, then an advice message, and the project is saved through
        ' SaveProject.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()

    End Sub

End Module
