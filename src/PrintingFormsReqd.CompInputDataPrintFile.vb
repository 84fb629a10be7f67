' Draws the composite slab input-data report onto print pages as a resumable run of numbered
' blocks, each drawing one heading, sentence or table row. The shared PrintLineFile names the
' label to continue from: the Select Case at entry jumps there, while 400 or any unlisted value
' starts from the top. Blocks store the next label and then call CheckPageNewFile, and when
' ThisNewPage is True afterwards the routine returns, so a later call picks up at the stored label
' instead of redrawing finished rows. Layout state lives in shared variables (PrinterCurrentX,
' PrinterCurrentY, PrintersSizeF, msg, MsgStatus), and row values come from shared per-span and
' per-load arrays indexed from 1. Several sections print only when DesignStandard is "AS" or when
' other input values call for them. With Option Strict Off, the numbers assigned to msg and msg's
' comparisons with 0 and 1 are converted implicitly at run time.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Partial Module PrintingFormsReqd
    ''' <summary>
    ''' Signature of a PrintPage handler: every drawing call goes to e.Graphics, and sender and e
    ''' are handed unchanged to CheckPageNewFile at each break. The sub keeps no local record of
    ''' progress between calls. Progress lives only in PrintLineFile, so the value left there when
    ''' this sub returns decides where the next call starts.
    ''' </summary>
    Public Sub compinputdataprintfile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Shared loop index for span columns (from 1), interior support columns (from 2) and point
        ' load columns (from 1).
        Dim lngCounter As Integer
        'Identify variables and set initial values
        Dim FontBold14 As New Font("Times New Roman", 12, FontStyle.Bold)
        Dim FontBold12 As New Font("Times New Roman", 10, FontStyle.Bold)
        Dim Font12 As New Font("Times New Roman", 10, FontStyle.Regular)
        ' The Try exists for its Finally: each Exit Sub below, including every page-break return
        ' and the early exit before the reinforcement data, still runs the disposal of the three
        ' fonts.
        Try
        ' Both sizes are measured once, from whatever msg holds on entry, and only their Height is
        ' used, as the line step after bold headings. They are not remeasured when msg changes
        ' later in the call.
        Dim PrintersSizeF14 As SizeF = e.Graphics.MeasureString(msg, FontBold14)
        Dim PrintersSizeF12 As SizeF = e.Graphics.MeasureString(msg, FontBold12)
        ' Resume dispatch: PrintLineFile holds the label of the next block to draw. Case 400 has
        ' no GoTo, so it falls through to the first block below, as does any value not listed. For
        ' example, a call entering with PrintLineFile = 690 skips every earlier block and starts
        ' at the static load coordinate row, with the current X and Y left as they are on entry.
        Select Case PrintLineFile
            Case 400
            Case 410
                GoTo 410
            Case 420
                GoTo 420
            Case 430
                GoTo 430
            Case 440
                GoTo 440
            Case 450
                GoTo 450
            Case 460
                GoTo 460
            Case 470
                GoTo 470
            Case 480
                GoTo 480
            Case 490
                GoTo 490
            Case 500
                GoTo 500
            Case 510
                GoTo 510
            Case 520
                GoTo 520
            Case 530
                GoTo 530
            Case 540
                GoTo 540
            Case 550
                GoTo 550
            Case 560
                GoTo 560
            Case 570
                GoTo 570
            Case 580
                GoTo 580
            Case 590
                GoTo 590
            Case 600
                GoTo 600
            Case 610
                GoTo 610
            Case 620
                GoTo 620
            Case 630
                GoTo 630
            Case 640
                GoTo 640
            Case 650
                GoTo 650
            Case 660
                GoTo 660
            Case 670
                GoTo 670
            Case 680
                GoTo 680
            Case 690
                GoTo 690
            Case 700
                GoTo 700
            Case 710
                GoTo 710
            Case 720
                GoTo 720
            Case 730
                GoTo 730
            Case 740
                GoTo 740
            Case 750
                GoTo 750
            Case 760
                GoTo 760
            Case 770
                GoTo 770
            Case 780
                GoTo 780
            Case 790
                GoTo 790
            Case 800
                GoTo 800
            Case 810
                GoTo 810
            Case 820
                GoTo 820
            Case 830
                GoTo 830
            Case 840
                GoTo 840
            Case 850
                GoTo 850
            Case 860
                GoTo 860
            Case 870
                GoTo 870
            Case 880
                GoTo 880
            Case 890
                GoTo 890
            Case 900
                GoTo 900
            Case 910
                GoTo 910
            Case 920
                GoTo 920
            Case 930
                GoTo 930
            Case 940
                GoTo 940
            Case 950
                GoTo 950
            Case 960
                GoTo 960
            Case 970
                GoTo 970
            Case 980
                GoTo 980
            Case 990
                GoTo 990
            Case 1000
                GoTo 1000
            Case 1010
                GoTo 1010
            Case 1020
                GoTo 1020
            Case 1030
                GoTo 1030
            Case 1040
                GoTo 1040
            Case 1050
                GoTo 1050
        End Select

        ' First block: return X to the margin and drop two bold 10-point line heights before the
        ' section title.
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += (PrintersSizeF12.Height * 2)
        ' Pattern used by the blocks: store the label of the next block, then call
        ' CheckPageNewFile. If ThisNewPage is True afterwards, return at once; because
        ' PrintLineFile already names the next block, a later call jumps there rather than
        ' redrawing this one.
        PrintLineFile = 410
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
410:
        PrinterCurrentX = PrinterMarginLeft
        msg = "COMPOSITE SLAB DATA"
        e.Graphics.DrawString(msg, FontBold14, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' MsgStatus is switched to the continued form of the section title as soon as the section
        ' starts; this routine only writes it and never reads it.
        MsgStatus = "COMPOSITE SLAB DATA (CONTINUED)"
        PrintLineFile = 420
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
420:
        ' The gap below the title is taken at the start of this block rather than at the end of
        ' the previous one, so it is also applied when printing resumes here after a page break.
        PrinterCurrentY += PrintersSizeF14.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        msg = "Span number"
        e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Each span gets a column centred 42.5 + 5 * (n - 1) scale units right of the left margin,
        ' scaled by Printerscalewidth; half of the measured text width is then subtracted to
        ' centre the text on that point. Span 1 sits at 42.5 units, span 2 at 47.5, span 3 at
        ' 52.5. The same formula places every per-span row below, keeping the rows aligned.
        For lngCounter = 1 To NoofSpans
            msg = lngCounter
            ' Each cell must be measured separately because its x position depends on its own
            ' width, and the shared PrintersSizeF keeps the size of the last cell after the loop
            ' ends.
            PrintersSizeF = e.Graphics.MeasureString(msg, FontBold12)
            ' get the size of the string
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, _
                                  PrinterCurrentX, PrinterCurrentY)
        Next
        ' The header row steps down by the bold 10-point height; the data rows below step by
        ' PrintersSizeF.Height, which is the height of the last cell measured in their own loop.
        PrinterCurrentY += PrintersSizeF12.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 430
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
430:
        ' Captions start at the left margin with the regular font and the span cells are drawn to
        ' their right on the same Y, so the caption text must stay shorter than the first column
        ' position to avoid overlapping span 1.
        msg = "Superimposed dead load (kPa)"
        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For lngCounter = 1 To NoofSpans
            ' Load values are drawn as stored, with no rounding or unit formatting; the unit is
            ' given only in the caption.
            msg = SuperDeadLoad(lngCounter)
            PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
            ' get the size of the string
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                  PrinterCurrentX, PrinterCurrentY)
        Next
        ' If NoofSpans is 0 the loop above never measures, and this step uses whatever height
        ' PrintersSizeF held from earlier drawing.
        PrinterCurrentY += PrintersSizeF.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 440
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
440:
        msg = "Imposed (live) load (kPa)"
        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For lngCounter = 1 To NoofSpans
            ' Imposed load values are indexed by span with the same 1-based counter as the header
            ' row, so entry n always appears under span n.
            msg = ImposedLoad(lngCounter)
            PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
            ' get the size of the string
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                  PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += PrintersSizeF.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 450
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
450:
        msg = "Concrete compressive strength (MPa)"
        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For lngCounter = 1 To NoofSpans
            ' Concrete strength is printed per span as stored, one value under each span number.
            msg = ConcStrength(lngCounter)
            PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
            ' get the size of the string
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                  PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += PrintersSizeF.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 460
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
460:
        ' The next six rows (deflection criterion, deflection limit, short-term and long-term
        ' factors, kcs, combination factor) are drawn only when DesignStandard is "AS"; otherwise
        ' control goes straight to the spacing step after End If. Labels 470 to 510 lie inside
        ' this If, so a resume lands on one of them only if PrintLineFile was set there earlier in
        ' the AS path.
        If DesignStandard = "AS" Then
            msg = "Slab deflection - Total/Incremental"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Only the exact string "Total" prints as "Tot"; any other criterion, including an
                ' empty one, prints as "Inc".
                If SlabDefCriterion(lngCounter) = "Total" Then
                    msg = "Tot"
                Else
                    msg = "Inc"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 470
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
470:
            msg = "Slab deflection limit = Span/?"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Each value is the divisor that completes the caption "Span/?", for example 250
                ' meaning a limit of span/250.
                msg = SlabDefLimit(lngCounter)
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 480
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
480:
            msg = "Short term live load factor"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Short-term factors are printed per span exactly as stored; no check is made on
                ' their range.
                msg = ShortTermFac(lngCounter)
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 490
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
490:
            msg = "Long term live load factor"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Long-term factors follow the same per-span layout as the short-term row above.
                msg = LongTermFac(lngCounter)
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 500
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
500:
            msg = "Factor for creep and shrinkage kcs"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Int rounds down, so kcs is cut rather than rounded to two decimals: 1.2387 gives
                ' Int(123.87) = 123 and prints as 1.23. A negative value is pushed further down,
                ' so -0.125 gives Int(-12.5) = -13 and prints as -0.13.
                msg = Int(kcs(lngCounter) * 100) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 510
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
510:
            msg = "Combination load factor"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Combination factors close the AS-only table; the row ends without its own page
                ' check because the shared check follows End If.
                msg = CombFac(lngCounter)
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
        End If
        ' This double step runs whether or not the AS rows were drawn, separating the per-span
        ' table from the one-line settings that follow. When the AS rows were skipped,
        ' PrintersSizeF still holds the height of the last concrete strength cell.
        PrinterCurrentY += (PrintersSizeF.Height * 2)
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 520
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
520:
        ' Only MomRedist = 1 counts as included; every other value prints the not-considered
        ' sentence. The same test decides whether the redistribution mesh question at label 610
        ' appears.
        If MomRedist = 1 Then
            msg = "Moment redistribution from negative to positive moment sections included."
        Else
            msg = "Moment redistribution not considered."
        End If
        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' One-line settings advance by the height left in PrintersSizeF from the last measured
        ' cell, not by a fresh measurement of their own text.
        PrinterCurrentY += PrintersSizeF.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 530
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
530:
        ' Exposure is joined into the sentence as stored; an empty value leaves "Exposure
        ' conditions - ." on the page.
        msg = "Exposure conditions - " & Exposure & "."
        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY += PrintersSizeF.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 540
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
540:
        ' The building location line needs both DesignStandard "AS" and Standard "Amended".
        ' ThisLocation values 1, 2 and 3 pick the place text; any other value leaves only
        ' "Building location - ".
        If DesignStandard = "AS" And Standard = "Amended" Then
            msg = "Building location - "
            If ThisLocation = 1 Then msg = msg & "Sydney/Brisbane"
            If ThisLocation = 2 Then msg = msg & "Melbourne"
            If ThisLocation = 3 Then msg = msg & "Not specified"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            ' When the If above is False, no label is stored and no page check is made, so
            ' PrintLineFile keeps 540 while control moves on to label 550.
            PrintLineFile = 550
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
        End If
