' Draws the analysis results section of a printed report for one block of spans. It prints a
' heading and tables of moments, shears, load values and load positions for each load case, with
' one column per span or per support. It runs as a PrintPage handler that may be called many
' times. The shared PrintLineFile value holds the label to draw next, and each item stores the
' following label in it before calling CheckPageNewFile. When ThisNewPage is set, the routine
' exits and the next call resumes at the stored label. Values come from module-level arrays
' indexed by XCount and span or support number, and progress text on MessageformForm is updated as
' each load case starts.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module FormworkCalculations
    ''' <summary>
    ''' Each call draws from the label stored in PrintLineFile until the section ends or a page
    ''' break is needed. PrinterCurrentX and PrinterCurrentY carry the drawing position between
    ''' items and between calls, so they must already describe the current page when the routine is
    ''' entered.
    ''' </summary>
    Public Sub FmwkAnalysisResultsFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' myFont (12 point bold) is only measured and never drawn with. myFontS (10 point bold)
        ' draws the load case headings, and its measured height sets the two-line gap after each
        ' heading.
        Dim myFont As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 12, FontStyle.Bold)
        Dim myFontS As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
        Dim PrintersSizeFS As SizeF
        Dim PrintersSizeFL As SizeF
        Dim APk As Single
        ' myFontSC is the regular 10 point font for every table label and value. PrintersSizeFSC
        ' holds the size of the last string measured in a row, and that height drives the advance
        ' to the next row.
        Dim myFontSC As System.Drawing.Font
        Dim PrintersSizeFSC As SizeF
        ' CheckST becomes 1 when at least one span in the block has stacked material, and it
        ' decides whether the last load case is printed.
        Dim CheckST As Short
        ' PrintersSizeFSC starts each call as a zero size, so the check after the per-span tables
        ' can tell whether any row has been measured during this call.
        PrintersSizeFSC = New SizeF
        myFontSC = New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)

        ' Any runtime error from here on jumps to LocalErr at the end. There the call either ends
        ' quietly on a cancel, or reports the error and saves the project.
        On Error GoTo LocalErr
        'Print Header information
        PrintersSizeFL = e.Graphics.MeasureString(msg, myFont)
        PrintersSizeFS = e.Graphics.MeasureString(msg, myFontS)

        'Records that are printed in Small characters
        PrintersSizeF = e.Graphics.MeasureString(msg, myFontSC)


        ' The underlined font draws the "Maximum negative moment" and "Maximum positive moment"
        ' subheadings inside each load case.
        Dim myFontU As System.Drawing.Font = New System.Drawing.Font("Times New Roman", 10, FontStyle.Underline)

        ' Every call starts at the left margin. PrinterCurrentY is not reset here, so vertical
        ' position continues from wherever the page handling left it.
        PrinterCurrentX = PrinterMarginLeft
        ' A value below 4100, such as zero at the start of a report, begins this section at its
        ' heading. Any other value is a resume point stored by an earlier call.
        If PrintLineFile < 4100 Then PrintLineFile = 4100
        ' Jumps to the label stored in PrintLineFile. For example, if the previous call stopped
        ' after the live load heading, PrintLineFile is 4480 and drawing resumes with the negative
        ' moment subheading on the new page.
        Select Case PrintLineFile
            Case 4100 : GoTo 4100
            Case 4110 : GoTo 4110
            ' All four per-span rows resume through 4120 because their labels lie inside the For
            ' loop. The loop's own Select Case then jumps to the row that was pending.
            Case 4120 To 4160 : GoTo 4120
            Case 4200 : GoTo 4200
            Case 4210 : GoTo 4210
            Case 4220 : GoTo 4220
            Case 4230 : GoTo 4230
            Case 4240 : GoTo 4240
            Case 4250 : GoTo 4250
            Case 4260 : GoTo 4260
            Case 4270 : GoTo 4270
            Case 4280 : GoTo 4280
            Case 4290 : GoTo 4290
            Case 4300 : GoTo 4300
            Case 4310 : GoTo 4310
            Case 4320 : GoTo 4320
            Case 4330 : GoTo 4330
            Case 4340 : GoTo 4340
            Case 4350 : GoTo 4350
            Case 4360 : GoTo 4360
            Case 4370 : GoTo 4370
            Case 4380 : GoTo 4380
            Case 4390 : GoTo 4390
            Case 4400 : GoTo 4400
            Case 4410 : GoTo 4410
            Case 4420 : GoTo 4420
            Case 4430 : GoTo 4430
            Case 4440 : GoTo 4440
            Case 4450 : GoTo 4450
            Case 4460 : GoTo 4460
            Case 4470 : GoTo 4470
            Case 4480 : GoTo 4480
            Case 4490 : GoTo 4490
            Case 4500 : GoTo 4500
            Case 4510 : GoTo 4510
            Case 4520 : GoTo 4520
            Case 4530 : GoTo 4530
            Case 4540 : GoTo 4540
            Case 4550 : GoTo 4550
            Case 4560 : GoTo 4560
            Case 4570 : GoTo 4570
            Case 4580 : GoTo 4580
            Case 4590 : GoTo 4590
            Case 4600 : GoTo 4600
            Case 4610 : GoTo 4610
            Case 4620 : GoTo 4620
            Case 4630 : GoTo 4630
            Case 4640 : GoTo 4640
            Case 4650 : GoTo 4650
            Case 4660 : GoTo 4660
            Case 4670 : GoTo 4670
            Case 4680 : GoTo 4680
            ' A value of 4690 or more means the section has already been completed, so the call
            ' only exits.
            Case Is >= 4690 : GoTo 4690
        End Select

