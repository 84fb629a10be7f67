' Prints the vertical-shear and punching-shear result tables of a composite slab report, using one
' PrintPage handler that can stop at a page break and resume on the next page. Layout state lives
' on SpanInputCheck: PrinterCurrentX/Y hold the pen position, PrintLineFile holds a numeric
' checkpoint, and msg/PrintersSizeF hold the text and measured size of the cell just drawn. After
' each row the handler stores the next checkpoint and asks CheckPageNewCompositeFile whether the
' page is full. When ThisNewPage is set it returns, and the next PrintPage event jumps straight to
' that checkpoint through a chain of GoTo tests. Which rows appear depends on DesignStandard,
' BandBeam, MomRedist, NoofSpans and NoofPointloads, so these must not change between pages.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Runs once per printed page. sender and e are passed unchanged to CheckPageNewCompositeFile,
    ''' so the page-break decision uses the same Graphics and page bounds as the drawing. Locals are
    ''' rebuilt on every call, so a value a later row needs (StraightReo, NoofPointLoadsPlus1) has
    ''' to be recomputed on resume rather than carried over from the previous page.
    ''' </summary>
    Private Sub PrintingSlabShearResultsFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Printing out shear results

        Static ft As New Font("Times New Roman", 12, FontStyle.Bold)
        ' Static fonts are created on the first call and reused on every later page. fsmall (bold
        ' 10) is used for section headings and for every vertical-shear NOT OK cell. ff (regular
        ' 10) is used for row labels and ordinary values. ft (bold 12) is only used to take a
        ' measurement.
        Static fsmall As New Font("Times New Roman", 10, FontStyle.Bold)
        ' sizefsmall gives the fixed pitch for headings and section gaps. Value rows instead
        ' advance by the height of whatever was last measured into PrintersSizeF.
        Dim SizeF, sizefsmall As SizeF
        Static ff As New Font("Times New Roman", 10, FontStyle.Regular)
        ' Any runtime error, including the one raised when the user cancels printing, jumps to
        ' EndSub at the bottom and abandons the rest of this page.
        On Error GoTo EndSub
        ' MaxVuc holds the slab design shear that a slab or shear-bond capacity is checked
        ' against, and MaxVbc holds the band-beam equivalent. Each is reloaded for every support
        ' just before its comparison, and the redistributed array is used instead when MomRedist
        ' is 1.
        Dim MaxVuc, MaxVbc As Single
        Dim Esm As Single
        ' Becomes 1 when any span has positive PosReoArea. It only chooses the wording of the AS
        ' end-support heading.
        Dim StraightReo As Short
        ' Number of punching-shear columns: the point-load count plus one extra column for each
        ' load flagged as Wheel.
        Dim NoofPointLoadsPlus1 As Short

        ' Measuring the single character "1" gives each font a row height that does not depend on
        ' the values about to be printed, so the first gaps on every page use a stable pitch.
        SpanInputCheck.msg = "1"
        SizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ft)
        sizefsmall = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
        ' Seeding PrintersSizeF with a regular-font height means a row advance taken before any
        ' value cell has been measured on this call still moves by a sensible amount.
        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)

        ' recover counts worked out earlier when printing resumes on a new page
        If SpanInputCheck.PrintLineFile > 14320 And SpanInputCheck.PrintLineFile <= 14400 Then
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                If SpanInputCheck.PosReoArea(SpanInputCheck.n) > 0 Then StraightReo = 1
            Next
        End If
        ' Same recovery for the punching-shear column count. The rows from 14660 to 14740 loop up
        ' to NoofPointLoadsPlus1, which is only computed inside the 14650 row. For example, 3
        ' point loads with one of them flagged Wheel gives 4 columns.
        If SpanInputCheck.PrintLineFile > 14650 And SpanInputCheck.PrintLineFile <= 14740 Then
            NoofPointLoadsPlus1 = NoofPointloads
            For Ln = 1 To NoofPointloads
                If Wheel(Ln) = True Then NoofPointLoadsPlus1 = NoofPointLoadsPlus1 + 1
            Next
        End If

        ' Print design vertical shear section

        If SpanInputCheck.PrintLineFile = 14310 Then GoTo Line14310
        ' Dispatch on the stored checkpoint: each value names the label of the next row still to
        ' be printed, so a resumed page starts exactly where the previous one stopped. A value
        ' that matches none of the labels, such as one left by another part of the report, falls
        ' through to the fresh start below. A label sitting inside an If block is only correct to
        ' jump to if that block's condition held when the checkpoint was written.
        If SpanInputCheck.PrintLineFile = 14320 Then GoTo Line14320
        If SpanInputCheck.PrintLineFile = 14330 Then GoTo Line14330
        If SpanInputCheck.PrintLineFile = 14340 Then GoTo Line14340
        If SpanInputCheck.PrintLineFile = 14350 Then GoTo Line14350
        If SpanInputCheck.PrintLineFile = 14360 Then GoTo Line14360
        If SpanInputCheck.PrintLineFile = 14370 Then GoTo Line14370
        If SpanInputCheck.PrintLineFile = 14380 Then GoTo Line14380
        If SpanInputCheck.PrintLineFile = 14390 Then GoTo Line14390
        If SpanInputCheck.PrintLineFile = 14400 Then GoTo Line14400
        If SpanInputCheck.PrintLineFile = 14410 Then GoTo Line14410
        If SpanInputCheck.PrintLineFile = 14420 Then GoTo Line14420
        If SpanInputCheck.PrintLineFile = 14430 Then GoTo Line14430
        If SpanInputCheck.PrintLineFile = 14440 Then GoTo Line14440
        If SpanInputCheck.PrintLineFile = 14450 Then GoTo Line14450
        If SpanInputCheck.PrintLineFile = 14460 Then GoTo Line14460
        If SpanInputCheck.PrintLineFile = 14470 Then GoTo Line14470
        If SpanInputCheck.PrintLineFile = 14480 Then GoTo Line14480
        If SpanInputCheck.PrintLineFile = 14490 Then GoTo Line14490
        If SpanInputCheck.PrintLineFile = 14500 Then GoTo Line14500
        If SpanInputCheck.PrintLineFile = 14510 Then GoTo Line14510
        If SpanInputCheck.PrintLineFile = 14520 Then GoTo Line14520
        If SpanInputCheck.PrintLineFile = 14530 Then GoTo Line14530
        If SpanInputCheck.PrintLineFile = 14540 Then GoTo Line14540
        If SpanInputCheck.PrintLineFile = 14550 Then GoTo Line14550
        If SpanInputCheck.PrintLineFile = 14560 Then GoTo Line14560
        If SpanInputCheck.PrintLineFile = 14570 Then GoTo Line14570
        If SpanInputCheck.PrintLineFile = 14580 Then GoTo Line14580
        If SpanInputCheck.PrintLineFile = 14590 Then GoTo Line14590
        If SpanInputCheck.PrintLineFile = 14600 Then GoTo Line14600
        If SpanInputCheck.PrintLineFile = 14610 Then GoTo Line14610
        If SpanInputCheck.PrintLineFile = 14620 Then GoTo Line14620
        If SpanInputCheck.PrintLineFile = 14630 Then GoTo Line14630
        If SpanInputCheck.PrintLineFile = 14640 Then GoTo Line14640
        If SpanInputCheck.PrintLineFile = 14650 Then GoTo Line14650
        If SpanInputCheck.PrintLineFile = 14660 Then GoTo Line14660
        If SpanInputCheck.PrintLineFile = 14670 Then GoTo Line14670
        If SpanInputCheck.PrintLineFile = 14680 Then GoTo Line14680
        If SpanInputCheck.PrintLineFile = 14690 Then GoTo Line14690
        If SpanInputCheck.PrintLineFile = 14700 Then GoTo Line14700
        If SpanInputCheck.PrintLineFile = 14710 Then GoTo Line14710
        If SpanInputCheck.PrintLineFile = 14720 Then GoTo Line14720
        If SpanInputCheck.PrintLineFile = 14730 Then GoTo Line14730
        If SpanInputCheck.PrintLineFile = 14740 Then GoTo Line14740
        ' 14750 is written after the last punching row. Re-entering with it jumps to the end, so
        ' nothing more from this section is printed.
        If SpanInputCheck.PrintLineFile = 14750 Then GoTo Line14750

        ' Fresh start: leave a one-heading-line gap, then set the first checkpoint. If even this
        ' gap overflows the page, the section title goes to the top of the next page.
        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 1
        SpanInputCheck.PrintLineFile = 14310
        ' CheckPageNewCompositeFile decides whether the current page still has room. When it sets
        ' ThisNewPage, returning here ends the page, and because PrintLineFile already names the
        ' next row, the following PrintPage event resumes there. The checkpoint must be stored
        ' before this call, or the resumed page would repeat or skip a row.
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14310:

        ' Print design vertical shear section
        SpanInputCheck.msg = "Design for Vertical Shear"
        ' The section title is drawn in the bold heading font at the left margin. A two-line gap
        ' follows, which separates the title from the first table row.
        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 2
        SpanInputCheck.PrintLineFile = 14320
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14320:

        ' determine if any slab shear section has a straight reinforcement profile
        StraightReo = 0
        ' Fresh computation for this pass: any span with positive PosReoArea marks the profile as
        ' straight. With NoofSpans at 0 the loop does not run and the flag stays 0.
        For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
            If SpanInputCheck.PosReoArea(SpanInputCheck.n) > 0 Then StraightReo = 1
        Next

        ' The flag is also kept on the shared SpanInputCheck state, because the local does not
        ' survive past this call.
        SpanInputCheck.SavedNoofLines = StraightReo
        ' The row label goes at the left margin in the regular font. The per-span values are then
        ' drawn in columns to its right on the same Y.
        SpanInputCheck.msg = "Slab des shear at LHS sup (kN/m)"
        ' With moment redistribution on, these first rows are labelled as values before
        ' redistribution. The redistributed values follow under the 14360 checkpoint.
        If SpanInputCheck.MomRedist = 1 Then SpanInputCheck.msg &= " - before redistrbn"
        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
            ' Values are rounded half up to two decimals. For example, 12.346 gives Int(1234.6 +
            ' 0.5) / 100 = 12.35. Int rounds down, so -1.238 gives Int(-123.3) / 100 = -1.24. The
            ' rounded number is stored in msg as text for measuring and drawing.
            SpanInputCheck.msg = Int(MaxSlabDesShearLHS(SpanInputCheck.n) * 100! + 0.5) / 100
            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
            ' Each value is centred on its column: the column centre is 40 + 5(n - 1) scale units
            ' from the left margin, and half the measured text width is subtracted. LHS values sit
            ' under the support at the left end of the span, so span 1 is at 40 and span 3 at 50.
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        Next
        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        ' The row advance uses the height last measured in the loop, which is the height of the
        ' final value cell.
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
        ' The next checkpoint is stored before the page check, so a break here resumes at the RHS
        ' row.
        SpanInputCheck.PrintLineFile = 14330
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14330:

        ' This row is shifted five units right of the LHS row, so each RHS value lands under the
        ' support at the right end of its span. Span 1's RHS value therefore shares the 45 column
        ' with span 2's LHS value.
        SpanInputCheck.msg = "Slab des shear at RHS sup (kN/m)"
        If SpanInputCheck.MomRedist = 1 Then SpanInputCheck.msg &= " - before redistrbn"
        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
            SpanInputCheck.msg = Int(MaxSlabDesShearRHS(SpanInputCheck.n) * 100! + 0.5) / 100
            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        Next
        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
        SpanInputCheck.PrintLineFile = 14340
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14340:

        ' Band-beam rows only. When BandBeam is not 1, control goes from the 14340 label straight
        ' to the 14360 label. The checkpoints 14350 and 14360 are only written inside this block.
        If SpanInputCheck.BandBeam = 1 Then

            SpanInputCheck.msg = "Beam des shear at LHS sup (kN/m)"
            If SpanInputCheck.MomRedist = 1 Then SpanInputCheck.msg &= " - before redistrbn"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                ' The beam rows read MaxSlabShearLHS/RHS, not the slab design shear arrays. The
                ' band-beam OK checks in the interior section compare against these same arrays.
                SpanInputCheck.msg = Int(MaxSlabShearLHS(SpanInputCheck.n) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14350
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14350:

            SpanInputCheck.msg = "Beam des shear at RHS sup (kN/m)"
            If SpanInputCheck.MomRedist = 1 Then SpanInputCheck.msg &= " - before redistrbn"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                SpanInputCheck.msg = Int(MaxSlabShearRHS(SpanInputCheck.n) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14360
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
        End If
Line14360:

        ' The after-redistribution rows, and the checkpoints 14370 to 14400 written inside them,
        ' exist only when MomRedist is 1. Otherwise control drops to the 14400 heading.
        If SpanInputCheck.MomRedist = 1 Then
            SpanInputCheck.msg = "Slab des shear at LHS sup (kN/m)"
            SpanInputCheck.msg &= " - after redistrbn"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                ' Redistributed LHS values. Whenever MomRedist is 1, every later slab OK check
                ' uses this array in place of MaxSlabDesShearLHS.
                SpanInputCheck.msg = Int(MaxSlabDesShearRedistLHS(SpanInputCheck.n) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14370
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14370:

            SpanInputCheck.msg = "Slab des shear at RHS sup (kN/m)"
            SpanInputCheck.msg &= " - after redistrbn"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                ' Redistributed RHS values, used by the later OK checks at right-end supports when
                ' MomRedist is 1.
                SpanInputCheck.msg = Int(MaxSlabDesShearRedistRHS(SpanInputCheck.n) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14380
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14380:

            ' The beam rows after redistribution need both flags. With MomRedist 1 and BandBeam 0,
            ' the 14380 label passes straight on to 14400.
            If SpanInputCheck.BandBeam = 1 Then
                SpanInputCheck.msg = "Beam des shear at LHS sup (kN/m)"
                SpanInputCheck.msg &= " - after redistrbn"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                    ' The redistributed beam shears are read from MaxSlabShearRedistLHS/RHS, the
                    ' arrays the band-beam checks use when MomRedist is 1.
                    SpanInputCheck.msg = Int(MaxSlabShearRedistLHS(SpanInputCheck.n) * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14390
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14390:

                SpanInputCheck.msg = "Beam des shear at RHS sup (kN/m)"
                SpanInputCheck.msg &= " - after redistrbn"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans
                    SpanInputCheck.msg = Int(MaxSlabShearRedistRHS(SpanInputCheck.n) * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14400
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
            End If
        End If
Line14400:

        ' Print design vertical shear capacity
        If SpanInputCheck.DesignStandard = "AS" Then
            ' Under AS the heading names the method from StraightReo: any span with positive
            ' PosReoArea gives Accurate, none gives Simplified. On a resumed page, StraightReo
            ' comes from the recovery loop at the top.
            SpanInputCheck.msg = "Slab design shear capacity at end supports - "
            If StraightReo = 1 Then
                SpanInputCheck.msg &= "Accurate method"
            Else
                SpanInputCheck.msg &= "Simplified method"
            End If
        Else
            ' Any standard other than AS gets a fixed heading. The rows under it are the
            ' shear-bond parameters rather than the slab Vuc values.
            SpanInputCheck.msg = "Design shear capacity at end supports based on shear-bond and vertical shear"
        End If

        ' The heading is drawn in the bold font and followed by a single heading-line gap.
        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 1.0!
        SpanInputCheck.PrintLineFile = 14410
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14410:

        ' AS branch: capacities are printed only at the two end supports. Columns for interior
        ' supports are left blank here, because the interior-support section further down reports
        ' them.
        If SpanInputCheck.DesignStandard = "AS" Then
            SpanInputCheck.msg = "Slab shear capacity (kN/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            ' Supports run from 1 to NoofSpans + 1, one more than the number of spans. Support 1
            ' takes the first span's LHS value and the last support takes the last span's RHS
            ' value. With 2 spans, support 3 reads VucRHS(2).
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
                If SpanInputCheck.n = 1 Then
                    SpanInputCheck.msg = Int(VucLHS(SpanInputCheck.n) * 100! + 0.5) / 100
                ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                    SpanInputCheck.msg = Int(VucRHS(SpanInputCheck.n - 1) * 100! + 0.5) / 100
                Else
                    ' An empty string is still measured and drawn, so every column goes through
                    ' the same code path and simply comes out blank.
                    SpanInputCheck.msg = ""
                End If

                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            ' The beam capacity row exists only with a band beam. Without one, the slab row is
            ' closed by the shared advance after the standard branch ends.
            If SpanInputCheck.BandBeam = 1 Then
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14420
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14420:

                SpanInputCheck.msg = "Beam shear capacity (kN/m)"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
                    If SpanInputCheck.n = 1 Then
                        ' At both end supports the beam capacity is printed as the marker "(?)"
                        ' rather than a number. Interior columns stay blank.
                        SpanInputCheck.msg = "(?)"
                    ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                        SpanInputCheck.msg = "(?)"
                    Else
                        SpanInputCheck.msg = ""
                    End If

                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
            End If
        Else
            ' Non-AS branch: four parameter rows (mr, kr, shear span, shear-bond capacity) are
            ' filled at the end supports and at interior supports next to a deck end. All other
            ' columns are blank.
            SpanInputCheck.msg = "mr (N/mm2)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
                If SpanInputCheck.n = 1 Then
                    ' The same fixed figure is printed at every populated support. It is not read
                    ' from the project data.
                    SpanInputCheck.msg = 217
                ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                    SpanInputCheck.msg = 217
                ElseIf SpanInputCheck.RHSDeckEnd(SpanInputCheck.n) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 1) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 2) = 1 Then
                    SpanInputCheck.msg = 217
                Else
                    SpanInputCheck.msg = ""
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14430
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14430:

            SpanInputCheck.msg = "kr (N/mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
                If SpanInputCheck.n = 1 Then
                    ' A fixed constant, printed in the same columns as the mr row.
                    SpanInputCheck.msg = 0.02
                ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                    SpanInputCheck.msg = 0.02
                ElseIf SpanInputCheck.RHSDeckEnd(SpanInputCheck.n) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 1) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 2) = 1 Then
                    SpanInputCheck.msg = 0.02
                Else
                    SpanInputCheck.msg = ""
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14440
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14440:

            SpanInputCheck.msg = "Shear span (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
                If SpanInputCheck.n = 1 Then
                    ' The shear span is a quarter of the span length, rounded to two decimals. A
                    ' 4000 mm span gives 1000. The first support uses span 1 and the last support
                    ' uses the last span.
                    SpanInputCheck.msg = Int(SpanInputCheck.SpanLength(SpanInputCheck.n) / 4! * 100! + 0.5) / 100
                ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                    SpanInputCheck.msg = Int(SpanInputCheck.SpanLength(SpanInputCheck.n - 1) / 4! * 100! + 0.5) / 100
                ElseIf SpanInputCheck.RHSDeckEnd(SpanInputCheck.n) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 1) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 2) = 1 Then
                    SpanInputCheck.msg = Int(SpanInputCheck.SpanLength(SpanInputCheck.n) / 4! * 100! + 0.5) / 100
                    ' At an interior deck-end support both adjacent spans qualify. The reported
                    ' shear span is span n's, unless span n - 1 has a strictly smaller VBondCap,
                    ' in which case span n - 1's is used. On a tie, span n is used.
                    If VBondCap(SpanInputCheck.n - 1) < VBondCap(SpanInputCheck.n) Then
                        SpanInputCheck.msg = Int(SpanInputCheck.SpanLength(SpanInputCheck.n - 1) / 4! * 100! + 0.5) / 100
                    End If
                Else
                    SpanInputCheck.msg = ""
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14450
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14450:

            SpanInputCheck.msg = "Shear-bond capacity (kN/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
                If SpanInputCheck.n = 1 Then
                    ' End supports print the shear-bond capacity of the first or last span
                    ' directly.
                    SpanInputCheck.msg = Int(VBondCap(SpanInputCheck.n) * 100! + 0.5) / 100
                ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                    SpanInputCheck.msg = Int(VBondCap(SpanInputCheck.n - 1) * 100! + 0.5) / 100
                ElseIf SpanInputCheck.RHSDeckEnd(SpanInputCheck.n) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 1) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 2) = 1 Then
                    ' This makes the same choice as the shear-span row. The capacity printed is
                    ' the smaller of the two adjacent VBondCap values and belongs to the span
                    ' whose shear span appears above it.
                    SpanInputCheck.msg = Int(VBondCap(SpanInputCheck.n) * 100! + 0.5) / 100
                    If VBondCap(SpanInputCheck.n - 1) < VBondCap(SpanInputCheck.n) Then
                        SpanInputCheck.msg = Int(VBondCap(SpanInputCheck.n - 1) * 100! + 0.5) / 100
                    End If
                Else
                    SpanInputCheck.msg = ""
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
        End If

        ' Shared advance that closes whichever row was drawn last: the AS slab row, the AS beam
        ' row, or the non-AS shear-bond row.
        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
        SpanInputCheck.PrintLineFile = 14460
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14460:

        ' The verdict row reuses the support columns of the capacity rows above it, so each OK or
        ' NOT OK sits under the value it judges.
        SpanInputCheck.msg = "Design OK/NOT OK"
        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
        ' One verdict cell per support. With a single span the loop covers supports 1 and 2 only,
        ' and support 2 is caught by the last-support branch before the interior branch is
        ' reached.
        For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans + 1
            If SpanInputCheck.n = 1 Then
                ' Demand at the first support is span 1's LHS design shear. It is replaced by the
                ' redistributed value when MomRedist is 1.
                MaxVuc = MaxSlabDesShearLHS(SpanInputCheck.n)
                If SpanInputCheck.MomRedist = 1 Then MaxVuc = MaxSlabDesShearRedistLHS(SpanInputCheck.n)
                If SpanInputCheck.DesignStandard = "AS" Then
                    ' Passing needs capacity at least equal to demand, so equal values print OK.
                    ' For example, VucLHS of 50 against a demand of 50 passes.
                    If VucLHS(SpanInputCheck.n) >= MaxVuc Then
                        SpanInputCheck.msg = "OK"
                        ' With a band beam, the verdict carries the same "(?)" marker that the
                        ' beam capacity row printed at end supports.
                        If SpanInputCheck.BandBeam = 1 Then SpanInputCheck.msg = SpanInputCheck.msg & "(?)"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    Else
                        SpanInputCheck.msg = "NOT OK"
                        If SpanInputCheck.BandBeam = 1 Then SpanInputCheck.msg = SpanInputCheck.msg & "(?)"
                        ' NOT OK is drawn in bold fsmall. It is measured with that same font, so
                        ' the centring matches the width actually drawn.
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                Else
                    ' Outside AS, the end-support check compares span 1's shear-bond capacity
                    ' VBondCap against the same demand.
                    If VBondCap(SpanInputCheck.n) >= MaxVuc Then
                        SpanInputCheck.msg = "OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    Else
                        SpanInputCheck.msg = "NOT OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                End If
            ElseIf SpanInputCheck.n = SpanInputCheck.NoofSpans + 1 Then
                ' Last support: demand is the last span's RHS design shear, so every index here is
                ' n - 1.
                MaxVuc = MaxSlabDesShearRHS(SpanInputCheck.n - 1)
                If SpanInputCheck.MomRedist = 1 Then MaxVuc = MaxSlabDesShearRedistRHS(SpanInputCheck.n - 1)
                If SpanInputCheck.DesignStandard = "AS" Then
                    ' The last support's AS capacity is the last span's VucRHS, the value printed
                    ' in the same column of the capacity row.
                    If VucRHS(SpanInputCheck.n - 1) >= MaxVuc Then
                        SpanInputCheck.msg = "OK"
                        If SpanInputCheck.BandBeam = 1 Then SpanInputCheck.msg = SpanInputCheck.msg & "(?)"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    Else
                        SpanInputCheck.msg = "NOT OK"
                        If SpanInputCheck.BandBeam = 1 Then SpanInputCheck.msg = SpanInputCheck.msg & "(?)"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                Else
                    ' The non-AS last-support check uses the last span's VBondCap, again matching
                    ' the printed shear-bond value.
                    If VBondCap(SpanInputCheck.n - 1) >= MaxVuc Then
                        SpanInputCheck.msg = "OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    Else
                        SpanInputCheck.msg = "NOT OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                End If
            Else
                ' Interior support: the first demand loaded is span n's LHS design shear. The BS
                ' branch below replaces it with span n - 1's RHS value for the second half of its
                ' check.
                MaxVuc = MaxSlabDesShearLHS(SpanInputCheck.n)
                If SpanInputCheck.MomRedist = 1 Then MaxVuc = MaxSlabDesShearRedistLHS(SpanInputCheck.n)
                ' Under BS, an internal column with a deck end needs VBondCap(n) to reach span n's
                ' LHS design shear and VBondCap(n-1) span n-1's RHS one for "OK". If either falls
                ' short, "NOT OK" is printed.
                If SpanInputCheck.DesignStandard = "BS" Then
                    If SpanInputCheck.RHSDeckEnd(SpanInputCheck.n) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 1) = 1 Or SpanInputCheck.RHSDeckEnd(SpanInputCheck.n - 2) = 1 Then
                        If VBondCap(SpanInputCheck.n) >= MaxVuc Then
                            SpanInputCheck.msg = "OK"
                            ' MaxVuc is reused for the second demand, so the span-n comparison
                            ' must happen before this reload.
                            MaxVuc = MaxSlabDesShearRHS(SpanInputCheck.n - 1)
                            If SpanInputCheck.MomRedist = 1 Then MaxVuc = MaxSlabDesShearRedistRHS(SpanInputCheck.n - 1)
                            ' Only when span n - 1's shear-bond capacity also covers its RHS
                            ' demand does the cell print OK. The msg value set just above is
                            ' overwritten with the same text.
                            If VBondCap(SpanInputCheck.n - 1) >= MaxVuc Then
                                SpanInputCheck.msg = "OK"
                                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                            Else
                                SpanInputCheck.msg = "NOT OK"
                                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                                e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                            End If
                        Else
                            SpanInputCheck.msg = "NOT OK"
                            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                            e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                        End If
                    Else
                        ' A BS interior support with no adjacent deck end has nothing to check, so
                        ' its column is left blank.
                        SpanInputCheck.msg = ""
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                Else
                    ' Standards other than BS leave interior cells blank in this row. Interior
                    ' supports are checked in the section that follows.
                    SpanInputCheck.msg = ""
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)

                End If
            End If

        Next
        If SpanInputCheck.DesignStandard = "BS" Then
        End If

        ' The interior-support section exists only for two or more spans. Checkpoints 14470 to
        ' 14630 are written only inside it, so resuming into them implies NoofSpans was already
        ' above 1.
        If SpanInputCheck.NoofSpans > 1 Then
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14470
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14470:

            ' Print design vertical shear capacity at intermediate support
            SpanInputCheck.msg = "Design shear capacity at internal supports"
            ' The section heading goes in the bold font, with a single heading-line gap after it.
            e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 1
            SpanInputCheck.PrintLineFile = 14480
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14480:

            ' AS labels the depth "do" and other standards call it "dneg". Both are computed the
            ' same way.
            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.msg = "Slab do - LHS support(mm)"
            Else
                SpanInputCheck.msg = "dneg - LHS support (mm)"
            End If

            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            ' The LHS rows cover supports 2 to NoofSpans, the left ends of spans 2 onward, so the
            ' first column used is 45.
            For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                ' The printed depth is span n's SlabDepth minus NegReoCentre(n). For example, a
                ' 160 mm slab with NegReoCentre 30 prints 130.
                Esm = SpanInputCheck.SlabDepth(SpanInputCheck.n) - SpanInputCheck.NegReoCentre(SpanInputCheck.n)
                If SpanInputCheck.DesignStandard = "AS" Then Esm = Esm
                SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14490
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14490:

            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.msg = "Slab beta1 - LHS support"
            Else
                SpanInputCheck.msg = "Design conc shear stress - LHS support (MPa)"
            End If

            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                ' The depth is recomputed exactly as in the row above, then turned into either
                ' beta1 or a stress.
                Esm = SpanInputCheck.SlabDepth(SpanInputCheck.n) - SpanInputCheck.NegReoCentre(SpanInputCheck.n)
                If SpanInputCheck.DesignStandard = "AS" Then
                    ' AS beta1 falls linearly with depth: d = 200 mm gives 1.1 × (1.6 - 0.2) =
                    ' 1.54. The next line floors it at 0.8. The floor applies once d exceeds about
                    ' 873 mm, so d = 1000 would give 0.66 but prints 0.8.
                    Esm = 1.1 * (1.6 - Esm / 1000!)
                    If Esm < 0.8 Then Esm = 0.8
                Else
                    ' Other standards print capacity divided by depth. Dividing kN/m by mm gives
                    ' N/mm², so a VucLHS of 100 over a depth of 125 prints 0.8 MPa.
                    Esm = VucLHS(SpanInputCheck.n) / Esm
                End If

                ' Whichever quantity was chosen is rounded to two decimals and centred in the same
                ' support column as the depth above it.
                SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14500
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14500:

            SpanInputCheck.msg = "Slab shear capacity - LHS support (kN/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                ' Slab capacity at the left end of each interior span, taken from the same VucLHS
                ' array the AS end-support row used for span 1.
                SpanInputCheck.msg = Int(VucLHS(SpanInputCheck.n) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14510
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14510:

            SpanInputCheck.msg = "Design OK/NOT OK"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                MaxVuc = MaxSlabDesShearLHS(SpanInputCheck.n)
                If SpanInputCheck.MomRedist = 1 Then MaxVuc = MaxSlabDesShearRedistLHS(SpanInputCheck.n)
                ' Span n's capacity is checked against span n's LHS demand, the redistributed one
                ' when MomRedist is 1. Ties pass.
                If VucLHS(SpanInputCheck.n) >= MaxVuc Then
                    SpanInputCheck.msg = "OK"
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Else
                    SpanInputCheck.msg = "NOT OK"
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                End If
            Next

            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            ' The advance after the verdict row uses the heading-font pitch from sizefsmall.
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 1
            SpanInputCheck.PrintLineFile = 14520
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14520:

            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.msg = "Slab do - RHS support(mm)"
            Else
                SpanInputCheck.msg = "dneg - RHS support (mm)"
            End If
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            ' The RHS rows cover spans 1 to NoofSpans - 1, whose right ends are supports 2 to
            ' NoofSpans. With the 45 offset they line up under the LHS rows above, so span 1's RHS
            ' value sits under span 2's LHS value.
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                ' The depth uses span n's SlabDepth but NegReoCentre at index n + 1, the same
                ' index the LHS row used for the span to the right of this support. For example,
                ' span 1's RHS reads NegReoCentre(2), as span 2's LHS did.
                Esm = SpanInputCheck.SlabDepth(SpanInputCheck.n) - SpanInputCheck.NegReoCentre(SpanInputCheck.n + 1)
                If SpanInputCheck.DesignStandard = "AS" Then Esm = Esm
                SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14530
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14530:

            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.msg = "Slab beta1 - RHS support"
            Else
                SpanInputCheck.msg = "Design conc shear stress - RHS support (MPa)"
            End If

            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                Esm = SpanInputCheck.SlabDepth(SpanInputCheck.n) - SpanInputCheck.NegReoCentre(SpanInputCheck.n + 1)
                If SpanInputCheck.DesignStandard = "AS" Then
                    ' Same beta1 rule and 0.8 floor as the LHS row, applied to the right-end
                    ' depth.
                    Esm = 1.1 * (1.6 - Esm / 1000!)
                    If Esm < 0.8 Then Esm = 0.8
                Else
                    ' The stress at the right end uses span n's VucRHS over that depth.
                    Esm = VucRHS(SpanInputCheck.n) / Esm
                End If

                SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14540
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14540:

            SpanInputCheck.msg = "Slab shear capacity - RHS support (kN/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                ' Slab capacity at the right end of span n. With two spans, only span 1's value is
                ' printed, under support 2.
                SpanInputCheck.msg = Int(VucRHS(SpanInputCheck.n) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14550
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14550:

            SpanInputCheck.msg = "Design OK/NOT OK"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                ' Demand is span n's RHS design shear, or the redistributed one when MomRedist is
                ' 1.
                MaxVuc = MaxSlabDesShearRHS(SpanInputCheck.n)
                If SpanInputCheck.MomRedist = 1 Then MaxVuc = MaxSlabDesShearRedistRHS(SpanInputCheck.n)
                ' Same rule as the LHS check: capacity at least equal to demand prints OK,
                ' otherwise NOT OK is printed in bold.
                If VucRHS(SpanInputCheck.n) >= MaxVuc Then
                    SpanInputCheck.msg = "OK"
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Else
                    SpanInputCheck.msg = "NOT OK"
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                End If
            Next

            ' Band-beam interior rows. Checkpoints 14560 to 14630 are only reachable with BandBeam
            ' 1 and more than one span.
            If SpanInputCheck.BandBeam = 1 Then
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 1
                SpanInputCheck.PrintLineFile = 14560
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14560:

                If SpanInputCheck.DesignStandard = "AS" Then
                    SpanInputCheck.msg = "Beam do - LHS support(mm)"
                Else
                    SpanInputCheck.msg = "dneg - LHS support (mm)"
                End If
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                    ' The beam depth is BandBeamDepth(n) minus the same NegReoCentre(n) the slab
                    ' row used.
                    Esm = SpanInputCheck.BandBeamDepth(SpanInputCheck.n) - SpanInputCheck.NegReoCentre(SpanInputCheck.n)
                    If SpanInputCheck.DesignStandard = "AS" Then Esm = Esm
                    SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14570
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14570:

                If SpanInputCheck.DesignStandard = "AS" Then
                    SpanInputCheck.msg = "Beam beta1 - LHS support"
                Else
                    SpanInputCheck.msg = "Design conc shear stress - LHS support (MPa)"
                End If

                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                    Esm = SpanInputCheck.BandBeamDepth(SpanInputCheck.n) - SpanInputCheck.NegReoCentre(SpanInputCheck.n)
                    If SpanInputCheck.DesignStandard = "AS" Then
                        ' Same beta1 rule and 0.8 floor as the slab rows, here driven by the
                        ' band-beam depth.
                        Esm = 1.1 * (1.6 - Esm / 1000!)
                        If Esm < 0.8 Then Esm = 0.8
                    Else
                        ' For non-AS standards this divides the slab capacity VucLHS by the beam
                        ' depth.
                        Esm = VucLHS(SpanInputCheck.n) / Esm
                    End If
                    SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14580
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14580:

                SpanInputCheck.msg = "Beam shear capacity - LHS support (kN/m)"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                    ' VucBandBeamLHS holds the beam capacity per span. Only spans 2 onward are
                    ' printed, because span 1's left end is an end support.
                    SpanInputCheck.msg = Int(VucBandBeamLHS(SpanInputCheck.n) * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14590
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14590:

                SpanInputCheck.msg = "Design OK/NOT OK"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 2 To SpanInputCheck.NoofSpans
                    ' Beam demand comes from MaxSlabShearLHS, the values printed in the beam
                    ' design shear rows near the top. The redistributed variant is used when
                    ' MomRedist is 1.
                    MaxVbc = MaxSlabShearLHS(SpanInputCheck.n)
                    If SpanInputCheck.MomRedist = 1 Then MaxVbc = MaxSlabShearRedistLHS(SpanInputCheck.n)
                    ' Capacity at least equal to demand passes. A shortfall prints NOT OK in bold.
                    If VucBandBeamLHS(SpanInputCheck.n) >= MaxVbc Then
                        SpanInputCheck.msg = "OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    Else
                        SpanInputCheck.msg = "NOT OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                Next

                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1
                SpanInputCheck.PrintLineFile = 14600
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14600:

                If SpanInputCheck.DesignStandard = "AS" Then
                    SpanInputCheck.msg = "Beam do - RHS support(mm)"
                Else
                    SpanInputCheck.msg = "dneg - RHS support (mm)"
                End If

                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                    ' Both depth and reinforcement centre are read at index n + 1, from the span
                    ' to the right of the support. For example, span 1's RHS column uses
                    ' BandBeamDepth(2) and NegReoCentre(2).
                    Esm = SpanInputCheck.BandBeamDepth(SpanInputCheck.n + 1) - SpanInputCheck.NegReoCentre(SpanInputCheck.n + 1)
                    If SpanInputCheck.DesignStandard = "AS" Then Esm = Esm
                    SpanInputCheck.msg = Int(Esm * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14610
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14610:

                If SpanInputCheck.DesignStandard = "AS" Then
                    SpanInputCheck.msg = "Beam beta1 - RHS support"
                Else
                    SpanInputCheck.msg = "Design conc shear stress - RHS support (MPa)"
                End If

                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                    Esm = SpanInputCheck.BandBeamDepth(SpanInputCheck.n + 1) - SpanInputCheck.NegReoCentre(SpanInputCheck.n + 1)
                    If SpanInputCheck.DesignStandard = "AS" Then
                        ' Same beta1 rule and 0.8 floor as the other depth rows.
                        Esm = 1.1 * (1.6 - Esm / 1000!)
                        If Esm < 0.8 Then Esm = 0.8
                    Else
                        ' For non-AS standards this divides the slab capacity VucRHS by the beam
                        ' depth.
                        Esm = VucRHS(SpanInputCheck.n) / Esm
                    End If
                    ' Same two-decimal rounding. 100.0! is the same Single value as 100!.
                    SpanInputCheck.msg = Int(Esm * 100.0! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14620
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14620:

                SpanInputCheck.msg = "Beam shear capacity - RHS support (kN/m)"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                    ' Beam capacity at the right end of span n, in the same column as span n + 1's
                    ' left-end value above it.
                    SpanInputCheck.msg = Int(VucBandBeamRHS(SpanInputCheck.n) * 100! + 0.5) / 100
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                Next
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
                SpanInputCheck.PrintLineFile = 14630
                PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
Line14630:

                SpanInputCheck.msg = "Design OK/NOT OK"
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                For SpanInputCheck.n = 1 To SpanInputCheck.NoofSpans - 1
                    ' Right-end beam demand comes from MaxSlabShearRHS for span n.
                    MaxVbc = MaxSlabShearRHS(SpanInputCheck.n)
                    If SpanInputCheck.MomRedist = 1 Then MaxVbc = MaxSlabShearRedistRHS(SpanInputCheck.n)
                    ' Ties pass, as in every other vertical-shear verdict.
                    If VucBandBeamRHS(SpanInputCheck.n) >= MaxVbc Then
                        SpanInputCheck.msg = "OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    Else
                        SpanInputCheck.msg = "NOT OK"
                        SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fsmall)
                        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (45 + ((SpanInputCheck.n - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                        e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
                    End If
                Next
            End If
        End If

        SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
        ' A two-heading-line gap ends the vertical-shear part, whether or not the interior section
        ' ran.
        SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 2
        SpanInputCheck.PrintLineFile = 14640
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If SpanInputCheck.ThisNewPage Then Exit Sub
Line14640:

        ' Punching shear is printed only under AS and only when point loads exist. Otherwise the
        ' 14640 label falls through to Exit Sub and this report section ends. And does not
        ' short-circuit, so both conditions are always evaluated.
        If SpanInputCheck.DesignStandard = "AS" And NoofPointloads > 0 Then

            ' Print design punching shear section
            SpanInputCheck.msg = "Design for Punching Shear"
            e.Graphics.DrawString(SpanInputCheck.msg, fsmall, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sizefsmall.Height * 2
            SpanInputCheck.PrintLineFile = 14650
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14650:

            ' Print design punching shear force
            SpanInputCheck.msg = "Design punching shear force(kN/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            ' Should there be another point load for the reo ratio on the other side of the point load?
            ' This will apply just at the point of contraflure if there is an internal support within the point load width
            NoofPointLoadsPlus1 = NoofPointloads
            For Ln = 1 To NoofPointloads
                If Wheel(Ln) = True Then NoofPointLoadsPlus1 = NoofPointLoadsPlus1 + 1
            Next
            ' These columns are per load entry, not per support. Entry Ln is centred at 40 + 5(Ln
            ' - 1), so entry 4 sits at 55.
            For Ln = 1 To NoofPointLoadsPlus1
                SpanInputCheck.msg = Int(MaxPunchShear(Ln) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14660
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14660:

            SpanInputCheck.msg = "Corresponding moment(kNm/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' The moment paired with each punching shear, in the same column order.
                SpanInputCheck.msg = Int(MaxCorrMomPunchShear(Ln) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14670
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
Line14670:

            SpanInputCheck.msg = "Load width (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' Wheels and the load whose index equals LinkedLoad(2) always print LoadWidth.
                If Wheel(Ln) = True Or Ln = LinkedLoad(2) Then
                    SpanInputCheck.msg = Int(LoadWidth(Ln) * 100! + 0.5) / 100
                Else
                    ' Other loads print LineLoadWidth when flagged LineLoad, and LoadWidth
                    ' otherwise.
                    If LineLoad(Ln) Then SpanInputCheck.msg = Int(LineLoadWidth(Ln) * 100! + 0.5) / 100 Else SpanInputCheck.msg = Int(LoadWidth(Ln) * 100! + 0.5) / 100
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14680
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

Line14680:
            SpanInputCheck.msg = "Load length (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' The same wheel and linked-load test as the width row. These entries print
                ' LoadLength.
                If Wheel(Ln) = True Or Ln = LinkedLoad(2) Then
                    SpanInputCheck.msg = Int(LoadLength(Ln) * 100! + 0.5) / 100
                Else
                    ' A line load prints the fixed text "1000" instead of its LoadLength.
                    If LineLoad(Ln) Then SpanInputCheck.msg = "1000" Else SpanInputCheck.msg = Int(LoadLength(Ln) * 100! + 0.5) / 100
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14690
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

Line14690:

            SpanInputCheck.msg = "Average effective depth (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' The per-entry depth from MaxEffDepMomPunchShear, rounded like every other value.
                SpanInputCheck.msg = Int(MaxEffDepMomPunchShear(Ln) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14700
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

Line14700:

            SpanInputCheck.msg = "Perimeter (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' Perimeter per entry, from MaxPerPunchShear.
                SpanInputCheck.msg = Int(MaxPerPunchShear(Ln) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14710
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

Line14710:

            SpanInputCheck.msg = "Punching shear capacity(kN/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' VuPunchShear is the capacity that the verdict row compares against
                ' MaxPunchShear.
                SpanInputCheck.msg = Int(VuPunchShear(Ln) * 100! + 0.5) / 100
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14720
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

Line14720:

            SpanInputCheck.msg = "Secondary reo req'd within slab width (mm2/m)"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' A SecReoPtLd entry holds either the word "Reqd", printed as it is, or a numeric
                ' amount that is rounded. The text test comes first, so the word never reaches the
                ' arithmetic.
                If SecReoPtLd(Ln) = "Reqd" Then
                    SpanInputCheck.msg = SecReoPtLd(Ln)
                Else
                    SpanInputCheck.msg = Int(SecReoPtLd(Ln) * 100! + 0.5) / 100
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14730
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub


Line14730:

            SpanInputCheck.msg = "Ductility class of secondary reo req'd"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                ' Every entry prints the same fixed class. No per-load value is consulted.
                SpanInputCheck.msg = "Normal"
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1.0!
            SpanInputCheck.PrintLineFile = 14740
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub


Line14740:

            SpanInputCheck.msg = "Design OK/NOT OK"
            e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            For Ln = 1 To NoofPointLoadsPlus1
                SpanInputCheck.msg = "OK"
                ' The cell defaults to OK and flips only when capacity is strictly below demand,
                ' so equal values pass. Unlike the vertical-shear rows, NOT OK here stays in the
                ' regular font.
                If VuPunchShear(Ln) < MaxPunchShear(Ln) Then SpanInputCheck.msg = "NOT OK"
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ff)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + ((Ln - 1) * 5)) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2!
                e.Graphics.DrawString(SpanInputCheck.msg, ff, Brushes.Black, SpanInputCheck.PrinterCurrentX, SpanInputCheck.PrinterCurrentY)
            Next

            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            ' Two row heights of space follow the punching table before the final checkpoint.
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 2.0!
            ' Final checkpoint. Re-entering with 14750 skips every row, so a page break falling
            ' here prints nothing more from this section.
            SpanInputCheck.PrintLineFile = 14750
            PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
' The landing point for the 14750 checkpoint. It sits inside the punching block, so control
' reaches the end of the handler without drawing anything.
Line14750:

        End If

        ' A normal exit, which keeps control out of the error handler below.
        Exit Sub

EndSub:
        ' A cancelled print arrives as an error with this message text. Matching the text ends the
        ' page quietly, without a save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        ' Any other error is shown by its message, followed by a second advisory message box.
        ' FileManagement.SaveProject is then called to save the project.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()

    End Sub

End Module