550:
        ' Labels 560 to 620 lie inside this AS-only block; under any other standard control jumps
        ' to the fire decking note at label 630.
        If DesignStandard = "AS" Then
            ' CrackControl is inserted as stored between the fixed sentence text and the closing
            ' full stop.
            msg = "Degree of crack control required for shrinkage and temperature effects - " & CrackControl & "."
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 560
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
560:
            msg = "Position of crack control reinforcement for shrinkage and temperature - "
            ' Only "Top" and "Bottom" add a placement phrase; any other position leaves the
            ' sentence ending after the dash.
            If CrackControlReoPos = "Top" Then msg = msg & "on top of slab with negative reinforcement."
            If CrackControlReoPos = "Bottom" Then msg = msg & "placed on top of decking."
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 570
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
570:
            msg = "Type of crack control mesh used for shrinkage and temperature effects - "
            ' For "Low" the stored value itself is echoed before " ductility."; for "Normal" a
            ' fixed mesh description is used. Any other value prints only the prefix.
            If DuctileMesh = "Low" Then msg = msg & DuctileMesh & " ductility."
            If DuctileMesh = "Normal" Then msg = msg & "DuctileMesh 500 - Normal ductility."
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 580
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
580:
            ' One of the two mesh sources, and only one, must be filled for a line to print:
            ' ChosenMeshSize set with SpanMeshSize(1) empty gives one sentence, the reverse gives
            ' a per-span row. Both filled or both empty prints nothing here. Only span 1 of
            ' SpanMeshSize is tested to choose.
            If ChosenMeshSize <> "" And SpanMeshSize(1) = "" Then
                msg = "Size of crack control mesh provided - " & ChosenMeshSize
                ' A mesh name whose first two characters are "RL" gets the bar orientation note
                ' appended; Left returns a shorter name unchanged, so a name of fewer than two
                ' characters never matches.
                If Left(ChosenMeshSize, 2) = "RL" Then msg = msg & " - main  bars transverse to decking ribs"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 590
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
590:
            Else
                If ChosenMeshSize = "" And SpanMeshSize(1) <> "" Then
                    msg = "Size of crack control mesh provided"
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    For lngCounter = 1 To NoofSpans
                        ' Each span's mesh text is drawn as stored; an empty entry draws nothing
                        ' but still sets PrintersSizeF from the measurement of the empty string.
                        msg = SpanMeshSize(lngCounter)
                        PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                        ' get the size of the string
                        PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                              PrinterCurrentX, PrinterCurrentY)
                    Next
                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 600
                    Call CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then Exit Sub
                End If
            End If