4100:
        msg = "ANALYSIS RESULTS"
        e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Headings advance two bold line heights, which leaves a blank line between a heading and
        ' the table below it.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        ' The next label is stored before the page check. If a new page is needed, the following
        ' call then starts with the next item instead of drawing this heading again.
        PrintLineFile = 4110
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4110:
        ' No vertical advance follows this subheading; the per-span loop moves down two heading
        ' heights before each span's table.
        msg = "Effect of 1kPa load on each span in turn"
        e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        'Increment the progress bar
        MessageformForm.lblSubMessage.Text = "Generating analysis report - 1kPa on each span.."
        ' thisstep counts progress steps against MaxSteps and is shared with other report
        ' routines. Refresh repaints the form immediately so the new step text appears while
        ' drawing continues.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()

4120:
        Dim Npspans As Double
        Dim j As Integer, u As Integer, v As Integer, y As Integer

        ' One four-row table is printed for each span loaded in turn, so a block of 3 spans
        ' produces 3 tables.
        Npspans = SpansInBlock(XCount)
        ' TRY_Renamed is the number of the loaded span. Re-entering the loop always restarts it at
        ' 1, so the real value is saved in AuditBlockNo before any exit and restored at each row
        ' label.
        For TRY_Renamed = 1 To Npspans
            ' On a resumed call, PrintLineFile is between 4130 and 4160, and the first pass jumps
            ' to the pending row. Example: with AuditBlockNo = 2 and PrintLineFile = 4150, the
            ' pass jumps to the LHS shear row and resets the index to 2. It finishes span 2, and
            ' Next then moves on to span 3.
            Select Case PrintLineFile
                Case 4130 : GoTo 4130
                Case 4140 : GoTo 4140
                Case 4150 : GoTo 4150
                Case 4160 : GoTo 4160
            End Select
            AuditBlockNo = TRY_Renamed
            ' Leaves two heading heights above each span's table, including the first one after
            ' the subheading.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            Call CheckPageNewFile(sender, e)
            ' The break happens before any row of this span is drawn, so the next call restarts
            ' this span at its first row.
            If ThisNewPage Then
                AuditBlockNo = TRY_Renamed
                PrintLineFile = 4130
                Exit Sub
            End If
            ' Setting 4200 stops the inner Select Case from jumping again on later passes. The
            ' same value is also the label that follows the loop, in case the section is
            ' interrupted there.
            PrintLineFile = 4200

