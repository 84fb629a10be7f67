' Draws the slab's bending moment diagram onto the shared output picture, one span at a time, for
' a range of load arrangement indexes and then as a red envelope. For each span it reads 17
' stations from DrawLength right after calling DrawOrder. At each station it works out the moment
' from the left-end shear and moment arrays, three zones of distributed load and any point loads,
' then joins the points with short line segments. The blue passes cover arrangements 1 to
' NoofSpans+2 with the maximum dead load factor and NoofSpans+5 to 2*NoofSpans+6 with the minimum
' one. A magenta pass follows with AS short-term or NZ unfactored loads, and the red envelope
' keeps the extreme moments at each station over both blue families. Drawing position, the last
' moment and the last segment end are carried between loops in variables declared outside this
' procedure.
Partial Module CompositeCalculations
    Private Sub DrawBMD()
        Dim TempX As Single
        ' The graphics surface and pen are shared objects, and the pen's colour and width are set
        ' again before every batch of segments rather than once here.
        Dim gr As Graphics = Common.DrawOutputSlabPictureType.gr
        Dim grPen As Pen = Common.DrawOutputSlabPictureType.grPen
        Dim LX1, LY1, LX2, LY2 As Integer
        ' All three fonts are disposed on both the normal exit and the error exit, so any new exit
        ' path must dispose them as well.
        Dim drawFont As New Drawing.Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim titleFont As New Drawing.Font("MS Sans Serif", 10)
        Dim labelFont As New Drawing.Font("MS Sans Serif", 8)
        Dim stringSize As New SizeF
        Dim LX3, LY3 As Integer
        ' The moment baseline sits 1200 units down, as BaseY in DrawOutputSlab.
        Dim StartingY As Single = 1200 * heightfac

        ' A runtime error anywhere below, including one raised inside a called drawing routine,
        ' jumps to lbl_Exit, which cleans up and then either returns or reports and saves.
        On Error GoTo lbl_Exit

        'draw BM for positive moment

        For TryAgain = 1 To 3 + NoofSpans - 1

            ' The left origin is 300 scaled units in, plus the larger of half the first support
            ' width and the left deck overhang, converted from mm with ScaleDrawLength. It is
            ' recomputed on each arrangement from the same inputs.
            If ZoomSpan = "" Then
                StartX = 300 * widthfac + (SupportWidth(1) / 2) * ScaleDrawLength
                If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                    StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
                End If
            Else

                ' With a zoomed span, the same origin rule is applied using that span's support
                ' width and overhang.
                StartX = 300 * widthfac + (SupportWidth(ZoomSpan) / 2) * ScaleDrawLength

                If LHSDeckOverhang(ZoomSpan) > SupportWidth(ZoomSpan) / 2 Then
                    StartX = 300 * widthfac + LHSDeckOverhang(ZoomSpan) * ScaleDrawLength
                End If

                ' The origin moves left by the length of every earlier span, so the zoomed span
                ' begins at the origin and earlier spans fall to its left. Example: ZoomSpan 3
                ' with spans of 5000 and 6000 mm moves StartX left by 11000 * ScaleDrawLength.
                For n = ZoomSpan - 1 To 1 Step -1
                    StartX = StartX - SpanLength(n) * ScaleDrawLength
                Next
                ' The title is placed 300 scaled units above the bottom of the stage picture's
                ' client area.
                msg = "RESULTS FOR SPAN NUMBER " & ZoomSpan
                stringSize = gr.MeasureString(msg, drawFont)
                DrawStringMethod(gr, msg, titleFont, Brushes.Black, 300 * widthfac, Common.CompAnalOutputForm.picStageI.ClientRectangle.Height - 300 * heightfac)
            End If

            ' TempX keeps the first span's left x, so every later pass restarts from it without
            ' repeating the origin calculation.
            TempX = StartX
            StartY = StartingY
            For n = 1 To NoofSpans

                ' These are the zone boundaries for the distributed load, converted from mm to m.
                ' W1C applies from the span start to P1C, W2C from P1C to P2C, and W3C beyond P2C.
                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000

                ' Both standards build the same combination here: each zone's dead load times
                ' DeadLoadFacMax, plus factored imposed load only where this arrangement loads
                ' span n.
                If DesignStandard = "AS" Then
                    W1C = SlabDeadLoad1(n) * DeadLoadFacMax
                    W2C = SlabDeadLoad2(n) * DeadLoadFacMax
                    W3C = SlabDeadLoad3(n) * DeadLoadFacMax

                    ' SlabLoad(TryAgain, n) > 0 marks span n as live-loaded in arrangement
                    ' TryAgain. The same test also gates the live point loads below.
                    If SlabLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C + ImposedLoad(n) * LiveLoadFac
                    End If

                Else  'NZ

                    W1C = SlabDeadLoad1(n) * DeadLoadFacMax
                    W2C = SlabDeadLoad2(n) * DeadLoadFacMax
                    W3C = SlabDeadLoad3(n) * DeadLoadFacMax
                    If SlabLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * LiveLoadFac
                        W2C = W2C + ImposedLoad(n) * LiveLoadFac
                        W3C = W3C + ImposedLoad(n) * LiveLoadFac
                    End If

                End If 'If DesignStandard = "AS" Then

                ' These values are set just before DrawOrder, and DrawLength(0 To 16) is read
                ' straight after it. That gives 17 stations in mm, measured from the left end of
                ' span n.
                TRY_Renamed = 1
                TotalY = 16
                DrawOrder()

                ' Each station yields one moment value, Delta, and one line segment ending at that
                ' station.
                For Y = 0 To TotalY

                    p = DrawLength(Y)

                    ' This picks the load zone that holds the station. p is in mm while P1C and
                    ' P2C are in m, hence the division by 1000.
                    If p / 1000 <= P1C Then

                        ' The moment from the left end is shear times distance, minus the moment
                        ' of the zone-1 load, plus the left-end moment. Example: shear 50, W1C 10,
                        ' left moment -20 and p 2000 mm give 100 - 20 - 20 = 60.
                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * ((p / 1000) ^ 2) / 2) + NegMomSlabLHS(TryAgain, n)

                        ' Each point load left of the station lowers the moment by load times
                        ' lever arm, converted from mm to m. Live point loads count only when this
                        ' arrangement loads the span; dead ones always count; any other LoadClass
                        ' value is ignored.
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                ' The strict < leaves out a load sitting exactly at the station,
                                ' whose lever arm there would be zero anyway.
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        ' Live point loads use LiveLoadFac and dead ones use the
                                        ' pass's dead load factor, the same factors as the
                                        ' distributed load.
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next Ln

                        End If

                    ElseIf p / 1000 <= P2C Then


                        ' In zone 2, the whole zone-1 resultant W1C*P1C acts at P1C/2, and W2C
                        ' acts on the length past P1C. Example: P1C 3 m, p 4000 mm, W1C 10 and W2C
                        ' 6 subtract 10*3*2.5 = 75 and 6*1*1/2 = 3.
                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * ((p / 1000) - P1C / 2)) - (W2C * ((p / 1000) - P1C) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln

                        End If

                    Else

                        ' In zone 3, the zone-1 and zone-2 resultants each act at their own
                        ' centroid, and W3C acts on the length past P2C.
                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - W1C * P1C * (p / 1000 - P1C / 2) - W2C * (P2C - P1C) * (p / 1000 - P1C - (P2C - P1C) / 2) - W3C * ((p / 1000 - P2C) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln
                        End If

                    End If

                    ' The screen y is the baseline plus Delta times ScaleDrawHeight. Storing
                    ' coordinates in the Integer LX/LY variables rounds them to whole units.
                    grPen.Color = Color.Blue
                    grPen.Width = 1
                    ' The first station draws a horizontal stub from the span's left end to that
                    ' station at the station's moment. Each later station starts from the end of
                    ' the segment before it.
                    If Y = 0 Then
                        LX1 = StartX
                        LY1 = StartingY + Delta * ScaleDrawHeight
                        LX2 = StartX + p * ScaleDrawLength
                        LY2 = StartingY + Delta * ScaleDrawHeight
                        DrawLine(gr, grPen, LX1, LY1, LX2, LY2)
                    Else
                        ' LX2 and LY2 carry the previous endpoint from one station to the next, so
                        ' nothing may change them between iterations.
                        LX1 = LX2
                        LY1 = LY2
                        LX2 = StartX + p * ScaleDrawLength
                        LY2 = StartingY + Delta * ScaleDrawHeight
                        DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    End If

                Next Y

                ' Moment values are labelled once per span: only on the first arrangement, and
                ' only when EndMoving is set.
                If TryAgain = 1 And EndMoving Then


                    ' By default the label x is mid-span less 200 scaled units.
                    LX3 = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
                    ' A first span with no support width at its left end puts the label at the
                    ' span start instead.
                    If n = 1 And SupportWidth(n) = 0 Then
                        LX3 = StartX
                    End If

                    ' A last span with no support width at its right end puts the label 200 units
                    ' short of the span's right end instead.
                    If n = NoofSpans And SupportWidth(n + 1) = 0 Then
                        LX3 = StartX + (SpanLength(n) * ScaleDrawLength) - 200 * widthfac
                    End If


                    ' The maximum is labelled 600 scaled units on one side of the baseline and the
                    ' minimum 600 on the other. Values are rounded to two decimals with
                    ' Int(x*100+0.5)/100: 12.345 becomes 12.35 and -3.456 becomes -3.46.
                    LY3 = StartingY + 600 * heightfac

                    ' A maximum that rounds to zero gets no label.
                    If Int(MaxSlabPosMom(n) * 100 + 0.5) / 100 <> 0 Then
                        msg = Int(MaxSlabPosMom(n) * 100 + 0.5) / 100 & "kNm"
                        DrawStringMethod(gr, msg, labelFont, Brushes.Red, LX3, LY3)
                    End If


                    ' Only a negative rounded minimum is labelled, and it always sits at mid-span,
                    ' even on end spans.
                    If Int(MinSlabPosMom(n) * 100 + 0.5) / 100 < 0 Then

                        LX3 = StartX + SpanLength(n) / 2 * ScaleDrawLength - 200 * widthfac
                        LY3 = StartingY - 600 * heightfac

                        msg = Int(MinSlabPosMom(n) * 100 + 0.5) / 100 & "kNm"
                        DrawStringMethod(gr, msg, labelFont, Brushes.Red, LX3, LY3)
                    End If


                    ' The left-support moment label goes 750 units from the baseline at the span's
                    ' left end.
                    LX3 = StartX - 200 * widthfac
                    LY3 = StartingY - 750 * heightfac
                    ' The label is drawn only where the left support has width and the rounded
                    ' moment is non-zero.
                    If SupportWidth(n) > 0 And Int(MaxSlabNegMomLHS(n) * 100 + 0.5) / 100 <> 0 Then
                        msg = Int(MaxSlabNegMomLHS(n) * 100 + 0.5) / 100 & "kNm"
                        DrawStringMethod(gr, msg, labelFont, Brushes.Red, LX3, LY3)
                    End If

                End If 'If TryAgain = 1 And EndMoving Then

                ' Move on to the next span's left end. StartY records where this span's curve
                ' finished.
                StartX = StartX + SpanLength(n) * ScaleDrawLength
                StartY = StartingY + Delta * ScaleDrawHeight

            Next n

        Next TryAgain

        'draw BM for negative moment

        'LHS

        For TryAgain = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1

            ' This is the minimum-dead-load family, arrangements NoofSpans+5 to 2*NoofSpans+6,
            ' which has the same NoofSpans+2 members as the first family. With 2 spans it runs 7
            ' to 10, while the first family runs 1 to 4.
            StartX = TempX
            StartY = StartingY
            For n = 1 To NoofSpans


                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000
                ' This is the same combination as the first family, except dead load, including
                ' dead point loads, uses DeadLoadFacMin while live load keeps LiveLoadFac.
                If DesignStandard = "AS" Then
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

                TRY_Renamed = 1
                TotalY = 16
                DrawOrder()

                For Y = 0 To TotalY

                    p = DrawLength(Y)

                    If p / 1000 <= P1C Then

                        ' The three zone formulas are the same as in the first family; only the
                        ' dead load factor differs.
                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - W1C * ((p / 1000)) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next Ln

                        End If

                    ElseIf p / 1000 <= P2C Then

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * ((p / 1000) - P1C / 2)) - (W2C * ((p / 1000) - P1C) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln
                        End If

                    Else

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * (p / 1000 - P1C / 2)) - (W2C * (P2C - P1C) * (p / 1000 - P1C - (P2C - P1C) / 2)) - (W3C * ((p / 1000 - P2C) ^ 2 / 2)) + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next Ln


                        End If

                    End If


                    grPen.Width = 1
                    grPen.Color = Color.Blue
                    ' Here the first segment starts at StartY, the last point of the previous span
                    ' (the baseline for span 1), so the spans join into one continuous line.
                    If Y = 0 Then
                        LX1 = StartX
                        LY1 = StartY
                        LX2 = StartX + p * ScaleDrawLength
                        LY2 = StartingY + Delta * ScaleDrawHeight
                        DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    Else
                        LX1 = LX2
                        LY1 = LY2
                        LX2 = StartX + p * ScaleDrawLength
                        LY2 = StartingY + Delta * ScaleDrawHeight
                        DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    End If

                Next Y

                ' StartY passes this span's end moment to the next span's opening segment.
                StartX = StartX + SpanLength(n) * ScaleDrawLength
                StartY = StartingY + Delta * ScaleDrawHeight

            Next n

        Next TryAgain


        ' The magenta pass depends on the standard. AS draws short-term moments for arrangements 1
        ' to NoofSpans+2, while NZ draws only arrangement NoofSpans+3.
        If DesignStandard = "AS" Then

            For TryAgain = 1 To 3 + NoofSpans - 1

                StartX = TempX
                StartY = StartingY
                For n = 1 To NoofSpans

                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000

                    ' The dead load is unfactored here.
                    W1C = SlabDeadLoad1(n)
                    W2C = SlabDeadLoad2(n)
                    W3C = SlabDeadLoad3(n)
                    ' Imposed load is added, scaled by the span's ShortTermFac, only where
                    ' ShortTermLiveLoad marks the span as loaded.
                    If ShortTermLiveLoad(TryAgain, n) > 0 Then
                        W1C = W1C + ImposedLoad(n) * ShortTermFac(n)
                        W2C = W2C + ImposedLoad(n) * ShortTermFac(n)
                        W3C = W3C + ImposedLoad(n) * ShortTermFac(n)

                    End If

                    TRY_Renamed = 1
                    TotalY = 16
                    DrawOrder()

                    For Y = 0 To TotalY

                        p = DrawLength(Y)

                        If p / 1000 <= P1C Then

                            ' The same three-zone formula is used with the short-term shear and
                            ' left-end moment arrays in place of the factored ones.
                            Delta = ShortTermShearLHS(TryAgain, n) * (p / 1000) - W1C * ((p / 1000)) ^ 2 / 2 + ShortTermNegMomLHS(TryAgain, n)

                            If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) < p Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TryAgain, n) > 0 Then
                                            Delta = Delta - ShortTermFac(n) * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            ' Dead point loads enter unfactored, and live ones are
                                            ' scaled by ShortTermFac.
                                            Delta = Delta - PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                        End If
                                    End If
                                Next Ln

                            End If

                        ElseIf p / 1000 <= P2C Then

                            Delta = ShortTermShearLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * ((p / 1000) - P1C / 2)) - (W2C * ((p / 1000) - P1C) ^ 2 / 2) + ShortTermNegMomLHS(TryAgain, n)

                            If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) < p Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TryAgain, n) > 0 Then
                                            Delta = Delta - ShortTermFac(n) * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            Delta = Delta - PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                        End If

                                    End If
                                Next Ln
                            End If

                        Else

                            Delta = ShortTermShearLHS(TryAgain, n) * (p / 1000) - W1C * P1C * (p / 1000 - P1C / 2) - W2C * (P2C - P1C) * (p / 1000 - P1C - (P2C - P1C) / 2) - W3C * ((p / 1000 - P2C) ^ 2 / 2) + ShortTermNegMomLHS(TryAgain, n)

                            If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If PtLPosOnSpan(n, Ln) < p Then
                                        If LoadClass(PtLdNo(n, Ln)) = "Live" And ShortTermLiveLoad(TryAgain, n) > 0 Then
                                            Delta = Delta - ShortTermFac(n) * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                        ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                            Delta = Delta - PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                        End If
                                    End If
                                Next Ln
                            End If

                        End If


                        grPen.Width = 1
                        ' Magenta separates this pass from the blue factored curves and the red
                        ' envelope.
                        grPen.Color = Color.Magenta

                        If Y = 0 Then
                            LX1 = StartX
                            LY1 = StartingY + Delta * ScaleDrawHeight
                            LX2 = StartX + p * ScaleDrawLength
                            LY2 = StartingY + Delta * ScaleDrawHeight
                            DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                        Else
                            LX1 = LX2
                            LY1 = LY2
                            LX2 = StartX + p * ScaleDrawLength
                            LY2 = StartingY + Delta * ScaleDrawHeight
                            DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                        End If

                    Next Y

                    StartX = StartX + SpanLength(n) * ScaleDrawLength
                    StartY = StartingY + Delta * ScaleDrawHeight

                Next n

            Next TryAgain

        Else 'this is for NZS only

            ' This loop runs once, with TryAgain = NoofSpans+3, an index that neither blue family
            ' uses.
            For TryAgain = 3 + NoofSpans To 3 + NoofSpans

                StartX = TempX
                StartY = StartingY
                For n = 1 To NoofSpans

                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000
                    If TryAgain = 3 + NoofSpans Then
                        ' On that index the distributed load starts from the unfactored dead load
                        ' of each zone.
                        W1C = SlabDeadLoad1(n)
                        W2C = SlabDeadLoad2(n)
                        W3C = SlabDeadLoad3(n)
                    Else
                        W1C = 0
                        W2C = 0
                        W3C = 0
                    End If

                    ' The full unfactored imposed load is added to every zone. This pass evaluates
                    ' the distributed load only, with no point-load terms.
                    W1C = W1C + ImposedLoad(n)
                    W2C = W2C + ImposedLoad(n)
                    W3C = W3C + ImposedLoad(n)

                    TRY_Renamed = 1
                    TotalY = 16
                    DrawOrder()

                    For Y = 0 To TotalY

                        p = DrawLength(Y)

                        If p / 1000 <= P1C Then

                            Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - W1C * ((p / 1000)) ^ 2 / 2 + NegMomSlabLHS(TryAgain, n)

                        ElseIf p / 1000 <= P2C Then

                            Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * ((p / 1000) - P1C / 2)) - (W2C * ((p / 1000) - P1C) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        Else

                            Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * (p / 1000 - P1C / 2)) - (W2C * (P2C - P1C) * (p / 1000 - P1C - (P2C - P1C) / 2)) - (W3C * ((p / 1000 - P2C) ^ 2 / 2)) + NegMomSlabLHS(TryAgain, n)

                        End If


                        grPen.Width = 1
                        grPen.Color = Color.Magenta

                        If Y = 0 Then
                            LX1 = StartX
                            LY1 = StartingY + Delta * ScaleDrawHeight
                            LX2 = StartX + p * ScaleDrawLength
                            LY2 = StartingY + Delta * ScaleDrawHeight
                            DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                        Else
                            LX1 = LX2
                            LY1 = LY2
                            LX2 = StartX + p * ScaleDrawLength
                            LY2 = StartingY + Delta * ScaleDrawHeight
                            DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                        End If

                    Next Y

                    StartX = StartX + SpanLength(n) * ScaleDrawLength
                    StartY = StartingY + Delta * ScaleDrawHeight

                Next n

            Next TryAgain

        End If 'If DesignStandard = "AS" Then

        '----------
        'Draw combined envelope for positive and negative moment

        'Reset values for first span
        StartX = TempX
        ' In the envelope pass, each station is evaluated for every arrangement of both blue
        ' families, and only the extremes are drawn.
        StartY = StartingY
        For n = 1 To NoofSpans

            P1C = ChangeDist1(n) / 1000
            P2C = ChangeDist2(n) / 1000

            TRY_Renamed = 1
            TotalY = 16
            ' Stations are set once per span here, so every arrangement evaluated at a station
            ' uses the same p.
            DrawOrder()

            For Y = 0 To TotalY

                p = DrawLength(Y)
                ' The loads are rebuilt for each arrangement, matching the blue maximum-dead-load
                ' pass.
                For TryAgain = 1 To 3 + NoofSpans - 1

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

                    If p / 1000 <= P1C Then

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * ((p / 1000)) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next Ln

                        End If

                    ElseIf p / 1000 <= P2C Then

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * ((p / 1000) - P1C / 2)) - (W2C * ((p / 1000) - P1C) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln
                        End If

                    Else

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * (p / 1000 - P1C / 2)) - (W2C * (P2C - P1C) * (p / 1000 - P1C - (P2C - P1C) / 2)) - (W3C * ((p / 1000 - P2C) ^ 2 / 2)) + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln


                        End If


                    End If

                    ' TryAgain = 1 seeds the two running extremes. Maximum holds the most negative
                    ' moment, never above 0, and MaximumPositive holds the largest, never below 0.
                    ' Example: moments 8, -5 and 30 give Maximum -5 and MaximumPositive 30.
                    If TryAgain = 1 Then
                        If Delta < 0 Then
                            Maximum = Delta
                            MaximumPositive = 0

                        Else

                            Maximum = 0
                            MaximumPositive = Delta


                        End If

                    Else
                        ' Later arrangements can only push each extreme further from zero.
                        If Delta <= 0 And Maximum > Delta Then
                            Maximum = Delta

                        End If
                        If Delta >= 0 And MaximumPositive < Delta Then
                            MaximumPositive = Delta
                        End If

                    End If ' if tryagain =1 then


                Next TryAgain

                ' The minimum-dead-load arrangements feed the same running extremes, so the values
                ' from the first family carry on here without being reset.
                For TryAgain = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1

                    If DesignStandard = "AS" Then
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

                    If p / 1000 <= P1C Then

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * ((p / 1000)) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000
                                    End If
                                End If
                            Next Ln


                        End If

                    ElseIf p / 1000 <= P2C Then

                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * ((p / 1000) - P1C / 2)) - (W2C * ((p / 1000) - P1C) ^ 2 / 2) + NegMomSlabLHS(TryAgain, n)

                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000


                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln
                        End If

                    Else


                        Delta = ShearSlabLHS(TryAgain, n) * (p / 1000) - (W1C * P1C * (p / 1000 - P1C / 2)) - (W2C * (P2C - P1C) * (p / 1000 - P1C - (P2C - P1C) / 2)) - (W3C * ((p / 1000 - P2C) ^ 2 / 2)) + NegMomSlabLHS(TryAgain, n)
                        If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If PtLPosOnSpan(n, Ln) < p Then
                                    If LoadClass(PtLdNo(n, Ln)) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                        Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                                        Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln) * (p - PtLPosOnSpan(n, Ln)) / 1000

                                    End If
                                End If
                            Next Ln


                        End If


                    End If


                    If TryAgain = 1 Then
                        If Delta < 0 Then
                            Maximum = Delta
                            MaximumPositive = 0


                        Else
                            Maximum = 0
                            MaximumPositive = Delta
                        End If

                    Else
                        If Delta <= 0 And Maximum > Delta Then
                            Maximum = Delta

                        End If
                        If Delta >= 0 And MaximumPositive < Delta Then
                            MaximumPositive = Delta
                        End If
                    End If 'If TryAgain = 1 Then

                Next TryAgain

                ' The envelope is drawn red and twice as wide, after the blue and magenta curves,
                ' so it sits on top of them.
                grPen.Width = 2
                grPen.Color = Color.Red

                ' Two curves are drawn per station, so LX2/LY2 cannot hold both endpoints.
                ' Instead, x1 and x2 keep the previous y of the negative and positive curves, and
                ' x3 keeps their shared x.
                If Y = 0 Then
                    LX1 = StartX
                    LY1 = StartingY + Maximum * ScaleDrawHeight
                    LX2 = StartX + p * ScaleDrawLength
                    LY2 = StartingY + Maximum * ScaleDrawHeight

                    DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    LX1 = StartX
                    LY1 = StartingY + MaximumPositive * ScaleDrawHeight
                    LX2 = StartX + p * ScaleDrawLength
                    LY2 = StartingY + MaximumPositive * ScaleDrawHeight

                    DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    x1 = StartingY + Maximum * ScaleDrawHeight
                    x2 = StartingY + MaximumPositive * ScaleDrawHeight
                    x3 = StartX + p * ScaleDrawLength

                Else
                    ' Each later station joins from the previous stored point of each curve to the
                    ' new extremes.
                    LX1 = x3
                    LY1 = x1
                    LX2 = StartX + p * ScaleDrawLength
                    LY2 = StartingY + Maximum * ScaleDrawHeight

                    DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    LX1 = x3
                    LY1 = x2
                    LX2 = StartX + p * ScaleDrawLength
                    LY2 = StartingY + MaximumPositive * ScaleDrawHeight

                    DrawLine(gr, grPen, LX1, LY1, LX2, LY2)

                    x1 = StartingY + Maximum * ScaleDrawHeight
                    x2 = StartingY + MaximumPositive * ScaleDrawHeight
                    x3 = StartX + p * ScaleDrawLength

                End If


            Next Y

            ' StartY takes the end point of the negative envelope curve.
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            StartY = StartingY + Maximum * ScaleDrawHeight

        Next n

        ' When MomRedist is 1, the redistributed moments are drawn after the envelope, and
        ' therefore over it.
        If MomRedist = 1 Then DrawBMDRedist()

        ' The normal exit disposes the fonts and returns before reaching the handler.
        drawFont.Dispose()
        titleFont.Dispose()
        labelFont.Dispose()
        Exit Sub

lbl_Exit:

        ' The fonts are disposed here too, because the error jump skips the normal cleanup.
        drawFont.Dispose()
        titleFont.Dispose()
        labelFont.Dispose()

        ' An error whose text is "Cancel was selected." ends quietly. Any other error shows its
        ' message, advises the user to seek help, and saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Example Decking Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub


End Module
