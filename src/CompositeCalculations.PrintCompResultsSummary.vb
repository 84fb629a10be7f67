' Prints the composite slab design summary through the Printer object in three stages. It first
' works out, for each span, the top reinforcement to report at its left support, right support and
' midspan, taking away any top crack-control mesh that counts towards flexure. It then prints
' strength, serviceability and fire result rows, with one column per span or per support. Last
' comes a block for each span that lists its reinforcement and its overall verdict. Failures found
' in the result rows are gathered in the local DesignOK and NotOKString arrays and are reported
' only in those span blocks, so the result rows must run first. Support n is the left end of span
' n and support n + 1 its right end; inputs are module-level arrays filled by the design
' calculations, and a cancel flag is checked between sections.
Partial Module CompositeCalculations

    Public Sub PrintCompResultsSummary()
        Dim n_tmp As Integer, i As Integer
        Dim CompSumTmp, SumTmp As Single
        Dim AsecTmp As Integer, AsecTopTmp As Integer
        Dim AddTopReoTmpLHSMidspanTmp As Single
        Dim ShBarSpacing As Single
        Dim distl As Single

        'This code print out a summary of the design results to the printer or screen

        On Error GoTo errorhandler

        ' Working values for each span, indexed from 1. OKTmpLHS and OKTmpRHS hold the top area
        ' reported at the span's left and right supports. OKTmpMidspanTmp holds the top area at
        ' midspan. The BandBeam pair holds the same end values for the strip across a band beam.
        ' Their upper bound of 10 limits the span index they can take.
        Dim OKTmp(10) As Single, OKTmpLHS(10) As Single, OKTmpRHS(10) As Single
        Dim OKTmpMidspan(10) As Single
        Dim OKTmpMidspanTmp(10) As Single
        Dim OKTmpBandBeamLHS(10) As Single, OKTmpBandBeamRHS(10) As Single
        ' Set to False by the positive moment and vertical shear checks when they find a failure.
        Dim OKProgTmp As Boolean = True
        Dim OKTmpProgTmp As Single
        Dim ReoName(10) As String
        Dim Qmax As Int16
        Dim m As Integer
        Dim PunchShearOK(10) As String
        Dim TopReoOK(10) As Single
        Dim AstFlexSumFireTmp(10) As Single
        ' Holds one "diameter@spacing" text per support, so it needs NoofSpans + 1 slots. The
        ' flexural crack control rows fill it, and each span's summary block reads it back later;
        ' both are gated by FlexCrackControl.
        Dim FlexBarSpacingTmp(11) As String
        Dim debugmsg As String
        Dim SpanSumCumLength As Single


        'Print summary results to printer

        PrintingFormsReqd.MsgStatus = "SUMMARY OF COMPOSITE SLAB DESIGN RESULTS"

        ' Works out the top areas to report before anything is printed, because the support rows,
        ' midspan row and span blocks all read these arrays. The left-end half of the loop uses
        ' support i and the right-end half uses support i + 1.
        For i = 1 To NoofSpans

            ' NegReoArea holds a bar area supplied for the support. When it is positive, that area
            ' is reported as it stands and no mesh is taken away. The calculated area is used only
            ' when NegReoArea is zero or less.
            If NegReoArea(i) > 0 Then
                OKTmpLHS(i) = NegReoArea(i)
                If BandBeam = 1 Then OKTmpBandBeamLHS(i) = NegReoArea(i)
                OKTmp(i) = NegReoArea(i)
                OKTmpMidspan(i) = NegReoEffLHS(i)
                OKTmpMidspan(i) = NegReoEffRHS(i)
                If AstNegMidspan(i) > 0 Then
                    ' Midspan top reo counts as provided only if the effective lengths from both
                    ' supports together reach across the span. For example, with a 5000 mm span,
                    ' 2600 + 2500 = 5100 ≥ 5000 qualifies; 2400 + 2500 does not, and the midspan
                    ' value becomes 0.
                    If NegReoEffRHS(i) + NegReoEffLHS(i + 1) >= SpanLength(i) Then
                        OKTmpMidspanTmp(i) = NegReoArea(i)
                        ' When both supports have supplied bars, the midspan value is the smaller
                        ' of the two areas, because both runs lap over the whole span.
                        If NegReoArea(i) > 0 And NegReoArea(i + 1) > 0 Then
                            If NegReoArea(i + 1) < NegReoArea(i) Then OKTmpMidspanTmp(i) = NegReoArea(i + 1)
                        End If
                    Else
                        OKTmpMidspanTmp(i) = 0
                    End If
                End If
            Else
                ' Calculated case: the required area at the left support, and across the band beam
                ' when BandBeam is 1, is the starting point for any mesh deduction below.
                OKTmpLHS(i) = AstnegLHS(i)
                If BandBeam = 1 Then OKTmpBandBeamLHS(i) = AstNegBandBeamLHS(i)

                If AstNegMidspan(i) > 0 Then OKTmpMidspanTmp(i) = AstNegMidspan(i)

                OKTmp(i) = AstnegLHS(i)

                ' Mesh is taken away from the required bar area only under the AS standard, and
                ' only when top crack-control mesh area ASecNeg is positive.
                If DesignStandard = "AS" Then
                    If NegReoDuctility(i) = "Low" And Standard = "Amended" Then
                        OKTmpLHS(i) = OKTmpLHS(i) / 1
                        If BandBeam = 1 Then OKTmpBandBeamLHS(i) = OKTmpBandBeamLHS(i) / 1
                    End If

                    If ASecNeg(i) > 0 Then

                        ' VB's And binds tighter than Or, so the first test reads: mesh Normal, or
                        ' (Current standard and no redistribution), or (Amended and Low ductility
                        ' bars). In every case the bar strength must also be positive. The Else
                        ' branch deducts only for Amended with Normal bars and Low mesh, when
                        ' there is no redistribution or redistribution is allowed with shrinkage
                        ' reo.
                        If ((DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0) Or (Standard = "Amended" And NegReoDuctility(i) = "Low")) And NegReoStrength(i) > 0 Then
                            ' The mesh area is scaled by the ratio of capacity factors and by 500
                            ' over the bar strength, giving an equivalent area of the chosen bar.
                            ' For example, ASecNeg 200, factor ratio 0.8 and strength 500 give 200
                            ' × 0.8 × 500 / 500 = 160, so a required area of 300 is reported as
                            ' 140.
                            OKTmpLHS(i) = OKTmpLHS(i) - ASecNeg(i) * PhiNegReoAsecLHS(i) * 500 / NegReoStrength(i) / PhiNegReoLHS(i)
                        Else
                            If Standard = "Amended" And NegReoDuctility(i) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) Then
                                If NegReoStrength(i) > 0 And DuctileMesh = "Low" Then OKTmpLHS(i) = OKTmpLHS(i) - PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)
                            End If
                        End If

                        ' Midspan deduction using the left-end factors and bar strength; the
                        ' result is floored at zero. It applies only when a midspan value was set
                        ' above.
                        If OKTmpMidspanTmp(i) > 0 Then
                            OKTmpMidspanTmp(i) = OKTmpMidspanTmp(i) - PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)
                            If OKTmpMidspanTmp(i) < 0 Then OKTmpMidspanTmp(i) = 0

                        End If

                        ' Floors the left value at zero, since the mesh may cover more than the
                        ' whole requirement.
                        If OKTmpLHS(i) < 0 Then OKTmpLHS(i) = 0

                        ' The band beam strip uses the same conditions and the same mesh deduction
                        ' as the slab value at this end.
                        If BandBeam = 1 Then
                            If ((DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0) Or (Standard = "Amended" And NegReoDuctility(i) = "Low")) And NegReoStrength(i) > 0 Then
                                OKTmpBandBeamLHS(i) = OKTmpBandBeamLHS(i) - PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)
                            Else
                                If Standard = "Amended" And NegReoDuctility(i) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) Then
                                    If NegReoStrength(i) > 0 And DuctileMesh = "Low" Then OKTmpBandBeamLHS(i) = OKTmpBandBeamLHS(i) - PhiNegReoAsecLHS(i) / PhiNegReoLHS(i) * ASecNeg(i) * 500 / NegReoStrength(i)
                                End If
                            End If
                            If OKTmpBandBeamLHS(i) < 0 Then OKTmpBandBeamLHS(i) = 0


                        End If

                    End If

                End If

            End If

            ' Mirrors the left-end logic for the span's right support, i + 1. Supplied bars there
            ' replace the calculated right-end value.
            If NegReoArea(i + 1) > 0 Then
                OKTmpRHS(i) = NegReoArea(i + 1)
                If BandBeam = 1 Then OKTmpBandBeamRHS(i) = NegReoArea(i + 1)
                OKTmp(i) = NegReoArea(i + 1)
                OKTmpMidspan(i) = NegReoEffLHS(i + 1)
                OKTmpMidspan(i) = NegReoEffRHS(i + 1)

                If AstNegMidspan(i) > 0 Then
                    If NegReoEffRHS(i) + NegReoEffLHS(i + 1) >= SpanLength(i) Then
                        OKTmpMidspanTmp(i) = NegReoArea(i + 1)
                        If NegReoArea(i) > 0 And NegReoArea(i + 1) > 0 Then
                            ' Keeps the smaller of the two supplied support areas as the midspan
                            ' provision, matching the left-end rule.
                            If NegReoArea(i + 1) > NegReoArea(i) Then OKTmpMidspanTmp(i) = NegReoArea(i)
                        End If
                    Else
                        OKTmpMidspanTmp(i) = 0
                    End If
                End If
            Else
                ' Calculated case at the right end: it starts from the right-hand required area of
                ' this span. The ductility, strength and mesh tests use support i + 1, while the
                ' capacity factors use span i.
                OKTmpRHS(i) = AstnegRHS(i)
                If BandBeam = 1 Then OKTmpBandBeamRHS(i) = AstNegBandBeamRHS(i)
                OKTmp(i) = AstnegRHS(i)

                If DesignStandard = "AS" Then
                    If NegReoDuctility(i + 1) = "Low" And Standard = "Amended" Then
                        OKTmpRHS(i) = AstnegRHS(i) / 1
                        If BandBeam = 1 Then OKTmpBandBeamRHS(i) = AstNegBandBeamRHS(i) / 1
                    End If

                    If ASecNeg(i) > 0 Then
                        AddTopReoTmpLHSMidspanTmp = 0
                        ' Keeps the midspan value already reduced with the left-end factors. It
                        ' then resets the working value to the full midspan requirement so that
                        ' the right-end deduction starts from the same base.
                        If OKTmpMidspanTmp(i) > 0 Then
                            AddTopReoTmpLHSMidspanTmp = OKTmpMidspanTmp(i)
                            OKTmpMidspanTmp(i) = AstNegMidspan(i)
                        End If

                        ' Same condition structure as at the left end, with the ductility and
                        ' strength of support i + 1.
                        If ((DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0) Or (Standard = "Amended" And NegReoDuctility(i + 1) = "Low")) And NegReoStrength(i + 1) > 0 Then
                            OKTmpRHS(i) = OKTmpRHS(i) - PhiNegReoAsecRHS(i) / PhiNegReoRHS(i) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                        Else
                            If Standard = "Amended" And NegReoDuctility(i + 1) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) Then
                                If NegReoStrength(i + 1) > 0 And DuctileMesh = "Low" Then OKTmpRHS(i) = OKTmpRHS(i) - PhiNegReoAsecRHS(i) / PhiNegReoRHS(i) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                            End If
                        End If

                        If AstNegMidspan(i) > 0 Then

                            OKTmpMidspanTmp(i) = OKTmpMidspanTmp(i) - PhiNegReoAsecRHS(i) / PhiNegReoRHS(i) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                            ' The midspan result is the larger of the two deductions, floored at
                            ' zero. For example, a requirement of 400 with left deduction 150
                            ' gives 250; right deduction 200 gives 200, so 250 is kept.
                            If OKTmpMidspanTmp(i) < AddTopReoTmpLHSMidspanTmp Then OKTmpMidspanTmp(i) = AddTopReoTmpLHSMidspanTmp
                            If OKTmpMidspanTmp(i) < 0 Then OKTmpMidspanTmp(i) = 0
                        End If

                        If OKTmpRHS(i) < 0 Then OKTmpRHS(i) = 0

                        ' Band beam right-end value, reduced by the same rule as the slab value at
                        ' this end.
                        If BandBeam = 1 Then
                            If ((DuctileMesh = "Normal" Or Standard = "Current" And MomRedist = 0) Or (Standard = "Amended" And NegReoDuctility(i + 1) = "Low")) And NegReoStrength(i + 1) > 0 Then
                                OKTmpBandBeamRHS(i) = OKTmpBandBeamRHS(i) - PhiNegReoAsecRHS(i) / PhiNegReoRHS(i) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                            Else
                                If Standard = "Amended" And NegReoDuctility(i + 1) = "Normal" And (MomRedist = 0 Or (MomRedist = 1 And ShrinkReoRedist = 1)) Then
                                    If NegReoStrength(i + 1) > 0 And DuctileMesh = "Low" Then OKTmpBandBeamRHS(i) = OKTmpBandBeamRHS(i) - PhiNegReoAsecRHS(i) / PhiNegReoRHS(i) * ASecNeg(i) * 500 / NegReoStrength(i + 1)
                                End If
                            End If
                            If OKTmpBandBeamRHS(i) < 0 Then OKTmpBandBeamRHS(i) = 0


                        End If


                    End If

                End If

            End If

        Next i

        Printer.Print()
        Printer.Print()

        ' Runs the page check before the main heading. Every later row uses CheckPageNewComposite
        ' instead.
        CheckPageNew()

        Printer.FontSize = 12
        Printer.CurrentX = 10
        Printer.FontBold = True
        ' The main heading is written only when ThisNewPage is False.
        If ThisNewPage = False Then Printer.Write(PrintingFormsReqd.MsgStatus)

        PrintingFormsReqd.MsgStatus = "SUMMARY OF COMPOSITE SLAB DESIGN RESULTS (CONTINUED)"

        Printer.Print()
        Printer.Print()

        CheckPageNewComposite()

        msg = "STRENGTH LIMIT STATE"
        Printer.FontSize = 10
        Printer.CurrentX = 10
        Printer.Write(msg)

        Printer.Print()
        Printer.Print()

        CheckPageNewComposite()

        Printer.FontBold = False
        Printer.CurrentX = 10
        Printer.Write("Span number")

        ' Span numbers are centred on x = 42.5 + 5(n − 1). Support columns further down sit at 40
        ' + 5(n − 1), so each span column falls halfway between its two supports. For example,
        ' span 2 is at 47.5, between supports at 45 and 50.
        For n = 1 To NoofSpans
            msg = n
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n

        ' Sized by NoofSpans and reset to "passing" here. Each later check that fails clears
        ' DesignOK for the span concerned and appends a short reason to NotOKString, separated by
        ' ", ". The span blocks at the end print these.
        Dim DesignOK(NoofSpans) As Boolean
        Dim NotOKString(NoofSpans) As String

        For n = 1 To NoofSpans
            DesignOK(n) = True
            NotOKString(n) = ""
        Next

        Printer.Print()
        Printer.Print()

        CheckPageNewComposite()
        Printer.CurrentX = 10

        ' Saves the current font size so it can be restored after the 8-point mesh rows.
        CompSumTmp = Printer.FontSize

        ' Lets pending UI events run so a cancel request can set ThisCancel. Leaving here ends the
        ' printout partway.
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        MessageformForm.lblSubMessage.Text = "Generating positive moment design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

        ' thisstep is shared progress state: each section shows it against MaxSteps and then
        ' advances it.
        thisstep = thisstep + 1

        MessageformForm.Refresh()

        n_tmp = 0

        ' n_tmp becomes 1 if any span has added bottom bars; that decides whether the bottom reo
        ' heading and row appear.
        For n = 1 To NoofSpans
            If PosReoArea(n) > 0 Then
                n_tmp = 1
                AstFlexSumFireTmp(n) = PosReoArea(n)
            End If
        Next n

        If ASecPos(1) > 0 Or n_tmp = 1 Then
            Printer.FontBold = True
            Printer.Print("Bottom reinforcement within span")
            Printer.FontBold = False
        End If

        CheckPageNewComposite()
        Printer.CurrentX = 10

        ' Only the mesh area in span 1 decides whether this row is printed, and only under AS.
        If ASecPos(1) > 0 And DesignStandard = "AS" Then
            debugmsg = ""
            Printer.Write("Area of bottom crack control reo (mm2/m)")
            Printer.FontSize = 8
            For n = 1 To NoofSpans
                ' The printed area is ASecPos rounded to the nearest whole number; the required
                ' level below picks the mesh name.
                msg = Int(ASecPos(n) + 0.5)
                ' The required area is rounded up by Int(x + 1); for example, 122.5 becomes 123.
                ' If CrackControl is none of the three levels, AsecTmp keeps the value from the
                ' previous span.
                If CrackControl = "Strong" Then
                    AsecTmp = Int(AsecStr(n) + 1)
                Else
                    If CrackControl = "Moderate" Then
                        AsecTmp = Int(AsecMod(n) + 1)
                    Else
                        If CrackControl = "Minor" Then
                            AsecTmp = Int(AsecLt(n) + 1)
                        End If
                    End If
                End If
                ' Under Amended AS with the Unrestrained method, the mesh name is always picked
                ' from the Minor requirement, whatever CrackControl says.
                If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                    AsecTmp = Int(AsecLt(n) + 1)
                End If
                If DesignStandard = "AS" Then

                    ' Picks the smallest listed Low ductility mesh whose area covers the
                    ' requirement. The thresholds equal the areas the mesh check further down
                    ' assigns to each name. For example, 300 exceeds 290, so SL102 is picked; 140
                    ' falls through to SL62.
                    If DuctileMesh = "Low" Then
                        If AsecTmp > 1112 Then
                            debugmsg = "2RL1218"
                        Else
                            If AsecTmp > 709 Then
                                debugmsg = "RL1218"
                            Else
                                If AsecTmp > 454 Then
                                    debugmsg = "RL1018"
                                Else
                                    If AsecTmp > 354 Then
                                        debugmsg = "RL818"
                                    Else
                                        If AsecTmp > 290 Then
                                            debugmsg = "SL102"
                                        Else
                                            If AsecTmp > 227 Then
                                                debugmsg = "SL92"
                                            Else
                                                If AsecTmp > 179 Then
                                                    debugmsg = "SL82"
                                                Else
                                                    If AsecTmp > 141 Then
                                                        debugmsg = "SL72"
                                                    Else
                                                        debugmsg = "SL62"
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Normal ductility uses the single, double and triple listed sheets. For
                        ' example, 600 exceeds 545, so ARCN101 is picked, and 900 exceeds 820, so
                        ' 2ARCN101 is picked.
                        If DuctileMesh = "Normal" Then
                            If AsecTmp > 1640 Then
                                debugmsg = "3ARCN101"
                            Else
                                If AsecTmp > 820 Then
                                    debugmsg = "2ARCN101"
                                Else
                                    If AsecTmp > 545 Then
                                        debugmsg = "ARCN101"
                                    Else
                                        If AsecTmp > 410 Then
                                            debugmsg = "ARCN101.5"
                                        Else
                                            If AsecTmp <= 410 Then
                                                debugmsg = "ARCN102"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If


                    End If
                End If

                ' A global ChosenMeshSize or a per-span SpanMeshSize replaces the computed name.
                ' If both are set, neither branch runs: the printed text gets no name and ReoName
                ' keeps the computed one.
                If ChosenMeshSize = "" And SpanMeshSize(n) = "" Then
                    msg = msg & "(" & debugmsg & ")"
                Else
                    If ChosenMeshSize <> "" And SpanMeshSize(n) = "" Then
                        msg = msg & "(" & ChosenMeshSize & ")"
                        debugmsg = ChosenMeshSize
                    Else
                        If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                            msg = msg & "(" & SpanMeshSize(n) & ")"
                            debugmsg = SpanMeshSize(n)
                        End If
                    End If
                End If

                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                ' ReoName is read again in the span blocks for the transverse shrinkage reo line.
                ReoName(n) = debugmsg
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.CurrentX = 10
            ' Restores the font size saved before the mesh rows.
            Printer.FontSize = CompSumTmp
        End If

        If n_tmp = 1 Then
            Printer.Write("Area of additional bottom reo (mm2/m)")
            For n = 1 To NoofSpans
                ' Rounds to two decimals: 123.456 × 100 + 0.5 = 12346.1, Int gives 12346, and
                ' dividing by 100 gives 123.46.
                msg = Int(PosReoArea(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            CheckPageNewComposite()
            Printer.CurrentX = 10
        End If

        Printer.Write("Pos mom & Partial Shear Connection check")

        For n = 1 To NoofSpans
            Printer.FontBold = False
            msg = "OK"
            ' A span fails when the design positive moment exceeds the capacity, which is held in
            ' PosMomCapCCS.
            If PosMomCCS(n) > PosMomCapCCS(n) Then
                Printer.FontBold = True
                msg = "NOT OK"
                OKProgTmp = False
                DesignOK(n) = False
                If NotOKString(n) <> "" Then NotOKString(n) = NotOKString(n) & ", "
                NotOKString(n) = NotOKString(n) & "Pos mom"
            End If

            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)

            Printer.FontBold = False

        Next n
        Printer.Print()

        CheckPageNewComposite()

        Printer.CurrentX = 10

        Printer.Print()

        CheckPageNewComposite()
        Printer.CurrentX = 10

        ' Support rows are shown only for continuous slabs or when the crack-control mesh is at
        ' the top.
        If NoofSpans > 1 Or CrackControlReoPos = "Top" Then
            Application.DoEvents()
            If ThisCancel = True Then Exit Sub


            Printer.FontBold = True
            msg = "Top reinforcement at supports"

            MessageformForm.lblSubMessage.Text = "Generating negative reo requirements ...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

            thisstep = thisstep + 1

            MessageformForm.Refresh()

            Printer.Print(msg)
            Printer.FontBold = False

            CheckPageNewComposite()
            Printer.CurrentX = 10

            Printer.Write("Support number")
            For n = 1 To NoofSpans + 1
                msg = n
                ' Support columns start at 40, one column per support (NoofSpans + 1 of them).
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            CheckPageNewComposite()

            Printer.FontSize = 10
            Printer.CurrentX = 10
            Printer.Write("Span number")
            For n = 1 To NoofSpans
                msg = n
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            CheckPageNewComposite()
            Printer.CurrentX = 10

            If CrackControlReoPos = "Top" Then
                debugmsg = ""
                Printer.Write("Area of top crack control reo (mm2/m)")
                Printer.FontSize = 8
                For n = 1 To NoofSpans
                    If CrackControl = "Strong" Then
                        AsecTopTmp = Int(AsecStr(n) + 1)
                    Else
                        If CrackControl = "Moderate" Then
                            AsecTopTmp = Int(AsecMod(n) + 1)
                        Else
                            If CrackControl = "Minor" Then
                                AsecTopTmp = Int(AsecLt(n) + 1)
                            End If
                        End If
                    End If
                    ' The printed area is taken before the Unrestrained override below, so the
                    ' number follows CrackControl while the mesh name may follow the Minor
                    ' requirement.
                    msg = AsecTopTmp

                    If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                        AsecTopTmp = Int(AsecLt(n) + 1)
                    End If
                    If DesignStandard = "AS" Then
                        If DuctileMesh = "Low" Then
                            If AsecTopTmp > 1112 Then
                                debugmsg = "2RL1218"
                            Else
                                If AsecTopTmp > 709 Then
                                    debugmsg = "RL1218"
                                Else
                                    If AsecTopTmp > 454 Then
                                        debugmsg = "RL1018"
                                    Else
                                        If AsecTopTmp > 354 Then
                                            debugmsg = "RL818"
                                        Else
                                            If AsecTopTmp > 290 Then
                                                debugmsg = "SL102"
                                            Else
                                                If AsecTopTmp > 227 Then
                                                    debugmsg = "SL92"
                                                Else
                                                    If AsecTopTmp > 179 Then
                                                        debugmsg = "SL82"
                                                    Else
                                                        If AsecTopTmp > 141 Then
                                                            debugmsg = "SL72"
                                                        Else
                                                            debugmsg = "SL62"
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            If DuctileMesh = "Normal" Then
                                If AsecTopTmp > 1640 Then
                                    debugmsg = "3ARCN101"
                                Else
                                    If AsecTopTmp > 820 Then
                                        debugmsg = "2ARCN101"
                                    Else
                                        If AsecTopTmp > 545 Then
                                            debugmsg = "ARCN101"
                                        Else
                                            If AsecTopTmp > 410 Then
                                                debugmsg = "ARCN101.5"
                                            Else
                                                If AsecTopTmp <= 410 Then
                                                    debugmsg = "ARCN102"
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                    If ChosenMeshSize = "" And SpanMeshSize(n) = "" Then
                        msg = msg & "(" & debugmsg & ")"
                    Else
                        If ChosenMeshSize <> "" And SpanMeshSize(n) = "" Then
                            debugmsg = ChosenMeshSize
                            msg = msg & "(" & ChosenMeshSize & ")"
                        Else
                            If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                                debugmsg = SpanMeshSize(n)
                                msg = msg & "(" & SpanMeshSize(n) & ")"
                            End If
                        End If

                    End If

                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    ' Overwrites any name stored by the bottom mesh row, so the span blocks show
                    ' the top mesh name when both rows ran.
                    ReoName(n) = debugmsg
                Next n
                Printer.FontSize = CompSumTmp
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
            End If


            ' The label depends on band beam and mesh position; the band beam wording is checked
            ' last, so it wins.
            msg = "Reinforcement bar area (mm2/m)"

            If CrackControlReoPos = "Top" Then msg = "Additional reo bar area at supports (mm2/m)"
            If BandBeam = 1 Then msg = "Reo bar area in slab (mm2/m)"
            If BandBeam = 1 And CrackControlReoPos = "Top" Then msg = "Additional reo bar area at slab supports (mm2/m)"

            Printer.Write(msg)
            ' One value per support. Calculated areas are rounded up by Int(x + 1); supplied bar
            ' areas in NegReoArea are truncated as given.
            For n = 1 To NoofSpans + 1
                If n = 1 Then

                    ' The first support only has span 1's left-end value.
                    If NegReoArea(1) > 0 Then
                        msg = Int(OKTmpLHS(n))
                        n_tmp = 1
                    Else
                        If OKTmpLHS(n) > 0 Then
                            msg = Int(OKTmpLHS(n) + 1)
                        Else
                            msg = Int(OKTmpLHS(n))
                        End If
                    End If


                Else
                    ' The last support only has the right-end value of the last span.
                    If n = NoofSpans + 1 Then
                        If NegReoArea(n) > 0 Then
                            msg = Int(OKTmpRHS(n - 1))
                        Else
                            If OKTmpRHS(n - 1) > 0 Then
                                msg = Int(OKTmpRHS(n - 1) + 1)
                            Else
                                msg = Int(OKTmpRHS(n - 1))
                            End If
                        End If

                    Else
                        ' An interior support shows the larger of the next span's left value and
                        ' the previous span's right value. For example, 310.2 against 295 prints
                        ' Int(311.2) = 311. If both are zero, the first branch prints 0.
                        If NegReoArea(n) > 0 Or (OKTmpLHS(n) = 0 And OKTmpRHS(n - 1) = 0) Then
                            msg = Int(OKTmpLHS(n))
                            If OKTmpRHS(n - 1) > OKTmpLHS(n) Then msg = Int(OKTmpRHS(n))
                            n_tmp = 1
                        Else
                            msg = Int(OKTmpLHS(n) + 1)
                            If OKTmpRHS(n - 1) > OKTmpLHS(n) Then msg = Int(OKTmpRHS(n - 1) + 1)
                        End If
                    End If


                End If

                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.CurrentX = 10

            ' The band beam row follows the same end and interior rules, using the band beam
            ' arrays.
            If BandBeam = 1 Then

                msg = "Reo area across band beam(mm2/m)"
                If CrackControlReoPos = "Top" Then msg = "Additional reo area across band beam(mm2/m)"

                Printer.Write(msg)
                For n = 1 To NoofSpans + 1
                    If n = 1 Then

                        If NegReoArea(1) > 0 Then
                            msg = Int(OKTmpBandBeamLHS(n))
                        Else
                            If OKTmpBandBeamLHS(n) > 0 Then
                                msg = Int(OKTmpBandBeamLHS(n) + 1)
                            Else
                                msg = Int(OKTmpBandBeamLHS(n))
                            End If
                        End If
                    Else
                        If n = NoofSpans + 1 Then
                            If NegReoArea(n) > 0 Then
                                msg = Int(OKTmpBandBeamRHS(n - 1))
                            Else
                                If OKTmpBandBeamRHS(n - 1) > 0 Then
                                    msg = Int(OKTmpBandBeamRHS(n - 1) + 1)
                                Else
                                    msg = Int(OKTmpBandBeamRHS(n - 1))
                                End If
                            End If
                        Else
                            If NegReoArea(n) > 0 Or (OKTmpBandBeamLHS(n) = 0 And OKTmpBandBeamRHS(n - 1) = 0) Then
                                msg = Int(OKTmpBandBeamLHS(n))
                                If OKTmpBandBeamRHS(n - 1) > OKTmpBandBeamLHS(n) Then msg = Int(OKTmpBandBeamRHS(n))
                            Else
                                msg = Int(OKTmpBandBeamLHS(n) + 1)
                                If OKTmpBandBeamRHS(n - 1) > OKTmpBandBeamLHS(n) Then msg = Int(OKTmpBandBeamRHS(n - 1) + 1)
                            End If
                        End If


                    End If

                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)

                Next n
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
            End If
        End If

        ' Change here Sept 2009 to add midspan reinforcement requirements

        Dim ReoAtMidspan, ReqdAtMidspan As Boolean

        ' ReqdAtMidspan is set if any span has a midspan top area. ReoAtMidspan is set if any span
        ' has supplied bars at either support.
        ReoAtMidspan = False : ReqdAtMidspan = False

        For n = 1 To NoofSpans
            If OKTmpMidspanTmp(n) > 0 Then ReqdAtMidspan = True
            If NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0 Then ReoAtMidspan = True
        Next n

        If ReqdAtMidspan = True Then

            msg = "Top reo req'd at midspan (mm2/m)"

            If CrackControlReoPos = "Top" Then msg = "Additional top reo req'd at midspan (mm2/m)"

            ' The first span whose supplied bars reach across the span decides the label for the
            ' whole row. The wording changes to "prov'd", or to "Add'l" when that span also has
            ' top mesh.
            For n = 1 To NoofSpans
                If (NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0) And NegReoEffRHS(n) + NegReoEffLHS(n + 1) >= SpanLength(n) Then
                    If OKTmpMidspanTmp(n) > 0 Then

                        msg = "Top reo prov'd at midspan (mm2/m)"

                        If ASecNeg(n) > 0 Then
                            msg = "Add'l top reo prov'd at midspan (mm2/m)"
                        End If

                        Exit For
                    End If
                End If
            Next n
            Printer.Write(msg)
            For n = 1 To NoofSpans

                ' A zero value prints as "-". Other values are rounded up, except when the span's
                ' supplied bars reach across it, where the value is truncated.
                If OKTmpMidspanTmp(n) = 0 Then
                    msg = "-"
                Else
                    msg = Int(OKTmpMidspanTmp(n) + 1)
                End If

                If (NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0) And NegReoEffRHS(n) + NegReoEffLHS(n + 1) >= SpanLength(n) Then
                    If OKTmpMidspanTmp(n) > 0 Then

                        msg = Int(OKTmpMidspanTmp(n))

                    End If
                End If

                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

            Next n

            Printer.Print()

            CheckPageNewComposite()

            Printer.CurrentX = 10
        End If

        Dim MaxNegRHSTmp As String
        Dim MaxNegMomTmp As Double

        'End change here

        Dim OKNegMom(NoofSpans + 1) As String

        ' End supports are always marked OK. At an interior support n, only supplied bars are
        ' checked, against both adjacent spans.
        For n = 1 To NoofSpans + 1
            If n = 1 Or n = NoofSpans + 1 Then
                OKNegMom(n) = "OK"
            Else
                If MomRedist = 1 Then

                    ' The left-end design moment is negated before comparison, while the right-end
                    ' value further down is used as stored. The redistributed values replace the
                    ' plain ones when MomRedist is 1.
                    MaxNegMomTmp = -MaxSlabDesNegMomRedistLHS(n)
                Else

                    MaxNegMomTmp = -MaxSlabDesNegMomLHS(n)
                End If

                ' A failure against MNegLHS(n) is booked to span n, the span whose left end this
                ' support is.
                If NegReoArea(n) > 0 Then
                    MaxNegRHSTmp = MNegLHS(n)
                    If MaxNegMomTmp <= MNegLHS(n) Then
                        OKNegMom(n) = "OK"
                    Else
                        OKNegMom(n) = "NOT OK"
                        DesignOK(n) = False
                        If NotOKString(n) <> "" Then NotOKString(n) = NotOKString(n) & ", "
                        NotOKString(n) = NotOKString(n) & "Neg mom LHS"
                    End If
                Else
                    OKNegMom(n) = "OK"
                End If

                If MomRedist = 1 Then

                    ' Design moment from the right end of span n − 1, compared with MNegRHS(n −
                    ' 1). A failure is booked to span n − 1.
                    MaxNegMomTmp = MaxSlabDesNegMomRedistRHS(n - 1)
                Else

                    MaxNegMomTmp = MaxSlabDesNegMomRHS(n - 1)
                End If


                If NegReoArea(n) > 0 Then
                    MaxNegRHSTmp = MNegRHS(n - 1)
                    If MaxNegMomTmp <= MNegRHS(n - 1) Then
                        If OKNegMom(n) = "" Then OKNegMom(n) = "OK"
                    Else
                        OKNegMom(n) = "NOT OK"
                        DesignOK(n - 1) = False
                        If NotOKString(n - 1) <> "" Then NotOKString(n - 1) = NotOKString(n - 1) & ", "
                        NotOKString(n - 1) = NotOKString(n - 1) & "Neg mom RHS"
                    End If
                Else
                    OKNegMom(n) = "OK"
                End If


            End If
        Next n

        Dim OKNegMomMidSpan(NoofSpans) As String

        ' Checks midspan top reo only when some span needs it or this span has a midspan
        ' requirement, and only if bars were supplied at some support.
        For n = 1 To NoofSpans
            If ReqdAtMidspan = True Or AstNegMidspan(n) > 0 Then
                If ReoAtMidspan = True Then
                    OKTmpProgTmp = 0
                    If ASecNeg(n) > 0 Then
                        ' Takes the larger of the two end mesh equivalents: right-end factors with
                        ' the strength of support n + 1, and left-end factors with the strength of
                        ' support n.
                        If NegReoStrength(n + 1) > 0 Then OKTmpProgTmp = PhiNegReoAsecRHS(n) / PhiNegReoRHS(n) * ASecNeg(n) * 500 / NegReoStrength(n + 1)
                        If NegReoStrength(n) > 0 Then
                            If OKTmpProgTmp < PhiNegReoAsecLHS(n) / PhiNegReoLHS(n) * ASecNeg(n) * 500 / NegReoStrength(n) Then OKTmpProgTmp = PhiNegReoAsecLHS(n) / PhiNegReoLHS(n) * ASecNeg(n) * 500 / NegReoStrength(n)
                        End If
                    End If

                    ' Passes when the requirement less the mesh equivalent does not exceed the
                    ' provision. For example, 400 − 160 = 240 against 250 passes.
                    If AstNegMidspan(n) - OKTmpProgTmp <= OKTmpMidspanTmp(n) Then
                        OKNegMomMidSpan(n) = "OK"
                    Else
                        OKNegMomMidSpan(n) = "NOT OK"
                        DesignOK(n) = False
                        If NotOKString(n) = "" Then
                            NotOKString(n) = NotOKString(n) & "Neg mom midspan"
                        Else
                            NotOKString(n) = NotOKString(n) & ", Neg mom midspan"
                        End If

                    End If
                Else
                    OKNegMomMidSpan(n) = "OK"
                End If
            Else
                OKNegMomMidSpan(n) = "OK"
            End If
        Next n

        Printer.Write("Design OK/NOT OK")

        For n = 1 To NoofSpans
            ' The row combines the negative moment results at both supports of the span with its
            ' midspan result.
            If OKNegMom(n) = "OK" And OKNegMom(n + 1) = "OK" And OKNegMomMidSpan(n) = "OK" Then
                msg = "OK"
            Else
                msg = "NOT OK"
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        If FlexCrackControl = 1 Then
            Printer.CurrentX = 10
            Application.DoEvents()
            If ThisCancel = True Then Exit Sub

            msg = "Minimum bar size and maximum spacing for flexural crack control"

            MessageformForm.lblSubMessage.Text = "Generating flexural crack control requirements ...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

            thisstep = thisstep + 1

            MessageformForm.Refresh()

            Printer.Write(msg)
            Printer.Print()

            CheckPageNewComposite()
            Printer.CurrentX = 10
            msg = "Reo bar size and spacing in slab"
            Printer.Write(msg)
            ' One entry per support: support i takes the next span's left-end bar unless the
            ' previous span's right-end bar is heavier.
            For i = 1 To NoofSpans
                If FlexBarDiaLHS(i) > 0 Then
                    ' Spacing is rounded down to a multiple of 5. For example, 173 / 5 = 34.6, Int
                    ' gives 34, × 5 gives 170, so the text is "12@170".
                    msg = Int(FlexBarDiaLHS(i)) & "@" & Int((FlexBarSpacingLHS(i) / 5)) * 5
                Else
                    msg = "N/A"
                End If
                If i > 1 Then
                    If FlexBarDiaRHS(i - 1) > 0 Then
                        If FlexBarDiaLHS(i) > 0 Then
                            ' Diameter squared × 1000 / spacing is proportional to bar area per
                            ' metre. The lighter left-end bar is replaced by the previous span's
                            ' right-end bar.
                            If ((FlexBarDiaLHS(i) ^ 2 * 1000) / FlexBarSpacingLHS(i)) < ((FlexBarDiaRHS(i - 1) ^ 2 * 1000) / FlexBarSpacingRHS(i - 1)) Then

                                msg = Int(FlexBarDiaRHS(i - 1)) & "@" & Int((FlexBarSpacingRHS(i - 1) / 5)) * 5
                            End If
                        Else
                            msg = Int(FlexBarDiaRHS(i - 1)) & "@" & Int((FlexBarSpacingRHS(i - 1) / 5)) * 5
                        End If
                    End If
                End If

                Printer.CurrentX = 40 + (i - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                ' Stored for the span blocks; slot i + 1 below holds the last support.
                FlexBarSpacingTmp(i) = msg
                If i = NoofSpans Then
                    If FlexBarDiaRHS(i) > 0 Then
                        msg = Int(FlexBarDiaRHS(i)) & "@" & Int((FlexBarSpacingRHS(i) / 5)) * 5
                    Else
                        msg = "N/A"
                    End If
                    ' The last support takes the right-end bar of the last span, in the column
                    ' after it.
                    Printer.CurrentX = 40 + (i) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    FlexBarSpacingTmp(i + 1) = msg
                End If
            Next i
            Printer.Print()
            CheckPageNewComposite()
            ' Change here Sept 2009 to include band beam reo requirements in composite output
            If BandBeam = 1 Then
                ' Band beam bars use the same selection rule, but their text is printed only and
                ' not kept for the span blocks.
                Printer.CurrentX = 10
                msg = "Reo bar size and spacing in band beam"
                Printer.Write(msg)
                For i = 1 To NoofSpans
                    If FlexBarDiaBandBeamLHS(i) > 0 Then
                        msg = Int(FlexBarDiaBandBeamLHS(i)) & "@" & Int((FlexBarSpacingBandBeamLHS(i) / 5)) * 5
                    Else
                        msg = "N/A"
                    End If
                    If i > 1 Then
                        If FlexBarDiaBandBeamRHS(i - 1) > 0 Then
                            If FlexBarDiaBandBeamLHS(i) > 0 Then
                                If ((FlexBarDiaBandBeamLHS(i) ^ 2 * 1000) / FlexBarSpacingBandBeamLHS(i)) < ((FlexBarDiaBandBeamRHS(i - 1) ^ 2 * 1000) / FlexBarSpacingBandBeamRHS(i - 1)) Then
                                    msg = Int(FlexBarDiaBandBeamRHS(i - 1)) & "@" & Int((FlexBarSpacingBandBeamRHS(i - 1) / 5)) * 5
                                End If
                            Else
                                msg = Int(FlexBarDiaBandBeamRHS(i - 1)) & "@" & Int((FlexBarSpacingBandBeamRHS(i - 1) / 5)) * 5
                            End If
                        End If
                    End If
                    Printer.CurrentX = 40 + (i - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    If i = NoofSpans Then
                        If FlexBarDiaBandBeamRHS(i) > 0 Then
                            msg = Int(FlexBarDiaBandBeamRHS(i)) & "@" & Int((FlexBarSpacingBandBeamRHS(i) / 5)) * 5
                        Else
                            msg = "N/A"
                        End If
                        Printer.CurrentX = 40 + (i) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Next i
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
            End If
        End If

        Printer.Print()
        CheckPageNewComposite()


        Printer.CurrentX = 10
        Printer.FontBold = True
        msg = "Check for Shear"
        Printer.Write(msg)
        Printer.Print()
        CheckPageNewComposite()

        Printer.CurrentX = 10
        msg = "Vertical Shear"
        Printer.Write(msg)
        Printer.Print()
        CheckPageNewComposite()
        Printer.CurrentX = 10

        Printer.FontBold = False

        msg = "Vertical shear check"

        Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        Dim MaxSlabDesShearLHSTmp As Single, MaxSlabDesShearRHSTmp As Single
        MessageformForm.lblSubMessage.Text = "Generating vertical shear results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

        thisstep = thisstep + 1

        MessageformForm.Refresh()
        Printer.Write(msg)

        ' The vertical shear values, punching shear, serviceability and fire sections are all
        ' inside this branch. For any other DesignStandard only the shear label is printed before
        ' the reinforcement summary.
        If DesignStandard = "AS" Then

            ' Loops over supports. Support 1 uses span 1's left end and the last support the last
            ' span's right end. An interior support checks both ends that meet there.
            For i = 1 To (NoofSpans + 1)
                If i = 1 Then
                    MaxSlabDesShearLHSTmp = MaxSlabDesShearLHS(i)
                    If MomRedist = 1 Then
                        MaxSlabDesShearLHSTmp = MaxSlabDesShearRedistLHS(i)
                    End If
                    If VucLHS(i) >= MaxSlabDesShearLHSTmp Then
                        msg = "OK"
                        Printer.FontBold = False
                    Else

                        msg = "NOT OK"
                        Printer.FontBold = True
                        OKProgTmp = False
                        DesignOK(i) = False
                        If NotOKString(i) <> "" Then NotOKString(i) = NotOKString(i) & ", "
                        NotOKString(i) = NotOKString(i) & "Shear LHS"
                    End If
                    If BandBeam = 1 Then
                        ' For band beams "(?)" is appended to the shear result.
                        msg = msg & "(?)" ' changes here for shear for band-beam
                    End If
                    Printer.CurrentX = 40 + (i - 1) * 5 - Printer.TextWidth(msg) / 2
                Else
                    If i = NoofSpans + 1 Then
                        MaxSlabDesShearRHSTmp = MaxSlabDesShearRHS(i - 1)
                        If MomRedist = 1 Then
                            MaxSlabDesShearRHSTmp = MaxSlabDesShearRedistRHS(i - 1)
                        End If

                        If VucRHS(i - 1) >= MaxSlabDesShearRHSTmp Then
                            msg = "OK"
                            Printer.FontBold = False
                        Else

                            msg = "NOT OK"
                            Printer.FontBold = True
                            OKProgTmp = False
                            ' A failure at the last support is booked to the last span.
                            DesignOK(NoofSpans) = False
                            If NotOKString(NoofSpans) <> "" Then NotOKString(NoofSpans) = NotOKString(NoofSpans) & ", "
                            NotOKString(NoofSpans) = NotOKString(NoofSpans) & "Shear RHS"
                        End If
                        If BandBeam = 1 Then
                            msg = msg & "(?)" ' changes here for shear for band-beam
                        End If
                        Printer.CurrentX = 40 + (i - 1) * 5 - Printer.TextWidth(msg) / 2
                    Else
                        MaxSlabDesShearLHSTmp = MaxSlabDesShearLHS(i)
                        If MomRedist = 1 Then
                            MaxSlabDesShearLHSTmp = MaxSlabDesShearRedistLHS(i)
                        End If
                        If VucLHS(i) >= MaxSlabDesShearLHSTmp Then
                            msg = "OK"
                            Printer.FontBold = False
                        Else
                            msg = "NOT OK"
                            Printer.FontBold = True
                            OKProgTmp = False
                            DesignOK(i) = False
                            If NotOKString(i) <> "" Then NotOKString(i) = NotOKString(i) & ", "
                            NotOKString(i) = NotOKString(i) & "Shear LHS"
                        End If

                        ' The interior support's text comes from the left-end check and is
                        ' replaced by "NOT OK" if the right-end check fails. That failure is
                        ' booked to span i − 1.
                        MaxSlabDesShearRHSTmp = MaxSlabDesShearRHS(i - 1)
                        If MomRedist = 1 Then
                            MaxSlabDesShearRHSTmp = MaxSlabDesShearRedistRHS(i - 1)
                        End If
                        If VucRHS(i - 1) >= MaxSlabDesShearRHSTmp Then
                            If msg = "" Then msg = "OK"
                            Printer.FontBold = False
                        Else
                            msg = "NOT OK"
                            Printer.FontBold = True
                            OKProgTmp = False
                            DesignOK(i - 1) = False
                            If NotOKString(i - 1) <> "" Then NotOKString(i - 1) = NotOKString(i - 1) & ", "
                            NotOKString(i - 1) = NotOKString(i - 1) & "Shear RHS"
                        End If

                        Printer.CurrentX = 40 + (i - 1) * 5 - Printer.TextWidth(msg) / 2
                    End If
                End If
                Printer.Write(msg)
                Printer.FontBold = False
            Next i

            If NoofPointloads > 0 Then

                ' Wheel loads take two result columns, so the column count is the number of loads
                ' plus the number of wheel loads.
                Qmax = NoofPointloads
                For m = 1 To NoofPointloads
                    If Wheel(m) = True Then
                        Qmax = Qmax + 1
                    End If
                Next m

                Printer.FontBold = True
                Printer.Print()
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10

                Application.DoEvents()
                If ThisCancel = True Then Exit Sub

                msg = "Punching Shear"
                MessageformForm.lblSubMessage.Text = "Generating punching shear results...."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

                thisstep = thisstep + 1

                MessageformForm.Refresh()
                Printer.Write(msg)
                Printer.FontBold = False
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                msg = "Point load no."
                Printer.Write(msg)
                For m = 1 To Qmax
                    msg = m
                    Printer.CurrentX = 40 + (m - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next m
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                msg = "Secondary reo req'd within slab width (mm2/m)"
                Printer.Write(msg)
                For m = 1 To Qmax
                    ' SecReoPtLd may hold the text "Reqd"; otherwise its value is printed rounded
                    ' to two decimals.
                    If SecReoPtLd(m) = "Reqd" Then
                        msg = SecReoPtLd(m)
                    Else
                        msg = Int(SecReoPtLd(m) * 100 + 0.5) / 100
                    End If
                    Printer.CurrentX = 40 + (m - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next m
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                msg = "Ductility class of secondary reo req'd"
                Printer.Write(msg)
                For m = 1 To Qmax
                    ' The ductility class shown is "Normal" for every column.
                    msg = "Normal"
                    Printer.CurrentX = 40 + (m - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next m
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                msg = "Design OK/NOT OK"
                Printer.Write(msg)
                For m = 1 To Qmax
                    msg = "OK"
                    PunchShearOK(m) = "OK"
                    Printer.FontBold = False
                    ' A column fails when VuPunchShear is below MaxPunchShear. The result is kept
                    ' in PunchShearOK.
                    If VuPunchShear(m) < MaxPunchShear(m) Then
                        msg = "NOT OK"
                        Printer.FontBold = True
                        PunchShearOK(m) = "NOT OK"
                    End If
                    Printer.CurrentX = 40 + (m - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                Next m

            End If

            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.CurrentX = 10

            Printer.FontBold = True
            msg = "SERVICEABILITY LIMIT STATE"

            Application.DoEvents()
            If ThisCancel = True Then Exit Sub

            MessageformForm.lblSubMessage.Text = "Generating deflection and slip results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

            thisstep = thisstep + 1

            MessageformForm.Refresh()

            Printer.Write(msg)

            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()

            Printer.CurrentX = 10
            msg = "Long term deflection"
            Printer.Write(msg)
            Printer.Print()
            CheckPageNewComposite()
            Printer.CurrentX = 10
            Printer.FontBold = False
            msg = "Deflection OK?"
            Printer.Write(msg)

            For n = 1 To NoofSpans

                ' Both extreme deflections must stay below span / limit. For example, 4000 / 250 =
                ' 16, so deflections of −12 and 3 pass, and 17 fails.
                If SpanLength(n) / SlabDefLimit(n) > Math.Abs(MinSlabDef(n)) And SpanLength(n) / SlabDefLimit(n) > Math.Abs(MaxSlabDef(n)) Then
                    msg = "OK"
                    Printer.FontBold = False
                Else
                    msg = "NOT OK"
                    Printer.FontBold = True
                    DesignOK(n) = False
                    If NotOKString(n) <> "" Then NotOKString(n) = NotOKString(n) & ", "
                    NotOKString(n) = NotOKString(n) & "Deflection"
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)


                Printer.FontBold = False

            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.CurrentX = 10
            Printer.FontBold = True
            msg = "Deck slip under service conditions"
            Printer.Write(msg)
            Printer.Print()
            CheckPageNewComposite()
            Printer.CurrentX = 10
            Printer.FontBold = False
            msg = "Slip OK?"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                ' Passes when the service positive moment, PosMomDefCCS, does not exceed
                ' PosMomDefCapCCS.
                If PosMomDefCCS(n) <= PosMomDefCapCCS(n) Then
                    msg = "OK"
                    Printer.FontBold = False
                Else

                    msg = "NOT OK"
                    Printer.FontBold = True
                    DesignOK(n) = False
                    If NotOKString(n) <> "" Then NotOKString(n) = NotOKString(n) & ", "
                    NotOKString(n) = NotOKString(n) & "Deck slip"
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

                Printer.FontBold = False
            Next n

            ' The mesh check runs only when a mesh was picked, either globally or for span 1.
            If ChosenMeshSize <> "" Or SpanMeshSize(1) <> "" Then
                Printer.Print()
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                Printer.FontBold = True
                msg = "Crack control for shrinkage and temperature effects "
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                Printer.FontBold = False
                msg = "Mesh size OK?"
                Printer.Write(msg)

                For n = 1 To NoofSpans
                    ' Recomputes the module-level requirement arrays from slab depth, so later
                    ' readers see these values. For example, depth 125 gives 70 mm, hence 122.5,
                    ' 245 and 420.
                    AsecLt(n) = 1750 * (SlabDepth(n) - 55) / 1000
                    AsecMod(n) = 3500 * (SlabDepth(n) - 55) / 1000
                    AsecStr(n) = 6000 * (SlabDepth(n) - 55) / 1000

                    ' Despite its name, ShBarSpacing holds the required mesh area for the chosen
                    ' CrackControl level.
                    If CrackControl = "Minor" Then ShBarSpacing = AsecLt(n)
                    If CrackControl = "Moderate" Then ShBarSpacing = AsecMod(n)
                    If CrackControl = "Strong" Then ShBarSpacing = AsecStr(n)
                    ' Per-span mesh names set the primary and secondary areas. When a global
                    ' ChosenMeshSize is set, the areas already held in ChosenMeshAreaPrim and
                    ' ChosenMeshAreaSec are used unchanged. A name not in the list leaves the
                    ' previous span's areas in place.
                    If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then
                        If SpanMeshSize(n) = "SL62" Then
                            ChosenMeshAreaPrim = 141 : ChosenMeshAreaSec = 141
                        End If
                        If SpanMeshSize(n) = "SL72" Then
                            ChosenMeshAreaPrim = 179 : ChosenMeshAreaSec = 179
                        End If
                        If SpanMeshSize(n) = "SL82" Then
                            ChosenMeshAreaPrim = 227 : ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "SL92" Then
                            ChosenMeshAreaPrim = 290 : ChosenMeshAreaSec = 290
                        End If
                        If SpanMeshSize(n) = "SL102" Then
                            ChosenMeshAreaPrim = 354 : ChosenMeshAreaSec = 354
                        End If
                        If SpanMeshSize(n) = "RL718" Then
                            ChosenMeshAreaPrim = 358 : ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL818" Then
                            ChosenMeshAreaPrim = 454 : ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL918" Then
                            ChosenMeshAreaPrim = 581 : ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1018" Then
                            ChosenMeshAreaPrim = 709 : ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1118" Then
                            ChosenMeshAreaPrim = 899 : ChosenMeshAreaSec = 227
                        End If
                        If SpanMeshSize(n) = "RL1218" Then
                            ChosenMeshAreaPrim = 1112 : ChosenMeshAreaSec = 227
                        End If

                        If SpanMeshSize(n) = "2 of RL1218" Then
                            ChosenMeshAreaPrim = 2224 : ChosenMeshAreaSec = 454
                        End If

                        If SpanMeshSize(n) = "ARCN102" Then
                            ChosenMeshAreaPrim = 410 : ChosenMeshAreaSec = 410
                        End If

                        If SpanMeshSize(n) = "ARCN101.5" Then
                            ChosenMeshAreaPrim = 545 : ChosenMeshAreaSec = 545
                        End If

                        If SpanMeshSize(n) = "ARCN101" Then
                            ChosenMeshAreaPrim = 820 : ChosenMeshAreaSec = 820
                        End If

                        If SpanMeshSize(n) = "2 of ARCN101" Then
                            ChosenMeshAreaPrim = 1640 : ChosenMeshAreaSec = 1640
                        End If

                        If SpanMeshSize(n) = "3 of ARCN101" Then
                            ChosenMeshAreaPrim = 2460 : ChosenMeshAreaSec = 2460
                        End If
                    End If
                    ' Only the secondary area is compared with the requirement.
                    If ChosenMeshAreaSec >= ShBarSpacing Then
                        msg = "OK"
                        Printer.FontBold = False
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                        DesignOK(n) = False
                        If NotOKString(n) <> "" Then NotOKString(n) = NotOKString(n) & ", "
                        NotOKString(n) = NotOKString(n) & "Crack control mesh"
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)


                    Printer.FontBold = False

                Next n

            End If

            If FireResPeriod > 0 Then

                Application.DoEvents()
                If ThisCancel = True Then Exit Sub

                MessageformForm.lblSubMessage.Text = "Generating fire design results...."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

                thisstep = thisstep + 1

                MessageformForm.Refresh()

                debugmsg = ""


                Printer.Print()
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                Printer.FontBold = True
                msg = "FIRE LIMIT STATE"
                Printer.Write(msg)
                Printer.Print()
                Printer.Print()
                Printer.FontBold = False
                CheckPageNewComposite()
                Printer.CurrentX = 10

                Dim ShowPosReo As Int16
                ShowPosReo = 0
                ' ShowPosReo is set when any span has Normal ductility added bottom bars. Together
                ' with span 1's mesh under AS, it decides whether the contributing row is printed.
                For n = 1 To NoofSpans
                    If PosReoArea(n) > 0 And PosReoDuctility(n) = "Normal" Then
                        ShowPosReo = 1
                    End If
                Next n

                If ShowPosReo > 0 Or (DesignStandard = "AS" And ASecPos(1) > 0 And DuctileMesh = "Normal") Then

                    Printer.Write("Pos reo in span contributing to fire design (mm2/m)")
                    For n = 1 To NoofSpans

                        If PosReoDuctility(n) = "Normal" Then
                            msg = PosReoArea(n)
                        Else
                            msg = 0

                        End If
                        ' Under AS the mesh area is added unless it is Low ductility. The cell is
                        ' blanked further down when neither the bars nor the mesh contribute.
                        If DesignStandard = "AS" And DuctileMesh <> "Low" Then msg = CDbl(msg) + ASecPos(n)
                        ' A nonzero total is rounded up to a whole number.
                        If msg <> "0" Then
                            msg = Int(msg + 1) / 1
                        End If
                        ' The cell is blank when neither the bars nor the mesh add to fire
                        ' resistance.
                        If (PosReoArea(n) = 0 Or PosReoDuctility(n) = "Low") And (ASecPos(n) = 0 Or (DesignStandard = "AS" And DuctileMesh = "Low" And ASecPos(n) > 0)) Then
                            msg = ""

                        End If

                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)

                    Next n
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.CurrentX = 10
                End If

                ' The label wording depends on whether bottom reo already contributes. Without the
                ' deck the values come from SaveAstPosFire; otherwise from AstPosFire.
                If DeckIncluded = 0 Then

                    If ShowPosReo = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        Printer.Write("Bottom reo req'd in span (mm2/m)")
                    Else
                        Printer.Write("Additional bottom reo req'd in span (mm2/m)")
                    End If


                    For n = 1 To NoofSpans
                        msg = SaveAstPosFire(n)
                        If SaveAstPosFire(n) = 0 Then
                            msg = "0"
                        Else
                            ' Rounded up to a whole number; a zero value prints as "0".
                            msg = Int(msg + 1) / 1
                        End If
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next n
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.CurrentX = 10
                Else
                    ' debugmsg is set only for the listed FireResPeriod and BMT pairs. Any other
                    ' period gives 0, and a BMT not listed leaves the previous value.
                    If FireResPeriod = 60 Then
                        If BMT = 0.75 Then debugmsg = 266
                        If BMT = 0.9 Then debugmsg = 319
                        If BMT = 1 Then debugmsg = 354
                    Else
                        If FireResPeriod = 90 Then
                            If BMT = 0.75 Then debugmsg = 179
                            If BMT = 0.9 Then debugmsg = 215
                            If BMT = 1 Then debugmsg = 239
                        Else
                            If FireResPeriod = 120 Then
                                If BMT = 0.75 Then debugmsg = 183
                                If BMT = 0.9 Then debugmsg = 220
                                If BMT = 1 Then debugmsg = 244
                            Else
                                debugmsg = 0
                            End If
                        End If
                    End If
                    If ShowPosReo = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        Printer.Write("Additional bottom reo req'd in span (mm2/m)")
                    Else
                        Printer.Write("Addnl bottom reo req'd after deck contribtn (mm2/m)")
                    End If
                    For n = 1 To NoofSpans
                        msg = AstPosFire(n)
                        If AstPosFire(n) = 0 Then
                            msg = "0"
                        Else
                            msg = Int(msg * 1 + 1) / 1
                        End If
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next n
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.CurrentX = 10
                End If
                ' ShowPosReo is reused to flag whether any span has fire reo provided in FERArea.
                ShowPosReo = 0
                For n = 1 To NoofSpans
                    If FERArea(n) > 0 Then

                        ShowPosReo = 1
                    End If
                Next n

                If ShowPosReo = 1 Then
                    Printer.Write("Fire reo provided in span (mm2/m)")
                    For n = 1 To NoofSpans
                        msg = FERArea(n)

                        ' Rounded to the nearest whole number.
                        msg = Int(msg * 1 + 0.5) / 1

                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next n
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.CurrentX = 10

                    Printer.Write("Design OK?")
                    For n = 1 To NoofSpans
                        msg = "OK"
                        Printer.FontBold = False
                        ' The span fails when the fire reo provided is less than AstPosFire.
                        If FERArea(n) < AstPosFire(n) Then
                            msg = "NOT OK"
                            Printer.FontBold = True
                            DesignOK(n) = False
                            If NotOKString(n) <> "" Then NotOKString(n) = NotOKString(n) & ", "
                            NotOKString(n) = NotOKString(n) & "Fire reo"
                        End If
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        Printer.FontBold = False
                    Next n
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.CurrentX = 10
                End If

            End If

        End If

        Printer.Print()
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ' Draws a horizontal rule from x = 5 to 95 at the current print line.
        Printer.Line(5, Printer.CurrentY, 95, Printer.CurrentY, -1, False, False)

        Printer.Print()
        CheckPageNewComposite()

        Printer.Print()

        Printer.Print()
        CheckPageNewComposite()

        Printer.FontBold = True
        Printer.Write("REINFORCEMENT SUMMARY")
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        Printer.FontUnderline = True
        Printer.FontBold = True
        ' Column headings sit at 45, 65 and 85. A single span shows only the midspan heading.
        If NoofSpans > 1 Then
            msg = "LHS"
            Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
            Printer.Write("LHS")
            msg = "Midspan"
            Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
            Printer.Write("Midspan")
            msg = "RHS"
            Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
            Printer.Write("RHS")
        Else
            If NoofSpans = 1 Then
                msg = "Midspan"
                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write("Midspan")
            End If
        End If
        Printer.FontUnderline = False
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        ' SpanSumCumLength holds the distance from the first support to the start of the current
        ' span.
        SpanSumCumLength = 0
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        MessageformForm.lblSubMessage.Text = "Generating reo summary for spans ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

        thisstep = thisstep + 1

        MessageformForm.Refresh()
        ' Change on line below Sept 2009 to add internal span checks

        For n = 1 To NoofSpans


            ' For spans of 3000 and 4000, span 2 runs from 3000 to 7000; SumTmp is its end.
            If n > 1 Then SpanSumCumLength = SpanSumCumLength + SpanLength(n - 1)
            SumTmp = SpanSumCumLength + SpanLength(n)

            ' SpanSummary is a module-level flag, True while a span block is printing.
            SpanSummary = True

            Printer.FontUnderline = True
            Printer.Write("Span " & n)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()

            msg = "Top Reo required for flexure"
            ' The wording changes to "provided" when any span has supplied support bars.
            If ReoAtMidspan = True Then msg = "Top Reo provided for flexure"
            If BandBeam = 1 Then msg = msg & " - slab"
            Printer.Write(msg)

            ' A calculated area is rounded up; a supplied area is shown truncated. The bar grade
            ' and class of support n follow it.
            If OKTmpLHS(n) > 0 Then
                msg = Int(OKTmpLHS(n) + 1) & "mm2/m"
                If NegReoArea(n) > 0 Then
                    msg = Int(OKTmpLHS(n)) & "mm2/m"
                End If
                msg = msg & " " & NegReoStrength(n) & "MPa "
                If NegReoDuctility(n) = "Normal" Then msg = msg & "Class N"
                If NegReoDuctility(n) = "Low" Then msg = msg & "Class L"
            Else
                msg = "-"
            End If
            Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)

            ' The midspan value is rounded up unless it is zero or the span's supplied bars reach
            ' across the span, in which case it is truncated.
            If AstNegMidspan(n) > 0 Then
                msg = Int(OKTmpMidspanTmp(n) + 1) & "mm2/m"
                If OKTmpMidspanTmp(n) = 0 Then
                    msg = Int(OKTmpMidspanTmp(n)) & "mm2/m"
                End If
                If OKTmpMidspanTmp(n) > 0 Then
                    If (NegReoArea(n) > 0 Or NegReoArea(n + 1) > 0) And NegReoEffRHS(n) + NegReoEffLHS(n + 1) >= SpanLength(n) Then
                        msg = Int(OKTmpMidspanTmp(n)) & "mm2/m"
                    End If


                    ' The grade shown is the one of the support with the greater NegReoCentre.
                    If NegReoCentre(n + 1) > NegReoCentre(n) Then
                        msg = msg & " " & NegReoStrength(n + 1) & "MPa "
                        If NegReoDuctility(n + 1) = "Normal" Then msg = msg & "Class N"
                        If NegReoDuctility(n + 1) = "Low" Then msg = msg & "Class L"
                    Else
                        msg = msg & " " & NegReoStrength(n) & "MPa "
                        If NegReoDuctility(n) = "Normal" Then msg = msg & "Class N"
                        If NegReoDuctility(n) = "Low" Then msg = msg & "Class L"
                    End If
                End If
            Else
                msg = "-"
            End If
            Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)

            ' The right end uses support n + 1 for the grade and the "supplied bars" test.
            If OKTmpRHS(n) > 0 Then
                msg = Int(OKTmpRHS(n) + 1) & "mm2/m"
                If NegReoArea(n + 1) > 0 Then
                    msg = Int(OKTmpRHS(n)) & "mm2/m"
                End If
                msg = msg & " " & NegReoStrength(n + 1) & "MPa "
                If NegReoDuctility(n + 1) = "Normal" Then msg = msg & "Class N"
                If NegReoDuctility(n + 1) = "Low" Then msg = msg & "Class L"
            Else
                msg = "-"
            End If
            Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)


            Printer.Print()
            CheckPageNewComposite()

            If BandBeam = 1 Then
                msg = "Top Reo req'd for flexure - across band beam"
                If ReoAtMidspan = True Then msg = "Top Reo prov'd for flexure - across band beam"
                Printer.Write(msg)
                If OKTmpBandBeamLHS(n) > 0 Then
                    msg = Int(OKTmpBandBeamLHS(n) + 1) & "mm2/m"
                    If NegReoArea(n) > 0 Then
                        msg = Int(OKTmpBandBeamLHS(n)) & "mm2/m"
                    End If
                    msg = msg & " " & NegReoStrength(n) & "MPa "
                    If NegReoDuctility(n) = "Normal" Then msg = msg & "Class N"
                    If NegReoDuctility(n) = "Low" Then msg = msg & "Class L"
                Else
                    msg = "-"
                End If
                Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

                If OKTmpBandBeamRHS(n) > 0 Then
                    msg = Int(OKTmpBandBeamRHS(n) + 1) & "mm2/m"
                    If NegReoArea(n + 1) > 0 Then
                        msg = Int(OKTmpBandBeamRHS(n)) & "mm2/m"
                    End If
                    msg = msg & " " & NegReoStrength(n + 1) & "MPa "
                    If NegReoDuctility(n + 1) = "Normal" Then msg = msg & "Class N"
                    If NegReoDuctility(n + 1) = "Low" Then msg = msg & "Class L"
                Else
                    msg = "-"
                End If
                Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()
            End If


            Printer.CurrentX = 10
            Printer.Write("Depth to top reo")
            If OKTmpLHS(n) > 0 Then
                msg = NegReoCentre(n) & "mm"
            Else
                msg = "-"
            End If
            Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2 'this is what handles the Depth to top reo measurement
            Printer.Write(msg)

            If AstNegMidspan(n) > 0 And OKTmpMidspanTmp(n) > 0 Then
                msg = NegReoCentre(n) & "mm"
                ' The midspan depth is the smaller nonzero NegReoCentre of the two supports.
                If NegReoCentre(n + 1) > 0 Then
                    If NegReoCentre(n + 1) < NegReoCentre(n) Then msg = NegReoCentre(n + 1) & "mm"
                End If
            Else
                msg = "-"
            End If
            Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)

            If OKTmpRHS(n) > 0 Then
                msg = NegReoCentre(n + 1) & "mm"
            Else
                msg = "-"
            End If
            Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)


            Printer.Print()
            CheckPageNewComposite()

            ' n_tmp is reused as a flag: the "effective up to" row appears when an adjacent
            ' interior support has an effective length.
            n_tmp = False
            If n > 1 Then
                If NegReoEffRHS(n) > 0 Then
                    n_tmp = True
                End If
            End If
            If n < NoofSpans Then
                If NegReoEffLHS(n + 1) > 0 Then
                    n_tmp = True
                End If
            End If
            If n_tmp = True Then
                Printer.CurrentX = 10
                Printer.Write("Top reo effective up to")
                If OKTmpLHS(n) > 0 Then
                    msg = NegReoEffRHS(n) & "mm from LHS support"
                Else
                    msg = "-"
                End If
                Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

                If AstNegMidspan(n) > 0 And OKTmpMidspanTmp(n) > 0 Then
                    msg = "betn pts of cntraflex"
                Else
                    msg = "-"
                End If
                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

                If OKTmpRHS(n) > 0 Then
                    msg = NegReoEffLHS(n + 1) & "mm from RHS support"
                Else
                    msg = "-"
                End If
                Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            End If
            Printer.Print()
            CheckPageNewComposite()

            If TopDefReoArea(n) > 0 Then

                Printer.Write("Top midspan reo for def control")
                msg = TopDefReoArea(n) & "mm2/m at depth of " & TopDefReoCentre(n) & "mm"

                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()
            End If

            ' Reads the bar texts stored in the crack control rows: support n for the left column
            ' and support n + 1 for the right column.
            If FlexCrackControl = 1 Then
                msg = "Min. req'd for flex crack control"
                If ASecNeg(1) > 0 Then msg = msg & " (in addition to shrinkage mesh)"
                Printer.Write(msg)

                If FlexBarSpacingTmp(n) = "N/A" Then
                    msg = FlexBarSpacingTmp(n)
                Else
                    msg = FlexBarSpacingTmp(n) & "mm"
                End If
                Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                If FlexBarSpacingTmp(n + 1) = "N/A" Then
                    msg = FlexBarSpacingTmp(n + 1)
                Else
                    msg = FlexBarSpacingTmp(n + 1) & "mm"
                End If
                Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)

                Printer.Print()
                CheckPageNewComposite()
            End If

            If PosReoArea(n) > 0 Then

                Printer.Write("Bottom reo for flexure")
                msg = PosReoArea(n) & "mm2/m " & PosReoStrength(n) & "MPa "
                If PosReoDuctility(n) = "Normal" Then msg = msg & "Class N"
                If PosReoDuctility(n) = "Low" Then msg = msg & "Class L"
                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                Printer.Write("Effective depth")
                msg = PosReoEffDepth(n) & "mm"
                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()
                Printer.CurrentX = 10
                Printer.Write("Reo effective between")
                ' Shows the start and end of the bottom bar zone from the left support. For
                ' example, span 5000 with 600 and 700 gives "600mm and 4300mm".
                msg = PosReoEffLHS(n) & "mm and " & SpanLength(n) - PosReoEffRHS(n) & "mm from LHS support"
                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()


            End If

            ' Fire reo provided takes precedence; otherwise a rounded-up requirement is printed
            ' with a fixed 500 MPa Class N bar.
            If FERArea(n) > 0 Then
                Printer.Write("Bottom reo for fire")
                msg = FERArea(n) & "mm2/m " & FERStrength(n) & "MPa "
                msg = msg & "Class N"
                Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.Print()
                CheckPageNewComposite()
            Else
                If AstPosFire(n) > 0 Then

                    Printer.Write("Bottom reo req'd for fire")
                    msg = Int(AstPosFire(n) + 1) & "mm2/m 500MPa "
                    msg = msg & "Class N"
                    Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.Print()
                    CheckPageNewComposite()
                End If
            End If


            Printer.Write("Transverse reo - shrinkage & temp.")
            ' The same mesh name is printed under all three columns.
            msg = ReoName(n)
            If CrackControlReoPos = "Top" Then msg = msg & " at top"
            If CrackControlReoPos = "Bottom" Then msg = msg & " on deck"
            Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
            Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
            Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)

            Printer.Print()
            CheckPageNewComposite()

            If NoofPointloads > 0 Then
                Dim ptloadmsg As Boolean
                ptloadmsg = False
                ' LoadArray lists the numbers of the loads acting on this span, and
                ' LoadArrayTemp(n) counts them. The count decides how many columns are printed.
                Dim LoadArray(10), LoadArrayTemp(NoofSpans), LoadArrayCount As Int16
                Dim LoadArrayTmp As Integer
                Dim ct As Integer
                LoadArrayCount = 0
                For ct = 1 To NoofPointloads
                    If MovingLoad(ct) = False Then
                        If LoadWidth(ct) > 0 Then distl = LoadWidth(ct)
                        If LineLoadWidth(ct) > 0 Then distl = LineLoadWidth(ct)
                        ' A static load belongs to this span if the point at x + width / 2 lies
                        ' within the span. For example, x = 3500 with width 400 gives 3700, inside
                        ' 3000–7000.
                        If (xcoordinate(ct) + distl / 2 >= SpanSumCumLength And xcoordinate(ct) + distl / 2 <= SumTmp) Then
                            LoadArrayCount = LoadArrayCount + 1
                            LoadArray(LoadArrayCount) = ct
                            ptloadmsg = True
                            LoadArrayTemp(n) = LoadArrayTemp(n) + 1
                        End If
                    Else

                        ' A moving load is left out only when its whole travel lies beyond one end
                        ' of the span. Wheel loads are tested on both their width and length
                        ' extents.
                        If Wheel(ct) = False Then
                            If (StartPoint(ct) - LoadWidth(ct) / 2 >= SumTmp And EndPoint(ct) - LoadWidth(ct) / 2 >= SumTmp) Or (StartPoint(ct) + LoadWidth(ct) / 2 <= SpanSumCumLength And EndPoint(ct) + LoadWidth(ct) / 2 <= SpanSumCumLength) Then

                            Else
                                ptloadmsg = True
                                LoadArrayTemp(n) = LoadArrayTemp(n) + 1
                                LoadArrayCount = LoadArrayCount + 1
                                LoadArray(LoadArrayCount) = ct

                            End If
                        Else
                            'IF DISTANCE FROM WHEEL TO LOAD EDGE IS GREATER THAN LOAD WIDTH SET
                            If (((EndPoint(ct) + WheelWidth(ct) / 2) + LoadWidth(ct) / 2 <= SpanSumCumLength Or ((StartPoint(ct) - WheelWidth(ct) / 2) - LoadWidth(ct) / 2) >= SumTmp)) And (((EndPoint(ct) + WheelLength(ct) / 2) + LoadLength(ct) / 2 <= SpanSumCumLength Or ((StartPoint(ct) - WheelLength(ct) / 2) - LoadLength(ct) / 2) >= SumTmp)) Then

                            Else
                                ptloadmsg = True
                                LoadArrayTemp(n) = LoadArrayTemp(n) + 1
                                LoadArrayCount = LoadArrayCount + 1
                                LoadArray(LoadArrayCount) = ct

                            End If
                        End If

                    End If
                Next ct
                If ptloadmsg = True Then

                    Printer.Write("Point/Line/Moving load number")


                    ' Load numbers are printed in columns from x = 45, five units apart.
                    For ct = 1 To LoadArrayTemp(n)
                        msg = LoadArray(ct)
                        Printer.CurrentX = 45 + (ct - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)

                    Next ct
                    Printer.Print()
                    CheckPageNewComposite()

                    Printer.Write("Transverse reo req'd")
                    For LoadArrayTmp = 1 To LoadArrayTemp(n)
                        ' Finds the punching result column: the load number plus one extra column
                        ' for each earlier wheel load. For example, if load 1 is a wheel, load 3
                        ' maps to column 4.
                        LoadArrayCount = LoadArray(LoadArrayTmp)
                        For ctX As Int16 = 1 To LoadArray(LoadArrayTmp) - 1
                            If Wheel(ctX) = True Then
                                LoadArrayCount = LoadArrayCount + 1
                            End If
                        Next ctX
                        msg = SecReoPtLd(LoadArrayCount)
                        Printer.CurrentX = 45 + (LoadArrayTmp - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)

                    Next LoadArrayTmp
                    Printer.Print()
                    CheckPageNewComposite()

                End If
            End If

            Printer.FontBold = True
            Printer.Write("Design OK/NOT OK?")
            ' Prints the verdict gathered by every check above, with its reasons.
            If DesignOK(n) = True Then
                msg = "OK"
            Else
                msg = "NOT OK" & "(" & NotOKString(n) & ")"
            End If
            Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()

            SpanSummary = False
            Printer.Line(5, Printer.CurrentY, 95, Printer.CurrentY, -1, False, False)

            Printer.Print()
            CheckPageNewComposite()
        Next n

        Printer.Print()
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        Printer.FontBold = True

        ' 60 asterisks on each side of the closing banner.
        For n = 1 To 60
            Printer.Write("*")
        Next n
        Printer.Write("  END OF COMPOSITE SLAB DESIGN SUMMARY  ")
        For n = 1 To 60
            Printer.Write("*")
        Next

        Exit Sub

errorhandler:

        ' A cancel error ends the routine without a message.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        ' The project is saved after any other error is reported.
        SaveProject()

    End Sub

End Module
