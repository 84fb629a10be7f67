' PTLocation builds the per-span point load tables: it adds a trailing axle for each moving wheel
' load, assigns every load to the span whose cumulative range holds it, and divides each load by a
' spread width to give load per metre width. While doing this it raises the shared maxima
' MaxPointLoad and MaxPointLoadDef. FindMaxPosPoint steps through the segments between LimitPos
' entries and records each position where running shear divided by a divisor falls inside the
' current segment. DrawOrder reads PtLPosOnSpan and NoofPtloadonSpan from PTLocation and builds a
' sorted list of drawing stations for span SpanInputCheck.n. The two save routines copy the
' current load positions and wheel settings into per-span rows.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module CompositeCalculations

    'find the position of the point loads on each span, identify the max point load
    Public Sub PTLocation()
        ' Any error jumps to ErrHand. A cancel ends the routine quietly; any other error is shown
        ' and the project is saved.
        On Error GoTo ErrHand
        Dim WCL As Single
        Dim WCR As Single
        Dim CLWidth As Single
        Dim NoofPLs As Short
        Dim DistoSpanEdge As Single
        Dim LimitWCL As Single
        Dim n As Short

        ' First pass: fixed loads take their position from xcoordinate, while moving loads keep
        ' the PA value already set. Unless TRY_Renamed equals 3 + NoofSpans, the raw values raise
        ' MaxPointLoad: dead loads by DeadLoadFacMax and live loads by LiveLoadFac. Other classes
        ' are ignored.
        For Ln = 1 To NoofPointloads
            PtL(Ln) = PointLoadValue(Ln)
            If Not MovingLoad(Ln) Then
                PA(Ln) = xcoordinate(Ln)

            Else
                PA(Ln) = PA(Ln)
            End If
            If MovingLoad(Ln) And Wheel(Ln) Then
                If ThisWheelLength < 1000 Then
                End If
            End If
            If FormworkCalculations.TRY_Renamed <> 3 + SpanInputCheck.NoofSpans Then
                If LoadClass(Ln) = "Dead" Then
                    If DeadLoadFacMax * PtL(Ln) > MaxPointLoad Then MaxPointLoad = DeadLoadFacMax * PtL(Ln)
                Else
                    If LoadClass(Ln) = "Live" Then
                        If LiveLoadFac * PtL(Ln) > MaxPointLoad Then MaxPointLoad = LiveLoadFac * PtL(Ln)
                    End If
                End If
            End If
        Next Ln

        ' LinkedLoad holds the last (wheel, companion) pair, and zero means none. Each moving
        ' wheel gets a companion appended after NoofPointloads at PA + ThisWheelSpacing. For
        ' example, with three loads and load 2 at 1500 with spacing 1200, load 4 is placed at 2700
        ' and LinkedLoad becomes (2, 4).
        LinkedLoad(1) = 0
        LinkedLoad(2) = 0

        NewNoofPointLoads = NoofPointloads
        For Ln = 1 To NoofPointloads
            If MovingLoad(Ln) And Wheel(Ln) Then
                NewNoofPointLoads = NewNoofPointLoads + 1
                PA(NewNoofPointLoads) = PA(Ln) + ThisWheelSpacing
                PtL(NewNoofPointLoads) = PtL(Ln)
                LoadClass(NewNoofPointLoads) = LoadClass(Ln)
                LoadWidth(NewNoofPointLoads) = LoadWidth(Ln)
                LoadLength(NewNoofPointLoads) = LoadLength(Ln)
                MovingLoad(NewNoofPointLoads) = True
                LinkedLoad(1) = Ln
                LinkedLoad(2) = NewNoofPointLoads
            End If
        Next Ln

        ' Clears rows 1 to NoofPointloads + 1 of each span's tables before the loads are assigned
        ' again.
        For n = 1 To SpanInputCheck.NoofSpans
            NoofPLs = NoofPointloads + 1
            For Ln = 1 To NoofPLs
                PTLOnSpan(n, Ln) = 0
                PtLPosOnSpan(n, Ln) = 0
                NoofPtloadonSpan(n) = 0
                PtLdNo(n, Ln) = 0
            Next Ln
        Next n


        ' Limit1 and Limit2 are the cumulative start and end of span n. A load goes to span n when
        ' Limit1 - 0.001 < x < Limit2, and its position is stored relative to Limit1. For example,
        ' with spans of 3000 and 4000, a load at 3000 goes to span 2 at position 0.
        Limit1 = 0
        For n = 1 To SpanInputCheck.NoofSpans
            LoadnoPT = 0
            Limit2 = Limit1 + SpanInputCheck.SpanLength(n)
            For Ln = 1 To NewNoofPointLoads
                If Not MovingLoad(Ln) Then
                    ' Fixed loads are placed by xcoordinate. Appended companions are flagged
                    ' MovingLoad, so they take the PA branch below.
                    If xcoordinate(Ln) > Limit1 - 0.001 And xcoordinate(Ln) < Limit2 Then
                        LoadnoPT = LoadnoPT + 1
                        PTLOnSpan(n, LoadnoPT) = PtL(Ln)
                        PtLPosOnSpan(n, LoadnoPT) = xcoordinate(Ln) - Limit1
                        NoofPtloadonSpan(n) = LoadnoPT
                        PtLdNo(n, LoadnoPT) = Ln
                        ' Deflection maximum on the raw value: for "Total" a dead load counts with
                        ' (1 + kcs) and for "Incremental" with kcs. A live load counts with
                        ' ShortTermFac + kcs * LongTermFac, and that live check is not gated by
                        ' TRY_Renamed.
                        If FormworkCalculations.TRY_Renamed <> 3 + SpanInputCheck.NoofSpans Then
                            If SpanInputCheck.SlabDefCriterion(n) = "Total" Then
                                If LoadClass(PtLdNo(n, LoadnoPT)) = "Dead" Then
                                    If (1 + SpanInputCheck.kcs(n)) * PTLOnSpan(n, LoadnoPT) > MaxPointLoadDef Then _
                                        MaxPointLoadDef = (1 + SpanInputCheck.kcs(n)) * PTLOnSpan(n, LoadnoPT)
                                End If
                            Else
                                If SpanInputCheck.SlabDefCriterion(n) = "Incremental" Then
                                    If LoadClass(PtLdNo(n, LoadnoPT)) = "Dead" Then
                                        If SpanInputCheck.kcs(n) * PTLOnSpan(n, LoadnoPT) > MaxPointLoadDef Then _
                                            MaxPointLoadDef = SpanInputCheck.kcs(n) * PTLOnSpan(n, LoadnoPT)
                                    End If
                                End If
                            End If
                        End If
                        If LoadClass(PtLdNo(n, LoadnoPT)) = "Live" And (SpanInputCheck.ShortTermFac(n) + SpanInputCheck.kcs(n) * SpanInputCheck.LongTermFac(n)) * PTLOnSpan(n, LoadnoPT) > MaxPointLoadDef Then
                            MaxPointLoadDef = (SpanInputCheck.ShortTermFac(n) + SpanInputCheck.kcs(n) * SpanInputCheck.LongTermFac(n)) * PTLOnSpan(n, LoadnoPT)
                        End If
                    End If
                Else
                    ' Same assignment and deflection checks for moving loads and companions, using
                    ' PA.
                    If PA(Ln) > Limit1 - 0.001 And PA(Ln) < Limit2 Then   ' AN EXTRA 0.001m TOLERANCE CONSIDERED
                        LoadnoPT = LoadnoPT + 1
                        PTLOnSpan(n, LoadnoPT) = PtL(Ln)
                        PtLPosOnSpan(n, LoadnoPT) = PA(Ln) - Limit1
                        NoofPtloadonSpan(n) = LoadnoPT
                        PtLdNo(n, LoadnoPT) = Ln
                        If FormworkCalculations.TRY_Renamed <> 3 + SpanInputCheck.NoofSpans Then
                            If SpanInputCheck.SlabDefCriterion(n) = "Total" Then
                                If LoadClass(PtLdNo(n, LoadnoPT)) = "Dead" Then
                                    If (1 + SpanInputCheck.kcs(n)) * PTLOnSpan(n, LoadnoPT) > MaxPointLoadDef Then _
                                        MaxPointLoadDef = (1 + SpanInputCheck.kcs(n)) * PTLOnSpan(n, LoadnoPT)
                                End If
                            Else
                                If SpanInputCheck.SlabDefCriterion(n) = "Incremental" Then
                                    If LoadClass(PtLdNo(n, LoadnoPT)) = "Dead" Then
                                        If SpanInputCheck.kcs(n) * PTLOnSpan(n, LoadnoPT) > MaxPointLoadDef Then _
                                            MaxPointLoadDef = SpanInputCheck.kcs(n) * PTLOnSpan(n, LoadnoPT)
                                    End If
                                End If
                            End If
                        End If
                        If LoadClass(PtLdNo(n, LoadnoPT)) = "Live" And (SpanInputCheck.ShortTermFac(n) + SpanInputCheck.kcs(n) * SpanInputCheck.LongTermFac(n)) * PTLOnSpan(n, LoadnoPT) > MaxPointLoadDef Then
                            MaxPointLoadDef = (SpanInputCheck.ShortTermFac(n) + SpanInputCheck.kcs(n) * SpanInputCheck.LongTermFac(n)) * PTLOnSpan(n, LoadnoPT)
                        End If
                    End If
                End If
            Next Ln
            ' The next span starts where this one ended.
            Limit1 = Limit2
        Next n
        'start spreading the load slightly and calculate the load per metre width
        For n = 1 To SpanInputCheck.NoofSpans
            For Ln = 1 To NoofPtloadonSpan(n)
                ' DistoSpanEdge is the distance to the nearer support. For example, on a 4000 span
                ' both 1000 and 3000 give 1000.
                DistoSpanEdge = PtLPosOnSpan(n, Ln)
                If DistoSpanEdge > SpanInputCheck.SpanLength(n) - DistoSpanEdge Then DistoSpanEdge = SpanInputCheck.SpanLength(n) - DistoSpanEdge
                ' Line loads use 1000 for both widths, so dividing and then multiplying by 1000
                ' leaves the value unchanged.
                If LineLoad(PtLdNo(n, Ln)) Then
                    WCL = 1000
                    WCR = 1000
                Else
                    ' Base width is the loaded length plus 2 * (SlabDepth - 55). For example,
                    ' length 200 and depth 150 give 390. At a support shared with a neighbouring
                    ' span, the neighbour's depth is used instead if it gives a smaller width.
                    LimitWCL = LoadLength(PtLdNo(n, Ln)) + 2 * (SpanInputCheck.SlabDepth(n) - 55) 'spread the load by 2*(Slab Depth - 55 deducted for the ribs+ 5 for the corrugations)
                    If PtLPosOnSpan(n, Ln) = 0 And n > 1 Then
                        'this means that the point load is near the left edge of a span
                        CLWidth = LoadLength(PtLdNo(n, Ln)) + 2 * (SpanInputCheck.SlabDepth(n - 1) - 55)      'spread the load by 2(Average Slab Depth - 55 deducted for the ribs+ 5 for the corrugations)
                        If CLWidth < LimitWCL Then
                            LimitWCL = CLWidth
                        End If
                    Else
                        If PtLPosOnSpan(n, Ln) = SpanInputCheck.SpanLength(n) And n < SpanInputCheck.NoofSpans Then
                            CLWidth = LoadLength(PtLdNo(n, Ln)) + 2 * (SpanInputCheck.SlabDepth(n + 1) - 55)
                            If CLWidth < LimitWCL Then
                                LimitWCL = CLWidth
                            End If
                        End If
                    End If
                    ' Companions do not carry the Wheel flag, so they are matched through
                    ' LinkedLoad(2) and compared with their original's WheelWidth. And binds
                    ' tighter than Or here. When ThisWheelLength equals that wheel width, the base
                    ' width is rebuilt from LoadWidth instead of LoadLength.
                    If Wheel(PtLdNo(n, Ln)) Or PtLdNo(n, Ln) = LinkedLoad(2) Then
                        If Wheel(PtLdNo(n, Ln)) And ThisWheelLength = WheelWidth(PtLdNo(n, Ln)) Or PtLdNo(n, Ln) = LinkedLoad(2) And ThisWheelLength = WheelWidth(LinkedLoad(1)) Then
                            LimitWCL = LoadWidth(PtLdNo(n, Ln)) + 2 * (SpanInputCheck.SlabDepth(n) - 55)      'spread the load by 2(Average Slab Depth - 55 deducted for the ribs+ 5 for the corrugations)
                            If PtLPosOnSpan(n, Ln) = 0 And n > 1 Then
                                'this means that the point load is near the left edge of a span
                                CLWidth = LoadWidth(PtLdNo(n, Ln)) + 2 * (SpanInputCheck.SlabDepth(n - 1) - 55)      'spread the load by 2(Average Slab Depth - 55 deducted for the ribs+ 5 for the corrugations)
                                If CLWidth < LimitWCL Then
                                    LimitWCL = CLWidth
                                End If
                            Else
                                If PtLPosOnSpan(n, Ln) = SpanInputCheck.SpanLength(n) And n < SpanInputCheck.NoofSpans Then
                                    CLWidth = LoadWidth(PtLdNo(n, Ln)) + 2 * (SpanInputCheck.SlabDepth(n + 1) - 55)
                                    If CLWidth < LimitWCL Then
                                        LimitWCL = CLWidth
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The width grows by (1 - d/L) * d, which is largest at midspan. Shear width
                    ' adds this once; moment width adds it twice on a single span and 4/3 times on
                    ' continuous spans. For example, 390 with L 4000 and d 1000 gives WCR 1140,
                    ' WCL 1890 on a single span and 1390 on continuous spans.
                    WCR = LimitWCL + (1 - DistoSpanEdge / SpanInputCheck.SpanLength(n)) * DistoSpanEdge
                    If SpanInputCheck.NoofSpans = 1 Then
                        WCL = LimitWCL + 2 * (1 - DistoSpanEdge / SpanInputCheck.SpanLength(n)) * DistoSpanEdge
                    Else
                        WCL = LimitWCL + 4 / 3 * (1 - DistoSpanEdge / SpanInputCheck.SpanLength(n)) * DistoSpanEdge
                    End If
                    If Wheel(PtLdNo(n, Ln)) Or PtLdNo(n, Ln) = LinkedLoad(2) Then
                        ' For wheels, a width W whose half exceeds half the wheel length becomes
                        ' (W + ThisWheelLength) / 2. For example, WCR 1140 with a wheel length of
                        ' 600 gives 870.
                        If WCR / 2 > ThisWheelLength / 2 Then WCR = WCR / 2 + ThisWheelLength / 2
                        If WCL / 2 > ThisWheelLength / 2 Then WCL = WCL / 2 + ThisWheelLength / 2
                    End If
                End If
                ' TryBendingShear 1 or 4 selects the moment width and fills MomWidth; any other
                ' value uses the shear width and fills ShearWidth. PTLOnSpan is divided in place,
                ' so it holds per-metre values until the tables are rebuilt. For example, 10 /
                ' 1390 * 1000 gives about 7.19.
                If TryBendingShear = 1 Or TryBendingShear = 4 Then
                    PTLOnSpan(n, Ln) = PTLOnSpan(n, Ln) / WCL * 1000 'calculates the point load per metre width
                    MomWidth(n, Ln) = WCL
                Else
                    PTLOnSpan(n, Ln) = PTLOnSpan(n, Ln) / WCR * 1000 'calculates the point load per metre width
                    ShearWidth(n, Ln) = WCR
                End If
                'identify the max point load from dead and live
                If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                    If DeadLoadFacMax * PTLOnSpan(n, Ln) > MaxPointLoad Then
                        MaxPointLoad = DeadLoadFacMax * PTLOnSpan(n, Ln)
                    End If
                Else
                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then
                        If LiveLoadFac * PTLOnSpan(n, Ln) > MaxPointLoad Then
                            MaxPointLoad = LiveLoadFac * PTLOnSpan(n, Ln)
                        End If
                    End If
                End If
                'for deflection checks
                If SpanInputCheck.SlabDefCriterion(n) = "Total" Then
                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                        If (1 + SpanInputCheck.kcs(n)) * PTLOnSpan(n, Ln) > MaxPointLoadDef Then
                            MaxPointLoadDef = (1 + SpanInputCheck.kcs(n)) * PTLOnSpan(n, Ln)
                        End If
                    End If
                Else
                    If SpanInputCheck.SlabDefCriterion(n) = "Incremental" Then
                        If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                            If SpanInputCheck.kcs(n) * PTLOnSpan(n, Ln) > MaxPointLoadDef Then _
                                      MaxPointLoadDef = SpanInputCheck.kcs(n) * PTLOnSpan(n, Ln)
                        End If
                    End If
                End If
                If LoadClass(PtLdNo(n, Ln)) = "Live" And (SpanInputCheck.ShortTermFac(n) + SpanInputCheck.kcs(n) * SpanInputCheck.LongTermFac(n)) * PTLOnSpan(n, Ln) > MaxPointLoadDef Then
                    MaxPointLoadDef = (SpanInputCheck.ShortTermFac(n) + SpanInputCheck.kcs(n) * SpanInputCheck.LongTermFac(n)) * PTLOnSpan(n, Ln)
                End If
            Next Ln
        Next n
        Exit Sub