600:
            ' Under the Amended standard the two shrinkage-mesh questions apply only to Low
            ' ductility mesh, and each has its own trigger: a fire period above 0, or MomRedist =
            ' 1. The flexural crack control line at label 620 needs only Amended.
            If Standard = "Amended" Then
                If DuctileMesh = "Low" Then
                    If FireResPeriod > 0 Then
                        msg = "Include shrinkage mesh in fire reinforcment calculation - "
                        ' ShrinkReoFire 1 prints Yes and 2 prints No; any other value prints only
                        ' the prefix. The same 1/2 coding is used for ShrinkReoRedist and
                        ' FlexCrackControl below.
                        If ShrinkReoFire = 1 Then msg = msg & "Yes."
                        If ShrinkReoFire = 2 Then msg = msg & "No."
                        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        PrinterCurrentY += PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft
                        PrintLineFile = 610
                        Call CheckPageNewFile(sender, e)
                        If ThisNewPage = True Then Exit Sub
                    End If
610:
                    ' This question is asked only when redistribution was chosen, matching the
                    ' MomRedist = 1 test in the sentence at label 520.
                    If MomRedist = 1 Then
                        msg = "Include shrinkage mesh in neg reo for redistribution - "
                        If ShrinkReoRedist = 1 Then msg = msg & "Yes."
                        If ShrinkReoRedist = 2 Then msg = msg & "No."
                        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        PrinterCurrentY += PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft
                        PrintLineFile = 620
                        Call CheckPageNewFile(sender, e)
                        If ThisNewPage = True Then Exit Sub
                    End If
                End If
