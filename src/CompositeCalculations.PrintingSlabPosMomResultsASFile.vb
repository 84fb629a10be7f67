' Prints the positive-moment part of a composite slab report as a PrintPage handler that is called
' again for each page. First come rows of input values with one column per span. Then, for each
' span, comes a block of result rows at stations a fifth of the span apart, with the critical
' section added in bold. Progress is kept in variables not declared here: PrintLineFile holds the
' label to resume at, PrinterCurrentX and PrinterCurrentY hold the pen position, Savedn holds the
' span being printed and SavedNoofLines holds whether additional bottom reo rows apply. After each
' row the handler stores the next label and calls CheckPageNewCompositeFile, and it returns when
' ThisNewPage is set so that the next call jumps straight back to that label. The per-span result
' arrays are only read here, so they must be filled for every span before printing starts.
Imports System.Drawing.Printing
Imports System.Drawing
Imports JalroLia.FormworkCalculations
Imports System.Math
Imports JalroLia.FileManagement
Imports JalroLia.PrintingFormsReqd

Partial Module CompositeCalculations



    ''' <summary>
    ''' Handles one PrintPage event. Each call first measures the line height again. It then
    ''' branches on PrintLineFile so rows already drawn on earlier pages are not drawn twice. Each
    ''' row is a left-hand caption followed by one value per column, and each value is centred on
    ''' its column position. The routine returns early whenever CheckPageNewCompositeFile reports a
    ''' new page, leaving PrintLineFile pointing at the next row to draw.
    ''' </summary>
    Private Sub PrintingSlabPosMomResultsASfile(sender As Object, e As PrintPageEventArgs)

        ' LHSDistance and RHSLength carry running totals from one span to the next inside their
        ' row loops. They are only reset where a new deck sheet begins.
        Dim LHSDistance, RHSLength As Single
        Dim RHSDistance As Single
        ' Static, so the three fonts are created on the first call and reused on every later page
        ' instead of being built again for each page.
        Static Boldfont As New Font("Times New Roman", 12, FontStyle.Bold)
        Static Boldfont10 As New Font("Times New Roman", 10, FontStyle.Bold)
        Static printfont10 As New Font("Times New Roman", 10, FontStyle.Regular)
        Dim PrintersSizeF12, PrintersSizeF10 As SizeF
        ' CurrentLine is local, so its value is lost when the handler returns at a page break.
        ' SavedNoofLines holds the copy that later rows read back after a resume.
        Dim CurrentLine As Short

        ' Any runtime error jumps to ERRORHANDLER at the end, which reports the error and saves
        ' the project instead of letting the print run fail.
        On Error GoTo ERRORHANDLER

        msg = "1"  ' All this is used just to set PrintersSizeF
        PrintersSizeF12 = e.Graphics.MeasureString(msg, Boldfont)
        PrintersSizeF10 = e.Graphics.MeasureString(msg, Boldfont10)
        ' Only PrintersSizeF is used later. Its Height is the step added to PrinterCurrentY after
        ' each row, and each value measured in a row replaces it, so the step is the height of the
        ' last string measured.
        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)

        ' First-level resume. PrintLineFile names the first row not yet drawn, so a call for a
        ' later page skips every row before it. Values from 13160 to 13300 belong to the per-span
        ' section and go to the loop head, which dispatches again on its inner labels. Any value
        ' not matched here falls through, and printing starts from the first row.
        If PrintLineFile = 13000 Then GoTo 13000
        If PrintLineFile = 13010 Then GoTo 13010
        If PrintLineFile = 13020 Then GoTo 13020
        If PrintLineFile = 13030 Then GoTo 13030
        If PrintLineFile = 13040 Then GoTo 13040
        If PrintLineFile = 13050 Then GoTo 13050
        If PrintLineFile = 13060 Then GoTo 13060
        If PrintLineFile = 13070 Then GoTo 13070
        If PrintLineFile = 13080 Then GoTo 13080
        If PrintLineFile = 13090 Then GoTo 13090
        If PrintLineFile = 13100 Then GoTo 13100
        If PrintLineFile = 13110 Then GoTo 13110
        If PrintLineFile = 13120 Then GoTo 13120
        If PrintLineFile = 13130 Then GoTo 13130
        If PrintLineFile = 13140 Then GoTo 13140
        If PrintLineFile = 13150 Then GoTo 13150
        If PrintLineFile >= 13160 And PrintLineFile <= 13300 Then GoTo 13160

        ' First row. The same figure appears under every span because it depends only on BMT and
        ' not on n.
        msg = "Nominal moment capacity of decking (kNm/m)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' 11.6 times BMT rounded to one decimal. Int floors, so adding 0.5 after scaling by 10
            ' rounds halves upward. For example, BMT = 0.27 gives 3.132; 31.32 + 0.5 = 31.82,
            ' floored to 31, so 3.1 is printed.
            msg = Int(11.6 * BMT * 10 + 0.5) / 10
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            ' Centres the value on column n. The centre is 42.5 + 5(n-1) scale units from the left
            ' margin, so span 1 sits at 42.5, span 2 at 47.5 and span 3 at 52.5. Half the measured
            ' width is then subtracted so the text straddles that point.
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        ' Row epilogue, repeated after every row: X goes back to the margin and Y moves down one
        ' line.
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        ' The next label is stored before the page check. A break then resumes at the next row
        ' instead of drawing this one again.
        PrintLineFile = 13000
        CheckPageNewCompositeFile(sender, e)
        ' When CheckPageNewCompositeFile has started a new page this call must stop. The next
        ' PrintPage call jumps to the label just stored.
        If ThisNewPage Then Exit Sub
13000:

        msg = "Mechanical Resistance (Hr) (kPa)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Hr is a single value, printed without rounding and repeated in every span column.
            msg = Hr
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13010
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

13010:
        msg = "Coefficent of friction at LHS support"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Rounded to one decimal like the capacity row, but taken per span from MewLeft.
            msg = Int(MewLeft(n) * 10 + 0.5) / 10
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            ' The left-support friction sits at 40 + 5(n-1), 2.5 units left of the usual column
            ' centre. The right-support row below uses 45 for the same reason, so the pair
            ' straddles each span column.
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13020
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13020:
        msg = "Coefficent of friction at RHS support"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Per-span value from MewRight, rounded to one decimal.
            msg = Int(MewRight(n) * 10 + 0.5) / 10
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13030
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13030:

        ' Distance from the left end of the current deck sheet to the span's left support.
        msg = "Distance of LHS end of deck from LHS support (mm)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Span 1 takes its own left overhang. A later span starts a new sheet when the
            ' previous span has RHSDeckEnd = 1, and then it also takes its own overhang. Otherwise
            ' the sheet runs on, and the distance grows by the previous span's length. Example:
            ' overhang 50, span 1 of 3000 and RHSDeckEnd(1) = 0 give 50 + 3000 = 3050 for span 2.
            If n = 1 Then
                LHSDistance = LHSDeckOverhang(1)
            Else
                If RHSDeckEnd(n - 1) = 1 Then
                    LHSDistance = LHSDeckOverhang(n)
                Else
                    LHSDistance = LHSDistance + SpanLength(n - 1)
                End If
            End If
            ' One-decimal rounding of the running distance, so 3050 prints as 3050 and 49.96 as
            ' 50.
            msg = Int(LHSDistance * 10 + 0.5) / 10
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13040
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13040:

        ' RHSLength is the length from the current span's left support to the right end of its
        ' deck sheet.
        msg = "Distance of RHS end of deck from RHS support (mm)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' At span 1, or at the first span of a new sheet, RHSLength is built by adding spans
            ' from n onward. The sum stops at the first span with RHSDeckEnd = 1, or at the last
            ' span, and that span's RHSDeckOverhang is added as well.
            If n = 1 Then
                RHSLength = 0
                ' [TRY] is bracketed because Try is a keyword. It is not declared here, and it is
                ' reused later as the column counter in the station rows.
                For [TRY] = n To NoofSpans
                    If RHSDeckEnd([TRY]) = 1 Or [TRY] = NoofSpans Then
                        RHSLength = RHSLength + SpanLength([TRY]) + RHSDeckOverhang([TRY])
                        Exit For
                    End If
                    RHSLength = RHSLength + SpanLength([TRY])
                Next
            Else
                If RHSDeckEnd(n - 1) = 1 Then
                    RHSLength = 0
                    For [TRY] = n To NoofSpans
                        If RHSDeckEnd([TRY]) = 1 Or [TRY] = NoofSpans Then
                            RHSLength = RHSLength + SpanLength([TRY]) + RHSDeckOverhang([TRY])
                            Exit For
                        End If
                        RHSLength = RHSLength + SpanLength([TRY])
                    Next
                Else
                    ' On a continuing sheet the total is not rebuilt. The previous span's length
                    ' is taken off, so RHSLength again starts at this span's left support.
                    RHSLength = RHSLength - SpanLength(n - 1)
                End If
            End If
            ' Removing this span leaves the distance from its right support to the sheet end.
            ' Example: spans 3000 and 3200, RHSDeckEnd(1) = 0 and overhang 40 on span 2. Span 1
            ' gets 3000 + 3200 + 40 = 6240 and prints 3240. Span 2 gets 6240 - 3000 = 3240 and
            ' prints 40.
            RHSDistance = RHSLength - SpanLength(n)
            msg = Int(RHSDistance * 10 + 0.5) / 10
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13050
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13050:

        ' The flag becomes 1 if any span has a positive PosReoArea. When no span has one, all five
        ' additional-reo rows are skipped by jumping to SkipReo1.
        CurrentLine = 0
        For n = 1 To NoofSpans
            If PosReoArea(n) > 0 Then CurrentLine = 1
        Next
        ' Saved because CurrentLine is local and a resume at a later label bypasses this scan.
        SavedNoofLines = CurrentLine
        If CurrentLine <> 1 Then GoTo SkipReo1
        msg = "Area of additional bottom reo (mm2/m)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Rounded to two decimals by scaling by 100, so 226.195 prints as 226.2 and 226.194 as
            ' 226.19.
            msg = Int(PosReoArea(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13060
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13060:

        ' Restoring from SavedNoofLines keeps CurrentLine right when this label is reached by the
        ' resume jump rather than from the rows above.
        CurrentLine = SavedNoofLines
        msg = "Yield strength of additional bottom reo (MPa)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Printed as stored, without the rounding used in the neighbouring rows.
            msg = PosReoStrength(n)
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13070
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

13070:
        CurrentLine = SavedNoofLines
        msg = "Depth to centroid of additional bottom reo (mm)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Per-span depth from PosReoEffDepth, rounded to two decimals.
            msg = Int(PosReoEffDepth(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13080
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

13080:  CurrentLine = SavedNoofLines
        msg = "Distance from LHS support where effective (mm)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Per-span distance from the left support, from PosReoEffLHS, rounded to two decimals.
            msg = Int(PosReoEffLHS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13090
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13090:
        CurrentLine = SavedNoofLines
        msg = "Distance from RHS support where effective (mm)"
        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 1 To NoofSpans
            ' Per-span distance from the right support, from PosReoEffRHS, rounded to two
            ' decimals.
            msg = Int(PosReoEffRHS(n) * 100 + 0.5) / 100
            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next

        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13100
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13100:
        CurrentLine = SavedNoofLines
' SkipReo1 is reached either by falling through after the additional-reo rows or straight from the
' scan when no span has additional reo.
SkipReo1:

        ' Temperature-reo rows print only when span 1 has a positive ASecPos and DesignStandard is
        ' "AS"; only span 1 is tested. A resume jump to labels 13110 to 13150 enters this block
        ' without testing again.
        If ASecPos(1) > 0 And DesignStandard = "AS" Then

            msg = "Area of bottom temperature reo (mm2/m)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                ' Rounded to the nearest whole number instead of to decimals, e.g. 179.6 prints as
                ' 180.
                msg = Int(ASecPos(n) + 0.5)
                PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13110
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13110:
            msg = "Yield strength of bottom temperature reo (MPa)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                ' A fixed 500 is printed in each span column; no per-span strength is read.
                msg = 500
                PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13120
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13120:
            msg = "Depth to centroid of bottom temperature reo (mm)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                ' SlabDepth minus 50, rounded to two decimals, so a 150 slab prints 100.
                msg = Int((SlabDepth(n) - 50) * 100 + 0.5) / 100
                PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13130
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13130:

            msg = "Distance from LHS support where effective (mm)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                ' This row and the right-support row below print a fixed 0 in each span column.
                msg = 0
                PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13140
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13140:
            msg = "Distance from RHS support where effective (mm)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                msg = 0
                PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13150
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13150:
        End If

        ' This extra line step leaves a blank line between the input rows and the first span
        ' heading.
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 13160
        ' Savedn is set to False, which converts to 0, so the first pass of the span loop records
        ' span 1 instead of jumping ahead.
        Savedn = False
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

13160:
        'Loop for n

        For n = 1 To NoofSpans

            ' After a page break the For starts again at 1. Raising n to Savedn moves the loop
            ' forward to the unfinished span, while on a normal pass Savedn simply follows n.
            If n < Savedn Then
                n = Savedn
            Else
                Savedn = n
            End If

            ' Second-level resume inside a span. On a fresh span PrintLineFile is 13160, set
            ' before the loop or at the end of the previous span, so nothing matches and the
            ' heading is printed.
            If PrintLineFile = 13170 Then GoTo 13170
            If PrintLineFile = 13180 Then GoTo 13180
            If PrintLineFile = 13190 Then GoTo 13190
            If PrintLineFile = 13200 Then GoTo 13200
            If PrintLineFile = 13210 Then GoTo 13210
            If PrintLineFile = 13220 Then GoTo 13220
            If PrintLineFile = 13230 Then GoTo 13230
            If PrintLineFile = 13240 Then GoTo 13240
            If PrintLineFile = 13250 Then GoTo 13250
            If PrintLineFile = 13260 Then GoTo 13260
            If PrintLineFile = 13270 Then GoTo 13270
            If PrintLineFile = 13280 Then GoTo 13280
            If PrintLineFile = 13290 Then GoTo 13290
            If PrintLineFile = 13300 Then GoTo 13300

            ' Bold heading naming the span, which starts the span's block.
            msg = "Positive moment design at cross sections in span " & n
            e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13170
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13170:
            ' n is not declared in this routine, so each row reloads it from Savedn before
            ' indexing the per-span arrays.
            n = Savedn
            msg = "Distance of section from LHS support (mm)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            ' Stations start at 0 and step by a fifth of the span while x1 does not exceed
            ' SpanLength(n), so up to six stations: 0, L/5 and so on up to L. [TRY] counts columns
            ' and A stays 7 until the critical section lands exactly on a station.
            x1 = 0
            [TRY] = 0
            A = 7
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = x1
                ' Whole-number stations print as they are; others are rounded to one decimal.
                If Int(x1) <> x1 Then
                    msg = Int(x1 * 10 + 0.5) / 10
                End If

                ' The critical section CCSPosMom(n) is placed at the first station x1 where x1 -
                ' L/5 + 0.001 < CCSPosMom(n) <= x1, that is, after the previous station and up to
                ' this one. It takes this column in bold. Example: L = 3000 with the critical
                ' section at 1500 gives 0, 600, 1200, 1500 (bold), 1800, 2400, 3000.
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(CCSPosMom(n) * 10 + 0.5) / 10
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' When the critical section equals the station, A becomes 6 and only the bold
                    ' value is printed, so the row has six columns instead of seven. A is set back
                    ' to 7 at the start of each row.
                    If CCSPosMom(n) = x1 Then A = 6
                    If A = 7 Then
                        ' The station displaced by the critical section goes in the next column,
                        ' so later stations shift right by one column.
                        [TRY] = [TRY] + 1
                        msg = Int(x1 * 10 + 0.5) / 10
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
                ' Advancing by a fifth of the span keeps the stations in step with the stored
                ' result slots.
                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13180
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13180:
            n = Savedn
            ' Result rows for the span all use the same column layout as the distance row, so each
            ' value sits under its section.
            msg = "Tensile force in sheeting (kN/m)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                ' B indexes the stored station results 1 to 6 in station order, and slot 7 holds
                ' the value at the critical section. The station value is the default text and is
                ' replaced below when the critical section falls in this interval.
                msg = Int(SaveTsh(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    ' Slot 7 gives the bold value for the critical section, rounded to two
                    ' decimals.
                    msg = Int(SaveTsh(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' A critical section that coincides with a station also uses up that station's
                    ' slot, so B skips it and the station value is not printed a second time.
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    ' Otherwise the station's own value goes in the next column and B moves on.
                    ' For a critical section at 1500 in a 3000 span, columns 1 to 3 use B = 1, 2,
                    ' 3, column 4 uses slot 7 and columns 5 to 7 use B = 4, 5, 6.
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SaveTsh(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Ordinary station: after printing, B moves to the next stored slot.
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13190
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13190:
            n = Savedn
            ' Same station layout and slot handling as the previous row, reading SaveTysh and
            ' rounding to two decimals.
            msg = "Max tensile force in sheeting (kN/m)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(SaveTysh(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(SaveTysh(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SaveTysh(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13200
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13200:
            n = Savedn
            ' CurrentLine is restored from the saved flag, so this row appears only when some span
            ' has additional bottom reo, matching the input rows above.
            CurrentLine = SavedNoofLines
            If CurrentLine = 1 Then
                msg = "Tensile force in bottom reo (kN/m)"
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                x1 = 0
                [TRY] = 0
                A = 7
                B = 1
                Do Until x1 > SpanLength(n)
                    [TRY] = [TRY] + 1
                    ' Values come from SaveTyst with the same B and slot-7 scheme. Slots stay
                    ' aligned because B advances exactly as in the other rows.
                    msg = Int(SaveTyst(n, B) * 100 + 0.5) / 100
                    If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                        msg = Int(SaveTyst(n, 7) * 100 + 0.5) / 100
                        PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        If CCSPosMom(n) = x1 Then
                            A = 6
                            B = B + 1
                        End If
                        If A = 7 Then
                            [TRY] = [TRY] + 1
                            msg = Int(SaveTyst(n, B) * 100 + 0.5) / 100
                            B = B + 1
                            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                            PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        End If
                    Else
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        B = B + 1
                    End If

                    x1 = x1 + SpanLength(n) / 5
                Loop

                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 13210
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
13210:
            n = Savedn
            ' Printed when span 1 has temperature reo. Unlike the input rows, DesignStandard is
            ' not part of this test.
            If ASecPos(1) > 0 Then
                msg = "Tensile force in temperature reo (kN/m)"
                e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                x1 = 0
                [TRY] = 0
                A = 7
                B = 1
                Do Until x1 > SpanLength(n)
                    [TRY] = [TRY] + 1
                    ' Per-station values from SaveTysec, with the critical section taken from slot
                    ' 7.
                    msg = Int(SaveTysec(n, B) * 100 + 0.5) / 100
                    If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                        msg = Int(SaveTysec(n, 7) * 100 + 0.5) / 100
                        PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        If CCSPosMom(n) = x1 Then
                            A = 6
                            B = B + 1
                        End If
                        If A = 7 Then
                            [TRY] = [TRY] + 1
                            msg = Int(SaveTysec(n, B) * 100 + 0.5) / 100
                            B = B + 1
                            PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                            PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        End If
                    Else
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        B = B + 1
                    End If

                    x1 = x1 + SpanLength(n) / 5
                Loop

                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 13220
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
13220:
            n = Savedn
            ' Printed for every span regardless of the reo flags, using SaveT with the same
            ' station layout.
            msg = "Total tensile force (kN/m)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(SaveT(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(SaveT(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SaveT(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13230
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13230:
            n = Savedn
            ' Ratio values from SaveBeta1 use two-decimal rounding like the force rows.
            msg = "Ratio of tension in deck to yield force in deck (Beta1)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(SaveBeta1(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(SaveBeta1(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SaveBeta1(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13240
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13240:
            n = Savedn
            ' Per-station values from SaveK, with the critical section taken from slot 7.
            msg = "Decking bending factor (K)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(SaveK(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(SaveK(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SaveK(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13250
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13250:
            n = Savedn
            ' Per-station heights from Saveysh, with the same column placement as the distance
            ' row.
            msg = "Height of decking tensile force (mm)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(Saveysh(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(Saveysh(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(Saveysh(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13260
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13260:
            n = Savedn
            ' Per-station heights from Saveycst, rounded to two decimals.
            msg = "Height of total tensile force (mm)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(Saveycst(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(Saveycst(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(Saveycst(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13270
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13270:
            n = Savedn
            ' Capacity per station from SavePhimuo. The check row below compares it with the load
            ' moment of the same slot.
            msg = "Positive moment capacity (kNm/m)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(SavePhimuo(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(SavePhimuo(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SavePhimuo(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13280
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13280:
            n = Savedn
            ' Load moment per station from SaveMposSlab, the other side of the comparison in the
            ' check row.
            msg = "Positive moment due to loads (kNm/m)"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                msg = Int(SaveMposSlab(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then
                    msg = Int(SaveMposSlab(n, 7) * 100 + 0.5) / 100
                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        msg = Int(SaveMposSlab(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 13290
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13290:
            n = Savedn
            ' Check row. Each column says whether the load moment at that section stays within the
            ' capacity.
            msg = "OK?"
            e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            x1 = 0
            [TRY] = 0
            A = 7
            B = 1
            Do Until x1 > SpanLength(n)
                [TRY] = [TRY] + 1
                ' A station is OK when SaveMposSlab does not exceed SavePhimuo for the same slot,
                ' so equal values count as OK. E.g. 12.4 against 12.4 prints OK.
                If SaveMposSlab(n, B) <= SavePhimuo(n, B) Then
                    msg = "OK"
                Else
                    msg = "NOT OK"
                End If

                If CCSPosMom(n) <= x1 And CCSPosMom(n) > (x1 - SpanLength(n) / 5 + 0.001) Then

                    ' The critical section is judged from slot 7 of both arrays and printed in
                    ' bold like the other rows.
                    If SaveMposSlab(n, 7) <= SavePhimuo(n, 7) Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                    End If

                    PrintersSizeF = e.Graphics.MeasureString(msg, Boldfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, Boldfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        [TRY] = [TRY] + 1
                        ' The displaced station is judged from its own slot B before B advances.
                        If SaveMposSlab(n, B) <= SavePhimuo(n, B) Then
                            msg = "OK"
                        Else
                            msg = "NOT OK"
                        End If

                        B = B + 1
                        PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else
                    PrintersSizeF = e.Graphics.MeasureString(msg, printfont10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + ([TRY] - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, printfont10, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    B = B + 1
                End If

                x1 = x1 + SpanLength(n) / 5
            Loop


            PrinterCurrentX = PrinterMarginLeft
            ' Two line steps leave a blank line between this span's block and the next heading.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
            PrintLineFile = 13300
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
13300:
            n = Savedn
            ' For each span except the last, PrintLineFile goes back to 13160 so that the inner
            ' dispatch finds no match and the next span starts with its heading. After the last
            ' span it stays at 13300.
            If n < NoofSpans Then
                PrintLineFile = 13160
            End If

        Next

        ' All spans are printed, so the routine leaves before reaching the error handler.
        Exit Sub

ERRORHANDLER:        'error handler

        ' A cancelled print ends quietly. Any other error shows its text, then a second message,
        ' and then the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' SaveProject runs only after both message boxes are closed, because MsgBox waits for the
        ' user.
        SaveProject()

    End Sub


End Module