ErrHand:
        ' A cancel error ends the routine with no message and no save.
        If VB.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Northwind Deck Supplies for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    'find the position of the point load for the maximum positive bending
    Public Sub FindMaxPosPoint()
        ' PosShear1 / W1C is the first candidate position. It is kept only if it lies at or before
        ' LimitPos(1), with no point loads deducted.
        On Error GoTo ErrHand
        Dim j As Short

        Dim tempwidth As Single
        NoofMaxPoints = 0
        Dim ptrevol As Single
        Dim ptaccumulated As Single
        Dim ptMomaccumulated As Single
        ptMomaccumulated = 0
        ptaccumulated = 0
        ptrevol = PosShear1
        tempwidth = W1C
        If ptrevol / W1C <= LimitPos(1) Then
            FormworkCalculations.x1 = ptrevol / W1C

            NoofMaxPoints = NoofMaxPoints + 1
            PosMomPos(NoofMaxPoints) = FormworkCalculations.x1
            DeductPoints(NoofMaxPoints) = 0
            AddPointMom(NoofMaxPoints) = 0

        End If
        ' A LimitLoadValue below 1000000 is a point load. It is subtracted from the running shear,
        ' added to ptaccumulated, and its moment (value * LimitPos) is added to ptMomaccumulated.
        ' A candidate is kept when it lies in (LimitPos(j), LimitPos(j+1)], so LimitPos needs
        ' MaxLimitsPos + 1 entries. For example, with PosShear1 10, W1C 2, LimitPos 3 and 5, and a
        ' load of 2 at j = 1, the candidate 8 / 2 = 4 is recorded with deduction 2 and moment 6.
        For j = 1 To MaxLimitsPos
            If LimitLoadValue(j) < 1000000 Then
                ptrevol = ptrevol - LimitLoadValue(j)
                ptaccumulated = ptaccumulated + LimitLoadValue(j)
                ptMomaccumulated = ptMomaccumulated + LimitLoadValue(j) * LimitPos(j)
                If ptrevol / tempwidth > LimitPos(j) And ptrevol / tempwidth <= LimitPos(j + 1) Then

                    NoofMaxPoints = NoofMaxPoints + 1
                    PosMomPos(NoofMaxPoints) = ptrevol / tempwidth
                    DeductPoints(NoofMaxPoints) = ptaccumulated
                    AddPointMom(NoofMaxPoints) = ptMomaccumulated

                End If
            ElseIf LimitLoadValue(j) = 1000000 Then
                ptrevol = PosShear2 - ptaccumulated
                tempwidth = W2C
                If ptrevol / tempwidth > LimitPos(j) And ptrevol / tempwidth <= LimitPos(j + 1) Then

                    NoofMaxPoints = NoofMaxPoints + 1
                    PosMomPos(NoofMaxPoints) = ptrevol / tempwidth
                    DeductPoints(NoofMaxPoints) = ptaccumulated
                    AddPointMom(NoofMaxPoints) = ptMomaccumulated

                End If
            ElseIf LimitLoadValue(j) = 2000000 Then
                ptrevol = PosShear3 - ptaccumulated
                tempwidth = W3C
                If ptrevol / tempwidth > LimitPos(j) And ptrevol / tempwidth <= LimitPos(j + 1) Then

                    NoofMaxPoints = NoofMaxPoints + 1
                    PosMomPos(NoofMaxPoints) = ptrevol / tempwidth
                    DeductPoints(NoofMaxPoints) = ptaccumulated
                    AddPointMom(NoofMaxPoints) = ptMomaccumulated

                End If
            End If
        Next j
        Exit Sub
