' Draws a multi-span slab deflection diagram onto the shared DrawDeflectionType graphics and pen:
' a heading, a centre line per span, support bars, then one deflected-shape curve per span built
' from a piecewise beam equation over three load zones split at ChangeDist1 and ChangeDist2.
' Optional allowable-deflection lines are added when x1 is 1, and a "BS" design standard also gets
' a second, imposed-load curve. A load diagram follows, with arrows for each zone's distributed
' intensity and for point loads. Horizontal and vertical scale factors, StartX, Delta, Maximum and
' the end-action arrays are module-level state. DrawOrder must refill DrawLength before each
' span's curve is plotted. Any runtime error jumps to PROC_ERR, which reports it and saves the
' project.
Option Strict Off
Option Explicit On

Partial Module CompositeCalculations

    Private Sub DrawSlabDef()
        Dim PtLoadScale As Single
        Dim Aa, Bb, C, kc As Single
        ' The graphics surface and pen are borrowed from DrawDeflectionType rather than created
        ' here. Width and colour are changed many times below, so every DrawLine uses whatever pen
        ' settings were set last.
        Dim s As Graphics = DrawDeflectionType.gr
        Dim pn As Pen = DrawDeflectionType.grPen
        Dim iFromX, iFromY, iToX, iToY As Integer
        ' FType is only used to measure the heading. Every DrawStringMethod call below builds its
        ' own new Font instead.
        Dim FType As New Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim G As New SizeF
        Dim iLine, iHeight As Integer
        Dim x, BaseLineY As Single
        ' From here on, any runtime error, including one raised inside called routines such as
        ' DrawOrder or DrawLine, jumps to PROC_ERR at the end of the sub.
        On Error GoTo PROC_ERR

        With CompAnalOutputForm
            .panelCover.Visible = False
        End With
        ' Drawing coordinates are written in fixed units scaled by widthfac and heightfac, so the
        ' heading starts at 300 by 50 units whatever the picture size.
        iLine = CInt(300 * widthfac)
        iHeight = CInt(50 * heightfac)
        ' The heading is drawn only when TryBendingShear is 1 or 4 and there are either no moving
        ' loads or EndMoving is True.
        If (TryBendingShear = 1 Or TryBendingShear = 4) And ((NoofMovLds = 0) Or (EndMoving = True)) Then
            msg = "Deflected Shape of JalroLia® Composite Slabs"
            G = s.MeasureString(msg, FType)
            Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Bold), Brushes.Black, iLine, iHeight)
        End If
        ' TotalLength is accumulated below, so it must be cleared first, or a previous call's
        ' length would shrink the horizontal scale.
        TotalLength = 0
        'draw deflection centre line from start of the screen
        'set off line first
        BaseLineY = 1200 * heightfac
        ' The total drawn length is the left end extension, plus the sum of all spans, plus the
        ' right end extension. Each end extension is the larger of half the end support width and
        ' that end's deck overhang. Example: first support 200 with overhang 50 gives 100; spans
        ' 3000 and 4000; last support 0 with overhang 150 gives 150; total 7250.
        For n = 1 To NoofSpans
            'calculate total length of span including overhangs and support widths
            If n = 1 Then
                If (SupportWidth(1) / 2) > LHSDeckOverhang(1) Then
                    TotalLength = TotalLength + SupportWidth(1) / 2
                Else
                    TotalLength = TotalLength + LHSDeckOverhang(1)
                End If
            End If
            TotalLength = TotalLength + SpanLength(n)
            If n = NoofSpans Then
                If (SupportWidth(n + 1) / 2) > RHSDeckOverhang(n) Then
                    TotalLength = TotalLength + SupportWidth(n + 1) / 2
                Else
                    TotalLength = TotalLength + RHSDeckOverhang(n)
                End If
            End If
        Next n
        'compute scale factor - itscrolling box width/length
        ScaleDrawLength = (CompAnalOutputForm.picDeflection.ClientRectangle.Width - 600 * widthfac) / TotalLength
        'first draw the centre lines
        pn.Width = 3
        pn.Color = System.Drawing.Color.Black
        ' The first support's centre sits past the left margin by the same end extension used in
        ' TotalLength. This keeps the whole slab inside the margins.
        x = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
        'If col 1 has zero support width then draw from overhang, else as per normal
        If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
            x = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
        End If
        ' Each span's line runs from its own left overhang to its far end plus its right overhang.
        ' Because x advances by the span length only, lines of neighbouring spans overlap around
        ' shared supports.
        For n = 1 To NoofSpans
            iFromX = x - LHSDeckOverhang(n) * ScaleDrawLength
            iFromY = BaseLineY
            iToX = x + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
            iToY = BaseLineY
            Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
            x = x + SpanLength(n) * ScaleDrawLength
        Next n
        'now draw the support lines according to the array support - as the
        'centre lines are drawn from deflection centre of each support
        x = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
        'If col 1 has zero support width then draw from overhang, else as per normal
        If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
            x = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
        End If
        ' There are NoofSpans + 1 supports. Zero-width supports are skipped but x still advances
        ' so later supports stay aligned. The n <= NoofSpans guard stops a read of SpanLength past
        ' the last span.
        For n = 1 To NoofSpans + 1
            If SupportWidth(n) > 0 Then
                pn.Width = 3
                ' Supports are drawn 40 units below the centre line in a colour given as an OLE
                ' colour value.
                pn.Color = ColorTranslator.FromOle(32896)
                iFromX = x - SupportWidth(n) / 2 * ScaleDrawLength
                iFromY = BaseLineY + 40 * heightfac
                iToX = x + SupportWidth(n) / 2 * ScaleDrawLength
                iToY = BaseLineY + 40 * heightfac
                Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                If n <= NoofSpans Then x = x + SpanLength(n) * ScaleDrawLength
            Else
                If n <= NoofSpans Then x = x + SpanLength(n) * ScaleDrawLength
            End If
        Next n
        'here i look for the position of the last point of the graph so that i
        'can determine the scale factor for the graph based on the work sheet rectangle height or width
        Maximum = SlabDeflection(1)
        ' The starting value comes from span 1, using MaxSlabDef, or DeflectionTotal for BS. The
        ' loop then raises it to the largest deflection of any span. Any standard other than "AS"
        ' uses the total and immediate deflection arrays.
        Maximum = MaxSlabDef(1)
        If DesignStandard = "BS" Then Maximum = DeflectionTotal(1)
        For n = 1 To NoofSpans
            If DesignStandard = "AS" Then
                If SlabDeflection(n) > Maximum Then Maximum = SlabDeflection(n)
                If MaxSlabDef(n) > Maximum Then Maximum = MaxSlabDef(n)
            Else
                If DeflectionTotal(n) > Maximum Then Maximum = DeflectionTotal(n)
                If DeflectionImm(n) > Maximum Then Maximum = DeflectionImm(n)
            End If

        Next n

        'if the check box for max allowable deflections has been ticked
        'then the y-axis must accomodate the max allowable deflections
        'so these values must be considered for the max value for y-axis
        'calc

        If x1 = 1 Then
            ' With the limit check box on, the largest allowable deflection is also included in
            ' the vertical range so the red and lime limit lines fit. Example: span 4000 with
            ' SlabDefLimit 250 gives 16 mm.
            If DesignStandard = "AS" Then
                For n = 1 To NoofSpans
                    If SpanLength(n) / SlabDefLimit(n) > Maximum Then
                        Maximum = SpanLength(n) / SlabDefLimit(n)
                    End If
                Next n
            Else
                ' The non-AS branch compares three limits: span / SlabDefLimit, ImpLdDefLimit2,
                ' and span / ImpLoadDefLimit. The largest of these can set the vertical scale.
                For n = 1 To NoofSpans
                    If SpanLength(n) / SlabDefLimit(n) > Maximum Then
                        Maximum = SpanLength(n) / SlabDefLimit(n)
                    End If
                    If ImpLdDefLimit2(n) > Maximum Then
                        Maximum = ImpLdDefLimit2(n)
                    End If
                    If SpanLength(n) / ImpLoadDefLimit(n) > Maximum Then
                        Maximum = SpanLength(n) / ImpLoadDefLimit(n)
                    End If
                Next
            End If
        End If

        ' The largest deflection maps to 350 height units. Example: Maximum 16 and heightfac 1
        ' give 21.875 units per mm. Positive Delta is added to BaseLineY, so it plots below the
        ' centre line because screen y grows downward.
        ScaleDrawHeight = 350 * heightfac / Maximum
        ' The curve starts at the same left support centre used for the centre line and support
        ' bars.
        StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
        If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
            StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
        End If
        StartY = BaseLineY
        For n = 1 To NoofSpans
            ' Zone boundaries are converted from mm to the same metre units as x / 1000 in the
            ' deflection formulas. Zone 1 runs to P1C, zone 2 to P2C, and zone 3 to the span end.
            P1C = ChangeDist1(n) / 1000
            P2C = ChangeDist2(n) / 1000
            'net deflection
            If DesignStandard = "AS" Then
                ' For AS, each zone has its own load intensity, and the span's left end moment and
                ' shear are read from row 3 + NoofSpans of the stored left-hand tables.
                W1C = FdefSlab1(n)
                W2C = FdefSlab2(n)
                W3C = FdefSlab3(n)
                NegMomSlabDefLHS(n) = NegMomSlabLHS(3 + NoofSpans, n)
                ShearSlabDefLHS(n) = ShearSlabLHS(3 + NoofSpans, n)
            Else
                'this is lhs as the rhs are used for lhs suupotrs in paramteters
                W1C = wSlabDef(n)
                ' For non-AS standards, all three zones share one intensity. The left and right
                ' end actions are rebuilt from influence tables summed over every loaded span.
                ' This happens on each pass of n, although only index n of the result is read
                ' here.
                W2C = wSlabDef(n)
                W3C = wSlabDef(n)
                ' x is reused as a loop counter here and is overwritten by DrawLength before it is
                ' used as a position again.
                For x = 1 To NoofSpans
                    NegMomSlabDefLHS(x) = 0
                    NegMomSlabDefRHS(x) = 0
                    ShearSlabDefLHS(x) = 0
                    ShearSlabDefRHS(x) = 0
                Next
                For x = 1 To NoofSpans
                    For Y = 1 To NoofSpans
                        NegMomSlabDefLHS(Y) = NegMomSlabDefLHS(Y) + NegativeMomentDeadLoadLHS(x, Y)
                        NegMomSlabDefRHS(Y) = NegMomSlabDefRHS(Y) + NegativeMomentDeadLoadRHS(x, Y)
                        ShearSlabDefLHS(Y) = ShearSlabDefLHS(Y) + ShearForceDeadLoadLHS(x, Y)
                        ShearSlabDefRHS(Y) = ShearSlabDefRHS(Y) + ShearForceDeadLoadRHS(x, Y)
                    Next Y
                Next x
                'add live due to variable load - if variable load exists
                'on deck then add - i.e add across the spans for variable actions ** compile spreadsheet follows the loading already set out and
                'as it stands, loading on two or more spans has cumulative effects
                For x = 1 To NoofSpans
                    For Y = 1 To NoofSpans
                        ' Imposed contributions are added only for spans that load case
                        ' LoadCaseDef(n) marks with 1. Each contribution is scaled by that span's
                        ' ImposedLoad.
                        If SlabLoad(LoadCaseDef(n), x) = 1 Then
                            NegMomSlabDefLHS(Y) = NegMomSlabDefLHS(Y) + ImposedLoad(x) * NegativeMomentLiveLoadLHS(x, Y)
                            NegMomSlabDefRHS(Y) = NegMomSlabDefRHS(Y) + ImposedLoad(x) * NegativeMomentLiveLoadRHS(x, Y)
                            ShearSlabDefLHS(Y) = ShearSlabDefLHS(Y) + ImposedLoad(x) * ShearForceLiveLoadLHS(x, Y)
                            ShearSlabDefRHS(Y) = ShearSlabDefRHS(Y) + ImposedLoad(x) * ShearForceLiveLoadRHS(x, Y)
                        End If
                    Next Y
                Next x
            End If
            'now get the list of x values to plot the distributed load real graph
            TRY_Renamed = 1
            ' TotalY = 16 gives 17 sample points, DrawLength(0) to DrawLength(16). These values
            ' are set before DrawOrder is called, which must supply the x positions for this span.
            TotalY = 16
            DrawOrder()
            'so we have the list of x values in DrawOrder sub, for deflection, they are in array
            'drawlength
            'assign ymin to top, i.e. iLine followed by the max, which
            'is also the deck depth + settlecorr
            'in the loop below change all the fromx variables by the
            'scale factor which is the screen width /max x
            'change all from y by scale factor on the screen height/ymax
            'find all x along the span in increments of about 8 mm spacing between elements
            For Y = 0 To TotalY
                ' x is a distance in mm from the span's left support, and x / 1000 is compared
                ' with the metre zone boundaries.
                x = DrawLength(Y)   'first x=0
                If x / 1000 <= P1C Then   'for 0 to p1
                    ' With point loads, Aa sums the factored loads left of x and Bb sums each such
                    ' load times its position in metres. These reduce the shear term and add to
                    ' the moment term. Example: a 10 kN dead load at 1500 mm, kcs 2 and criterion
                    ' "Total" give C = 3, Aa = 30 and Bb = 45.
                    If PointLoadExists And (NoofPtloadonSpan(n) > 0) Then
                        Aa = 0
                        Bb = 0
                        For Ln = 1 To NoofPtloadonSpan(n)
                            C = 0   'for combination of live load treatments
                            'find all those pt loads which are to the left of the x being drawn in
                            If PtLPosOnSpan(n, Ln) < x Then
                                If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    ' Live point loads are factored by the short-term factor plus
                                    ' kcs times the long-term factor. Dead point loads use 1 + kcs
                                    ' when the criterion is "Total", otherwise kcs alone.
                                    Aa = Aa + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln)
                                    Bb = Bb + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln) * PtLPosOnSpan(n, Ln) / 1000
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If SlabDefCriterion(n) = "Total" Then
                                        C = 1 + kcs(n)
                                    Else
                                        C = kcs(n)
                                    End If
                                    'note that point loads per unit run have been defined for the max magnitude load per span - as all
                                    'the loads for a span have to be added up and they will not be at the same position
                                    Aa = Aa + C * PTLOnSpan(n, Ln)
                                    Bb = Bb + C * PTLOnSpan(n, Ln) * PtLPosOnSpan(n, Ln) / 1000
                                End If
                            End If
                        Next Ln
                        'find the weighted average constants of integration for the deflection
                        C1 = CC1DefLimit(n, 1)
                        C2 = CC2DefLimit(n, 1)
                        'find the C1 and C2 for the relevant interval containg the x beingf drawn out
                        For Ln = 1 To NoofDefPos(n) - 1
                            ' Zone 1 tests lower bound inclusive and upper bound exclusive. Zones
                            ' 2 and 3 test the opposite way. With limits 0 and 1.5 m, x = 1500
                            ' matches interval 1 in either case because the first match exits the
                            ' loop.
                            If x / 1000 >= (DefPosLimits(n, Ln) - 0.000001) And x / 1000 < (DefPosLimits(n, Ln + 1) + 0.000001) Then
                                C1 = CC1DefLimit(n, Ln)
                                C2 = CC2DefLimit(n, Ln)
                                Exit For
                            End If
                        Next Ln
                        ' This is the twice-integrated bending equation V x^3/6 - w x^4/24 + M
                        ' x^2/2 + C1 x + C2, divided by ESlab and ISlab1, negated and multiplied
                        ' by 10^12.
                        Delta = (-(((ShearSlabDefLHS(n) - Aa) * ((x / 1000) ^ 3) / 6 - W1C * ((x / 1000) ^ 4) / 24 + (NegMomSlabDefLHS(n) + Bb) * ((x / 1000) ^ 2) / 2 + C1 * x / 1000 + C2) / ESlab(n) / ISlab1(n)) * 10 ^ 12)
                    Else
                        ' Without point loads, the stored constants C1SlabDef and C2SlabDef
                        ' replace the interval-weighted pair.
                        Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * ((x / 1000) ^ 4) / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C1SlabDef(n) * x / 1000 + C2SlabDef(n)) / ESlab(n) / ISlab1(n) * 10 ^ 12))
                    End If
                    ' For BS, this line replaces whichever Delta was just computed. It uses
                    ' BSEsteel and has no point-load terms, so point loads never change a BS
                    ' curve.
                    If DesignStandard = "BS" Then Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3) / 6 - W1C * ((x / 1000) ^ 4) / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C1SlabDef(n) * x / 1000 + C2SlabDef(n)) / BSEsteel / ISlab1(n)) * 10 ^ 12
                ElseIf x / 1000 <= P2C Then
                    If PointLoadExists And (NoofPtloadonSpan(n) > 0) Then
                        Aa = 0
                        Bb = 0
                        For Ln = 1 To NoofPtloadonSpan(n)
                            C = 0   'for combination of live load treatments
                            'find all those pt loads which are to the left of the x being drawn in
                            If PtLPosOnSpan(n, Ln) < x Then
                                If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    Aa = Aa + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln)
                                    Bb = Bb + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln) * PtLPosOnSpan(n, Ln) / 1000
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If SlabDefCriterion(n) = "Total" Then
                                        C = 1 + kcs(n)
                                    Else
                                        C = kcs(n)
                                    End If
                                    Aa = Aa + C * PTLOnSpan(n, Ln)
                                    Bb = Bb + C * PTLOnSpan(n, Ln) * PtLPosOnSpan(n, Ln) / 1000
                                End If
                            End If
                        Next Ln
                        'find the weighted average constants of integration for the deflection
                        C1 = CC1DefLimit(n, 1)
                        C2 = CC2DefLimit(n, 1)
                        'find the C1 and C2 for the relevant interval containg the x beingf drawn out
                        For Ln = 1 To NoofDefPos(n) - 1
                            If x / 1000 > (DefPosLimits(n, Ln) - 0.000001) And x / 1000 <= (DefPosLimits(n, Ln + 1) + 0.000001) Then
                                C1 = CC1DefLimit(n, Ln)
                                C2 = CC2DefLimit(n, Ln)
                                Exit For
                            End If
                        Next Ln
                        ' Zone 2 writes the zone 1 load as W2C over the whole length plus
                        ' corrections at P1C: shear changes by (W2C - W1C) P1C and moment by (W1C
                        ' - W2C) P1C^2/2. Zone 2 uses ISlab2.
                        Delta = (-(((ShearSlabDefLHS(n) - W1C * P1C + W2C * P1C - Aa) * ((x / 1000) ^ 3) / 6 - W2C * ((x / 1000) ^ 4) / 24 + (NegMomSlabDefLHS(n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2 + Bb) * ((x / 1000) ^ 2) / 2 + C1 * x / 1000 + C2) / ESlab(n) / ISlab2(n)) * 10 ^ 12)
                    Else
                        ' Without point loads, the zone 1 load acts as a resultant W1C·P1C at
                        ' P1C/2, giving a cubic term. Zone 2's own load starts at P1C as a
                        ' quartic. The constants are C3SlabDef and C4SlabDef.
                        Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (x / 1000 - P1C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C3SlabDef(n) * x / 1000 + C4SlabDef(n)) / ESlab(n) / ISlab2(n)) * 10 ^ 12)
                    End If
                    If DesignStandard = "BS" Then Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (x / 1000 - P1C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C3SlabDef(n) * x / 1000 + C4SlabDef(n)) / BSEsteel / ISlab2(n)) * 10 ^ 12)
                Else
                    If PointLoadExists And (NoofPtloadonSpan(n) > 0) Then
                        Aa = 0
                        Bb = 0
                        For Ln = 1 To NoofPtloadonSpan(n)
                            C = 0   'for combination of live load treatments
                            'find all those pt loads which are to the left of the x being drawn in
                            If PtLPosOnSpan(n, Ln) < x Then
                                If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                                    Aa = Aa + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln)
                                    Bb = Bb + (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln) * PtLPosOnSpan(n, Ln) / 1000
                                ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                    If SlabDefCriterion(n) = "Total" Then
                                        C = 1 + kcs(n)
                                    Else
                                        C = kcs(n)
                                    End If
                                    Aa = Aa + C * PTLOnSpan(n, Ln)
                                    Bb = Bb + C * PTLOnSpan(n, Ln) * PtLPosOnSpan(n, Ln) / 1000
                                End If
                            End If
                        Next Ln
                        'find the weighted average constants of integration for the deflection
                        C1 = CC1DefLimit(n, 1)
                        C2 = CC2DefLimit(n, 1)
                        'find the C1 and C2 for the relevant interval containg the x beingf drawn out
                        For Ln = 1 To NoofDefPos(n) - 1
                            If x / 1000 > (DefPosLimits(n, Ln) - 0.000001) And x / 1000 <= (DefPosLimits(n, Ln + 1) + 0.000001) Then
                                C1 = CC1DefLimit(n, Ln)
                                C2 = CC2DefLimit(n, Ln)
                                Exit For
                            End If
                        Next Ln
                        ' Zone 3 extends the same approach. Zone 1's and zone 2's loads become
                        ' shear and moment corrections, the quartic uses W3C, and the section is
                        ' ISlab3.
                        Delta = (-(((ShearSlabDefLHS(n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - Aa) * ((x / 1000) ^ 3) / 6 - W3C * ((x / 1000) ^ 4) / 24 + (NegMomSlabDefLHS(n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * (P2C ^ 2) / 2 + Bb) * ((x / 1000) ^ 2) / 2 + C1 * x / 1000 + C2) / ESlab(n) / ISlab3(n)) * 10 ^ 12)
                    Else
                        ' The no-point-load zone 3 form treats zones 1 and 2 as resultants at
                        ' their midpoints and starts W3C at P2C, with constants C5SlabDef and
                        ' C6SlabDef.
                        Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) * (x / 1000 - P1C - (P2C - P1C) / 2) ^ 3 / 6 - W3C * (x / 1000 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C5SlabDef(n) * x / 1000 + C6SlabDef(n)) / ESlab(n) / ISlab3(n)) * 10 ^ 12)
                    End If
                    If DesignStandard = "BS" Then Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) * (x / 1000 - P1C - (P2C - P1C) / 2) ^ 3 / 6 - W3C * (x / 1000 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C5SlabDef(n) * x / 1000 + C6SlabDef(n)) / BSEsteel / ISlab3(n)) * 10 ^ 12)
                End If
                pn.Width = 1
                pn.Color = System.Drawing.Color.Black
                If DesignStandard = "BS" Then
                    ' BS curves are rescaled so their peak shows the reported total deflection.
                    ' Example: MaxSlabDef 8 and DeflectionTotal 12 multiply every point by 1.5, so
                    ' a sample of 8 plots as 12.
                    Delta = Delta * DeflectionTotal(n) / MaxSlabDef(n)
                End If
                ' The first sample starts the polyline. Every later sample draws from the previous
                ' end point, so iToX and iToY carry state between iterations of Y.
                If Y = 0 Or Y = -1 Then
                    iFromX = StartX
                    iFromY = BaseLineY + Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY + Delta * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                Else
                    iFromX = iToX
                    iFromY = iToY
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY + Delta * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                End If
            Next Y
            ' Labels are centred on the span less 200 units. The first span with no first support
            ' starts at StartX, and the last span with no end support starts 200 units before its
            ' right end. The same placement is recomputed before each label.
            iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
            If n = 1 And SupportWidth(n) = 0 Then
                iLine = StartX
            End If
            If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                iLine = StartX + SpanLength(n) * ScaleDrawLength - 200 * widthfac
            End If
            ' BS totals are printed 600 units below the line and rounded to 2 places by
            ' Int(v*100+0.5)/100. Example: 12.345 gives Int(1235) / 100 = 12.35.
            iHeight = BaseLineY + 400 * heightfac
            If DesignStandard = "BS" Then
                iHeight = BaseLineY + 600 * heightfac
            End If
            If DesignStandard = "BS" Then
                msg = ((Int(DeflectionTotal(n) * 100 + 0.5)) / 100) & "mm"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                   Brushes.Black, iLine, iHeight)
            End If
            iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
            If n = 1 And SupportWidth(n) = 0 Then
                iLine = StartX
            End If
            If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                iLine = StartX + SpanLength(n) * ScaleDrawLength - 200 * widthfac
            End If
            iHeight = BaseLineY + 600 * heightfac
            If DesignStandard = "BS" Then
                iHeight = BaseLineY + 1000 * heightfac
                If SlabDeflection(n) = 0 Then
                    iHeight = BaseLineY + 800 * heightfac
                End If
            End If
            ' The AS maximum is printed only after the moving-load run ends (EndMoving) and when
            ' it is non-zero. The negated Int rounds halves down. Example: 12.345 gives
            ' -Int(-1234) / 100 = 12.34, while 12.347 gives 12.35.
            If MaxSlabDef(n) <> 0 And DesignStandard = "AS" And EndMoving = True Then
                msg = (-Int((-MaxSlabDef(n)) * 100 + 0.5)) / 100 & "mm"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                Brushes.Black, iLine, iHeight)
            End If
            iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
            If n = 1 And SupportWidth(n) = 0 Then
                iLine = StartX
            End If
            If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                iLine = StartX + SpanLength(n) * ScaleDrawLength - 200 * widthfac
            End If
            iHeight = BaseLineY + 400 * heightfac
            If DesignStandard = "BS" Then
                iHeight = BaseLineY + 1000 * heightfac
                If SlabDeflection(n) = 0 And MaxSlabDef(n) = 0 Then
                    iHeight = BaseLineY + 800 * heightfac
                End If
            End If
            ' The minimum is printed only when its size is at least 0.001 and it differs from the
            ' maximum. This avoids printing a near-zero value or duplicating the maximum label.
            If MinSlabDef(n) >= 0.001 Or MinSlabDef(n) <= -0.001 Then
                If MinSlabDef(n) <> MaxSlabDef(n) And DesignStandard = "AS" And EndMoving = True Then
                    msg = (-Int((-MinSlabDef(n)) * 100 + 0.5)) / 100 & "mm"
                    Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                          Brushes.Black, iLine, iHeight)
                End If
            End If
            iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
            iHeight = BaseLineY + 50 * heightfac
            ' The span length is printed 50 units below the line, rounded to one decimal place.
            ' Example: 3999.96 becomes 4000.
            msg = (Int(SpanLength(n) * 10 + 0.5)) / 10 & "mm"
            Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                   Brushes.Black, iLine, iHeight)
            ' The BS legend sits at the left edge, level with the total and immediate labels. It
            ' is redrawn at the same spot for each span.
            If DesignStandard = "BS" Then
                iLine = 100 * widthfac
                iHeight = BaseLineY + 600 * heightfac
                msg = "Total def"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                   Brushes.Black, iLine, iHeight)
                iLine = 100 * widthfac
                iHeight = BaseLineY + 400 * heightfac
                msg = "ImpLd def"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                   Brushes.Yellow, iLine, iHeight)
            End If
            '        highlight the max allowable deflections in the dend only case if the check box
            '        for design to AS has been ticked
            If x1 = 1 Then
                'find the corresponding y for the limited net deflection
                pn.Color = System.Drawing.Color.Red
                ' The red limit line is a vertical edge at the first span's start, then a
                ' horizontal line at span / SlabDefLimit. After that comes a step to the next
                ' span's limit, or back to the centre line after the last span.
                If n = 1 Then
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX
                    iToY = BaseLineY + SpanLength(n) / SlabDefLimit(n) * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                End If
                iFromX = StartX
                iFromY = BaseLineY + SpanLength(n) / SlabDefLimit(n) * ScaleDrawHeight
                iToX = StartX + SpanLength(n) * ScaleDrawLength
                iToY = BaseLineY + SpanLength(n) / SlabDefLimit(n) * ScaleDrawHeight
                Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY) 'red max def line with end line to next span
                If n = NoofSpans Then
                    iFromX = iToX 'make a vertical line to the left edge of the plot for the last span
                    iFromY = iToY
                    iToX = StartX + SpanLength(n) * ScaleDrawLength
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                Else
                    iFromX = iToX  ' make a vertical line to the start of the next span
                    iFromY = iToY
                    iToX = StartX + SpanLength(n) * ScaleDrawLength ' for the next span
                    iToY = BaseLineY + SpanLength(n + 1) / SlabDefLimit(n + 1) * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                End If
                iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
                iHeight = BaseLineY + 1400 * heightfac
                ' The allowable value is printed 1400 units below the line, rounded to 2 places.
                msg = ((Int(SpanLength(n) / SlabDefLimit(n) * 100 + 0.5)) / 100) & "mm"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                       Brushes.Red, iLine, iHeight)
                ' The limit legend is drawn once, for the first span. Its wording and colour
                ' depend on the standard.
                If n = 1 Then
                    iLine = 100 * widthfac
                    If DesignStandard = "AS" Then
                        iHeight = BaseLineY + 1200 * heightfac
                        msg = "Max allowable deflections"
                        Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                                  Brushes.Red, iLine, iHeight)
                    Else
                        iHeight = BaseLineY + 1000 * heightfac
                        msg = "Max allowable deflections"
                        Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                                  Brushes.Black, iLine, iHeight)
                        iLine = 100 * widthfac
                        iHeight = BaseLineY + 1400 * heightfac
                        msg = "Total"
                        Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                                  Brushes.Red, iLine, iHeight)
                    End If
                End If
            End If
            ' StartX advances by the span length only, so each span's curve begins at the next
            ' support centre.
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            StartY = BaseLineY + Delta * ScaleDrawHeight
        Next n
        ' BS then draws the imposed-load curve in yellow with the same sampling. It uses
        ' wSlabDefImpLd, load case LoadCaseDefImpLd and the ImpLd integration constants.
        If DesignStandard = "BS" Then 'draw inittal foundation deflection as line
            StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
            If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
            End If
            StartY = BaseLineY
            For n = 1 To NoofSpans
                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000
                W1C = wSlabDefImpLd(n)
                W2C = wSlabDefImpLd(n)
                W3C = wSlabDefImpLd(n)
                'calculate the immediate def using neg moment, shear
                For x = 1 To NoofSpans
                    NegMomSlabDefLHS(x) = 0
                    ShearSlabDefLHS(x) = 0
                Next
                For x = 1 To NoofSpans
                    For Y = 1 To NoofSpans
                        ' Dead-load end actions are divided by 1000^2 here before the imposed
                        ' contributions are added unscaled.
                        NegMomSlabDefLHS(Y) = NegMomSlabDefLHS(Y) + NegativeMomentDeadLoadLHS(x, Y) / 1000 ^ 2
                        ShearSlabDefLHS(Y) = ShearSlabDefLHS(Y) + ShearForceDeadLoadLHS(x, Y) / 1000 ^ 2
                    Next Y
                Next x
                'add live due to variable load - if variable load exists
                'on deck then add - i.e add across the spans for variable actions ** compile spreadsheet follows the loading already set out and
                'as it stands, loading on two or more spans has cumulative effects
                For x = 1 To NoofSpans
                    For Y = 1 To NoofSpans
                        If SlabLoad(LoadCaseDefImpLd(n), x) = 1 Then
                            NegMomSlabDefLHS(Y) = NegMomSlabDefLHS(Y) + ImposedLoad(x) * NegativeMomentLiveLoadLHS(x, Y)
                            ShearSlabDefLHS(Y) = ShearSlabDefLHS(Y) + ImposedLoad(x) * ShearForceLiveLoadLHS(x, Y)
                        End If
                    Next Y
                Next x
                'now get the list of x values to plot the distributed load real graph
                TRY_Renamed = 1
                TotalY = 16
                DrawOrder()
                'so we have the list of x values in DrawOrder sub, for deflection, they are in array
                'drawlength
                'assign ymin to top, i.e. iLine followed by the max, which
                'is also the deck depth + settlecorr
                'in the loop below change all the fromx variables by the
                'scale factor which is the screen width /max x
                'change all from y by scale factor on the screen height/ymax
                'find all x along the span in increments of about 8 mm spacing between elements
                For Y = 0 To TotalY
                    'first x=0
                    x = DrawLength(Y)
                    'for 0 to p1
                    If x / 1000 <= P1C Then
                        ' Inside this block DesignStandard is always "BS", so each ESlab
                        ' expression is immediately replaced by its BSEsteel version.
                        Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * (x / 1000) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C1SlabDefImpLd(n) * x / 1000 + C2SlabDefImpLd(n)) / ESlab(n) / ISlab1(n)) * 10 ^ 12)
                        If DesignStandard = "BS" Then Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * (x / 1000) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C1SlabDefImpLd(n) * x / 1000 + C2SlabDefImpLd(n)) / BSEsteel / ISlab1(n)) * 10 ^ 12)
                    ElseIf x / 1000 <= P2C Then
                        Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (x / 1000 - P1C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C3SlabDefImpLd(n) * x / 1000 + C4SlabDefImpLd(n)) / ESlab(n) / ISlab2(n)) * 10 ^ 12)
                        If DesignStandard = "BS" Then Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (x / 1000 - P1C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C3SlabDefImpLd(n) * x / 1000 + C4SlabDefImpLd(n)) / BSEsteel / ISlab2(n)) * 10 ^ 12)
                    Else
                        Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) * (x / 1000 - P1C - (P2C - P1C) / 2) ^ 3 / 6 - W3C * (x / 1000 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C5SlabDefImpLd(n) * x / 1000 + C6SlabDefImpLd(n)) / ESlab(n) / ISlab3(n)) * 10 ^ 12)
                        If DesignStandard = "BS" Then Delta = (-((ShearSlabDefLHS(n) * (x / 1000) ^ 3 / 6 - W1C * P1C * (x / 1000 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) * (x / 1000 - P1C - (P2C - P1C) / 2) ^ 3 / 6 - W3C * (x / 1000 - P2C) ^ 4 / 24 + NegMomSlabDefLHS(n) * ((x / 1000) ^ 2) / 2 + C5SlabDefImpLd(n) * x / 1000 + C6SlabDefImpLd(n)) / BSEsteel / ISlab3(n)) * 10 ^ 12)
                    End If
                    pn.Color = System.Drawing.Color.Yellow
                    pn.Width = 1
                    ' The first sample starts a new polyline. No rescaling to DeflectionImm is
                    ' applied to this curve.
                    If Y = 0 Then
                        iFromX = StartX
                        iFromY = BaseLineY + Delta * ScaleDrawHeight
                        iToX = StartX + x * ScaleDrawLength
                        iToY = BaseLineY + Delta * ScaleDrawHeight
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    Else
                        iFromX = iToX
                        iFromY = iToY
                        iToX = StartX + x * ScaleDrawLength
                        iToY = BaseLineY + Delta * ScaleDrawHeight
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    End If
                Next Y
                iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
                If n = 1 And SupportWidth(n) = 0 Then
                    iLine = StartX
                End If
                If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                    iLine = StartX + SpanLength(n) * ScaleDrawLength - 200 * widthfac
                End If
                iHeight = BaseLineY + 400 * heightfac
                ' The immediate deflection is printed 400 units below the line, the same height as
                ' the "ImpLd def" legend.
                msg = (Int(DeflectionImm(n) * 100 + 0.5)) / 100 & "mm"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                          Brushes.Yellow, iLine, iHeight)
                If x1 = 1 Then
                    'find the corresponding y for the limited net deflection
                    Delta = ImpLdDefLimit2(n)
                    If SpanLength(n) / ImpLoadDefLimit(n) < Delta Then
                        Delta = SpanLength(n) / ImpLoadDefLimit(n)
                    End If
                    pn.Color = System.Drawing.Color.Lime
                    If n = 1 Then
                        iFromX = StartX
                        iFromY = BaseLineY
                        iToX = StartX
                        iToY = BaseLineY + Delta * ScaleDrawHeight
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    End If
                    iFromX = StartX
                    iFromY = BaseLineY + Delta * ScaleDrawHeight
                    iToX = StartX + SpanLength(n) * ScaleDrawLength
                    iToY = BaseLineY + Delta * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    If n = NoofSpans Then
                        iFromX = iToX
                        iFromY = iToY
                        iToX = StartX + SpanLength(n) * ScaleDrawLength
                        iToY = BaseLineY
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    Else
                        ' A holds the next span's limit, worked out the same way, so the vertical
                        ' step meets that span's line.
                        A = ImpLdDefLimit2(n + 1)
                        If SpanLength(n + 1) / ImpLoadDefLimit(n + 1) < A Then
                            A = SpanLength(n + 1) / ImpLoadDefLimit(n + 1)
                        End If
                        iFromX = iToX
                        iFromY = iToY
                        iToX = StartX + SpanLength(n) * ScaleDrawLength
                        iToY = BaseLineY + A * ScaleDrawHeight
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    End If
                    iLine = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
                    iHeight = BaseLineY + 1200 * heightfac
                    msg = ((Int(Delta * 100 + 0.5)) / 100) & "mm"
                    Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular), Brushes.Yellow, iLine, iHeight)
                    If n = 1 Then
                        iLine = 100 * widthfac
                        iHeight = BaseLineY + 1200 * heightfac
                        msg = "Imp load"
                        Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular), Brushes.Yellow, iLine, iHeight)
                    End If
                End If
                ' StartX must advance by the span here because the next span's curve and limit
                ' lines start from it.
                StartX = StartX + SpanLength(n) * ScaleDrawLength
                StartY = BaseLineY + Delta * ScaleDrawHeight
            Next n
        End If
        'draw load diagram
        'convert distributed point loads to distributed only
        'firstly change the deflection into a point load type deflection then we can use
        'relationship between point load on slab and deflection to work out heights of point loads which make up the distributed
        'here distributed loads in for all ds,ime i.e. total, immediate and impl dd def
        If DesignStandard = "AS" Then
            ' The load diagram gets its own vertical scale from the largest zone intensity. AS
            ' uses the FdefSlab values; other standards use each zone's dead load plus
            ' ImposedLoad.
            Maximum = FdefSlab1(1)
            For n = 1 To NoofSpans
                If FdefSlab1(n) > Maximum Then
                    Maximum = FdefSlab1(n)
                End If
                If FdefSlab2(n) > Maximum Then
                    Maximum = FdefSlab2(n)
                End If
                If FdefSlab3(n) > Maximum Then
                    Maximum = FdefSlab3(n)
                End If
            Next n
        Else
            Maximum = SlabDeadLoad1(1) + ImposedLoad(1)
            For n = 1 To NoofSpans
                If SlabDeadLoad1(n) + ImposedLoad(n) > Maximum Then
                    Maximum = SlabDeadLoad1(n) + ImposedLoad(n)
                End If
                If SlabDeadLoad2(n) + ImposedLoad(n) > Maximum Then
                    Maximum = SlabDeadLoad2(n) + ImposedLoad(n)
                End If
                If SlabDeadLoad3(n) + ImposedLoad(n) > Maximum Then
                    Maximum = SlabDeadLoad3(n) + ImposedLoad(n)
                End If
            Next n
        End If
        ' Point loads get a separate scale. The largest factored point load maps to 250 height
        ' units, using the same dead and live factors as the curve.
        If PointLoadExists Then
            For n = 1 To NoofSpans
                If SlabDefCriterion(n) = "Total" Then
                    kc = 1 + kcs(n)
                Else
                    kc = kcs(n)
                End If
                For Ln = 1 To NoofPtloadonSpan(n)
                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                        Delta = kc * PTLOnSpan(n, Ln)
                    End If
                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                        Delta = (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * PTLOnSpan(n, Ln)
                    End If
                    If MaxPointLoadDef < Delta Then
                        MaxPointLoadDef = Delta
                    End If
                Next Ln
            Next n
            'unit per mm
            PtLoadScale = 250 * heightfac / MaxPointLoadDef
        End If
        ' ScaleDrawHeight is reused for load heights, with the largest intensity at 200 units.
        ' Load arrows are drawn above the centre line by subtracting from BaseLineY.
        ScaleDrawHeight = 200 * heightfac / Maximum
        StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
        If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
            StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
        End If
        StartY = BaseLineY
        ' Each zone gets 9 arrows at eighths of its length. Example: ChangeDist1 = 800 places
        ' arrows at 0, 100 and so on up to 800 mm. Each arrow is a vertical line with two 25-unit
        ' heads, and every arrow after the first also draws the top line back to the previous
        ' arrow.
        For n = 1 To NoofSpans
            'draw the dd distrib load from
            'the single to 2 pt
            'draw the arrows
            For Y = 0 To 8
                x = ChangeDist1(n) / 8 * Y
                If DesignStandard = "AS" Then
                    Delta = FdefSlab1(n)
                Else
                    Delta = SlabDeadLoad1(n) + ImposedLoad(n)
                End If
                pn.Width = 1
                pn.Color = ColorTranslator.FromOle(16512)
                If Y = 0 Then
                    iFromX = StartX
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX - 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX + 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                Else
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY
                    iToX = StartX + x * ScaleDrawLength - 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY
                    iToX = StartX + x * ScaleDrawLength + 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    'finally a line across top
                    iFromX = StartX + (x - ChangeDist1(n) / 8) * ScaleDrawLength
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY - Delta * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                End If
            Next Y
            iLine = StartX + ChangeDist1(n) / 2 * ScaleDrawLength - 300 * widthfac
            iHeight = BaseLineY - 650 * heightfac
            ' VB evaluates And before Or, so this label appears when RibAttach and HPPlusEnds are
            ' both 1, or when BandBeam is 1.
            If RibAttach = 1 And HPPlusEnds = 1 Or BandBeam = 1 Then
                msg = ((Int(Delta * 100 + 0.5)) / 100) & "kPa"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular), New SolidBrush _
                    (System.Drawing.ColorTranslator.FromOle(16512)), iLine, iHeight)
            End If
            ' StartX moves to the first zone boundary so zone 2's arrow offsets are measured from
            ' it.
            StartX = StartX + ChangeDist1(n) * ScaleDrawLength
            StartY = BaseLineY + Delta * ScaleDrawHeight
            For Y = 0 To 8
                x = (ChangeDist2(n) - ChangeDist1(n)) / 8 * Y
                If DesignStandard = "AS" Then
                    Delta = FdefSlab2(n)
                Else
                    Delta = SlabDeadLoad2(n) + ImposedLoad(n)
                End If
                pn.Width = 1
                pn.Color = ColorTranslator.FromOle(16512)
                If Y = 0 Then
                    iFromX = StartX
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX - 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX + 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                Else
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY
                    iToX = StartX + x * ScaleDrawLength - 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY
                    iToX = StartX + x * ScaleDrawLength + 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    'finally a line across top
                    iFromX = StartX + (x - (ChangeDist2(n) - ChangeDist1(n)) / 8) * ScaleDrawLength
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY - Delta * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                End If
            Next Y
            ' The zone 2 intensity label is always drawn, 550 units above the line, unlike the
            ' conditional zone 1 and zone 3 labels.
            iLine = StartX + (ChangeDist2(n) - ChangeDist1(n)) / 2 * ScaleDrawLength - 300 * widthfac
            iHeight = BaseLineY - 550 * heightfac
            msg = ((Int(Delta * 100 + 0.5)) / 100) & "kPa"
            Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular), New SolidBrush _
                       (System.Drawing.ColorTranslator.FromOle(16512)), iLine, iHeight)
            ' StartX now sits at ChangeDist2. This is why the point-load code below moves back by
            ' ChangeDist2 to reach the span start.
            StartX = StartX + (ChangeDist2(n) - ChangeDist1(n)) * ScaleDrawLength
            StartY = BaseLineY + Delta * ScaleDrawHeight
            For Y = 0 To 8
                x = (SpanLength(n) - ChangeDist2(n)) / 8 * Y
                If DesignStandard = "AS" Then
                    Delta = FdefSlab3(n)
                Else
                    Delta = SlabDeadLoad3(n) + ImposedLoad(n)
                End If
                pn.Width = 1
                pn.Color = ColorTranslator.FromOle(16512)
                If Y = 0 Then
                    iFromX = StartX
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX - 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX
                    iFromY = BaseLineY
                    iToX = StartX + 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                Else
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY
                    iToX = StartX + x * ScaleDrawLength - 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    iFromX = StartX + x * ScaleDrawLength
                    iFromY = BaseLineY
                    iToX = StartX + x * ScaleDrawLength + 25 * widthfac
                    iToY = BaseLineY - 25 * heightfac
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                    'finally a line across top
                    iFromX = StartX + (x - (SpanLength(n) - ChangeDist2(n)) / 8) * ScaleDrawLength
                    iFromY = BaseLineY - Delta * ScaleDrawHeight
                    iToX = StartX + x * ScaleDrawLength
                    iToY = BaseLineY - Delta * ScaleDrawHeight
                    Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                End If
            Next Y
            'draw point load
            If PointLoadExists Then
                ' Point load positions are measured from the span start. StartX is moved back by
                ' ChangeDist2 while they are drawn and restored afterwards, so zone 3's label and
                ' the next span start are not shifted.
                If NoofPtloadonSpan(n) > 0 Then
                    'find constant kc to multiply the live load reactions or de
                    If SlabDefCriterion(n) = "Total" Then
                        kc = 1 + kcs(n)
                    Else
                        kc = kcs(n)
                    End If
                    'do distrib ld on right hand of spans
                    StartX = StartX - ChangeDist2(n) * ScaleDrawLength
                    '            do pt load first
                    For Ln = 1 To NoofPtloadonSpan(n)
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                            ' Each point load gets a 2-unit black arrow scaled by PtLoadScale. Its
                            ' factored value is printed 400 units above the line.
                            DeltaPt = PTLOnSpan(n, Ln) * kc
                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                            DeltaPt = PTLOnSpan(n, Ln) * (ShortTermFac(n) + kcs(n) * LongTermFac(n))
                        End If
                        x = PtLPosOnSpan(n, Ln)
                        pn.Width = 2
                        pn.Color = System.Drawing.Color.Black
                        iFromX = StartX + x * ScaleDrawLength
                        iFromY = BaseLineY - DeltaPt * PtLoadScale
                        iToX = StartX + x * ScaleDrawLength
                        iToY = BaseLineY
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                        iFromX = StartX + x * ScaleDrawLength
                        iFromY = BaseLineY
                        iToX = StartX + x * ScaleDrawLength - 50 * widthfac
                        iToY = BaseLineY - 50 * heightfac
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                        iFromX = StartX + x * ScaleDrawLength
                        iFromY = BaseLineY
                        iToX = StartX + x * ScaleDrawLength + 50 * widthfac
                        iToY = BaseLineY - 50 * heightfac
                        Call DrawLine(s, pn, iFromX, iFromY, iToX, iToY)
                        iLine = StartX + x * ScaleDrawLength - 300 * widthfac
                        iHeight = BaseLineY - 400 * heightfac
                        msg = ((Int(DeltaPt * 100 + 0.5)) / 100) & "kN"
                        Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular),
                                          Brushes.Black, iLine, iHeight)
                    Next Ln
                    StartX = StartX + ChangeDist2(n) * ScaleDrawLength
                End If
            End If
            ' The zone 3 label uses Delta left over from zone 3's arrows, under the same condition
            ' as zone 1.
            iLine = StartX + (SpanLength(n) - ChangeDist2(n)) / 2 * ScaleDrawLength - 300 * widthfac
            iHeight = BaseLineY - 850 * heightfac
            If RibAttach = 1 And HPPlusEnds = 1 Or BandBeam = 1 Then
                msg = ((Int(Delta * 100 + 0.5)) / 100) & "kPa"
                Call DrawStringMethod(s, msg, New Font("MS Sans Serif", 8, FontStyle.Regular), New SolidBrush _
                     (System.Drawing.ColorTranslator.FromOle(16512)), iLine, iHeight)
            End If
            ' The three zone advances add up to the span length: ChangeDist1 + (ChangeDist2 -
            ' ChangeDist1) + (SpanLength - ChangeDist2). The next span therefore starts at the
            ' next support centre.
            StartX = StartX + (SpanLength(n) - ChangeDist2(n)) * ScaleDrawLength
            StartY = BaseLineY + Delta * ScaleDrawHeight
        Next n
        Exit Sub
PROC_ERR:
        ' An error whose text is "Cancel was selected." ends the sub silently. Any other error
        ' shows its text and an advice message, then saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

End Module
