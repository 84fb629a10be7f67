' Draws the composite slab analysis output onto the Graphics and Pen carried by the PictureType
' argument. In bending-design mode it only calls DrawBMD. Otherwise it sets up the output form's
' legend and layout and draws a title. It then draws the bending moment diagram through
' DrawDeckSup, DrawBMD and DrawLoadBMD, and builds a shear force diagram here from stored end
' shears, factored distributed loads and point loads. Scale values such as heightfac, widthfac,
' ScaleDrawLength and ScaleDrawHeight are not declared locally; they are set before the helper
' calls and drawing steps that follow them, so the order of the assignments matters. Any runtime
' error jumps to one handler that reports it and saves the project.
Option Strict Off
Option Explicit On

Partial Module CompositeCalculations
    ''' <summary>
    ''' PictureType supplies the Graphics (gr) and Pen (grPen). The shear drawing changes that same
    ''' Pen's Width and Color, so the caller's pen is left holding the last settings used here.
    ''' </summary>
    Public Sub DrawOutputSlab(ByVal PictureType As Common.PictureTypes)
        Dim TempStart As Double
        Dim I As Short
        Dim grD As Graphics = PictureType.gr
        Dim grPenD As Pen = PictureType.grPen
        Dim x1 As Integer = 0
        Dim y1 As Integer = 0
        Dim x2 As Integer = 0
        Dim y2 As Integer = 0
        Dim fntDim As System.Drawing.Font = New System.Drawing.Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim sizDim As New SizeF
        Dim StringLabelPosX1 As Integer = 0
        Dim StringLabelPosY1 As Integer = 0
        Dim TempPointLoadPos As Single
        Dim BaseY As Single

        ' Every runtime error below jumps to the handler at the end, which abandons the rest of
        ' the drawing; anything already drawn stays on the surface.
        On Error GoTo ErrHand_renamed

        ' In bending-design mode only the bending moment diagram is drawn. The BaseY set in this
        ' branch is local and is not passed on.
        If BendingDesign Then
            BaseY = 0.30464584920030463 * Common.CompAnalOutputForm.picStageI.Height
            DrawBMD()
        Else
            ' The counter goes up by one on each non-design call, whatever else happens below.
            AnalFormStartSlab = AnalFormStartSlab + 1
            If (NoofMovLds = 0 And TryBendingShear = 1) Or (StartMoving And TryBendingShear = 1) Or ClearDiagrams Then
            End If

            ' The legend lines and labels are reused for the slab view. Each label text is paired
            ' with the line colour that the diagrams below use, for example the Shear Forces
            ' legend and the shear pen share the OLE colour &H8000.
            Common.CompAnalOutputForm.Text = "Composite Slab Analysis Output"
            Common.CompAnalOutputForm.LineProp2.Visible = False
            Common.CompAnalOutputForm.LineProp1.Visible = False
            Common.CompAnalOutputForm.LineBending.Visible = True
            Common.CompAnalOutputForm.TabResults.Visible = False
            Common.CompAnalOutputForm.LineProp1.BorderColor = Color.Red
            Common.CompAnalOutputForm.LineReaction.BorderColor = System.Drawing.ColorTranslator.FromOle(&H808080)
            Common.CompAnalOutputForm.lblProp.Text = "Bending Moment Envelope"
            Common.CompAnalOutputForm.CompDesignButton.Visible = True
            Common.CompAnalOutputForm.ChangePropPos.Visible = False
            Common.CompAnalOutputForm.Line3kPa.BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
            Common.CompAnalOutputForm.lbl3kPa.Text = "Shear Forces"
            Common.CompAnalOutputForm.lineNegMom.BorderColor = Color.Blue
            Common.CompAnalOutputForm.lblNegMom.Text = "Bending Moments"
            Common.CompAnalOutputForm.lblReactions.Text = "Slab Supports"
            Common.CompAnalOutputForm.lineUDL.BorderColor = System.Drawing.ColorTranslator.FromOle(&H4080)
            Common.CompAnalOutputForm.lblLoads.Text = "Max Limit State Loads"
            Common.CompAnalOutputForm.LinePermSup1.Visible = False
            Common.CompAnalOutputForm.LinePermSup2.Visible = False
            Common.CompAnalOutputForm.LinePermSup3.Visible = False
            ' The button back to the analysis is shown only when both end supports, the first and
            ' the NoofSpans+1-th entries of Asup, are nonzero.
            If Asup(1) <> 0 And Asup(NoofSpans + 1) <> 0 Then
                Common.CompAnalOutputForm.BacktoAnalysis.Visible = True
            Else
                Common.CompAnalOutputForm.BacktoAnalysis.Visible = False
            End If

            ' Only MomRedist = 1 shows the redistributed envelope legend; any other value hides
            ' both its line and its label.
            If MomRedist = 1 Then
                Common.CompAnalOutputForm.LinePermSup4.BorderColor = Color.Gold
                Common.CompAnalOutputForm.lblPermSupport.Text = "Redistributed BM Envelope"
            Else
                Common.CompAnalOutputForm.LinePermSup4.Visible = False
                Common.CompAnalOutputForm.lblPermSupport.Visible = False
            End If

            Common.CompAnalOutputForm.LinePosMom.BorderColor = Color.Magenta
            ' The short-term BM label depends only on whether DesignStandard equals "BS" exactly;
            ' every other value gets the second wording.
            If DesignStandard = "BS" Then
                Common.CompAnalOutputForm.lblPosMom.Text = "BM for Deflctn Loads"
            Else
                Common.CompAnalOutputForm.lblPosMom.Text = "BM for Short Term Loads"
            End If

            ' The enlarged layout is used for on-screen display when both end supports are
            ' nonzero, and is applied once: while picStageI still overlaps picDeflection.
            If PrintCompAnal = 0 And Asup(1) <> 0 And Asup(NoofSpans + 1) <> 0 And Common.CompAnalOutputForm.picStageI.Top < Common.CompAnalOutputForm.picDeflection.Top + Common.CompAnalOutputForm.picDeflection.Height Then
                Common.CompAnalOutputForm.picStageI.Height = Common.CompAnalOutputForm.picStageI.Height * 2.6
                Common.CompAnalOutputForm.picDeflection.Height = Common.CompAnalOutputForm.picDeflection.Height * 1.7
                Common.CompAnalOutputForm.picStageI.Top = Common.CompAnalOutputForm.picDeflection.Top + Common.CompAnalOutputForm.picDeflection.Height + 6
            Else
                ' The band from 17% to 18% of the form height picks out a picDeflection box that
                ' has not yet been enlarged. After the ×1.7 growth a box at 0.175 of the form
                ' becomes about 0.2975, which falls outside the band, so repeated calls do not
                ' enlarge it again.
                If Common.CompAnalOutputForm.picDeflection.Height < 0.18 * Common.CompAnalOutputForm.Height And Common.CompAnalOutputForm.picDeflection.Height > 0.17 * Common.CompAnalOutputForm.Height Then
                    Common.CompAnalOutputForm.picStageI.Height = Common.CompAnalOutputForm.picStageI.Height * 2.6
                    Common.CompAnalOutputForm.picDeflection.Height = Common.CompAnalOutputForm.picDeflection.Height * 1.7
                    Common.CompAnalOutputForm.picStageI.Top = Common.CompAnalOutputForm.picDeflection.Top + Common.CompAnalOutputForm.picDeflection.Height + 6
                End If
            End If


            ' The baseline is placed at a fixed fraction of the deflection box height, so it moves
            ' with the enlargement done just above.
            BaseY = 0.5060088551549652 * Common.CompAnalOutputForm.picDeflection.Height
            FormworkCalculations.x1 = 0

            ' Dividing by 1.7 removes the enlargement, so coordinates stay tied to the box's
            ' original height. A box enlarged from 1395 to 2371.5 gives heightfac 1.
            heightfac = (Common.CompAnalOutputForm.picDeflection.Height / 1395) / 1.7
            ' Horizontal positions below, such as 300 * widthfac, are given in units of 1/10035 of
            ' the deflection box width.
            widthfac = Common.CompAnalOutputForm.picDeflection.Width / 10035

            ' The deflected shape is that of the last load position of the deflection run, so it
            ' is drawn with the last load position only.
            If TryBendingShear = 1 And EndMoving Then
                DrawSlabDef()
            End If


            Common.CompAnalOutputForm.panelCover.Visible = False


            ' The title position is computed with the deflection-box heightfac. This has to happen
            ' before heightfac is recomputed for picStageI further down.
            StringLabelPosX1 = 300 * widthfac
            StringLabelPosY1 = 50 * heightfac
            msg = "Design Actions due to Limit State Loads on JalroLia® Composite Slabs"
            If PointLoadExists Then
                msg = msg & " - Point loads normalised for metre width of slab and bending moment design"
            End If
            ' The title is drawn only for TryBendingShear = 1 and only when there are no moving
            ' loads or the moving-load run has ended. In every other case it is skipped.
            If TryBendingShear = 1 And NoofMovLds = 0 Then
                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8, FontStyle.Bold), Brushes.Black, StringLabelPosX1, StringLabelPosY1)
            ElseIf TryBendingShear = 1 And EndMoving Then
                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8, FontStyle.Bold), Brushes.Black, StringLabelPosX1, StringLabelPosY1)
            End If
            ' 6/100.35 equals 600/10035, twice the 300-unit left offset used below, so the span
            ' drawing keeps equal margins on each side. For a 1000-pixel-wide client area, about
            ' 940.2 pixels are shared by TotalLength.
            ScaleDrawLength = (Common.CompAnalOutputForm.picStageI.ClientRectangle.Width - (6 / 100.35) * Common.CompAnalOutputForm.picStageI.ClientRectangle.Width) / TotalLength
            ' From here on heightfac refers to picStageI with its ×2.6 enlargement removed. All
            ' the later vertical offsets (500, 1000, 3000, 750 …) scale with this box.
            heightfac = (Common.CompAnalOutputForm.picStageI.Height / 1515) / 2.6
            ' For bending the scale is found from the extremes of all stored moment rows before
            ' DrawBMD runs, so DrawDeckSup and the diagram calls come after ScaleDrawHeight is
            ' set.
            If TryBendingShear = 1 Then
                DrawDeckSup()
                'Locate the largest values for drawing BMD and SFD!

                'Bending Moments
                Maximum = -NegMomSlabLHS(1, 1)
                ' Maximum tracks the largest hogging magnitude: LHS negative moments enter negated
                ' and RHS values enter as stored. MaximumPositive tracks the largest sagging
                ' value. Both are seeded from the first row of span 1.
                MaximumPositive = PosMomSlab(1, 1)
                ' Rows 1 to NoofSpans+2 form the first load-case group. With NoofSpans = 2 this is
                ' rows 1–4.
                For Y = 1 To 3 + NoofSpans - 1
                    For n = 1 To NoofSpans
                        If -NegMomSlabLHS(Y, n) > Maximum Then Maximum = -NegMomSlabLHS(Y, n)
                        If NegMomSlabRHS(Y, n) > Maximum Then Maximum = NegMomSlabRHS(Y, n)
                        If PosMomSlab(Y, n) > MaximumPositive Then MaximumPositive = PosMomSlab(Y, n)
                    Next n
                Next Y
                ' The second group runs from NoofSpans+5 to 2*NoofSpans+6, which skips rows
                ' NoofSpans+3 and NoofSpans+4. With NoofSpans = 2 it covers rows 7–10, and rows 5
                ' and 6 are not scanned.
                For Y = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1
                    For n = 1 To NoofSpans
                        If -NegMomSlabLHS(Y, n) > Maximum Then Maximum = -NegMomSlabLHS(Y, n)
                        If NegMomSlabRHS(Y, n) > Maximum Then Maximum = NegMomSlabRHS(Y, n)
                        If PosMomSlab(Y, n) > MaximumPositive Then MaximumPositive = PosMomSlab(Y, n)
                    Next n
                Next Y

                ' The per-span envelope maxima are included as well, so the scale also covers the
                ' envelope curves.
                For n = 1 To NoofSpans
                    If -MaxSlabNegMomLHS(n) > Maximum Then Maximum = -MaxSlabNegMomLHS(n)
                    If MaxSlabNegMomRHS(n) > Maximum Then Maximum = MaxSlabNegMomRHS(n)
                    If MaxSlabPosMom(n) > MaximumPositive Then MaximumPositive = MaxSlabPosMom(n)
                Next n
                ' The combined hogging and sagging range first fills 1000 units. If one side alone
                ' would then pass 500 units, one of the two checks below rescales so that side
                ' fills exactly 500. For example, Maximum 30 and MaximumPositive 10 give 1000/40 =
                ' 25 per unit; 30 × 25 = 750 > 500, so the second check sets 500/30 ≈ 16.7.
                ScaleDrawHeight = 1000 * heightfac / (Math.Abs(Maximum) + MaximumPositive)

                ' When there is no hogging, the sagging peak alone sets the scale to 500 units.
                If Maximum = 0 Or (MaximumPositive * ScaleDrawHeight > 500 * heightfac) Then
                    ScaleDrawHeight = 500 * heightfac / MaximumPositive
                End If

                ' This check runs after the first one and can overwrite it, so hogging fitting in
                ' 500 units takes precedence when both sides are too large.
                If MaximumPositive = 0 Or (Maximum * ScaleDrawHeight > 500 * heightfac) Then
                    ScaleDrawHeight = 500 * heightfac / (Maximum)
                End If
                DrawBMD()
                DrawLoadBMD()
            End If

            ' The shear diagram is drawn for TryBendingShear = 2, and for TryBendingShear = 1 only
            ' when there are no point loads.
            If TryBendingShear = 2 Or (TryBendingShear = 1 And PointLoadExists = False) Then
                ' The shear baseline sits 3000 units down the picStageI box, clear of the bending
                ' diagram drawn above it.
                BaseY = 3000 * heightfac
                grPenD.Width = 3
                grPenD.Color = Color.Black
                ' The start is chosen so the leftmost drawn item begins at 300 * widthfac. If the
                ' deck overhang is larger than half the first support, the deck's left end sits
                ' there; otherwise the first support's left edge does.
                TempStart = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
                If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                    TempStart = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
                End If
                For n = 1 To NoofSpans
                    ' Each span's deck line runs from its left overhang to past its right end by
                    ' the right overhang. TempStart then advances by the span length only, so the
                    ' overhangs of neighbouring spans overlap on the drawing.
                    x1 = TempStart - LHSDeckOverhang(n) * ScaleDrawLength
                    y1 = BaseY
                    x2 = TempStart + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
                    y2 = BaseY

                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                    TempStart = TempStart + SpanLength(n) * ScaleDrawLength
                Next n


                ' TempStart is reset with the same rule so that the supports line up with the deck
                ' spans just drawn.
                TempStart = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
                If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                    TempStart = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
                End If
                ' There is one more support than spans. Support n is centred on TempStart and
                ' drawn 40 units below the deck line, at its full width.
                For n = 1 To NoofSpans + 1
                    ' A zero-width support is not drawn, but TempStart still advances so later
                    ' supports stay aligned. The advance stops at the last span because SpanLength
                    ' has no entry past NoofSpans.
                    If SupportWidth(n) > 0 Then
                        grPenD.Width = 3
                        grPenD.Color = System.Drawing.ColorTranslator.FromOle(&H8080)
                        x1 = TempStart - SupportWidth(n) / 2 * ScaleDrawLength
                        y1 = BaseY + 40 * heightfac
                        x2 = TempStart + SupportWidth(n) / 2 * ScaleDrawLength
                        y2 = BaseY + 40 * heightfac

                        DrawLine(grD, grPenD, x1, y1, x2, y2)
                        If n <= NoofSpans Then
                            TempStart = TempStart + SpanLength(n) * ScaleDrawLength
                        End If
                    Else
                        If n <= NoofSpans Then
                            TempStart = TempStart + SpanLength(n) * ScaleDrawLength
                        End If
                    End If
                Next n

                ' For shear, Maximum is reused as the most negative value and MaximumPositive as
                ' the most positive. Both are seeded with the same first value, and after that
                ' only negative values can lower Maximum and only positive values can raise
                ' MaximumPositive.
                Maximum = ShearSlabLHS(1, 1)
                MaximumPositive = ShearSlabLHS(1, 1)
                ' The same two row groups as the bending scan are used, so rows NoofSpans+3 and
                ' NoofSpans+4 are again left out.
                For Y = 1 To 3 + NoofSpans - 1
                    For n = 1 To NoofSpans
                        If ShearSlabLHS(Y, n) < 0 And ShearSlabLHS(Y, n) < Maximum Then Maximum = ShearSlabLHS(Y, n)
                        If ShearSlabRHS(Y, n) < 0 And ShearSlabRHS(Y, n) < Maximum Then Maximum = ShearSlabRHS(Y, n)
                        If ShearSlabLHS(Y, n) > 0 And ShearSlabLHS(Y, n) > MaximumPositive Then MaximumPositive = ShearSlabLHS(Y, n)
                        If ShearSlabRHS(Y, n) > 0 And ShearSlabRHS(Y, n) > MaximumPositive Then MaximumPositive = ShearSlabRHS(Y, n)
                    Next n
                Next Y
                For Y = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1
                    For n = 1 To NoofSpans
                        If ShearSlabLHS(Y, n) < 0 And ShearSlabLHS(Y, n) < Maximum Then Maximum = ShearSlabLHS(Y, n)
                        If ShearSlabRHS(Y, n) < 0 And ShearSlabRHS(Y, n) < Maximum Then Maximum = ShearSlabRHS(Y, n)
                        If ShearSlabLHS(Y, n) > 0 And ShearSlabLHS(Y, n) > MaximumPositive Then MaximumPositive = ShearSlabLHS(Y, n)
                        If ShearSlabRHS(Y, n) > 0 And ShearSlabRHS(Y, n) > MaximumPositive Then MaximumPositive = ShearSlabRHS(Y, n)
                    Next n
                Next Y
                ' Both the maximum and the minimum shear envelopes are checked at each span end,
                ' so the scale covers the envelope extremes in both directions.
                For n = 1 To NoofSpans
                    If MaxSlabShearLHS(n) < 0 And MaxSlabShearLHS(n) < Maximum Then Maximum = MaxSlabShearLHS(n)
                    If MaxSlabShearRHS(n) < 0 And MaxSlabShearRHS(n) < Maximum Then Maximum = MaxSlabShearRHS(n)
                    If MaxSlabShearLHS(n) > 0 And MaxSlabShearLHS(n) > MaximumPositive Then MaximumPositive = MaxSlabShearLHS(n)
                    If MaxSlabShearRHS(n) > 0 And MaxSlabShearRHS(n) > MaximumPositive Then MaximumPositive = MaxSlabShearRHS(n)
                    If MinSlabShearLHS(n) < 0 And MinSlabShearLHS(n) < Maximum Then Maximum = MinSlabShearLHS(n)
                    If MinSlabShearRHS(n) < 0 And MinSlabShearRHS(n) < Maximum Then Maximum = MinSlabShearRHS(n)
                    If MinSlabShearLHS(n) > 0 And MinSlabShearLHS(n) > MaximumPositive Then MaximumPositive = MinSlabShearLHS(n)
                    If MinSlabShearRHS(n) > 0 And MinSlabShearRHS(n) > MaximumPositive Then MaximumPositive = MinSlabShearRHS(n)
                Next n
                ' The same 1000/500 fitting as for bending is used. Here Math.Abs is applied,
                ' because Maximum holds a negative shear.
                ScaleDrawHeight = 1000 * heightfac / (Math.Abs(Maximum) + MaximumPositive)
                If Maximum = 0 Or (MaximumPositive * ScaleDrawHeight > 500 * heightfac) Then
                    ScaleDrawHeight = 500 * heightfac / MaximumPositive
                End If

                If MaximumPositive = 0 Or (Math.Abs(Maximum) * ScaleDrawHeight > 500 * heightfac) Then
                    ScaleDrawHeight = 500 * heightfac / Math.Abs(Maximum)
                End If
                ' The first load-case group is drawn with the maximum dead load factor and also
                ' carries the end-shear labels. The second group further down repeats this with
                ' DeadLoadFacMin and no labels.
                For TryAgain = 1 To 3 + NoofSpans - 1
                    ' Each load case restarts at the same left position that was used for the deck
                    ' and supports.
                    StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
                    If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                        StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
                    End If
                    StartY = BaseY
                    For n = 1 To NoofSpans
                        ' The change distances are divided by 1000 so they can be compared with
                        ' TempStart / 1000 below. The span then carries three distributed dead
                        ' loads: W1C up to P1C, W2C from P1C to P2C, and W3C beyond P2C.
                        P1C = (ChangeDist1(n)) / 1000
                        P2C = (ChangeDist2(n)) / 1000
                        W1C = (SlabDeadLoad1(n)) * DeadLoadFacMax
                        W2C = (SlabDeadLoad2(n)) * DeadLoadFacMax
                        W3C = (SlabDeadLoad3(n)) * DeadLoadFacMax
                        ' Imposed load is added to all three segments only when this load pattern
                        ' loads span n. Live point loads use the same SlabLoad test, so
                        ' distributed and point live loads go on or off together.
                        If SlabLoad(TryAgain, n) > 0 Then
                            W1C = W1C + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C + ImposedLoad(n) * LiveLoadFac
                        End If

                        ' TRY_Renamed and TotalY are set before DrawOrder. The loop then reads
                        ' positions 0 to 16 of DrawLength and DrawType after that call.
                        TRY_Renamed = 1
                        TotalY = 16
                        DrawOrder()

                        ' The pen end point (x2, y2) from each step becomes the start of the next,
                        ' so the segments form one connected line per span. The steps must stay in
                        ' DrawLength order.
                        For Y = 0 To TotalY
                            TempStart = DrawLength(Y)
                            If Right(DrawType(Y), 1) <> "n" And Right(DrawType(Y), 1) <> "C" Then
                                If Left(DrawType(Y), 2) = "Pt" Then
                                    I = Right(DrawType(Y), 1)
                                Else
                                    I = Right(DrawType(Y), 2)
                                End If
                                ' The shear is evaluated 0.1 units before the load position, so
                                ' Delta is the value just before the step the load causes.
                                TempStart = DrawLength(Y) - 0.1

                                ' DeltaPt is the factored size of this point load. Dead loads
                                ' always count, while live loads count only on a loaded span. A
                                ' class other than "Live" or "Dead" leaves it at 0.
                                DeltaPt = 0

                                If (LoadClass(PtLdNo(n, I))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                    DeltaPt = LiveLoadFac * PTLOnSpan(n, I)
                                ElseIf (LoadClass(PtLdNo(n, I))) = "Dead" Then
                                    DeltaPt = DeadLoadFacMax * PTLOnSpan(n, I)
                                End If

                                ' Shear at x metres is the left-end shear minus the distributed
                                ' load accumulated up to x, minus the factored point loads that
                                ' lie left of x. For example, ShearSlabLHS 20, W1C 5 and x = 1.5
                                ' give 20 − 7.5 = 12.5.
                                If TempStart / 1000 <= P1C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * (TempStart / 1000))
                                    For Ln = 1 To NoofPtloadonSpan(n)
                                        If PtLPosOnSpan(n, Ln) < TempStart Then
                                            If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                            ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    Next Ln
                                ElseIf TempStart / 1000 <= P2C Then
                                    ' Past P1C the first segment contributes its full W1C*P1C. For
                                    ' example, with 20, W1C 5, P1C 2, W2C 4 and x = 3, the shear
                                    ' is 20 − 10 − 4 = 6.
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (TempStart / 1000 - P1C))
                                    For Ln = 1 To NoofPtloadonSpan(n)
                                        If PtLPosOnSpan(n, Ln) < TempStart Then
                                            If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                            ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    Next Ln
                                Else
                                    ' Beyond P2C the first two segments are taken in full and W3C
                                    ' acts only on the length past P2C.
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (P2C - P1C)) - (W3C * (TempStart / 1000 - P2C))
                                    For Ln = 1 To NoofPtloadonSpan(n)
                                        If PtLPosOnSpan(n, Ln) < TempStart Then
                                            If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                            ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    Next Ln
                                End If

                                grPenD.Width = 1
                                grPenD.Color = System.Drawing.ColorTranslator.FromOle(&H8000)
                                ' For the first step, a vertical line is drawn up from the
                                ' baseline at the span start, followed by a line to the point
                                ' load's position at the after-load level.
                                If Y = 0 Then
                                    x1 = StartX
                                    y1 = BaseY
                                    x2 = StartX
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)

                                    x1 = StartX
                                    y1 = BaseY
                                    x2 = StartX + PtLPosOnSpan(n, I) * ScaleDrawLength
                                    ' Adding DeltaPt*ScaleDrawHeight puts y at the shear after the
                                    ' load, because screen y grows downward. The two segments in
                                    ' the other branch therefore draw a run to the load followed
                                    ' by a vertical drop by the load's size.
                                    y2 = BaseY - Delta * ScaleDrawHeight + DeltaPt * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                Else
                                    ' Later point-load steps continue from the previous end point:
                                    ' first to the before-load level at the load position, then
                                    ' straight down by DeltaPt.
                                    x1 = x2
                                    y1 = y2
                                    x2 = StartX + PtLPosOnSpan(n, I) * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)

                                    x1 = x2
                                    y1 = y2
                                    x2 = StartX + PtLPosOnSpan(n, I) * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight + DeltaPt * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                End If
                            Else
                                ' Positions that are not point loads use TempStart without the 0.1
                                ' offset. Point loads are subtracted only when PointLoadExists is
                                ' set and this span has at least one.
                                If TempStart / 1000 <= P1C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * (TempStart / 1000))
                                    If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                        For Ln = 1 To NoofPtloadonSpan(n)
                                            ' At x = 0, a load sitting exactly at the span start
                                            ' is counted as well, so the first step already shows
                                            ' the shear after that load.
                                            If PtLPosOnSpan(n, Ln) < TempStart Or (PtLPosOnSpan(n, Ln) = 0 And TempStart = 0) Then
                                                If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                    Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                                ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                    Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        Next Ln
                                    End If
                                ElseIf TempStart / 1000 <= P2C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (TempStart / 1000 - P1C))
                                    If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                        For Ln = 1 To NoofPtloadonSpan(n)
                                            If PtLPosOnSpan(n, Ln) < TempStart Then
                                                If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                    Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                                ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                    Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        Next Ln
                                    End If
                                Else
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (P2C - P1C)) - (W3C * (TempStart / 1000 - P2C))
                                    If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                        For Ln = 1 To NoofPtloadonSpan(n)
                                            If PtLPosOnSpan(n, Ln) < TempStart Then
                                                If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                    Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                                ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                    Delta = Delta - DeadLoadFacMax * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        Next Ln
                                    End If
                                End If

                                grPenD.Width = 1
                                grPenD.Color = System.Drawing.ColorTranslator.FromOle(&H8000)
                                ' The first step of a plain position draws a vertical line from
                                ' the baseline to the starting shear, then a horizontal line at
                                ' that level out to TempStart.
                                If Y = 0 Then
                                    x1 = StartX
                                    y1 = BaseY
                                    x2 = StartX
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)

                                    x1 = StartX
                                    y1 = BaseY - Delta * ScaleDrawHeight
                                    x2 = StartX + TempStart * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                Else
                                    ' Later plain positions join the previous end point to the
                                    ' shear at TempStart with a straight line.
                                    x1 = x2
                                    y1 = y2
                                    x2 = StartX + TempStart * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                End If
                            End If
                            ' After the last position the diagram is closed with a line back down
                            ' to the baseline at the final x, reusing the last x2, y2.
                            If Y = TotalY Then
                                x1 = x2
                                y1 = y2
                                x2 = StartX + TempStart * ScaleDrawLength
                                y2 = BaseY
                                DrawLine(grD, grPenD, x1, y1, x2, y2)
                            End If
                        Next Y
                        ' Shear values are labelled only for the first load case and only once the
                        ' moving-load run has ended.
                        If TryAgain = 1 And EndMoving Then

                            ' The normalisation note is written once, under span 1, 950 units
                            ' below the shear baseline.
                            If n = 1 And PointLoadExists Then
                                StringLabelPosX1 = StartX - 200 * widthfac
                                StringLabelPosY1 = BaseY + 950 * heightfac
                                msg = "Shear diagram based on point loads normalised for one metre width of slab and shear design"

                                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8, FontStyle.Bold), Brushes.Black, StringLabelPosX1, StringLabelPosY1)
                            End If
                            ' Left-end labels go 200 units left of the span start, 750 units above
                            ' the baseline for positive shear and 750 below for negative shear. A
                            ' zero value gets no label.
                            StringLabelPosX1 = StartX - 200 * widthfac
                            StringLabelPosY1 = BaseY - 750 * heightfac
                            ' A positive left-end shear shows the larger of itself and the negated
                            ' right-end minimum of the previous span, taking the latter only when
                            ' that minimum is negative.
                            If MaxSlabShearLHS(n) > 0 Then
                                TempPointLoadPos = MaxSlabShearLHS(n)
                                If n > 1 Then
                                    If MinSlabShearRHS(n - 1) < 0 And (-MinSlabShearRHS(n - 1) > TempPointLoadPos) Then
                                        TempPointLoadPos = -MinSlabShearRHS(n - 1)
                                    End If
                                End If
                                ' Int(v*100 + 0.5)/100 rounds to two decimals: 12.344 gives
                                ' Int(1234.9)/100 = 12.34.
                                msg = Int(TempPointLoadPos * 100 + 0.5) / 100 & "kN"
                                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8), New SolidBrush(System.Drawing.ColorTranslator.FromOle(&H8000)), StringLabelPosX1, StringLabelPosY1)
                            ElseIf MaxSlabShearLHS(n) < 0 Then
                                StringLabelPosY1 = BaseY + 750 * heightfac
                                TempPointLoadPos = MaxSlabShearLHS(n)
                                If n > 1 Then
                                    If MinSlabShearRHS(n - 1) > 0 And (-MinSlabShearRHS(n - 1) < TempPointLoadPos) Then
                                        TempPointLoadPos = -MinSlabShearRHS(n - 1)
                                    End If
                                End If
                                msg = "-" & Int(-TempPointLoadPos * 100 + 0.5) / 100 & "kN"
                                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8), New SolidBrush(System.Drawing.ColorTranslator.FromOle(&H8000)), StringLabelPosX1, StringLabelPosY1)
                            End If
                            ' Right-end labels sit 200 units left of the span's right end. The
                            ' first test is true when MaxSlabShearRHS(n) is negative, and in that
                            ' case the label goes above the baseline.
                            StringLabelPosX1 = StartX + SpanLength(n) * ScaleDrawLength - 200 * widthfac
                            If -MaxSlabShearRHS(n) > 0 Then
                                StringLabelPosY1 = BaseY - 750 * heightfac
                                TempPointLoadPos = MaxSlabShearRHS(n)
                                If n < NoofSpans Then
                                    If MinSlabShearLHS(n + 1) > 0 And (-MinSlabShearLHS(n + 1) < TempPointLoadPos) Then
                                        TempPointLoadPos = -MinSlabShearLHS(n + 1)
                                    End If
                                End If
                                ' The unary minus applies to the rounded value before
                                ' concatenation, so a negative shear prints as positive: −12.34
                                ' gives Int(−1233.5) = −1234, which prints as 12.34kN.
                                msg = -Int(TempPointLoadPos * 100 + 0.5) / 100 & "kN"
                                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8), New SolidBrush(System.Drawing.ColorTranslator.FromOle(&H8000)), StringLabelPosX1, StringLabelPosY1)
                            ElseIf -MaxSlabShearRHS(n) < 0 Then
                                StringLabelPosY1 = BaseY + 750 * heightfac
                                TempPointLoadPos = MaxSlabShearRHS(n)
                                If n < NoofSpans Then
                                    If MinSlabShearLHS(n + 1) < 0 And (-MinSlabShearLHS(n + 1) > TempPointLoadPos) Then
                                        TempPointLoadPos = -MinSlabShearLHS(n + 1)
                                    End If
                                End If
                                msg = -Int(TempPointLoadPos * 100 + 0.5) / 100 & "kN"
                                DrawStringMethod(grD, msg, New Font("MS Sans Serif", 8), New SolidBrush(System.Drawing.ColorTranslator.FromOle(&H8000)), StringLabelPosX1, StringLabelPosY1)
                            End If
                        End If

                        ' StartX moves to the next span's left end, so every span's diagram starts
                        ' at its own support position.
                        StartX = StartX + SpanLength(n) * ScaleDrawLength
                        StartY = BaseY + Delta * ScaleDrawHeight
                    Next n
                Next TryAgain
                ' The second load-case group uses the same row range as the scale scan and the
                ' same construction, but with DeadLoadFacMin on both the distributed and the dead
                ' point loads.
                For TryAgain = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1
                    StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
                    If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                        StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
                    End If
                    StartY = BaseY
                    For n = 1 To NoofSpans
                        P1C = (ChangeDist1(n)) / 1000
                        P2C = (ChangeDist2(n)) / 1000
                        W1C = (SlabDeadLoad1(n)) * DeadLoadFacMin
                        W2C = (SlabDeadLoad2(n)) * DeadLoadFacMin
                        W3C = (SlabDeadLoad3(n)) * DeadLoadFacMin
                        If SlabLoad(TryAgain, n) > 0 Then
                            W1C = W1C + ImposedLoad(n) * LiveLoadFac
                            W2C = W2C + ImposedLoad(n) * LiveLoadFac
                            W3C = W3C + ImposedLoad(n) * LiveLoadFac
                        End If

                        TRY_Renamed = 1
                        TotalY = 16
                        DrawOrder()

                        For Y = 0 To TotalY
                            TempStart = DrawLength(Y)
                            If Right(DrawType(Y), 1) <> "n" And Right(DrawType(Y), 1) <> "C" Then
                                If Left(DrawType(Y), 2) = "Pt" Then
                                    I = Right(DrawType(Y), 1)
                                Else
                                    I = Right(DrawType(Y), 2)
                                End If
                                TempStart = DrawLength(Y) - 0.1

                                DeltaPt = 0

                                If (LoadClass(PtLdNo(n, I))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                    DeltaPt = LiveLoadFac * PTLOnSpan(n, I)
                                ElseIf (LoadClass(PtLdNo(n, I))) = "Dead" Then
                                    DeltaPt = DeadLoadFacMin * PTLOnSpan(n, I)
                                End If

                                If TempStart / 1000 <= P1C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * (TempStart / 1000))
                                    For Ln = 1 To NoofPtloadonSpan(n)
                                        If PtLPosOnSpan(n, Ln) < TempStart Then
                                            If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                            ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    Next Ln
                                ElseIf TempStart / 1000 <= P2C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (TempStart / 1000 - P1C))
                                    For Ln = 1 To NoofPtloadonSpan(n)
                                        If PtLPosOnSpan(n, Ln) < TempStart Then
                                            If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                            ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    Next Ln
                                Else
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (P2C - P1C)) - (W3C * (TempStart / 1000 - P2C))
                                    For Ln = 1 To NoofPtloadonSpan(n)
                                        If PtLPosOnSpan(n, Ln) < TempStart Then
                                            If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                            ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                            End If
                                        End If
                                    Next Ln
                                End If

                                grPenD.Width = 1
                                grPenD.Color = System.Drawing.ColorTranslator.FromOle(&H8000)
                                ' In this group, the first point-load step draws only the line
                                ' from the baseline at the span start to the after-load level at
                                ' the load position.
                                If Y = 0 Then
                                    x1 = StartX
                                    y1 = BaseY
                                    x2 = StartX + PtLPosOnSpan(n, I) * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight + DeltaPt * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                Else
                                    x1 = x2
                                    y1 = y2
                                    x2 = StartX + PtLPosOnSpan(n, I) * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)

                                    x1 = x2
                                    y1 = y2
                                    x2 = StartX + PtLPosOnSpan(n, I) * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight + DeltaPt * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                End If
                            Else
                                If TempStart / 1000 <= P1C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * (TempStart / 1000))
                                    If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                        For Ln = 1 To NoofPtloadonSpan(n)
                                            If PtLPosOnSpan(n, Ln) < TempStart Or (PtLPosOnSpan(n, Ln) = 0 And TempStart = 0) Then
                                                If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                    Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                                ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                    Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        Next Ln
                                    End If
                                ElseIf TempStart / 1000 <= P2C Then
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (TempStart / 1000 - P1C))
                                    If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                        For Ln = 1 To NoofPtloadonSpan(n)
                                            If PtLPosOnSpan(n, Ln) < TempStart Then
                                                If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                    Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                                ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                    Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        Next Ln
                                    End If
                                Else
                                    Delta = ShearSlabLHS(TryAgain, n) - (W1C * P1C) - (W2C * (P2C - P1C)) - (W3C * (TempStart / 1000 - P2C))
                                    If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
                                        For Ln = 1 To NoofPtloadonSpan(n)
                                            If PtLPosOnSpan(n, Ln) < TempStart Then
                                                If (LoadClass(PtLdNo(n, Ln))) = "Live" And SlabLoad(TryAgain, n) > 0 Then
                                                    Delta = Delta - LiveLoadFac * PTLOnSpan(n, Ln)
                                                ElseIf (LoadClass(PtLdNo(n, Ln))) = "Dead" Then
                                                    Delta = Delta - DeadLoadFacMin * PTLOnSpan(n, Ln)
                                                End If
                                            End If
                                        Next Ln
                                    End If
                                End If

                                grPenD.Width = 1
                                grPenD.Color = System.Drawing.ColorTranslator.FromOle(&H8000)
                                ' The first plain position is drawn as in the first group: a
                                ' vertical line up from the baseline, then a horizontal line out
                                ' to TempStart.
                                If Y = 0 Then
                                    x1 = StartX
                                    y1 = BaseY
                                    x2 = StartX
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)

                                    x1 = StartX
                                    y1 = BaseY - Delta * ScaleDrawHeight
                                    x2 = StartX + TempStart * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                Else
                                    x1 = x2
                                    y1 = y2
                                    x2 = StartX + TempStart * ScaleDrawLength
                                    y2 = BaseY - Delta * ScaleDrawHeight
                                    DrawLine(grD, grPenD, x1, y1, x2, y2)
                                End If
                            End If
                            If Y = TotalY Then
                                x1 = x2
                                y1 = y2
                                x2 = StartX + TempStart * ScaleDrawLength
                                y2 = BaseY
                                DrawLine(grD, grPenD, x1, y1, x2, y2)
                            End If
                        Next Y

                        StartX = StartX + SpanLength(n) * ScaleDrawLength
                        StartY = BaseY + Delta * ScaleDrawHeight
                    Next n
                Next TryAgain
            End If

        End If
        ' This exit keeps the normal path from falling into the error handler.
        Exit Sub

ErrHand_renamed:
        ' An error whose message text is "Cancel was selected." ends the routine silently, with
        ' nothing saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        ' Any other error shows its message and a contact notice, then saves the project through
        ' SaveProject before leaving.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Module
