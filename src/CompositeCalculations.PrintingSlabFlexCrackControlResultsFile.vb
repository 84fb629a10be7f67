Partial Module CompositeCalculations
    ''' <summary>
    ''' Prints the flexural crack control section of the report. It is a PrintPage handler that is
    ''' called again for every page. PrintLineFile holds the label of the next row to print, so a
    ''' page break exits the handler and the next call resumes at that row. Each row follows the
    ''' same order: draw, return X to the left margin, advance Y, store the next label, then run the
    ''' page check.
    ''' </summary>
    Private Sub PrintingSlabFlexCrackControlResultsFile(sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim ColumnOffset As Short
        Static TitleFont As New Font("Times New Roman", 12, FontStyle.Bold)
        Static SubTitleFont As New Font("Times New Roman", 10, FontStyle.Bold)
        Dim TitleSizeF As SizeF
        Dim SubTitleSizeF As SizeF
        Static NormalFont As New Font("Times New Roman", 10, FontStyle.Regular)
        ' Any runtime error in this call jumps to the handler at the end. This includes errors
        ' raised inside CheckPageNewCompositeFile.
        On Error GoTo PrintingCriticalRCSectionFileErr

        ' A single character is measured in each font only to get a line height for that font. The
        ' same heights are used for every line advance below.
        msg = "1"
        TitleSizeF = e.Graphics.MeasureString(msg, TitleFont)
        SubTitleSizeF = e.Graphics.MeasureString(msg, SubTitleFont)
        PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
        ' Resume dispatch. Every label a row can store must have a Case here. A stored label
        ' missing from this list falls to Case Else, which restarts the section from the blank
        ' line and title. Adding a row therefore needs a new label, a new Case here, and the
        ' previous row changed to store that label.
        Select Case PrintLineFile
            Case 13910
                GoTo 13910
            Case 13920
                GoTo 13920
            Case 13930
                GoTo 13930
            Case 13940
                GoTo 13940
            Case 13950
                GoTo 13950
            Case 13960
                GoTo 13960
            Case 13970
                GoTo 13970
            Case 13980
                GoTo 13980
            Case 13990
                GoTo 13990
            Case 14000
                GoTo 14000
            Case 14010
                GoTo 14010
            Case 14020
                GoTo 14020
            Case 14030
                GoTo 14030
            Case 14040
                GoTo 14040
            Case 14050
                GoTo 14050
            Case 14060
                GoTo 14060
            Case 14070
                GoTo 14070
            Case 14080
                GoTo 14080
            Case 14090
                GoTo 14090
            Case 14100
                GoTo 14100
            Case 14110
                GoTo 14110
            Case 14120
                GoTo 14120
            Case 14130
                GoTo 14130
            Case 14140
                GoTo 14140
            Case 14150
                GoTo 14150
            Case 14160
                GoTo 14160
            Case 14170
                GoTo 14170
            Case 14180
                GoTo 14180
            Case 14190
                GoTo 14190
            Case 14200
                GoTo 14200
            Case 14210
                GoTo 14210
            Case 14220
                GoTo 14220
            Case 14230
                GoTo 14230
            Case 14240
                GoTo 14240
            Case 14250
                GoTo 14250
            Case 14260
                GoTo 14260
            Case Else
                ' First entry into the section. Leave one subtitle-height gap after whatever was
                ' printed before. The page check runs before the title, so if it breaks, the next
                ' page starts with the title.
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (SubTitleSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 13910
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
        End Select
13910:
        ' Print title
        msg = "Flexural crack control reinforcement requirement in addition to shrinkage and temperature mesh"
        e.Graphics.DrawString(msg, SubTitleFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft ' go to left margin
        ' The title is followed by a blank line, so Y advances by two subtitle heights instead of
        ' one.
        PrinterCurrentY = PrinterCurrentY + (SubTitleSizeF.Height * 2) ' go to the next line (allow a line for spacing)
        ' Increment to next line
        PrintLineFile = 13920
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13920:
        ' This reinforcement is in addition to shrinkage and temperature mesh.
        msg = "This reinforcement is in addition to shrinkage and temperature mesh."
        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft ' go to left margin
        ' Plain rows advance by one NormalFont line height.
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
        ' Increment to next line
        PrintLineFile = 13930
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13930:
        ' This reinforcement is not in addition to negative reinforcement required.
        msg = "This reinforcement is not in addition to negative reinforcement required."
        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft ' go to left margin
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
        ' Increment to next line
        PrintLineFile = 13940
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13940:
        ' All moments and reinforcement refer to negative moment areas only.
        msg = "All moments and reinforcement refer to negative moment areas only."
        e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft ' go to left margin
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
        ' Increment to next line
        PrintLineFile = 13950
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13950:
        ' With one span, only the single statement line is printed. Every table row below is in
        ' the Else branch and needs more than one span.
        If NoofSpans = 1 Then
            ' No additional reinforcement is required for flexural crack control other than the decking.
            msg = "No additional reinforcement is required for flexural crack control other than the decking."
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 13960
            ' Label 13960 sits at the end of this branch. Resuming there prints nothing more and
            ' falls through End If to Exit Sub.
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13960:
        Else
            ' Slab neg service moment - LHS (kNm/m)
            ColumnOffset = 0
            msg = "Slab neg service moment - LHS (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Left-support columns sit at 40 + (n - 1) * 5 scaled units from the margin. The text
            ' is centred on that point by subtracting half its measured width. With three spans,
            ' the LHS columns fall at 40, 45 and 50.
            For n = 1 To NoofSpans
                ' Rounds to two decimals with halves going up. For example, 3.456 gives 345.6 +
                ' 0.5 = 346.1, Int gives 346, and 3.46 is printed. Int floors, so a negative half
                ' rounds toward zero: -2.125 prints -2.12.
                msg = Int(MaxSlabDesNegMomShortTermLHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            ' PrintersSizeF now holds the last value measured rather than the "1" sample. Both are
            ' single lines in NormalFont, so the advance is still one normal line.
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 13970
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13970:
            ' Slab neg service moment - RHS (kNm/m)
            msg = "Slab neg service moment - RHS (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Right-support rows run n from 2, so the value for span k lands at 40 + k * 5. That
            ' is one column to the right of the span's left support. The right support of span k
            ' therefore shares a column with the left support of span k + 1. With three spans, the
            ' RHS columns are 45, 50 and 55.
            For n = 2 To NoofSpans + 1
                ' n - 1 maps the column counter back to the span index.
                msg = Int(MaxSlabDesNegMomShortTermRHS(n - 1) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 13980
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13980:
            ' Slab neg ser mom (g+q) - LHS (kNm/m)
            msg = "Slab neg ser mom (g+q) - LHS (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Same layout and two-decimal rounding as the service moment rows above, applied
                ' to the g+q values.
                msg = Int(MaxSlabDesNegMomShortTerm1LHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 13990
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13990:
            ' Slab neg ser mom (g+q) - RHS (kNm/m)
            msg = "Slab neg ser mom (g+q) - RHS (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans + 1
                msg = Int(MaxSlabDesNegMomShortTerm1RHS(n - 1) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14000
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14000:
            ' Band beam rows print only when BandBeam is 1. A page break inside this block stores
            ' a label inside it. Resuming jumps straight to that label without testing BandBeam
            ' again, so the rest of the block prints on the next page.
            If BandBeam = 1 Then
                ' Beam neg service moment - LHS (kNm/m)
                msg = "Beam neg service moment - LHS (kNm/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    ' Beam rows reuse the slab support columns, so beam and slab values for a
                    ' support line up vertically.
                    msg = Int(MaxSlabNegMomShortTermLHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14010
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14010:
                ' Beam neg service moment - RHS (kNm/m)
                msg = "Beam neg service moment - RHS (kNm/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans + 1
                    msg = Int(MaxSlabNegMomShortTermRHS(n - 1) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14020
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14020:
                ' Beam neg ser mom (g+q) - LHS (kNm/m)
                msg = "Beam neg ser mom (g+q) - LHS (kNm/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    msg = Int(MaxSlabNegMomShortTerm1LHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14030
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14030:
                ' Beam neg ser mom (g+q) - RHS (kNm/m)
                msg = "Beam neg ser mom (g+q) - RHS (kNm/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans + 1
                    msg = Int(MaxSlabNegMomShortTerm1RHS(n - 1) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14040
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
14040:
            ' Slab min neg service mom - Span (kNm/m)
            msg = "Slab min neg service mom - Span (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Only a negative minimum is printed as a number. Zero or positive prints a dash
                ' in that span's column.
                If MinSlabPosMomShortTerm(n) < 0 Then
                    msg = Int(MinSlabPosMomShortTerm(n) * 100 + 0.5) / 100
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                ' Span values sit at 42.5, midway between the span's left (40) and right (45)
                ' support columns. Span 2 falls at 47.5.
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14050
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14050:
            ' Slab min neg ser mom (g+q) - Span (kNm/m)
            msg = "Slab min neg ser mom (g+q) - Span (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If MinSlabPosMomShortTerm1(n) < 0 Then
                    msg = Int(MinSlabPosMomShortTerm1(n) * 100 + 0.5) / 100
                Else
                    msg = "-"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14060
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14060:
            ' Slab Mcrit - LHS (kNm/m)
            msg = "Slab Mcrit - LHS (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                msg = Int(McritLHS(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14070
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14070:
            ' Slab Mcrit - RHS (kNm/m)
            msg = "Slab Mcrit - RHS (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans + 1
                msg = Int(McritRHS(n - 1) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14080
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14080:
            ' Same BandBeam gating as the beam moment rows. A resumed label inside the block skips
            ' the test.
            If BandBeam = 1 Then
                ' Beam Mcrit - LHS (kNm/m)
                msg = "Beam Mcrit - LHS (kNm/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    msg = Int(McritBandBeamLHS(n) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14090
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14090:
                ' Beam Mcrit - RHS (kNm/m)
                msg = "Beam Mcrit - RHS (kNm/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans + 1
                    msg = Int(McritBandBeamRHS(n - 1) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14100
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
14100:
            ' Slab Mcrit - span (kNm/m)
            msg = "Slab Mcrit - span (kNm/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Span cracking moments use the midspan column and two-decimal rounding.
                msg = Int(McritSpan(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14110
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14110:
            ' Min slab neg reo LHS(mm2/m)
            msg = "Min slab neg reo LHS(mm2/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Zero prints as 0. Any other area has one added and is floored, so 312.4 prints
                ' 313. A whole value also gains one: 300 prints 301.
                If FlexNegReoLHS(n) = 0 Then
                    msg = Int(FlexNegReoLHS(n))
                Else
                    msg = Int((FlexNegReoLHS(n) + 1))
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14120
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14120:
            ' Min slab neg reo RHS(mm2/m)
            msg = "Min slab neg reo RHS(mm2/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' This row loops n from 1, unlike the RHS moment rows.
            For n = 1 To NoofSpans
                If FlexNegReoRHS(n) = 0 Then
                    msg = Int(FlexNegReoRHS(n))
                Else
                    msg = Int((FlexNegReoRHS(n) + 1))
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                ' Adds 45 instead of 40 because n starts at 1. This gives the same columns as the
                ' RHS moment rows: 45, 50 and 55 for three spans.
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14130
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14130:
            If BandBeam = 1 Then
                ' Min beam neg reo LHS(mm2/m)
                msg = "Min beam neg reo LHS(mm2/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    ' Same round-up rule as the slab reinforcement rows. A zero prints as 0.
                    If FlexNegReoBandBeamLHS(n) = 0 Then
                        msg = Int(FlexNegReoBandBeamLHS(n))
                    Else
                        msg = Int((FlexNegReoBandBeamLHS(n) + 1))
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14140
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14140:
                ' Min beam neg reo RHS(mm2/m)
                msg = "Min beam neg reo RHS(mm2/m)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    If FlexNegReoBandBeamRHS(n) = 0 Then
                        msg = Int(FlexNegReoBandBeamRHS(n))
                    Else
                        msg = Int((FlexNegReoBandBeamRHS(n) + 1))
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    ' The offset of 45 places beam RHS reinforcement under the right-support
                    ' columns.
                    PrinterCurrentX = PrinterMarginLeft + ((45 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14150
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
14150:
            ' Min neg reo in span (mm2/m)
            msg = "Min neg reo in span (mm2/m)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Span reinforcement uses the two-decimal rounding, not the round-up used for the
                ' support rows.
                msg = Int(FlexNegReoSpan(n) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14160
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14160:
            ' Slab bar diameter LHS (mm)
            msg = "Slab bar diameter LHS (mm)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' A zero diameter prints N/A. Otherwise CInt rounds to the nearest whole number,
                ' with halves going to the even value, so 12.5 prints 12.
                If FlexBarDiaLHS(n) = 0 Then
                    msg = "N/A"
                Else
                    msg = CInt(FlexBarDiaLHS(n))
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14170
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14170:
            ' Slab bar spacing LHS(mm)
            msg = "Slab bar spacing LHS(mm)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If FlexBarSpacingLHS(n) = 0 Then
                    msg = "N/A"
                Else
                    ' Spacing is floored to a multiple of 5 mm, so 187 prints 185 and the printed
                    ' spacing never exceeds the computed one. A spacing below 5 prints 0. Zero
                    ' prints N/A instead.
                    msg = Int(FlexBarSpacingLHS(n) / 5) * 5
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14180
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14180:
            ' Slab bar diameter RHS (mm)
            msg = "Slab bar diameter RHS (mm)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If FlexBarDiaRHS(n) = 0 Then
                    msg = "N/A"
                Else
                    msg = CInt(FlexBarDiaRHS(n))
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                ' Uses the same 45-based offset as the RHS reinforcement row, so diameters sit
                ' under the right-support columns.
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14190
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14190:
            ' Slab bar spacing RHS(mm)
            msg = "Slab bar spacing RHS(mm)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If FlexBarSpacingRHS(n) = 0 Then
                    msg = "N/A"
                Else
                    ' Same floor to a multiple of 5 as the LHS spacing.
                    msg = Int(FlexBarSpacingRHS(n) / 5) * 5
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14200
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14200:
            If BandBeam = 1 Then
                ' Beam bar diameter LHS (mm)
                msg = "Beam bar diameter LHS (mm)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    If FlexBarDiaBandBeamLHS(n) = 0 Then
                        msg = "N/A"
                    Else
                        ' Same N/A-on-zero and CInt rounding as the slab diameter rows.
                        msg = CInt(FlexBarDiaBandBeamLHS(n))
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14210
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14210:
                ' Beam bar spacing LHS(mm)
                msg = "Beam bar spacing LHS(mm)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    If FlexBarSpacingBandBeamLHS(n) = 0 Then
                        msg = "N/A"
                    Else
                        ' Same floor to a multiple of 5. A zero spacing prints N/A.
                        msg = Int(FlexBarSpacingBandBeamLHS(n) / 5) * 5
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14220
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14220:
                ' Beam bar diameter RHS (mm)
                msg = "Beam bar diameter RHS (mm)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    If FlexBarDiaBandBeamRHS(n) = 0 Then
                        msg = "N/A"
                    Else
                        msg = CInt(FlexBarDiaBandBeamRHS(n))
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14230
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
14230:
                ' Beam bar spacing RHS(mm)
                msg = "Beam bar spacing RHS(mm)"
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    If FlexBarSpacingBandBeamRHS(n) = 0 Then
                        msg = "N/A"
                    Else
                        msg = Int(FlexBarSpacingBandBeamRHS(n) / 5) * 5
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                    e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft ' go to left margin
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
                ' Increment to next line
                PrintLineFile = 14240
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
14240:
            ' Slab bar diameter - Span (mm)
            msg = "Slab bar diameter - span (mm)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If FlexBarDiaSpan(n) = 0 Then
                    msg = "N/A"
                Else
                    ' Span diameters use the midspan column at 42.5 + (n - 1) * 5.
                    msg = CInt(FlexBarDiaSpan(n))
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14250
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14250:
            ' Slab min bar spacing - span(mm)
            msg = "Slab min bar spacing - span(mm)"
            e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If FlexBarSpacingSpan(n) = 0 Then
                    msg = "N/A"
                Else
                    ' Span spacing is floored to a multiple of 5 and printed in the midspan
                    ' column.
                    msg = Int(FlexBarSpacingSpan(n) / 5) * 5
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, NormalFont)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2) ' actually half the column width set here to 2 and deducted from the CurrentX value (ie. Half the size of the values)
                e.Graphics.DrawString(msg, NormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft ' go to left margin
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1) ' go to the next line
            ' Increment to next line
            PrintLineFile = 14260
            ' After this check, the stored label 14260 resumes at the end of the table and prints
            ' nothing further.
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
14260:
        End If
        ' Leaves before the error label, so a normal finish does not run the error branch.
        Exit Sub
PrintingCriticalRCSectionFileErr:
        ' Cancellation is recognised only by an exact match on the error message text. A cancelled
        ' print returns without a message and without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then ' user cancelled
            Exit Sub
        Else
            ' error found during printing process.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Example Roofing Supplies for advice. The project data will now be saved.")
            ' The project is saved after a print failure, so the entered data survives even though
            ' this page is abandoned.
            Call SaveProject()
        End If
    End Sub
End Module