620:
                ' Printed for every Amended AS job, whatever the mesh ductility or fire period.
                msg = "Design for flexural crack control - "
                If FlexCrackControl = 1 Then msg = msg & "Yes."
                If FlexCrackControl = 2 Then msg = msg & "No."
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 630
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
            End If
        End If
630:
        ' Fire periods from 1 to 120 inclusive get the decking note; 0 or anything above 120 skips
        ' it. DeckIncluded = 1 is the only value that counts the decking ribs.
        If FireResPeriod > 0 And FireResPeriod <= 120 Then
            If DeckIncluded = 1 Then
                msg = "Tops of decking ribs included as fire emergency reinforcement."
            Else
                msg = "Contribution of decking to fire emergency reinforcement ignored."
            End If
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 640
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
        End If
640:
        ' The point, line or moving load section needs DesignStandard "AS" and at least one load;
        ' labels 650 to 770 lie inside it.
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            ' The gap above the title uses PrintersSizeF.Height doubled, then the bold 12-point
            ' height is added below the title.
            PrinterCurrentY += PrintersSizeF.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            msg = "POINT, LINE OR MOVING LOAD DATA"
            e.Graphics.DrawString(msg, FontBold14, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF14.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 650
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
650:
            MsgStatus = "POINT, LINE OR MOVING LOAD DATA (CONTINUED)"
            ' NoofPointloads is joined into the sentence as a number, so the count printed here
            ' matches the number of columns drawn in the rows below.
            msg = "Number of loads = " & NoofPointloads
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 660
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
660:
            msg = "Point load number"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Load columns reuse the span column formula, so load 1 sits at 42.5 units, load 2 at
            ' 47.5 and so on, lined up under the span columns above even though they count loads,
            ' not spans.
            For lngCounter = 1 To NoofPointloads
                msg = lngCounter
                PrintersSizeF = e.Graphics.MeasureString(msg, FontBold12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 670
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
670:
            msg = "Load type - Point, line, moving, wheel load"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofPointloads
                ' The type defaults to Point and each later test overwrites it, so the last true
                ' flag wins: a load flagged both Moving and Wheel prints as Wheel, and one flagged
                ' Line and Moving prints as Moving.
                msg = "Point"
                If LineLoad(lngCounter) Then msg = "Line"
                If MovingLoad(lngCounter) Then msg = "Moving"
                If Wheel(lngCounter) Then msg = "Wheel"
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 680
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
680:
            ' Point, moving and wheel loads are read as kN and line loads in kN/m, as the caption
            ' states; the value itself is printed without a unit.
            msg = "Load value (kN - point/moving/line, kN/m - line)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofPointloads
                msg = PointLoadValue(lngCounter)
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 690
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
690:
            msg = "Static load coordinate (mm)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofPointloads
                ' Moving and wheel loads have no single static position, so their cell shows "-";
                ' their travel range appears in the start and end rows below.
                msg = xcoordinate(lngCounter)
                If MovingLoad(lngCounter) Or Wheel(lngCounter) Then msg = "-"
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 700
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
700:
            msg = "Load classification - dead/live"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofPointloads
                ' LoadClass is printed as stored, so its text should already read dead or live.
                msg = LoadClass(lngCounter)
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 710
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
710:
            msg = "Load width along span (mm)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofPointloads
                ' Line loads take their width from LineLoadWidth; every other type uses LoadWidth.
                If Not LineLoad(lngCounter) Then
                    msg = LoadWidth(lngCounter)
                Else
                    msg = LineLoadWidth(lngCounter)
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 720
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
720:
            msg = "Load length perpendicular to span (mm)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofPointloads
                ' Line loads print the fixed text ">1000" for their length instead of a stored
                ' value; other types print LoadLength.
                If Not LineLoad(lngCounter) Then
                    msg = LoadLength(lngCounter)
                Else
                    msg = ">1000"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 730
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
730:
            ' msg is reused here as a flag: it starts at 0 and becomes 1 if any load is moving or
            ' wheel. Only then are the start, end and analysis-point rows drawn, and labels 740 to
            ' 770 lie inside this If.
            msg = 0
            For lngCounter = 1 To NoofPointloads
                If MovingLoad(lngCounter) Or Wheel(lngCounter) Then msg = 1
            Next
            If msg = 1 Then
                msg = "Moving/wheel load start coordinate (mm)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofPointloads
                    ' Static point and line loads get "-" in the moving-load rows, so every load
                    ' still fills its column and the row stays aligned with the load numbers.
                    If MovingLoad(lngCounter) Or Wheel(lngCounter) Then
                        msg = StartPoint(lngCounter)
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 740
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
740:
                msg = "Moving/wheel load end coordinate (mm)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofPointloads
                    If MovingLoad(lngCounter) Or Wheel(lngCounter) Then
                        ' End coordinates follow the same rule as the start row: a value for
                        ' moving or wheel loads, "-" for the rest.
                        msg = EndPoint(lngCounter)
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 750
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
750:
                msg = "No of points to analyse"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofPointloads
                    If MovingLoad(lngCounter) Or Wheel(lngCounter) Then
                        ' Each moving or wheel load shows its MovLdAnalPos count, the number of
                        ' positions listed as analysed along its path; static loads show "-".
                        msg = MovLdAnalPos(lngCounter)
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 760
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
760:
                ' Second flag pass, nested inside the first: the two wheel spacing rows print only
                ' when at least one load is a wheel. Because Wheel also satisfies the outer test,
                ' a wheel load always reaches this check.
                msg = 0
                For lngCounter = 1 To NoofPointloads
                    If Wheel(lngCounter) Then msg = 1
                Next
                If msg = 1 Then
                    msg = "Dist betwn wheel across vehicle in span dir (mm)"
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    For lngCounter = 1 To NoofPointloads
                        If Wheel(lngCounter) Then
                            ' Wheel spacing across the vehicle uses WheelWidth; the along-vehicle
                            ' row below uses WheelLength.
                            msg = WheelWidth(lngCounter)
                        Else
                            msg = "-"
                        End If
                        PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                        ' get the size of the string
                        PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                              PrinterCurrentX, PrinterCurrentY)
                    Next
                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 770
                    Call CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then Exit Sub
770:
                    msg = "Dist betwn wheel along vehicle perp to span (mm)"
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    For lngCounter = 1 To NoofPointloads
                        If Wheel(lngCounter) Then
                            msg = WheelLength(lngCounter)
                        Else
                            msg = "-"
                        End If
                        PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                        ' get the size of the string
                        PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                              PrinterCurrentX, PrinterCurrentY)
                    Next
                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 780
                    Call CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then Exit Sub
                End If
            End If
        End If
