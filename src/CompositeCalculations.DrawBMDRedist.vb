' Draws the bending-moment diagram for a multi-span slab onto the shared slab picture. It works in
' three passes over module-level analysis results. The first pass draws one blue curve per load
' case in the first range using the maximum dead-load factor, and on the first case it writes gold
' moment labels. The second pass draws the cases in the second range using the minimum dead-load
' factor. The third pass evaluates every case at every station, keeping the most negative and most
' positive values, and draws that envelope in gold while carrying its previous point through
' fields of FormworkCalculations.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Reads span geometry, load arrays, redistributed shears and end moments, and drawing scales
    ''' held elsewhere in the module, so those must already be filled. Within each pass the moment
    ''' at a station is found by one formula: left-end shear times distance, minus the distributed
    ''' load effect, plus the left-end moment, minus the moment of any point loads lying left of the
    ''' station.
    ''' </summary>
    Private Sub DrawBMDRedist()
        Dim BeginX As Single
        Dim XStart, YStart, XEnd, YEnd As Integer
        ' The graphics surface and pen belong to DrawOutputSlabPictureType. Width and colour
        ' changes made to the pen here stay on that same pen object after this routine returns.
        Dim g As System.Drawing.Graphics = DrawOutputSlabPictureType.gr
        Dim MyPen As System.Drawing.Pen = DrawOutputSlabPictureType.grPen
        XStart = 0
        YStart = 0
        XEnd = 0
        YEnd = 0
        Dim MyFont As New Font("MS Sans Serif", 8, FontStyle.Bold)
        ' LabelFont is disposed on both the normal exit and the error exit. Every text label in
        ' this routine uses it.
        Dim LabelFont As New Font("MS Sans Serif", 8)
        Dim MyFontSize As New System.Drawing.SizeF

        Dim midpoint As Integer = 0
        Dim StartPosY As Integer = 0
        Dim Length As Single
        ' yProfile is the screen Y of the zero-moment baseline. Every plotted point is yProfile +
        ' moment * ScaleDrawHeight, so a zero moment lands on this line.
        Dim yProfile As Single = 1200 * heightfac

        ' Any runtime error from here on jumps to ErrHandler, which disposes the label font before
        ' reporting.
        On Error GoTo ErrHandler

        'Drawing Negative Moment
        For TryAgain = 1 To 3 + NoofSpans - 1
            ' StartX is rebuilt for each load case because the span loop below advances it span by
            ' span. The left edge is 300*widthfac plus whichever is larger of half the first
            ' support width and the left deck overhang, scaled to screen units.
            If ZoomSpan = "" Then
                StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
                If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                    StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
                End If
            Else
                StartX = 300 * widthfac + SupportWidth(ZoomSpan) / 2 * ScaleDrawLength
                If LHSDeckOverhang(ZoomSpan) > SupportWidth(ZoomSpan) / 2 Then
                    StartX = 300 * widthfac + LHSDeckOverhang(ZoomSpan) * ScaleDrawLength
                End If
                ' When zoomed, the anchor is computed at ZoomSpan, then every preceding span
                ' length is subtracted, so the zoomed span sits at the normal left margin. For
                ' example, with ZoomSpan 3 and spans of 5000 and 6000, StartX moves left by 11000
                ' * ScaleDrawLength.
                For n = ZoomSpan - 1 To 1 Step -1
                    StartX = StartX - SpanLength(n) * ScaleDrawLength
                Next
            End If
            ' BeginX keeps this left end so the positive-moment and envelope passes can restart
            ' from the same place without recomputing it.
            BeginX = StartX
            StartY = yProfile
            For n = 1 To NoofSpans
                ' Change distances are divided by 1000 to match Length / 1000 below. P1C ends the
                ' first distributed-load zone and P2C ends the second.
                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000
                ' Each zone's intensity is its dead load times the maximum dead factor. Imposed
                ' load times the live factor is added only when SlabLoad marks span n as loaded in
                ' this case, which is how the pattern of loaded spans differs between cases.
                If DesignStandard = "AS" Then
                    W1C = SlabDeadLoad1(n) * DeadLoadFacMax
                    W2C = SlabDeadLoad2(n) * DeadLoadFacMax
                    W3C = SlabDeadLoad3(n) * DeadLoadFacMax
                    If SlabLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C + ImposedLoad(n) * LiveLoadFac
                    End If
                Else
                    W1C = SlabDeadLoad1(n) * DeadLoadFacMax
                    W2C = SlabDeadLoad2(n) * DeadLoadFacMax
                    W3C = SlabDeadLoad3(n) * DeadLoadFacMax
                    If SlabLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C + ImposedLoad(n) * LiveLoadFac
                    End If
                End If
                ' TRY_Renamed and TotalY are set before DrawOrder is called, and DrawLength(0) to
                ' DrawLength(16) are read after it. This gives 17 stations along each span.
                TRY_Renamed = 1
                TotalY = 16
                DrawOrder()
                For Y = 0 To TotalY
                    Length = DrawLength(Y)
                    ' First zone, where only w1 acts: M = V*x - w1*x^2/2 + M0. For example, V=50,
                    ' w1=10, M0=-40 and Length=2000 give x=2 and M = 100 - 20 - 40 = 40.
                    If Length / 1000 <= P1C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * (Length / 1000) ^ 2 / 2 _
                                + NegMomSlabRedistLHS(TryAgain, n)
                        ' Each point load left of the station subtracts factor * P * (Length -
                        ' position) / 1000. Live point loads count only when the span is loaded in
                        ' this case; dead point loads always use the maximum dead factor in this
                        ' pass.
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    ElseIf Length / 1000 <= P2C Then
                        ' Second zone: the whole w1 block acts as a resultant at P1C/2, and w2
                        ' acts over the part beyond P1C. For example, P1C=1, w1=10, w2=20, x=2,
                        ' V=50 and M0=-40 give 100 - 15 - 10 - 40 = 35.
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (Length / 1000 - P1C) ^ 2 / 2 _
                        + NegMomSlabRedistLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' Third zone: the full w1 and w2 blocks act at their own centroids, and w3
                        ' acts on the length beyond P2C.
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (P2C - P1C) * (Length / 1000 - P1C - (P2C - P1C) / 2) - W3C * (Length / 1000 - P2C) ^ 2 / 2 _
                       + NegMomSlabRedistLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The pen is set on every station because it is shared. The envelope pass
                    ' later turns the same pen gold at width 2.
                    MyPen.Width = 1
                    MyPen.Color = System.Drawing.Color.Blue
                    ' At the first station, a segment is drawn at the first station's height so
                    ' the curve starts at StartX. Later stations chain from the previous end point
                    ' held in XEnd and YEnd.
                    If Y = 0 Then
                        XStart = StartX
                        YStart = yProfile + Delta * ScaleDrawHeight
                        XEnd = StartX + Length * ScaleDrawLength
                        YEnd = yProfile + Delta * ScaleDrawHeight
                        DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    Else
                        ' Each later segment runs from the previous station's point to this one,
                        ' producing a 16-segment polyline per span.
                        XStart = XEnd
                        YStart = YEnd
                        XEnd = StartX + Length * ScaleDrawLength
                        YEnd = yProfile + Delta * ScaleDrawHeight
                        DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    End If
                Next
                'Drawing Remark on Redistributed Moment of previous slab
                If (TryAgain = 1 And EndMoving = True) Then
                    ' Labels are written only during the first load case and only when EndMoving
                    ' is True. The X position is the span midpoint less 200*widthfac, which shifts
                    ' the text left of centre.
                    midpoint = StartX + SpanLength(n) / 2 * ScaleDrawLength - (200 * widthfac)
                    ' An end span with a zero-width outer support moves the label to that end: to
                    ' StartX for the first span, and to just left of the span end for the last
                    ' span.
                    If n = 1 And SupportWidth(n) = 0 Then
                        midpoint = StartX
                    End If
                    If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                        midpoint = StartX + SpanLength(n) * ScaleDrawLength - (200 * widthfac)
                    End If
                    ' The maximum positive moment label is placed 800*heightfac below the baseline
                    ' in screen coordinates.
                    StartPosY = yProfile + (800 * heightfac)


                    ' Int(v*100 + 0.5)/100 rounds to two decimals. For example, 12.345 gives
                    ' Int(1235.0)/100 = 12.35. A label whose rounded value is zero is not drawn.
                    If Int(MaxSlabPosMomRedist(n) * 100 + 0.5) / 100 <> 0 Then
                        msg = Int(MaxSlabPosMomRedist(n) * 100 + 0.5) / 100 & "kNm"
                        DrawStringMethod(g, msg, LabelFont, Brushes.Gold, midpoint, StartPosY)
                    End If

                    ' When the rounded minimum span moment is not below zero, the jump to Outside
                    ' skips its label, which would otherwise sit 800*heightfac above the baseline.
                    If Int(MinSlabPosMomRedist(n) * 100 + 0.5) / 100 >= 0 Then GoTo Outside
                    midpoint = StartX + SpanLength(n) / 2 * ScaleDrawLength - (200 * widthfac)
                    StartPosY = yProfile - (800 * heightfac)
                    msg = Int(MinSlabPosMomRedist(n) * 100 + 0.5) / 100 & "kNm"
                    DrawStringMethod(g, msg, LabelFont, Brushes.Gold, midpoint, StartPosY)
Outside:
                    ' Support labels sit left of the span's left support and 950*heightfac above
                    ' the baseline. They are drawn only when that support has a width.
                    midpoint = StartX - (200 * widthfac)
                    StartPosY = yProfile - (950 * heightfac)
                    If SupportWidth(n) > 0 Then
                        If n = 1 Then
                            If Int(MaxSlabNegMomRedistLHS(n) * 100 + 0.5) / 100 <> 0 Then
                                msg = Int(MaxSlabNegMomRedistLHS(n) * 100 + 0.5) / 100 & "kNm"
                                DrawStringMethod(g, msg, LabelFont, Brushes.Gold, midpoint, StartPosY)
                            End If
                        Else
                            ' At an interior support, the label shows whichever side has the
                            ' larger magnitude: this span's left-end moment or the previous span's
                            ' right-end moment.
                            If Math.Abs(MaxSlabNegMomRedistLHS(n)) > Math.Abs(MaxSlabNegMomRedistRHS(n - 1)) Then
                                If Int(MaxSlabNegMomRedistLHS(n) * 100 + 0.5) / 100 <> 0 Then
                                    msg = Int(MaxSlabNegMomRedistLHS(n) * 100 + 0.5) / 100 & "kNm"
                                    DrawStringMethod(g, msg, LabelFont, Brushes.Gold, midpoint, StartPosY)
                                End If
                            Else
                                If Int(MaxSlabNegMomRedistRHS(n - 1) * 100 + 0.5) / 100 <> 0 Then
                                    ' The previous span's right-end value is negated before
                                    ' printing.
                                    msg = -Int(MaxSlabNegMomRedistRHS(n - 1) * 100 + 0.5) / 100 & "kNm"
                                    DrawStringMethod(g, msg, LabelFont, Brushes.Gold, midpoint, StartPosY)
                                End If
                            End If
                        End If
                    End If
                End If
                ' StartX moves to the next span's left end, so spans are laid end to end along the
                ' baseline.
                StartX = StartX + SpanLength(n) * ScaleDrawLength
                StartY = yProfile + Delta * ScaleDrawHeight
            Next
        Next

        'Drawing Positive Moment
        For TryAgain = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1
            ' The positive-moment cases start again from BeginX. This second range skips the two
            ' indices that lie between the two ranges. For example, with three spans the first
            ' range is 1 to 5 and this one is 8 to 12.
            StartX = BeginX
            StartY = yProfile
            For n = 1 To NoofSpans
                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000
                If DesignStandard = "AS" Then
                    ' This pass uses the minimum dead-load factor for both distributed and dead
                    ' point loads. Live load is added on loaded spans exactly as in the first
                    ' pass.
                    W1C = SlabDeadLoad1(n) * DeadLoadFacMin
                    W2C = SlabDeadLoad2(n) * DeadLoadFacMin
                    W3C = SlabDeadLoad3(n) * DeadLoadFacMin
                    If SlabLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C + ImposedLoad(n) * LiveLoadFac
                    End If
                Else
                    W1C = SlabDeadLoad1(n) * DeadLoadFacMin
                    W2C = SlabDeadLoad2(n) * DeadLoadFacMin
                    W3C = SlabDeadLoad3(n) * DeadLoadFacMin
                    If SlabLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C + ImposedLoad(n) * LiveLoadFac
                    End If
                End If
                ' The same 17 stations are requested from DrawOrder for each span, so the two
                ' families of curves share X positions.
                TRY_Renamed = 1
                TotalY = 16
                DrawOrder()
                For Y = 0 To TotalY
                    Length = DrawLength(Y)
                    If Length / 1000 <= P1C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * (Length / 1000) ^ 2 / 2 _
                        + NegMomSlabRedistLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        ' Dead point loads here are scaled by the minimum dead
                                        ' factor, matching the distributed loads of this pass.
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    ElseIf Length / 1000 <= P2C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (Length / 1000 - P1C) ^ 2 / 2 _
                        + NegMomSlabRedistLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    Else
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (P2C - P1C) * (Length / 1000 - P1C - (P2C - P1C) / 2) - W3C * (Length / 1000 - P2C) ^ 2 / 2 _
                    + NegMomSlabRedistLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' These curves are blue at width 1 like the first pass. No labels are drawn
                    ' for this range.
                    MyPen.Width = 1
                    MyPen.Color = System.Drawing.Color.Blue
                    If Y = 0 Then
                        XStart = StartX
                        YStart = yProfile + Delta * ScaleDrawHeight
                        XEnd = StartX + Length * ScaleDrawLength
                        YEnd = yProfile + Delta * ScaleDrawHeight
                        DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    Else
                        XStart = XEnd
                        YStart = YEnd
                        XEnd = StartX + Length * ScaleDrawLength
                        YEnd = yProfile + Delta * ScaleDrawHeight
                        DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    End If
                Next
                ' The next span begins where this one ends.
                StartX = StartX + SpanLength(n) * ScaleDrawLength
                StartY = yProfile + Delta * ScaleDrawHeight
            Next
        Next

        ' The envelope pass restarts at BeginX and walks each span once, evaluating every load
        ' case at each station instead of drawing each case separately.
        StartX = BeginX
        StartY = yProfile

        For n = 1 To NoofSpans
            P1C = ChangeDist1(n) / 1000
            P2C = ChangeDist2(n) / 1000
            ' DrawOrder runs once per span here, and every case is evaluated at each DrawLength
            ' station before the envelope point is drawn.
            TRY_Renamed = 1
            TotalY = 16
            DrawOrder()
            For Y = 0 To TotalY
                Length = DrawLength(Y)
                'For negative moment
                For TryAgain = 1 To 3 + NoofSpans - 1
                    ' The negative-moment cases again use the maximum dead factor, recomputed per
                    ' case because SlabLoad differs between cases.
                    If DesignStandard = "AS" Then
                        W1C = SlabDeadLoad1(n) * DeadLoadFacMax
                        W2C = SlabDeadLoad2(n) * DeadLoadFacMax
                        W3C = SlabDeadLoad3(n) * DeadLoadFacMax
                        If SlabLoad(TryAgain, n) > 0 Then
                            W1C = W1C + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C + ImposedLoad(n) * LiveLoadFac
                        End If
                    Else
                        W1C = SlabDeadLoad1(n) * DeadLoadFacMax
                        W2C = SlabDeadLoad2(n) * DeadLoadFacMax
                        W3C = SlabDeadLoad3(n) * DeadLoadFacMax
                        If SlabLoad(TryAgain, n) > 0 Then
                            W1C = W1C + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C + ImposedLoad(n) * LiveLoadFac
                        End If
                    End If
                    If Length / 1000 <= P1C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * (Length / 1000) ^ 2 / 2 _
                             + NegMomSlabRedistLHS(TryAgain, n)
                        ' Delta1 applies the same loads to the unredistributed left-end shear and
                        ' moment, so the positive envelope can take the larger of the
                        ' redistributed and unredistributed values.
                        Delta1 = ShearSlabLHS(TryAgain, n) * (Length / 1000) - W1C * (Length / 1000) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    ElseIf Length / 1000 <= P2C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (Length / 1000 - P1C) ^ 2 / 2 _
                        + NegMomSlabRedistLHS(TryAgain, n)
                        Delta1 = ShearSlabLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (Length / 1000 - P1C) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    Else
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (P2C - P1C) * (Length / 1000 - P1C - (P2C - P1C) / 2) - W3C * (Length / 1000 - P2C) ^ 2 / 2 _
                    + NegMomSlabRedistLHS(TryAgain, n)
                        Delta1 = ShearSlabLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (P2C - P1C) * (Length / 1000 - P1C - (P2C - P1C) / 2) - W3C * (Length / 1000 - P2C) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - DeadLoadFacMax * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The first case resets the extremes for this station. A negative Delta
                    ' becomes Maximum with MaximumPositive set to 0. Otherwise Maximum is 0 and
                    ' MaximumPositive is the larger of Delta and Delta1.
                    If TryAgain = 1 Then
                        If Delta < 0 Then
                            Maximum = Delta
                            MaximumPositive = 0
                        Else
                            Maximum = 0
                            MaximumPositive = Delta
                            If Delta1 > Delta Then
                                MaximumPositive = Delta1
                            End If
                        End If
                    Else
                        ' Later cases keep the most negative Delta in Maximum, and the largest
                        ' non-negative Delta or Delta1 in MaximumPositive.
                        If Delta <= 0 And Maximum > Delta Then Maximum = Delta
                        If Delta >= 0 And MaximumPositive < Delta Then MaximumPositive = Delta
                        If Delta1 >= 0 And MaximumPositive < Delta1 Then MaximumPositive = Delta1
                    End If
                Next
                'For positive moment
                For TryAgain = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1
                    If DesignStandard = "AS" Then
                        ' The positive-moment cases use the minimum dead factor, mirroring the
                        ' second drawing pass.
                        W1C = SlabDeadLoad1(n) * DeadLoadFacMin
                        W2C = SlabDeadLoad2(n) * DeadLoadFacMin
                        W3C = SlabDeadLoad3(n) * DeadLoadFacMin
                        If SlabLoad(TryAgain, n) > 0 Then
                            W1C = W1C + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C + ImposedLoad(n) * LiveLoadFac
                        End If
                    Else
                        W1C = SlabDeadLoad1(n) * DeadLoadFacMin
                        W2C = SlabDeadLoad2(n) * DeadLoadFacMin
                        W3C = SlabDeadLoad3(n) * DeadLoadFacMin
                        If SlabLoad(TryAgain, n) > 0 Then
                            W1C = W1C + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C + ImposedLoad(n) * LiveLoadFac
                        End If
                    End If
                    If Length / 1000 <= P1C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * (Length / 1000) ^ 2 / 2 _
                        + NegMomSlabRedistLHS(TryAgain, n)
                        Delta1 = ShearSlabLHS(TryAgain, n) * (Length / 1000) - W1C * (Length / 1000) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    ElseIf Length / 1000 <= P2C Then
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (Length / 1000 - P1C) ^ 2 / 2 _
                        + NegMomSlabRedistLHS(TryAgain, n)
                        Delta1 = ShearSlabLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (Length / 1000 - P1C) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    Else
                        Delta = ShearSlabRedistLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (P2C - P1C) * (Length / 1000 - P1C - (P2C - P1C) / 2) - W3C * (Length / 1000 - P2C) ^ 2 / 2 _
                    + NegMomSlabRedistLHS(TryAgain, n)
                        Delta1 = ShearSlabLHS(TryAgain, n) * (Length / 1000) - W1C * P1C * (Length / 1000 - P1C / 2) - W2C * (P2C - P1C) * (Length / 1000 - P1C - (P2C - P1C) / 2) - W3C * (Length / 1000 - P2C) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < Length Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - LiveLoadFac * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                        Delta1 = Delta1 - DeadLoadFacMin * PTLOnSpan(n, Ln) * (Length - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' This range starts above 1, so every case here takes the merging branch. The
                    ' extremes therefore continue from the negative cases at the same station.
                    If TryAgain = 1 Then
                        If Delta < 0 Then
                            Maximum = Delta
                            MaximumPositive = 0
                        Else
                            Maximum = 0
                            MaximumPositive = Delta
                            If Delta1 > Delta Then
                                MaximumPositive = Delta1
                            End If
                        End If
                    Else
                        If Delta <= 0 And Maximum > Delta Then Maximum = Delta
                        If Delta >= 0 And MaximumPositive < Delta Then MaximumPositive = Delta
                        If Delta1 >= 0 And MaximumPositive < Delta1 Then MaximumPositive = Delta1
                    End If
                Next
                ' The envelope is drawn only after both case ranges have been merged at this
                ' station: two gold lines at width 2, one for Maximum and one for MaximumPositive.
                MyPen.Width = 2
                MyPen.Color = System.Drawing.Color.Gold
                ' At the first station, both envelope lines start at StartX. The screen points are
                ' stored in FormworkCalculations.x1 (negative Y), x2 (positive Y) and x3 (X),
                ' which are the previous point for the next station.
                If Y = 0 Then
                    XStart = StartX
                    YStart = yProfile + Maximum * ScaleDrawHeight
                    XEnd = StartX + Length * ScaleDrawLength
                    YEnd = yProfile + Maximum * ScaleDrawHeight
                    DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    XStart = StartX
                    YStart = yProfile + MaximumPositive * ScaleDrawHeight
                    XEnd = StartX + Length * ScaleDrawLength
                    YEnd = yProfile + MaximumPositive * ScaleDrawHeight
                    DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    FormworkCalculations.x1 = yProfile + Maximum * ScaleDrawHeight
                    FormworkCalculations.x2 = yProfile + MaximumPositive * ScaleDrawHeight
                    FormworkCalculations.x3 = StartX + Length * ScaleDrawLength
                Else
                    ' Each later segment starts from the point stored at the previous station and
                    ' ends at this one. The stored point is then overwritten, so any other use of
                    ' those fields sees the last point drawn here.
                    XStart = FormworkCalculations.x3
                    YStart = FormworkCalculations.x1
                    XEnd = StartX + Length * ScaleDrawLength
                    YEnd = yProfile + Maximum * ScaleDrawHeight
                    DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    XStart = FormworkCalculations.x3
                    YStart = FormworkCalculations.x2
                    XEnd = StartX + Length * ScaleDrawLength
                    YEnd = yProfile + MaximumPositive * ScaleDrawHeight
                    DrawLine(g, MyPen, XStart, YStart, XEnd, YEnd)
                    FormworkCalculations.x1 = yProfile + Maximum * ScaleDrawHeight
                    FormworkCalculations.x2 = yProfile + MaximumPositive * ScaleDrawHeight
                    FormworkCalculations.x3 = StartX + Length * ScaleDrawLength
                End If
            Next
            ' StartX advances by the span length. StartY takes the last station's negative
            ' envelope height.
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            StartY = yProfile + Maximum * ScaleDrawHeight
        Next
        ' Return stops execution here so the normal path never runs into ErrHandler.
        LabelFont.Dispose()
        Return

' The label font is disposed first so it is released whichever way the error is handled.
ErrHandler:
        LabelFont.Dispose()

        ' An error whose text matches the cancel message ends the routine silently.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Brightline Deck Systems for advice. " & _
              "The project data will now be saved.")
            ' Any other error shows its text and an advisory message, then SaveProject is called
            ' to save the project data.
            SaveProject()

        End If

    End Sub

End Module
