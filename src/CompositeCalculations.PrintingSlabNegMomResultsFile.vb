Partial Module CompositeCalculations
    ''' <summary>
    ''' PrintPage handler for the negative moment section. It runs once per page. PrintLineFile is
    ''' module state and records the row to resume at. Each row sets it to the next label before
    ''' calling CheckPageNewCompositeFile, so after a page break the next page starts at the
    ''' following row and does not repeat the last one. Locals, including dattype, start fresh on
    ''' every call.
    ''' </summary>
    Private Sub PrintingSlabNegMomResultsFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Holds a 0/1 flag that is reused for several separate tests: low-ductility reo, any
        ' positive reo area, low ductility again for the temporary reo rows, and negative span
        ' moments near the end. Each test first sets it to 0. It is copied to SavedNoofLines
        ' wherever a later resumed page needs the result.
        Dim dattype As Short
        Dim text As String
        ' Static keeps each font across PrintPage calls. The font is built on the first call and
        ' reused for every later page, unlike the plain locals. This 12-point bold font is used
        ' only to size PrintersizeF.
        Static printFont As New System.Drawing.Font("Times New Roman", 12, System.Drawing.FontStyle.Bold)
        ' The 10-point bold font draws the section heading and each NOT OK result. Its line
        ' height, PrintersizeF1, is the advance for the heading gap and for the OK-check rows, so
        ' those rows leave room for bold text.
        Static PrintFontSuper As New System.Drawing.Font("Times New Roman", 10, System.Drawing.FontStyle.Bold)
        ' Both sizes come from measuring a one-character string, so only their heights matter
        ' here. Widths are measured again for each value inside the column loops.
        Dim PrintersizeF, PrintersizeF1 As SizeF
        ' The regular 10-point font draws every row label and ordinary value, and its measured
        ' height is the usual row advance.
        Static PrintFont10 As New System.Drawing.Font("Times New Roman", 10, System.Drawing.FontStyle.Regular)

        ' Any runtime error while drawing jumps to PROC_ERR, which reports the error and saves the
        ' project.
        On Error GoTo PROC_ERR

        ' Measuring "1" gives the line height of each font; rows advance by these heights.
        msg = "1"
        PrintersizeF = e.Graphics.MeasureString(msg, printFont)
        ' The digit makes PrintersizeF1 a different name from PrintersSizeF. It therefore keeps
        ' the bold 10-point height for the whole call, while the other size is re-measured per
        ' column.
        PrintersizeF1 = e.Graphics.MeasureString(msg, PrintFontSuper)
        ' Visual Basic names are case-insensitive, so PrintersSizeF is the same local as
        ' PrintersizeF. Each column loop below re-measures it from the value it draws, and that
        ' height then sets the row advance.
        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)

        ' Picks the resume point. A value that matches none of these, including 0, falls through
        ' to the heading at 13410.
        If PrintLineFile = 13410 Then
            ' Each label below matches the value stored just before the page check that follows
            ' the previous row. For example, if the slab LHS moment row fills the page,
            ' PrintLineFile is 13610, and the next call jumps straight to the slab RHS row.
            GoTo 13410
        ElseIf PrintLineFile = 13420 Then
            GoTo 13420
        ElseIf PrintLineFile = 13430 Then
            GoTo 13430
        ElseIf PrintLineFile = 13440 Then
            GoTo 13440
        ElseIf PrintLineFile = 13450 Then
            GoTo 13450
        ElseIf PrintLineFile = 13460 Then
            GoTo 13460
        ElseIf PrintLineFile = 13470 Then
            GoTo 13470
        ElseIf PrintLineFile = 13480 Then
            GoTo 13480
        ElseIf PrintLineFile = 13490 Then
            GoTo 13490
        ElseIf PrintLineFile >= 13500 And PrintLineFile <= 13570 Then
            ' Every value from 13500 through 13570 resumes at 13500. The temporary reo block is
            ' then entered again, and PrintAsecNegfile is called again on the new page when its
            ' condition holds.
            GoTo 13500
        ElseIf PrintLineFile = 13600 Then
            GoTo 13600
        ElseIf PrintLineFile = 13610 Then
            GoTo 13610
        ElseIf PrintLineFile = 13620 Then
            GoTo 13620
        ElseIf PrintLineFile = 13630 Then
            GoTo 13630
        ElseIf PrintLineFile = 13640 Then
            GoTo 13640
        ElseIf PrintLineFile = 13650 Then
            GoTo 13650
        ElseIf PrintLineFile = 13660 Then
            GoTo 13660
        ElseIf PrintLineFile = 13670 Then
            GoTo 13670
        ElseIf PrintLineFile = 13680 Then
            GoTo 13680
        ElseIf PrintLineFile = 13690 Then
            GoTo 13690
        ElseIf PrintLineFile = 13700 Then
            GoTo 13700
        ElseIf PrintLineFile = 13710 Then
            GoTo 13710
        ElseIf PrintLineFile = 13720 Then
            GoTo 13720
        ElseIf PrintLineFile = 13730 Then
            GoTo 13730
        ElseIf PrintLineFile = 13740 Then
            GoTo 13740
        ElseIf PrintLineFile = 13750 Then
            GoTo 13750
        ElseIf PrintLineFile = 13760 Then
            GoTo 13760
        ElseIf PrintLineFile = 13770 Then
            GoTo 13770
        ElseIf PrintLineFile = 13780 Then
            GoTo 13780
        ElseIf PrintLineFile = 13790 Then
            GoTo 13790
        ElseIf PrintLineFile = 13800 Then
            GoTo 13800
        ElseIf PrintLineFile = 13810 Then
            GoTo 13810
        ElseIf PrintLineFile = 13820 Then
            GoTo 13820
        ElseIf PrintLineFile = 13830 Then
            GoTo 13830
        ElseIf PrintLineFile = 13840 Then
            GoTo 13840
        ElseIf PrintLineFile = 13850 Then
            GoTo 13850
        ElseIf PrintLineFile = 13860 Then
            GoTo 13860
        ElseIf PrintLineFile = 13870 Then
            GoTo 13870
        ElseIf PrintLineFile = 13880 Then
            GoTo 13880
        ElseIf PrintLineFile = 13890 Then
            GoTo 13890
        End If

13410:  msg = "Design for Negative Moment Capacity"
        ' The heading draws at the current cursor. PrinterCurrentX and PrinterCurrentY are module
        ' state shared with the page check, so on a fresh call they hold wherever the previous
        ' section or the page break left them.
        e.Graphics.DrawString(msg, PrintFontSuper, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Each row ends by returning X to the left margin. The column loops move X across the
        ' page, and the next label must start at the margin.
        PrinterCurrentX = PrinterMarginLeft
        ' Two heading-font line heights leave a blank line under the heading.
        PrinterCurrentY = PrinterCurrentY + (PrintersizeF1.Height) * 2
        ' Set before the page check, so a full page makes the next page start at the first data
        ' row without printing the heading again.
        PrintLineFile = 13420
        ' The page check runs after each row. When it sets ThisNewPage, the handler returns at
        ' once, and the next PrintPage event comes back through the dispatch above using the value
        ' just stored in PrintLineFile.
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13420:  If NoofSpans = 1 Then

            ' One span has no interior support and so no hogging check; only this note prints.
            msg = "Design not required for single span"
            ' The note uses the regular font and advances by its height, the same as a data row.
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            ' 13890 is the exit, so a page break here ends the section on the next page with
            ' nothing more printed.
            PrintLineFile = 13890
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
            ' With no page break, the section ends here. Every row below is for the interior
            ' supports or spans of a multi-span slab.
            GoTo 13890
        End If

        ' With BS and the "Single" design method, the section prints only its heading.
        If DesignStandard = "BS" And CompDesMtd = "Single" Then
            ' This test lies between 13420 and 13430, so a page resumed at 13420 applies it again.
            ' A resume at 13430 or later does not pass through it.
            GoTo 13890
        End If

13430:  If Standard = "Amended" Then
            ' dattype becomes 1 when any support's reo has "Low" ductility, or when ASecNeg(2) is
            ' non-zero and the mesh has "Low" ductility. The 20% note then prints once for the
            ' whole table.
            dattype = 0
            ' Supports are indexed by the span to their right. n = 2..NoofSpans covers the
            ' NoofSpans - 1 interior supports.
            For n = 2 To NoofSpans
                ' One low-ductility support is enough to set the flag. The loop still runs to the
                ' end, and later matches just set it to 1 again.
                If NegReoDuctility(n) = "Low" Then
                    dattype = 1
                End If
            Next
            ' Only index 2 of ASecNeg is tested. The same ASecNeg(2) > 0 test also gates the
            ' PrintAsecNegfile call and the temporary reo rows further down.
            If ASecNeg(2) > 0 And DuctileMesh = "Low" Then
                dattype = 1
            End If
            ' When dattype is 0, nothing is drawn and no page check runs, so the cursor stays
            ' where the heading left it.
            If dattype = 1 Then
                msg = "Moment capacity reduced by 20% where low ductility reinforcement is used."
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                ' Storing 13440 here means a break after the note resumes at the reo-area row
                ' without printing the note twice.
                PrintLineFile = 13440
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
        End If

13440:  dattype = 0
        ' dattype becomes 1 if any support has a positive reo area. If every entry is zero or
        ' less, it stays 0.
        For n = 2 To NoofSpans
            ' An area of 0 does not count. For example, areas of 0, 0 and 250 at three supports
            ' still set the flag, so the area row and the capacity checks print for all three
            ' columns.
            If NegReoArea(n) > 0 Then
                dattype = 1
            End If
        Next
        ' Copied into module state because dattype is lost when the handler exits at a page break.
        ' 13480 and 13490 reload it from here.
        SavedNoofLines = dattype
        ' With no positive area anywhere, the area row is skipped with no page check, and control
        ' falls through to the yield-strength row at 13450.
        If dattype = 1 Then
            If DesignStandard = "AS" Then
                msg = "Area of negative reo (mm2/m)"
                ' The label goes at the left margin, and the values then go into their own columns
                ' at the same Y, so label and values share one line.
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
            End If

            For n = 2 To NoofSpans
                ' The value goes to msg as stored, with no rounding, so it prints in its default
                ' text form.
                msg = NegReoArea(n)
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                ' There is one column per support. Each is centred on 40 + (n - 1) * 5 scaled
                ' units from the left margin, minus half the text width. For n = 2 the centre is
                ' at 45 units; for n = 3 it is at 50.
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            ' The row advances by the height of the last value measured in the loop, which is the
            ' last column's text height in PrintFont10.
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13450
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
        End If

13450:  If DesignStandard = "AS" Then
            msg = "Yield strength of negative reo (MPa)"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Else
        End If

        ' The yield-strength row has no dattype test, so it prints for every interior support even
        ' when no support has reo area.
        For n = 2 To NoofSpans
            msg = NegReoStrength(n)
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
            ' The centring works as in the area row. For n = 4 the centre is at 55 scaled units,
            ' so a value of width w starts at PrinterMarginLeft + 55 * Printerscalewidth - w / 2.
            PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
        PrintLineFile = 13460
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13460:  If DesignStandard = "AS" Then
            ' The ductility row exists only for AS. For other standards, the whole row and its
            ' page check are skipped, and the flow goes on to the depth row.
            msg = "Ductility class of negative reo (Normal/Low)"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                msg = NegReoDuctility(n)
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13470
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
        End If

13470:  If DesignStandard = "AS" Then
            msg = "Depth to centroid of negative reo (mm)"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Else
        End If

        ' Like the yield row, the depth row prints without checking the reo-area flag.
        For n = 2 To NoofSpans
            msg = NegReoCentre(n)
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
            PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
        PrintLineFile = 13480
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13480:  dattype = SavedNoofLines
        ' This row and the next print only when some support has a reo area. 13490 sits inside
        ' this If, and it is stored as a resume point only from here, where the flag is already 1.
        If dattype = 1 Then
            If DesignStandard = "AS" Then
                msg = "Dist on LHS from support centre where reo ineffective (mm)"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
            End If
            For n = 2 To NoofSpans
                ' Both distance rows use the support-index columns, with n from 2 to NoofSpans,
                ' and the same centring as the area row.
                msg = NegReoEffLHS(n)
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13490
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13490:      dattype = SavedNoofLines
            If DesignStandard = "AS" Then
                msg = "Distance on RHS from support centre where reo ineffective (mm)"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
            End If
            For n = 2 To NoofSpans
                msg = NegReoEffRHS(n)
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            ' 13500 falls inside the range that the dispatch sends to the temporary reo block. A
            ' break here therefore resumes at that block on the next page.
            PrintLineFile = 13500
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
        End If

13500:  If DesignStandard = "AS" And ASecNeg(2) > 0 Then
            ' PrintAsecNegfile may break the page itself. PrintLineFile is left as that call
            ' leaves it, and it moves on to 13600 only once the call has finished.
            PrintAsecNegfile(sender, e)
            ' ThisNewPage is checked after the call because PrintAsecNegfile draws on the same
            ' page with the same cursor. When it broke the page, this handler returns before 13600
            ' is stored.
            If ThisNewPage Then
                Exit Sub
            End If

        End If
        ' Also reached when the AsecNeg block is skipped, so a later page break resumes at the
        ' moment rows.
        PrintLineFile = 13600

13600:  msg = "Slab design neg mom at LHS (kNm/m)"
        ' With redistribution on, the first pair of moment rows shows the values before
        ' redistribution. The after values follow in their own rows further down.
        If MomRedist = 1 Then
            msg = msg & " -before redistribution"
        End If
        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' With three spans the loop draws two columns, centred at 45 and 50 scaled units from the
        ' margin.
        For n = 2 To NoofSpans
            ' Rounds to two decimals and stores the result as text. Int floors: 12.344 gives
            ' Int(1234.9) / 100 = 12.34, and -12.346 gives Int(-1234.1) / 100 = -12.35.
            msg = Int(MaxSlabDesNegMomLHS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
            PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        ' The advance uses the height of the last rounded value measured in the loop.
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
        PrintLineFile = 13610
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13610:  msg = "Slab design neg mom at RHS(kNm/m)"
        If MomRedist = 1 Then
            msg = msg & " -before redistribution"
        End If
        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' RHS values are indexed by the span to the left of the support. So n runs 1..NoofSpans -
        ' 1 and the column centre is 45 + (n - 1) * 5, which puts RHS(1) in the same column as
        ' LHS(2).
        For n = 1 To NoofSpans - 1
            ' The rounding is the same two-decimal rule as the LHS row. For example, 56.787 gives
            ' Int(5679.2) / 100 = 56.79.
            msg = Int(MaxSlabDesNegMomRHS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
            PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
        PrintLineFile = 13620
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13620:  If BandBeam = 1 Then
            ' The band beam rows mirror the slab rows above and print only when BandBeam is 1.
            ' With any other value the flow skips to 13640.
            msg = "Beam design neg mom at LHS (kNm/m)"
            If MomRedist = 1 Then
                msg = msg & " -before redistribution"
            End If
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                msg = Int(MaxBeamDesNegMomLHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13630
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13630:      msg = "Beam design neg mom at RHS(kNm/m)"
            If MomRedist = 1 Then
                msg = msg & " -before redistribution"
            End If
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Beam RHS values use the same shifted columns as the slab RHS row, so RHS(n) lines up
            ' under LHS(n + 1).
            For n = 1 To NoofSpans - 1
                msg = Int(MaxBeamDesNegMomRHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13640
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13640:
        End If

        ' The after-redistribution rows for the slab, and for the band beam, print only when
        ' MomRedist = 1.
        If MomRedist = 1 Then
            ' The redistributed moments print in the same column layout as the matching
            ' before-redistribution rows.
            msg = "Slab design neg mom at LHS (kNm/m) - after redistribution"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                ' These values are rounded to two decimals with the same Int(x * 100 + 0.5) / 100
                ' rule as the before values.
                msg = Int(MaxSlabDesNegMomRedistLHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13650
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13650:      msg = "Slab design neg mom at RHS(kNm/m) - after redistribution"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans - 1
                msg = Int(MaxSlabDesNegMomRedistRHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13660
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13660:      If BandBeam = 1 Then
                ' The beam after-redistribution rows need both MomRedist = 1 and BandBeam = 1. A
                ' resume at 13670 enters this nested If directly.
                msg = "Beam design neg mom at LHS (kNm/m) - after redistribution"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    msg = Int(MaxBeamDesNegMomRedistLHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13670
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13670:          msg = "Beam design neg mom at RHS(kNm/m) - after redistribution"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans - 1
                    msg = Int(MaxBeamDesNegMomRedistRHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13680
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13680:
            End If
        End If

        ' The ku rows have no flag test, so they print in every case that reaches this point.
        If DesignStandard = "AS" Then
            msg = "Slab ku at LHS support"
        Else
        End If
        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 2 To NoofSpans
            ' ku values are rounded to two decimals, like the moments.
            msg = Int(SaveKuNegLHS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
            PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13690
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13690:  If DesignStandard = "AS" Then
            msg = "Slab ku at RHS support"
        Else
        End If
        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans - 1
            msg = Int(SaveKuNegRHS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
            PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
        PrintLineFile = 13700
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If

13700:  dattype = SavedNoofLines
        ' This reloads the reo-area flag saved at 13440. With some reo present, the capacities and
        ' OK checks print. Otherwise, the Else branch prints the required areas instead.
        If dattype = 1 Then
            msg = "Slab negative moment capacity at LHS support(kNm/m)"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                ' Capacities print rounded to two decimals, while the check row below compares
                ' against the unrounded MNegLHS value.
                msg = Int(MNegLHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13710
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13710:      If DesignStandard = "AS" Then
                msg = "Area of negative reo at LHS support OK?"
            Else
            End If
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                ' The moment checked follows MomRedist: the redistributed moment when it is 1, and
                ' the original moment otherwise.
                If MomRedist = 1 Then
                    ' The LHS design moment is negated before it is compared with MNegLHS. msg
                    ' holds it as text, and comparing that with the Double capacity converts it
                    ' back to a number.
                    msg = -MaxSlabDesNegMomRedistLHS(n)
                Else
                    msg = -MaxSlabDesNegMomLHS(n)
                End If
                text = MNegLHS(n)
                ' A demand equal to the capacity counts as OK.
                If msg <= MNegLHS(n) Then
                    ' OK is measured in the regular font, so it centres in its column the same way
                    ' as the values above.
                    msg = "OK"
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Else
                    ' A failure prints in the bold font so it stands out in the row.
                    msg = "NOT OK"
                    ' NOT OK is measured in the bold font, so its centring uses the bold width.
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFontSuper)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFontSuper, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
            Next
            PrinterCurrentX = PrinterMarginLeft
            ' A row that may hold a bold "NOT OK" advances by the bold font's height.
            PrinterCurrentY = PrinterCurrentY + PrintersizeF1.Height * 1
            PrintLineFile = 13720
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13720:      msg = "Slab negative moment capacity at RHS support(kNm/m)"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans - 1
                ' RHS capacities use the shifted columns, so MNegRHS(1) sits under MNegLHS(2).
                msg = Int(MNegRHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13730
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13730:      If DesignStandard = "AS" Then
                ' The check label changes with the standard; only the reo or reinf wording
                ' differs.
                msg = "Area of negative reo at RHS support OK?"
            Else
                msg = "Area of negative reinf at RHS support OK?"
            End If
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' n runs over the span to the left of each interior support, so the OK and NOT OK
            ' marks line up under the RHS capacities just printed.
            For n = 1 To NoofSpans - 1
                If MomRedist = 1 Then
                    ' On the RHS the design moment is compared with the capacity as stored, with
                    ' no negation.
                    msg = MaxSlabDesNegMomRedistRHS(n)
                Else
                    msg = MaxSlabDesNegMomRHS(n)
                End If
                text = MNegRHS(n)
                ' As on the left, equality counts as OK, so a demand of 50 against a capacity of
                ' 50 prints OK.
                If msg <= MNegRHS(n) Then
                    msg = "OK"
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Else
                    msg = "NOT OK"
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFontSuper)
                    PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFontSuper, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersizeF1.Height * 1
            PrintLineFile = 13740
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13740:      If BandBeam = 1 Then

                ' The beam capacity and check rows sit inside the reo-present branch and also need
                ' BandBeam = 1.
                msg = "Beam negative moment capacity at LHS support(kNm/m)"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    msg = Int(MNegBandBeamLHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13750
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13750:          If DesignStandard = "AS" Then
                    msg = "Area of negative reo at LHS support OK?"
                Else
                    msg = "Area of negative reinf at LHS support OK?"
                End If
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    If MomRedist = 1 Then
                        ' The same sign handling as the slab LHS check: the beam LHS moment is
                        ' negated before the comparison.
                        msg = -MaxBeamDesNegMomRedistLHS(n)
                    Else
                        msg = -MaxBeamDesNegMomLHS(n)
                    End If
                    text = MNegBandBeamLHS(n)
                    ' A beam LHS moment of -80 becomes 80 after negation. It is OK against a
                    ' capacity of 85 and NOT OK against 75.
                    If msg <= MNegBandBeamLHS(n) Then
                        msg = "OK"
                        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Else
                        msg = "NOT OK"
                        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFontSuper)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, PrintFontSuper, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersizeF1.Height * 1
                PrintLineFile = 13760
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13760:          msg = "Beam negative moment capacity at RHS support(kNm/m)"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans - 1
                    msg = Int(MNegBandBeamRHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13770
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13770:          If DesignStandard = "AS" Then
                    msg = "Area of negative reo at RHS support OK?"
                Else
                    msg = "Area of negative reinf at RHS support OK?"
                End If
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans - 1
                    If MomRedist = 1 Then
                        msg = MaxBeamDesNegMomRedistRHS(n)
                    Else
                        msg = MaxBeamDesNegMomRHS(n)
                    End If
                    text = MNegBandBeamRHS(n)
                    ' The beam RHS moment is compared with its capacity as stored, the same as in
                    ' the slab RHS check.
                    If msg <= MNegBandBeamRHS(n) Then
                        msg = "OK"
                        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                        PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Else
                        msg = "NOT OK"
                        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFontSuper)
                        PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, PrintFontSuper, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersizeF1.Height * 1
                PrintLineFile = 13780
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13780:
            End If

        Else

            ' This Else branch runs when the reo-area flag is 0, meaning no support has a positive
            ' reo area. It prints the required areas instead of capacities and checks.
            If DesignStandard = "AS" Then
                msg = "Area of slab neg reo required at LHS support(mm2/m)"
            Else
                msg = "Area of slab neg reinf required at LHS support(mm2/m)"
            End If
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Left-support areas use the support-index columns, with n from 2 to NoofSpans.
            For n = 2 To NoofSpans
                ' Required areas round up to a whole mm2; for example, 123.2 prints as 124. Zero
                ' stays 0, so a support that needs no reo does not show 1.
                If AstnegLHS(n) = 0 Then
                    msg = Int(AstnegLHS(n))
                Else
                    msg = Int(AstnegLHS(n) + 1)
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13790
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13790:      If DesignStandard = "AS" Then
                msg = "Area of slab neg reo required at RHS support(mm2/m)"
            Else
                msg = "Area of slab neg reinf required at RHS support(mm2/m)"
            End If
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans - 1
                If AstnegRHS(n) = 0 Then
                    msg = Int(AstnegRHS(n))
                Else
                    ' Rounding up on the right works the same way: 0.4 prints as Int(1.4) = 1, and
                    ' 0 prints as 0.
                    msg = Int(AstnegRHS(n) + 1)
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            PrintLineFile = 13800
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13800:      If BandBeam = 1 Then
                ' The beam required-area rows follow the slab ones and, like the other beam rows,
                ' need BandBeam = 1.
                If DesignStandard = "AS" Then
                    msg = "Area of beam neg reo required at LHS support(mm2/m)"
                Else
                    msg = "Area of beam neg reinf required at LHS support(mm2/m)"
                End If
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    If AstNegBandBeamLHS(n) = 0 Then
                        msg = Int(AstNegBandBeamLHS(n))
                    Else
                        msg = Int(AstNegBandBeamLHS(n) + 1)
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13810
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13810:          If DesignStandard = "AS" Then
                    msg = "Area of beam neg reo required at RHS support(mm2/m)"
                Else
                    msg = "Area of beam neg reinf required at RHS support(mm2/m)"
                End If
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans - 1
                    If AstNegBandBeamRHS(n) = 0 Then
                        msg = Int(AstNegBandBeamRHS(n))
                    Else
                        msg = Int(AstNegBandBeamRHS(n) + 1)
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (45 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13820
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If

13820:
            End If
        End If

        ' Prints only for AS with the Amended standard and a non-zero ASecNeg(2). The
        ' low-ductility flag is rebuilt here by the same rule as at 13430, because dattype has
        ' been reused since then.
        If DesignStandard = "AS" And ASecNeg(2) > 0 And Standard = "Amended" Then
            ' Only the label is set here. Its values are drawn after the flag below is rebuilt.
            msg = "Area of neg reo provided by temp reo(mm2/m)"
            dattype = 0
            For n = 2 To NoofSpans
                If NegReoDuctility(n) = "Low" Then
                    dattype = 1
                End If
            Next
            If ASecNeg(2) > 0 And DuctileMesh = "Low" Then
                dattype = 1
            End If
            ' The flag is stored so that a page resumed at 13830 or 13840 skips this recomputation
            ' and still reads the right factor when the additional-area row reloads dattype below.
            SavedNoofLines = dattype
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            ' With no low-ductility reo, the full ASecNeg counts. With any, only 80% of it counts,
            ' matching the 20% reduction note.
            If SavedNoofLines = 0 Then
                ' With full credit, ASecNeg(n) prints to two decimals for each interior support.
                ' For example, 179.456 prints as 179.46.
                For n = 2 To NoofSpans
                    msg = Int(ASecNeg(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                PrintLineFile = 13830
                CheckPageNewCompositeFile(sender, e)

                If ThisNewPage Then
                    Exit Sub
                End If
13830:
            Else
                ' The flag above is set only to 0 or 1, so this test holds whenever the Else is
                ' reached from that flag.
                If SavedNoofLines = 1 Then
                    For n = 2 To NoofSpans
                        ' For example, an ASecNeg of 179 prints as 0.8 * 179 = 143.2.
                        msg = Int(0.8 * ASecNeg(n) * 100 + 0.5) / 100
                        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                        PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next
                    PrinterCurrentX = PrinterMarginLeft
                    PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
                    PrintLineFile = 13840
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage Then
                        Exit Sub
                    End If
13840:
                End If
            End If

            ' The flag is reloaded from module state because a resumed page reaches this point
            ' with dattype freshly 0.
            dattype = SavedNoofLines
            msg = "Additional area of neg reo reqd(mm2/m)"
            ' The additional-area row is drawn whichever factor applies, with no page check
            ' between the label and its values.
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                If dattype = 0 Then
                    ' The additional area is the required area minus the provided area, with the
                    ' same 80% factor when dattype is 1. For example, AstnegLHS 400 and ASecNeg
                    ' 179 with low ductility give 400 - 143.2 = 256.8, printed as 257. If the
                    ' temporary reo exceeds the requirement, the result prints negative.
                    msg = AstnegLHS(n) - ASecNeg(n)
                Else
                    If dattype = 1 Then
                        msg = AstnegLHS(n) - 0.8 * ASecNeg(n)
                    End If
                End If
                ' Rounds to a whole mm2. Int floors, so -20.3 becomes Int(-19.8) = -20.
                msg = Int(msg + 0.5)
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            ' This is the last row of the temporary reo block. A break here resumes at 13850, the
            ' end of the block.
            PrintLineFile = 13850
            CheckPageNewCompositeFile(sender, e)

            If ThisNewPage Then
                Exit Sub
            End If
13850:
        End If

        ' A fresh flag for the span rows starts here. It becomes 1 when any span has a negative
        ' design moment under the active redistribution setting.
        dattype = 0
        For n = 1 To NoofSpans
            ' And binds tighter than Or, so this reads (MomRedist = 0 And MinSlabPosMom(n) < 0) Or
            ' (MomRedist = 1 And MinSlabPosMomRedist(n) < 0). Only the moments for the active
            ' redistribution setting decide whether the span rows print.
            If MomRedist = 0 And MinSlabPosMom(n) < 0 Or MomRedist = 1 And MinSlabPosMomRedist(n) < 0 Then
                ' For example, with MomRedist 0 and span moments 12.5, -3.1 and 8.0, span 2 sets
                ' the flag, and the span rows then print values for all three spans.
                dattype = 1
            End If
        Next

        ' Kept in module state, like the reo-area flag at 13440.
        SavedNoofLines = dattype
        ' With no negative span moment, the span rows are skipped and the section ends at 13890.
        If SavedNoofLines = 1 Then
            msg = "Design neg mom in span (kNm/m)"
            If MomRedist = 1 Then
                msg = msg & " - before redistribution"
            End If

            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' The span rows loop over all NoofSpans spans, so they have one more column than the
            ' support rows.
            For n = 1 To NoofSpans
                ' This row shows MinSlabPosMom even when MomRedist is 1, and the label then marks
                ' it as the value before redistribution.
                msg = Int(MinSlabPosMom(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                ' Span values are centred at 42.5 + (n - 1) * 5, halfway between support columns.
                ' Span 2, at 47.5, lies between the supports at 45 and 50.
                PrinterCurrentX = PrinterMarginLeft + (40 + 2.5 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13860
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If

13860:      If MomRedist = 1 Then
                ' The after-redistribution span row appears only with MomRedist = 1. A resume at
                ' 13860 enters here directly, so the before row is not repeated.
                msg = "Design neg mom in span (kNm/m) - after redistribution"
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    msg = Int(MinSlabPosMomRedist(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                    PrinterCurrentX = PrinterMarginLeft + (40 + 2.5 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 13870
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
13870:
            End If

            ' The required span area row prints whenever the span block does, whether or not
            ' redistribution is on.
            msg = "Area of neg reo required in span (mm2/m)"
            e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Multiplying and dividing by 1 rounds to a whole mm2.
                msg = Int(AstNegMidspan(n) * 1 + 0.5) / 1
                PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont10)
                PrinterCurrentX = PrinterMarginLeft + (40 + 2.5 + ((n - 1) * 5)) * Printerscalewidth - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, PrintFont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height) * 1
            ' 13880 is the end of the span block, so a break after the last row resumes at the
            ' final exit.
            PrintLineFile = 13880
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
13880:
        End If

13890:  Exit Sub

' This label is reached only through the On Error GoTo at the top, when a drawing step raises a
' runtime error.
PROC_ERR:

        ' An error whose text is "Cancel was selected." ends the handler quietly. Any other error
        ' is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            ' Leaving here skips both message boxes and the save.
            Exit Sub
        End If
        ' ErrorToString turns the error number into its message text, which is shown first.
        MsgBox(ErrorToString(Err.Number))
        ' A second message box appears before the save runs.
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' Saving after the messages keeps the project data, even though printing of this page
        ' stops here.
        SaveProject()

    End Sub
End Module
