' Prints the serviceability part of a composite slab report as one page-print handler that can
' stop at any row and pick up again on the next page. Each row block draws a label at the left
' margin, then one value per span (or per support) centred in a fixed column grid, moves the pen
' down, records the next block's label in PrintLineFile and asks CheckPageNewCompositeFile whether
' the page is full. When ThisNewPage comes back True the handler returns, and the next call jumps
' straight to the recorded label through the dispatch chain at the top. Pen position, page flags
' and all printed results live in shared module state that this handler reads and updates between
' calls.
Imports System.Drawing.Printing
Imports System.Math

Partial Module CompositeCalculations
    ''' <summary>
    ''' Called once per printed page; the rows already printed are not repeated, because
    ''' PrintLineFile carries the resume point across calls and the Y position is left to the shared
    ''' printer state.
    ''' </summary>
    Private Sub PrintSlabDefASFile(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' Static fonts are created on the first call and kept for every later page, so they are
        ' not rebuilt each time the handler resumes.
        Static fntTitle As New Font("Times New Roman", 12, FontStyle.Bold)
        Static fntSubTitle As New Font("Times New Roman", 10, FontStyle.Bold)
        Dim TitleSizeF, TextSizeF As SizeF
        Static fntText As New Font("Times New Roman", 10, FontStyle.Regular)

        ' Any run-time error, including one raised while measuring, drawing or converting a value,
        ' jumps to ErrorHandler at the bottom instead of leaving the print job.
        On Error GoTo ErrorHandler

        ' Measuring the single character "1" gives a line height for each font; these heights
        ' drive the vertical spacing even for rows whose span loop draws nothing.
        msg = "1"
        TitleSizeF = e.Graphics.MeasureString(msg, fntTitle)
        TextSizeF = e.Graphics.MeasureString(msg, fntSubTitle)
        ' Seeding the shared PrintersSizeF here matters when NoofSpans is 0: the loops below then
        ' never run, and the row advance still uses a real text height instead of a stale or empty
        ' size.
        PrintersSizeF = e.Graphics.MeasureString(msg, fntText)

        ' Resume dispatch: each recorded label jumps to its row block. A value that matches none
        ' of the labels (for example at the very start of this section) falls through to the first
        ' block, so the whole section prints from its heading.
        If PrintLineFile = 14810 Then
            GoTo 14810
        ElseIf PrintLineFile = 14820 Then
            GoTo 14820
        ElseIf PrintLineFile = 14830 Then
            GoTo 14830
        ElseIf PrintLineFile = 14840 Then
            GoTo 14840
        ElseIf PrintLineFile = 14850 Then
            GoTo 14850
        ElseIf PrintLineFile = 14860 Then
            GoTo 14860
        ElseIf PrintLineFile = 14870 Then
            GoTo 14870
        ElseIf PrintLineFile = 14880 Then
            GoTo 14880
        ElseIf PrintLineFile = 14890 Then
            GoTo 14890
        ElseIf PrintLineFile = 14900 Then
            GoTo 14900
        ElseIf PrintLineFile = 14910 Then
            GoTo 14910
        ElseIf PrintLineFile = 14920 Then
            GoTo 14920
        ElseIf PrintLineFile = 14930 Then
            GoTo 14930
        ElseIf PrintLineFile = 14940 Then
            GoTo 14940
        ElseIf PrintLineFile = 14950 Then
            GoTo 14950
        ElseIf PrintLineFile = 14960 Then
            GoTo 14960
        ElseIf PrintLineFile = 14970 Then
            GoTo 14970
        ElseIf PrintLineFile = 14980 Then
            GoTo 14980
        ElseIf PrintLineFile = 14990 Then
            GoTo 14990
        ElseIf PrintLineFile = 15000 Then
            GoTo 15000
        ElseIf PrintLineFile = 15010 Then
            GoTo 15010
        ElseIf PrintLineFile = 15020 Then
            GoTo 15020
        ElseIf PrintLineFile = 15030 Then
            GoTo 15030
        ElseIf PrintLineFile = 15040 Then
            GoTo 15040
        ElseIf PrintLineFile = 15050 Then
            GoTo 15050
        ElseIf PrintLineFile = 15060 Then
            GoTo 15060
        ElseIf PrintLineFile = 15070 Then
            GoTo 15070
        ElseIf PrintLineFile = 15080 Then
            GoTo 15080
        ElseIf PrintLineFile = 15090 Then
            GoTo 15090
        ElseIf PrintLineFile = 15100 Then
            GoTo 15100
        ElseIf PrintLineFile = 15110 Then
            GoTo 15110
        ElseIf PrintLineFile = 15120 Then
            GoTo 15120
        ElseIf PrintLineFile = 15130 Then
            GoTo 15130
        ElseIf PrintLineFile = 15140 Then
            GoTo 15140
        End If

14810:  msg = "Design for Serviceability Limit State"
        e.Graphics.DrawString(msg, fntSubTitle, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + TextSizeF.Height * 2
        ' The next label must be stored before the page check: if a new page is started, the
        ' following call resumes at that label, so setting it after the check would reprint or
        ' skip a row.
        PrintLineFile = 14820
        CheckPageNewCompositeFile(sender, e)
        ' Returning here hands control back to the print loop; all later blocks run on the
        ' following call.
        If ThisNewPage = True Then Exit Sub

14820:  msg = "Long term Deflection Design"
        e.Graphics.DrawString(msg, fntSubTitle, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + TextSizeF.Height * 2
        PrintLineFile = 14830
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14830:  If DesignStandard = "AS" And Standard = "Amended" Then
            msg = "Assumed hypothetical thickness for shrinkage (mm)"
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Spans are indexed from 1 to NoofSpans, so the stored per-span arrays are read from
            ' index 1.
            For n = 1 To NoofSpans
                msg = SaveHypThickness(n)
                ' Rounds to two decimals, half up: 3.14159 becomes Int(314.659) / 100 = 3.14. Int
                ' floors, so a negative value such as -1.235 gives Int(-123.0) / 100 = -1.23.
                msg = Int(msg * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                ' Centres each value on a column: span n sits at 42.5 + 5(n - 1) grid units from
                ' the left margin, scaled by Printerscalewidth, minus half the text width. Span 1
                ' is centred at 42.5 units, span 3 at 52.5.
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            ' One line of regular text is advanced, using the height of the last value measured in
            ' the loop.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 14840
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then Exit Sub

14840:      msg = "Shrinkage strain (10^-6)"
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                msg = SaveShrnkgStrain(n)
                msg = Int(msg * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 14850
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then Exit Sub
        End If

14850:  msg = "Slab I gross - midspan (x 10^8 mm4/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IgrPos(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            ' Midspan columns use the 42.5 offset, so each midspan value lies halfway between that
            ' span's two support columns below.
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        ' This pattern of next label, page check and early exit repeats after every row; a new row
        ' block must keep the same three steps in this order.
        PrintLineFile = 14860
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14860:  msg = "Slab I cracked - midspan (x 10^8 mm4/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IcrPos(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14870
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14870:  msg = "Slab Mcr - midspan (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SaveMcrPos(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14880
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14880:  msg = "Slab Ms - midspan (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SaveMserPos(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14890
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14890:  msg = "Slab I effective - midspan (x 10^8 mm4)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IeffPos(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        ' Two lines are advanced here, leaving a blank line between the midspan group and the
        ' left-support group.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
        PrintLineFile = 14900
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14900:  msg = "Slab I gross - LHS support (x 10^8 mm4/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IgrNeg(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            ' Left-support columns sit at 40 + 5(n - 1) units, half a column to the left of the
            ' span's midspan value: span 2 prints at 45 units against its midspan at 47.5.
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14910
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14910:  msg = "Slab I cracked - LHS support (x 10^8 mm4/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IcrNegLHS(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14920
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14920:  msg = "Slab Mcr - LHS support (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SaveMcrNegLHS(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14930
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14930:  msg = "Slab Ms - LHS support (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SaveMserNegLHS(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14940
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14940:  msg = "Slab I effective - LHS support (x 10^8 mm4)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IeffNegLHS(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        ' Double advance to separate the left-support group from the right-support group.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
        PrintLineFile = 14950
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14950:  msg = "Slab I gross - RHS support (x 10^8 mm4/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IgrNeg(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            ' Right-support columns sit at 45 + 5(n - 1) units. The right support of span n
            ' therefore lands on the same x as the left support of span n + 1 (span 1 right and
            ' span 2 left both at 45 units), so those values print in one vertical column.
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14960
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14960:  msg = "Slab I cracked - RHS support (x 10^8 mm4/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IcrNegRHS(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14970
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14970:  msg = "Slab Mcr - RHS support (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SaveMcrNegRHS(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14980
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14980:  msg = "Slab Ms - RHS support (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SaveMserNegRHS(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 14990
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

14990:  msg = "Slab I effective - RHS support (x 10^8 mm4)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IeffNegRHS(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
        PrintLineFile = 15000
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15000:  msg = "Slab I effective for span (x 10^8 mm4)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = IeffSlab(n) / 10 ^ 8
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        ' Beam rows are printed only when BandBeam equals 1. The pen advance and page check for
        ' the effective-span row sit inside this branch, so when BandBeam is not 1 the row's
        ' advance is done by the shared step after End If instead.
        If BandBeam = 1 Then
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
            PrintLineFile = 15010
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then Exit Sub

15010:      msg = "Beam I gross (x 10^8 mm4)"
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans + 1
                ' The two end supports print IBeam, while interior supports print the gross beam
                ' inertia; with 3 spans, supports 1 and 4 use IBeam and supports 2 and 3 use
                ' IGrBeam.
                If n = 1 Or n = NoofSpans + 1 Then
                    msg = IBeam(n) / 10 ^ 8
                Else
                    msg = IGrBeam(n) / 10 ^ 8
                End If
                msg = Int(msg * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 15020
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then Exit Sub

15020:      msg = "Beam I cracked (x 10^8 mm4)"
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans + 1
                ' Same end-support rule as the gross row: the ends show IBeam, the interior
                ' supports the cracked beam inertia.
                If n = 1 Or n = NoofSpans + 1 Then
                    msg = IBeam(n) / 10 ^ 8
                Else
                    msg = ICrBeam(n) / 10 ^ 8
                End If
                msg = Int(msg * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 15030
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage = True Then Exit Sub

15030:      msg = "Beam I effective (x 10^8 mm4)"
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans + 1
                ' Every support except the last prints ISlab1 at its own index; the last support,
                ' which has no span to its right, prints ISlab3 of the final span (index n - 1).
                If n < NoofSpans + 1 Then
                    msg = ISlab1(n) / 10 ^ 8
                Else
                    msg = ISlab3(n - 1) / 10 ^ 8
                End If
                msg = Int(msg * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
        End If
        ' Shared exit of the inertia section, reached with or without beam rows; it leaves a blank
        ' line before the slip check heading.
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
        PrintLineFile = 15040
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15040:  msg = "Check for deck slip under service loads"
        e.Graphics.DrawString(msg, fntSubTitle, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + TextSizeF.Height * 1
        PrintLineFile = 15050
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15050:  msg = "Critical pos mom capacity at service condition (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = Int(PosMomDefCapCCS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15060
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15060:  msg = "Critical pos moment due to service loads (kNm/m)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = Int(PosMomDefCCS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15070
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15070:  msg = "OK?"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            ' A span passes when the service moment does not exceed the capacity; equality counts
            ' as OK.
            If PosMomDefCCS(n) <= PosMomDefCapCCS(n) Then
                msg = "OK"
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
                msg = "NOT OK"
                ' A failing span is drawn in the bold sub-title font and measured with that same
                ' font, so its centring on the column remains right.
                PrintersSizeF = e.Graphics.MeasureString(msg, fntSubTitle)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntSubTitle, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
        Next
        PrinterCurrentX = PrinterMarginLeft
        ' The advance uses the sub-title line height, since a verdict row may be bold.
        PrinterCurrentY = PrinterCurrentY + TextSizeF.Height * 2
        PrintLineFile = 15080
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15080:  msg = "Maximum slab deflection (mm)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = MaxSlabDef(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15090
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15090:  msg = "Minimum slab deflection (mm)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = MinSlabDef(n)
            msg = Int(msg * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15100
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15100:  msg = "Slab deflection - total/incremental"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = SlabDefCriterion(n)
            ' Only the first five characters of the criterion text are printed, so a value such as
            ' "Total" shows in full.
            msg = Left(msg, 5)
            ' "Incremental" would otherwise be cut to "Incre", so it is replaced by the fixed
            ' abbreviation "Incrm".
            If SlabDefCriterion(n) = "Incremental" Then msg = "Incrm"
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15110
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15110:  msg = "Deflection limit = Span/?"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            ' The span-over divisor is printed as stored, without rounding.
            msg = SlabDefLimit(n)
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15120
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15120:  msg = "Deflection limit (mm)"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            ' Limit is span length divided by the divisor, rounded to two decimals: a span of 3600
            ' with a divisor of 250 gives 14.4.
            msg = Int(SpanLength(n) / SlabDefLimit(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15130
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15130:  msg = "OK?"
        e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            ' A span passes only when the limit is strictly greater than the magnitude of both the
            ' maximum and minimum deflection. With a limit of 14.4, a maximum of 12.1 and a
            ' minimum of -15.0, the 15.0 magnitude exceeds the limit, so the span prints NOT OK; a
            ' deflection exactly equal to the limit also fails.
            If SpanLength(n) / SlabDefLimit(n) > Abs(MinSlabDef(n)) And SpanLength(n) / SlabDefLimit(n) > Abs(MaxSlabDef(n)) Then
                msg = "OK"
                PrintersSizeF = e.Graphics.MeasureString(msg, fntText)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntText, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
                msg = "NOT OK"
                ' Failing spans are drawn and measured in the bold font, as in the slip check.
                PrintersSizeF = e.Graphics.MeasureString(msg, fntSubTitle)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, fntSubTitle, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + TextSizeF.Height * 2
        ' Even the last row records a resume point, so if the page check starts a new page, the
        ' next call jumps straight to the final label and returns without redrawing anything.
        PrintLineFile = 15140
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage = True Then Exit Sub

15140:  Exit Sub
ErrorHandler:
        ' A failure whose message text is "Cancel was selected." ends the handler quietly, with no
        ' message and no project save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error message is shown to the user before the advisory message.
            MsgBox(ErrorToString(Err.Number))
        End If
        ' After any error other than a cancel, the user is told to ask for advice and the project
        ' is saved, so data entered so far is kept even though this page did not finish printing.
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Module