4130:
            ' Restores the loaded span number, which matters when this row was reached by a jump
            ' on a resumed call.
            TRY_Renamed = AuditBlockNo
            msg = "Load on span (kPa)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            j = SpansInBlock(XCount)
            ' One column per span shows 1 under the loaded span and 0 elsewhere. With 4 spans and
            ' the second one loaded, the row reads 0 1 0 0.
            For n = 1 To j
                If n = TRY_Renamed Then
                    msg = CStr(1)
                Else
                    msg = CStr(0)
                End If
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                ' Span values are centred at 42.5 + 5(n−1) scale units, which is halfway between
                ' the support columns at 40 + 5(n−1). For span 2 that is 47.5, between supports at
                ' 45 and 50. Subtracting half the measured width centres the text on that point.
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            ' The row advance uses the height of the last value measured; every value in the row
            ' uses the same font, so any of them gives the same height.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then
                AuditBlockNo = TRY_Renamed
                PrintLineFile = 4140
                Exit Sub
            End If
            PrintLineFile = 4200

4140:
            TRY_Renamed = AuditBlockNo 'Need to get this value throuh the routine
            msg = "Neg moment at support (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' There is one column per support, and a block has one more support than spans: 3
            ' spans give 4 columns.
            v = SpansInBlock(XCount) + 1
            For n = 1 To v
                ' The stored moment is negated before printing, so the printed sign is the
                ' opposite of the value held in SaveNegMom1kPa.
                APk = -SaveNegMom1kPa(XCount, TRY_Renamed, n)
                ' Rounds to two decimals by adding 0.5 and flooring with Int. So 3.456 gives
                ' Int(346.1)/100 = 3.46, and −1.234 gives Int(−122.9)/100 = −1.23. The rounded
                ' number then becomes the drawn text.
                msg = Int(APk * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                ' Support values are centred at 40 + 5(n−1) scale units: 40 for the first support,
                ' 45 for the second, and so on.
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then
                AuditBlockNo = TRY_Renamed 'Need to get this value throuh the routine
                PrintLineFile = 4150
                Exit Sub
            End If
            PrintLineFile = 4200

4150:
            TRY_Renamed = AuditBlockNo 'Need to get this value throuh the routine
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            u = SpansInBlock(XCount)
            For n = 1 To u
                ' LHS shears line up under the left support of each span, at the same columns as
                ' that support's moment.
                msg = Int(SaveShearLHS1kPa(XCount, TRY_Renamed, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then
                AuditBlockNo = TRY_Renamed 'Need to get this value throuh the routine
                PrintLineFile = 4160
                Exit Sub
            End If
            PrintLineFile = 4200

4160:
            TRY_Renamed = AuditBlockNo 'Need to get this value throuh the routine
            msg = "Shear force RHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            y = SpansInBlock(XCount)
            For n = 1 To y
                msg = Int(SaveShearRHS1kPa(XCount, TRY_Renamed, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                ' RHS shears sit at 45 + 5(n−1), under the right-hand support of span n. A support
                ' between two spans therefore shows, in one column, the RHS shear of the span
                ' before and the LHS shear of the span after, on separate rows.
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            ' The last row of a span ends without its own page check. The next span's gap and page
            ' check, or the code after the loop, handle the position.
            PrintLineFile = 4200
        Next

4200:
        ' Two row heights separate the per-span tables from the self weight section.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
        ' If no row has been measured, PrintersSizeFSC still has the zero height it started with.
        ' This happens when the block has no spans or the call resumed at this label. In that case
        ' the height of PrintersSizeF supplies the gap instead.
        If PrintersSizeFSC.Height <= 0 Then
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
        End If
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4210
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4210:
        'Self weight forces and moments
        msg = "Moments and shears due to self weight of decking"
        ' Load case headings use the bold font, and the progress form then reports the self weight
        ' step.
        e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        'Increment the progress bar
        MessageformForm.lblSubMessage.Text = "Generating analysis report - self weight.."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        ' The gap uses the heading height measured at the top of the call, not the height of this
        ' particular string.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4220
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4220:
        msg = "Neg moment at support (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Dim MAX As Integer
        ' Supports are numbered 1 to spans + 1, so this loop draws one more column than the span
        ' rows below.
        MAX = SpansInBlock(XCount) + 1
        For n = 1 To MAX
            ' For each support up to the span count, the left-end moment of span n is used. The
            ' extra final column takes the right-end moment of the last span. With 3 spans,
            ' columns 1 to 3 come from NegMomSelfWtLHS for spans 1 to 3, and column 4 from
            ' NegMomSelfWtRHS for span 3.
            If n <= SpansInBlock(XCount) Then APk = NegMomSelfWtLHS(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then APk = NegMomSelfWtRHS(XCount, n - 1)
            msg = Int(APk * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4230
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4230:
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Dim NSpans As Integer
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Self weight shear at the left end of each span, rounded to two decimals like the
            ' moments.
            msg = Int(ShearSelfWtLHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4240
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4240:
        msg = "Shear force RHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Self weight shear at the right end of each span, drawn under that span's right-hand
            ' support column.
            msg = Int(ShearSelfWtRHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        ' A double row height closes the self weight tables before the next load case.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4250
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4250:
        ' The heaped 3 kPa load case prints only when DesignStandard is "AS"; with any other
        ' value, control passes straight to the concrete load section. A call resuming at a label
        ' from 4260 to 4350 enters this block directly without testing the standard again. Those
        ' labels are only stored from inside the block, so that is consistent.
        If DesignStandard = "AS" Then
            'Load position and maximum moments with 3kPa heaped concrete load
            'Heaped construction loads
            'Increment the progress bar
            MessageformForm.lblSubMessage.Text = "Generating analysis report - 3kPa heaped conc load.."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            MessageformForm.Refresh()


            ' This heading is followed by two subsections: the load pattern giving the largest
            ' support moment, and the one giving the largest span moment.
            msg = "Maximum moments and shears due to 3kPa load"
            e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4260
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4260:
            'Heaped construction live load
            msg = "Maximum negative moment at support"
            ' The subheading is measured in the underlined font before drawing, so the advance
            ' matches its own height rather than the table font.
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
            e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4270
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4270:
            'Load position of heaped construction live load
            msg = "Dist of 3kPa from LHS end support (mm)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Load positions are drawn as stored, without the two-decimal rounding applied to
                ' moments and shears. They are centred in the span columns.
                msg = LoadPosition3kPaNegMomLHS(XCount, n)
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            'Maximum moments and shears due to 3kPa heaped construction live load at the left end
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4280
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4280:
            msg = "Neg moment at support (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            MAX = SpansInBlock(XCount) + 1
            For n = 1 To MAX
                ' Same support column rule as for self weight: LHS values of each span, then the
                ' RHS value of the last span for the final support.
                If n <= SpansInBlock(XCount) Then APk = NegMom3kPaLHS(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then APk = NegMom3kPaRHS(XCount, n - 1)
                msg = Int(APk * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4290
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4290:
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' These shears belong to the load position that gives the largest support moment.
                msg = Int(Shear3kPaLHS(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4300
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4300:
            msg = "Shear force RHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                msg = Int(Shear3kPaRHS(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            ' Two row heights separate the negative moment tables from the positive moment
            ' subsection.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4310
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4310:
            msg = "Maximum positive moment in span"
            e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
            ' The multiplier of 1 gives a single underlined line height, the same advance used by
            ' the other subheadings.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 1
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4320
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4320:
            msg = "Dist of 3kPa from LHS end support (mm)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' This is the heaped load position that gives the largest moment within each span,
                ' drawn as stored without rounding.
                msg = LoadPosition3kPaPosMom(XCount, n)
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4330
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4330:
            msg = "Pos moment in span (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Positive moments are centred in the span columns, unlike the support moments.
                msg = Int(PosMom3kPa(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4340
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4340:
            msg = "Neg mom LHS support (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' This is the left-end support moment that occurs with the positive-moment load
                ' pattern. There is one value per span, with no extra column for the final
                ' support.
                msg = Int(NegMomLHS3kPaPosMom(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4350
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4350:
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Left-end shear for the same positive-moment load pattern.
                msg = Int(ShearLHS3kPaPosMom(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            ' A double gap ends the heaped load case before the concrete load section.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4360
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub
        End If

4360:
        'Concrete Loads
        'Increment the progress bar
        MessageformForm.lblSubMessage.Text = "Generating analysis report - concrete load.."
        ' The concrete load case is printed for every design standard, both on the normal path and
        ' after the heaped load block has been skipped.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        msg = "Maximum moments and shears due to concrete load"
        ' Heading for the concrete load case; the two subsections below follow the same layout as
        ' the heaped load case.
        e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4370
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4370:
        'Concrete LHS support
        msg = "Maximum negative moment at support"
        e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' The underlined subheading is measured after drawing here; the order does not matter
        ' because only the measured height is used afterwards.
        PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4380
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4380:
        'Negative moments at LHS support
        msg = "Conc load on span (kPa)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' This row gives the concrete load applied to each span in the pattern that produces
            ' the largest support moments.
            msg = Int(ConcLoadSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4390
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4390:
        'Negative moments at all supports
        msg = "Neg moment at support (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        MAX = SpansInBlock(XCount) + 1
        For n = 1 To MAX
            ' The final support column takes the right-end concrete moment of the last span, so n
            ' − 1 indexes that span.
            If n <= SpansInBlock(XCount) Then APk = NegMomConcLHS(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then APk = NegMomConcRHS(XCount, n - 1)
            msg = Int(APk * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4400
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4400:
        'Shear forces at LHS support
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Concrete load shears at the left end of each span, under the left support columns.
            msg = Int(ShearConcLHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        ' The page check runs before the next label is stored. The label is still stored before
        ' the exit, so the resume point is the same as in the other sections.
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4410
        If ThisNewPage Then Exit Sub

4410:
        'Shear forces at RHS support
        msg = "Shear force RHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Concrete load shears at the right end of each span, under the right support columns.
            msg = Int(ShearConcRHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4420
        If ThisNewPage Then Exit Sub

4420:
        msg = "Maximum positive moment in span"
        e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' The subheading height sets the advance before the span-based positive moment rows.
        PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4430
        If ThisNewPage Then Exit Sub

4430:
        'Positive moment in spans
        msg = "Conc load on span (kPa)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' This row gives the concrete load on each span in the pattern that produces the
            ' largest span moments.
            msg = Int(ConcLoadPosMom(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4440
        If ThisNewPage Then Exit Sub

4440:
        'Positive moment in spans
        msg = "Pos moment in span (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Maximum positive concrete moment per span, centred between that span's supports.
            msg = Int(PosMomConc(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4450
        If ThisNewPage Then Exit Sub

4450:
        'Negative moment at LHS in spans with positive moments
        msg = "Neg mom LHS support (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Left-end support moment that goes with the concrete positive-moment pattern, one
            ' value per span.
            msg = Int(NegMomLHSConcPosMom(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4460
        If ThisNewPage Then Exit Sub

4460:
        'Shear force at LHS in spans with positive moments
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Left-end shear for the same pattern. The double gap that follows ends the concrete
            ' load case.
            msg = Int(ShearLHSConcPosMom(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4470
        If ThisNewPage Then Exit Sub

4470:
        'Live Load
        msg = "Maximum moments and shears due to live load"
        ' Live load heading. Its progress step is updated further down, with the first live load
        ' table rather than with the heading.
        e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4480
        If ThisNewPage Then Exit Sub

4480:
        'Live load LHS support
        msg = "Maximum negative moment at support"
        e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Measured in the underlined font so the advance matches this subheading.
        PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4490
        If ThisNewPage Then Exit Sub

4490:
        'Negative moments at LHS support
        'Increment the progress bar
        MessageformForm.lblSubMessage.Text = "Generating analysis report - live load.."
        ' If a page break fell between the heading and this point, the progress step advances when
        ' this label runs on the next call.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()
        msg = "Live load on span (kPa)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Live load on each span for the pattern that produces the largest support moments,
            ' rounded to two decimals.
            msg = Int(LoadQSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        Call CheckPageNewFile(sender, e)
        PrintLineFile = 4500
        If ThisNewPage Then Exit Sub

4500:
        'Negative moments at all supports
        msg = "Neg moment at support (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        MAX = SpansInBlock(XCount) + 1
        For n = 1 To MAX
            ' The final support column again takes the right-end value of the last span, so a
            ' block of 2 spans shows 3 live load support moments.
            If n <= SpansInBlock(XCount) Then APk = NegMomQLHS(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then APk = NegMomQRHS(XCount, n - 1)
            msg = Int(APk * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4510
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4510:
        'Shear forces at LHS support
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Live load shear at the left end of each span, under the left support columns.
            msg = Int(ShearQLHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4520
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4520:
        'Shear forces at RHS support
        msg = "Shear force RHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Live load shear at the right end of each span; the double gap after this row ends
            ' the negative moment subsection.
            msg = Int(ShearQRHS(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4530
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4530:
        'Positive moment in spans
        msg = "Maximum positive moment in span"
        ' Positive moment subsection for live load, measured in the underlined font before it is
        ' drawn.
        PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
        e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4540
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4540:
        'Positive moment in spans
        msg = "Live load on span (kPa)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Live load on each span for the pattern that produces the largest span moments.
            msg = Int(LoadQPosMom(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4550
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4550:
        'Positive moment in spans
        msg = "Pos moment in span (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Maximum live load positive moment per span, at the mid-span columns.
            msg = Int(PosMomQ(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4560
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4560:
        'Negative moment at LHS in spans with positive moments
        msg = "Neg mom LHS support (kNm/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Left-end support moment that goes with the live load positive-moment pattern.
            msg = Int(NegMomLHSQPosMom(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4570
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4570:
        'Shear force at LHS in spans with positive moments
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            ' Left-end shear for the same pattern. The double gap closes the live load case.
            msg = Int(ShearLHSQPosMom(XCount, n) * 100 + 0.5) / 100
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4580
        Call CheckPageNewFile(sender, e)
        If ThisNewPage Then Exit Sub

4580:
        'Stackd Material
        'Check stackedmaterial is bigger than zero
        CheckST = 0
        ' Every span of the block is checked, and one positive value is enough to set the flag.
        ' StackdMat is indexed by the number OriginalSpanNo returns for each block position.
        ' Example: stacked loads of 0, 0 and 2.5 on three spans set CheckST to 1; if all are zero
        ' or less, the section is skipped and control reaches the end.
        NSpans = SpansInBlock(XCount)
        For n = 1 To NSpans
            If StackdMat(OriginalSpanNo(XCount, n)) > 0 Then CheckST = 1
        Next
        ' Without stacked material, nothing more is drawn and PrintLineFile keeps 4580. A call
        ' resuming at a label from 4590 to 4680 jumps inside this block, where CheckST is still 0
        ' but is no longer tested.
        If CheckST = 1 Then
            'Increment the progress bar
            MessageformForm.lblSubMessage.Text = "Generating analysis report - stacked material loads.."
            ' The stacked material progress step is counted only when the section prints, so
            ' thisstep may end below MaxSteps for blocks without stacked loads.
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            MessageformForm.Refresh()

            msg = "Maximum moments and shears due to stacked material load"
            e.Graphics.DrawString(msg, myFontS, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFS.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4590
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4590:
            'Stackd Material moments and forces

            'Stackd material moments
            'Negative moments at LHS support
            msg = "Maximum negative moment at support"
            e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4600
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4600:
            'There is a stackedmaterial load
            If DesignStandard = "AS" Then
                msg = "Stackd Mat load on span (kPa)"
            Else
                msg = "Storage load on span (kPa)"
            End If
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Stacked material load on each span for the pattern that gives the largest
                ' support moments.
                msg = Int(LoadStackdMatSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4610
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4610:
            'Negative moments at all supports
            msg = "Neg moment at support (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            MAX = SpansInBlock(XCount) + 1
            For n = 1 To MAX
                ' Support columns run to spans + 1, and the final one uses the right-end moment of
                ' the last span.
                If n <= SpansInBlock(XCount) Then APk = NegMomStackdMatLHS(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then APk = NegMomStackdMatRHS(XCount, n - 1)
                msg = Int(APk * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4620
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4620:
            'Stackd material forces
            'Shear forces at LHS support
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Stacked material shear at the left end of each span.
                msg = Int(ShearStackdMatLHS(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4630
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4630:
            'Shear forces at RHS support
            msg = "Shear force RHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Stacked material shear at the right end of each span, placed under the right
                ' support columns.
                msg = Int(ShearStackdMatRHS(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            ' Two row heights separate the negative and positive moment subsections.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4640
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4640:
            'Positive moment in spans
            msg = "Maximum positive moment in span"
            e.Graphics.DrawString(msg, myFontU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontU)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4650
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4650:
            'Positive moment in spans
            msg = "Stackd mat load on span (kPa)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Stacked material load on each span for the pattern that gives the largest span
                ' moments.
                msg = Int(LoadStackdMatPosMom(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4660
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4660:
            'Positive moment in spans
            msg = "Pos moment in span (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Maximum stacked material positive moment per span, at the mid-span columns.
                msg = Int(PosMomStackdMat(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4670
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4670:
            'Negative moment at LHS in spans with positive moments
            msg = "Neg mom LHS support (kNm/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Left-end support moment that goes with the stacked material positive-moment
                ' pattern.
                msg = Int(NegMomLHSStackdMatPosMom(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4680
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub

4680:
            'Shear force at LHS in spans with positive moments
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            NSpans = SpansInBlock(XCount)
            For n = 1 To NSpans
                ' Left-end shear for the same pattern, which is the last table row of the section.
                msg = Int(ShearLHSStackdMatPosMom(XCount, n) * 100 + 0.5) / 100
                PrintersSizeFSC = e.Graphics.MeasureString(msg, myFontSC)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeFSC.Width / 2
                e.Graphics.DrawString(msg, myFontSC, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY = PrinterCurrentY + PrintersSizeFSC.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            ' Storing 4690 marks the section as finished, so any later call goes straight to the
            ' exit.
            PrintLineFile = 4690
            Call CheckPageNewFile(sender, e)
            If ThisNewPage Then Exit Sub
        End If

4690:
        ' Normal completion leaves here so that control never falls into the error handler.
        Exit Sub
LocalErr:
        ' A cancel is recognised by the message text for the error number and ends the call
        ' without any dialog. PrintLineFile keeps its last value.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Every other error shows its message, then a second dialog says the project will be
        ' saved, and SaveProject is called before the routine exits.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Northgate Steel Decking for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub

End Module