ErrHand:
        If VB.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Northwind Deck Supplies for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Stations are laid at sixteenths of the span and labelled "Len". P1C and P2C are in
    ''' thousandths of DrawLength units, hence the * 1000 and / 1000. Clashes are moved apart: a
    ''' station on P1C moves down 1, a station on P2C moves up 1, and a station on a point load
    ''' moves down 0.1. P1C or P2C on a point load moves by 0.001 and stays at or above zero.
    ''' </summary>
    Public Sub DrawOrder()


        Dim NewTotalY As Short = TotalY
        Dim p As Single
        Dim DrawLab As String
        Dim j As Short
        For Y = 0 To TotalY - 1
            DrawLength(Y) = SpanInputCheck.SpanLength(SpanInputCheck.n) / 16 * Y
            DrawLength(Y + 1) = SpanInputCheck.SpanLength(SpanInputCheck.n) / 16 * (Y + 1)
            DrawType(Y) = "Len"
            DrawType(Y + 1) = "Len"
            If FormworkCalculations.P1C = DrawLength(Y) / 1000 Then
                DrawLength(Y) = DrawLength(Y) - 1
            End If
            If FormworkCalculations.P2C = DrawLength(Y) / 1000 Then
                DrawLength(Y) = DrawLength(Y) + 1
            End If
            If PointLoadExists Then
                For Ln = 1 To NoofPtloadonSpan(SpanInputCheck.n)
                    If PtLPosOnSpan(SpanInputCheck.n, Ln) = DrawLength(Y) Then
                        DrawLength(Y) = DrawLength(Y) - 0.1
                    End If
                    If PtLPosOnSpan(SpanInputCheck.n, Ln) = FormworkCalculations.P1C * 1000 Then
                        FormworkCalculations.P1C = FormworkCalculations.P1C - 0.001
                    End If
                    If PtLPosOnSpan(SpanInputCheck.n, Ln) = FormworkCalculations.P2C * 1000 Then
                        FormworkCalculations.P2C = FormworkCalculations.P2C + 0.001
                    End If
                    If DrawLength(Y) < 0 Then
                        DrawLength(Y) = 0
                    End If
                Next Ln
            End If
        Next Y
        ' P1C, P2C and the point loads are appended after TotalY. Labels run "Pt1" to "Pt9" and
        ' then "P10" onward, so they stay three characters long up to 99 loads.
        DrawLength(TotalY + 1) = FormworkCalculations.P1C * 1000
        DrawType(TotalY + 1) = "P1C"
        DrawLength(TotalY + 2) = FormworkCalculations.P2C * 1000
        DrawType(TotalY + 2) = "P2C"
        NewTotalY = NewTotalY + 2


        If PointLoadExists Then
            For Ln = 1 To NoofPtloadonSpan(SpanInputCheck.n)
                DrawLength(TotalY + 2 + Ln) = PtLPosOnSpan(SpanInputCheck.n, Ln)
                If Ln < 10 Then
                    DrawType(TotalY + 2 + Ln) = "Pt" & Ln
                Else
                    DrawType(TotalY + 2 + Ln) = "P" & Ln
                End If
            Next Ln
            NewTotalY = NewTotalY + NoofPtloadonSpan(SpanInputCheck.n)
        End If


        ' Each appended entry is inserted after the station it lies beyond, or after an equal
        ' positive station. Entries Ln+1 to Y-1 shift up one place, overwriting slot Y, which is
        ' already saved in p and DrawLab. TotalY grows so later searches include inserted entries.
        ' An entry at zero instead relabels station 0 and lowers NewTotalY.
        For Y = TotalY + 1 To NewTotalY
            p = DrawLength(Y)
            DrawLab = DrawType(Y)
            For Ln = 0 To TotalY - 1
                If DrawLength(Y) > DrawLength(Ln) And DrawLength(Y) < DrawLength(Ln + 1) Then
                    For j = Y - 1 To Ln + 1 Step -1
                        DrawLength(j + 1) = DrawLength(j)
                        DrawType(j + 1) = DrawType(j)
                    Next j
                    DrawLength(Ln + 1) = p
                    DrawType(Ln + 1) = DrawLab
                    TotalY = TotalY + 1
                    Exit For
                ElseIf DrawLength(Y) = DrawLength(Ln) And DrawLength(Y) = 0 Then
                    DrawLength(Ln) = DrawLength(Y)
                    DrawType(Ln) = DrawType(Y)
                    NewTotalY = NewTotalY - 1
                ElseIf DrawLength(Y) = DrawLength(Ln) And DrawLength(Y) > 0 Then
                    For j = Y - 1 To Ln + 1 Step -1
                        DrawLength(j + 1) = DrawLength(j)
                        DrawType(j + 1) = DrawType(j)
                    Next j
                    DrawLength(Ln + 1) = p
                    DrawType(Ln + 1) = DrawLab
                    TotalY = TotalY + 1
                    Exit For
                End If
            Next Ln
        Next Y
        ' NewTotalY becomes the final station count.
        TotalY = NewTotalY

    End Sub

    ''' <summary>
    ''' Stores each original load's PA in row SpanInputCheck.n. Slots NoofPointloads + 1 and + 2
    ''' take the wheel length and spacing when any load is a wheel. Companions are not stored,
    ''' because PTLocation rebuilds them from PA + ThisWheelSpacing.
    ''' </summary>
    Public Sub SavePosMomMaxPointPosition()
        For Ln = 1 To NoofPointloads
            SavePosMomMaxPA(SpanInputCheck.n, Ln) = PA(Ln)
            If Wheel(Ln) Then
                SavePosMomMaxPA(SpanInputCheck.n, NoofPointloads + 1) = ThisWheelLength
            End If
            If Wheel(Ln) Then
                SavePosMomMaxPA(SpanInputCheck.n, NoofPointloads + 2) = ThisWheelSpacing
            End If
        Next Ln
    End Sub

    ''' <summary>
    ''' Same as the routine above, but into SavePosMomMaxShortPA.
    ''' </summary>
    Public Sub SavePosMomMaxShortPointPosition()
        For Ln = 1 To NoofPointloads
            SavePosMomMaxShortPA(SpanInputCheck.n, Ln) = PA(Ln)
            If Wheel(Ln) Then
                SavePosMomMaxShortPA(SpanInputCheck.n, NoofPointloads + 1) = ThisWheelLength
            End If
            If Wheel(Ln) Then
                SavePosMomMaxShortPA(SpanInputCheck.n, NoofPointloads + 2) = ThisWheelSpacing
            End If
        Next Ln
    End Sub

End Module