780:
        ' This step is taken before the test below, so even when the reinforcement section is
        ' skipped Y has already moved down two lines.
        PrinterCurrentY += PrintersSizeF.Height * 2
        ' The reinforcement section is skipped unless span 1 has a positive or fire reinforcement
        ' strength, or support 2 has a negative reinforcement strength; only those three entries
        ' are tested. The early exit still runs the Finally block, and PrintLineFile keeps
        ' whatever label was stored last.
        If Not (PosReoStrength(1) > 0 Or FERStrength(1) > 0 Or NegReoStrength(2) > 0) Then Exit Sub
        PrinterCurrentX = PrinterMarginLeft
        msg = "REINFORCEMENT DATA"
        ' The continuation title is set before the heading is drawn, so a break taken right after
        ' this heading already carries it.
        MsgStatus = "REINFORCEMENT DATA (CONTINUED)1"
        e.Graphics.DrawString(msg, FontBold14, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY += PrintersSizeF14.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 790
        Call CheckPageNewFile(sender, e)
        If ThisNewPage = True Then Exit Sub
790:
        ' Negative reinforcement sits over interior supports, which exist only with two or more
        ' spans; those supports are numbered 2 to NoofSpans.
        If NoofSpans > 1 Then
            MsgStatus = "REINFORCEMENT DATA (CONTINUED)1"
            msg = "Negative (Top) reinforcement details"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 800
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
800:
            msg = "Support number"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Support columns use a base of 40 instead of 42.5, so support n lands halfway between
            ' spans n-1 and n: support 2 at 45 units lies between span 1 at 42.5 and span 2 at
            ' 47.5.
            For lngCounter = 2 To NoofSpans
                msg = lngCounter
                PrintersSizeF = e.Graphics.MeasureString(msg, FontBold12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 810
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
810:
            ' Only the caption depends on DesignStandard; the loop below draws the support values
            ' under any standard.
            If DesignStandard = "AS" Then
                msg = "Negative reo area (mm2/m)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 2 To NoofSpans
                ' A zero or negative area prints as "-"; the strength and centroid rows below
                ' follow the same rule.
                If NegReoArea(lngCounter) > 0 Then
                    msg = NegReoArea(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 820
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
820:
            If DesignStandard = "AS" Then
                msg = "Negative reo strength (MPa)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 2 To NoofSpans
                If NegReoStrength(lngCounter) > 0 Then
                    msg = NegReoStrength(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 830
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
830:
            If DesignStandard = "AS" Then
                msg = "Negative reo ductility class (Normal/Low)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Anything other than exactly "Low", including an empty entry, prints as N.
                For lngCounter = 2 To NoofSpans
                    If NegReoDuctility(lngCounter) = "Low" Then
                        msg = "L"
                    Else
                        msg = "N"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 840
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
            End If
840:
            If DesignStandard = "AS" Then
                msg = "Depth to centroid of negative reo (mm)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 2 To NoofSpans
                If NegReoCentre(lngCounter) > 0 Then
                    msg = NegReoCentre(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 850
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
850:
            If DesignStandard = "AS" Then
                msg = "Dist LHS of support where reo ineffective (mm)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 2 To NoofSpans
                ' And binds tighter than Or, so this reads NegReoEffLHS > 0 Or (NegReoCentre > 0
                ' And NegReoEffLHS = 0). A real zero distance therefore prints as 0 when the
                ' support has a centroid depth, and "-" when it has none: centre 30 with distance
                ' 0 prints 0, centre 0 with distance 0 prints "-".
                If NegReoEffLHS(lngCounter) > 0 Or NegReoCentre(lngCounter) > 0 And NegReoEffLHS(lngCounter) = 0 Then
                    msg = NegReoEffLHS(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 860
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
860:
            If DesignStandard = "AS" Then
                msg = "Dist RHS of support where reo ineffective (mm)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 2 To NoofSpans
                ' Same precedence as the left-hand row, applied to NegReoEffRHS.
                If NegReoEffRHS(lngCounter) > 0 Or NegReoCentre(lngCounter) > 0 And NegReoEffRHS(lngCounter) = 0 Then
                    msg = NegReoEffRHS(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 870
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
        End If
870:
        ' msg is reused as a string flag, becoming "1" if any span has a top deflection
        ' reinforcement area above zero.
        msg = "0"
        For lngCounter = 1 To NoofSpans
            If TopDefReoArea(lngCounter) > 0 Then msg = "1"
        Next
        ' The top midspan table needs DesignStandard "AS" and the flag; labels 880 to 900 lie
        ' inside it.
        If DesignStandard = "AS" Then
            If msg = "1" Then
                MsgStatus = "REINFORCEMENT DATA (CONTINUED)"
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                ' The sub-heading uses the bold 10-point font, one step below the section title,
                ' and the gap above it uses the last cell height.
                msg = "Reinforcement for deflection control - Top midspan reinforcement details"
                e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY += PrintersSizeF12.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 880
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
880:
                msg = "Span number"
                e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofSpans
                    msg = lngCounter
                    PrintersSizeF = e.Graphics.MeasureString(msg, FontBold12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF12.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 890
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
890:
                msg = "Top midspan reo area (mm2)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofSpans
                    If TopDefReoArea(lngCounter) > 0 Then
                        ' Spans without top deflection reinforcement show "-", so only spans with
                        ' an area above zero carry a number.
                        msg = TopDefReoArea(lngCounter)
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 900
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
900:
                msg = "Depth to centroid (mm)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofSpans
                    If TopDefReoCentre(lngCounter) > 0 Then
                        ' A centroid depth of zero or less prints as "-", even in a span that has
                        ' a top area.
                        msg = TopDefReoCentre(lngCounter)
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 910
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
            End If
        End If
910:
        ' The fire reinforcement table prints for any positive FireResPeriod, unlike the decking
        ' note at label 630, which stops at 120.
        If FireResPeriod > 0 Then
            MsgStatus = "REINFORCEMENT DATA (CONTINUED)"
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
            msg = "Fire emergency reinforcement details"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 920
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
920:
            msg = "Span number"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                msg = lngCounter
                PrintersSizeF = e.Graphics.MeasureString(msg, FontBold12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 930
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
930:
            ' As in the negative reinforcement rows, only the caption is tied to "AS"; the span
            ' values are drawn under any standard.
            If DesignStandard = "AS" Then
                msg = "Fire reo area (mm2)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 1 To NoofSpans
                ' A zero fire reinforcement area prints as "-"; the strength row below uses the
                ' same rule on FERStrength.
                If FERArea(lngCounter) > 0 Then
                    msg = FERArea(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 940
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
940:
            If DesignStandard = "AS" Then
                msg = "Fire reo strength (MPa)"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            For lngCounter = 1 To NoofSpans
                If FERStrength(lngCounter) > 0 Then
                    msg = FERStrength(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 950
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
950:
            If DesignStandard = "AS" Then
                msg = "Fire reo ductility class"
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For lngCounter = 1 To NoofSpans
                    ' Every span prints N for fire reinforcement ductility; no per-span value is
                    ' read.
                    msg = "N"
                    PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                    ' get the size of the string
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                          PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 960
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
            End If
        End If
960:
        ' Flag for the positive reinforcement table: "1" when any span has an area above zero.
        msg = "0"
        For lngCounter = 1 To NoofSpans
            If PosReoArea(lngCounter) > 0 Then msg = "1"
        Next
        If msg = "1" Then
            MsgStatus = "REINFORCEMENT DATA (CONTINUED)"
            ' The gap is added before the page check, so a resume at label 970 does not add it a
            ' second time.
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 970
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
970:
            ' Heading for the additional positive reinforcement table, printed under any design
            ' standard, unlike the top midspan table.
            msg = "Additional positive reinforcement details"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 980
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
980:
            msg = "Span number"
            e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                msg = lngCounter
                PrintersSizeF = e.Graphics.MeasureString(msg, FontBold12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, FontBold12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF12.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 990
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
990:
            msg = "Positive reo area (mm2)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                If PosReoArea(lngCounter) > 0 Then
                    msg = PosReoArea(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1000
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
1000:
            msg = "Positive reo strength (MPa)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Strength above zero prints as stored; zero prints "-", following the same rule
                ' as the area row.
                If PosReoStrength(lngCounter) > 0 Then
                    msg = PosReoStrength(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1010
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
1010:
            msg = "Positive reo ductility class"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' An empty ductility string shows "-"; any other text is printed as stored, not
                ' shortened to L or N as in the negative row.
                If PosReoDuctility(lngCounter) <> "" Then
                    msg = PosReoDuctility(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1020
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
1020:
            msg = "Effective depth of pos reo (mm)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Depth above zero prints as stored; zero or less shows "-".
                If PosReoEffDepth(lngCounter) > 0 Then
                    msg = PosReoEffDepth(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1030
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
1030:
            msg = "Dist from LHS sup where reo effctv (mm)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' The effective distance prints when it is above zero, or when the span has
                ' positive area even with a zero distance; spans with neither show "-".
                If PosReoEffLHS(lngCounter) > 0 Or PosReoArea(lngCounter) > 0 Then
                    msg = PosReoEffLHS(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1040
            Call CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
1040:
            msg = "Dist from RHS sup where reo effctv (mm)"
            e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For lngCounter = 1 To NoofSpans
                ' Same rule as the left-hand row, applied to PosReoEffRHS and tied to the span's
                ' positive area.
                If PosReoEffRHS(lngCounter) > 0 Or PosReoArea(lngCounter) > 0 Then
                    msg = PosReoEffRHS(lngCounter)
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, Font12)
                ' get the size of the string
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((lngCounter - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, Font12, System.Drawing.Brushes.Black, _
                                      PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1050
            ' Control falls into label 1050 whatever this call sets ThisNewPage to.
            Call CheckPageNewFile(sender, e)
1050:
            ' 1050 is the end marker: a call entering with this value jumps here, draws nothing
            ' and returns through the Finally block.
            PrintLineFile = 1050
        End If
        Finally
            ' Disposing here releases the fonts' resources on every exit path, including the
            ' page-break returns and the early exit before the reinforcement data.
            FontBold14.Dispose()
            FontBold12.Dispose()
            Font12.Dispose()
        End Try
    End Sub
End Module
