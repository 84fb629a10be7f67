' Prints the reinforcement-details section of a report, one printer page per call, resuming where
' the previous call stopped. The handler draws a labelled row for each kind of reinforcement, such
' as negative support bars, top deflection bars, fire emergency bars, additional bottom bars and
' shrinkage mesh, with one value per span or support centred in its column. Before each page check
' it stores the label of the next block in PrintLineFile, so a later call can jump straight back
' to that block. Position, page state and the error path all use module-level state shared with
' the rest of the report printing.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Runs as a PrintPage handler. It reads the module-level cursor
    ''' PrinterCurrentX/PrinterCurrentY and PrintLineFile, and moves them forward one row at a time
    ''' until a page break or the end of the section.
    ''' </summary>
    Private Sub PrintReoDetailsfile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Static, so the value set at label 11150 is still there when a later call resumes at
        ' 11160 through 11200 and skips the block that set it.
        Static BottomReoInUse As Short
        Dim PrintString As String
        ' The fonts are Static so they are built on the first call and reused on every later page
        ' instead of being created per page.
        Static PrintFontBold As New Font("Times New Roman", 12, FontStyle.Bold)
        Static PrintUFontBold As New Font("Times New Roman", 10, FontStyle.Bold)
        Static PrintFont As New Font("Times New Roman", 10, FontStyle.Regular)
        Dim PrintFontSize, PrintUFontSize As SizeF
        Dim RailsInUse As Boolean
        ' One point = 1/72 of an inch. Font size is in points
        ' One pixel = 1 / 96 of an inch
        On Error GoTo ErrorHandler
        ' Measuring a one-character string gives each font's line height before any row is drawn.
        ' This matters when a call resumes at a spacing block such as 11070, which advances by
        ' PrintersSizeF.Height.
        PrintString = "1"
        PrintFontSize = e.Graphics.MeasureString(PrintString, PrintFontBold)
        PrintUFontSize = e.Graphics.MeasureString(PrintString, PrintUFontBold)
        ' PrintersSizeF is module-level, and each value loop below overwrites it. Every row
        ' advance uses the height of the last value measured.
        PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
        Dim SpanIndex As Integer
        ' RailsInUse is a local, so it is recomputed on every call, before the dispatch. That
        ' keeps the check at 11090 valid even when printing resumes at 11100 inside that block.
        RailsInUse = False
        ' The first span with a positive top deflection area is enough to turn the deflection rows
        ' on. For example, with 3 spans and areas 0, 0, 250, the flag becomes True at span 3.
        For SpanIndex = 1 To NoofSpans
            If TopDefReoArea(SpanIndex) > 0 Then
                RailsInUse = True
                Exit For
            End If
        Next SpanIndex
        ' current, (we do not print last line)
        Select Case PrintLineFile
            ' Jumps to the block recorded in PrintLineFile by the previous call. Any value not
            ' listed falls through to 11000, so the section starts from its heading.
            Case 11000
                GoTo 11000
            Case 11010
                GoTo 11010
            Case 11020
                GoTo 11020
            Case 11030
                GoTo 11030
            Case 11040
                GoTo 11040
            Case 11050
                GoTo 11050
            Case 11060
                GoTo 11060
            Case 11070
                GoTo 11070
            Case 11080
                GoTo 11080
            Case 11090
                GoTo 11090
            Case 11100
                GoTo 11100
            Case 11110
                GoTo 11110
            Case 11120
                GoTo 11120
            Case 11130
                GoTo 11130
            Case 11140
                GoTo 11140
            Case 11150
                GoTo 11150
            Case 11160
                GoTo 11160
            Case 11170
                GoTo 11170
            Case 11180
                GoTo 11180
            Case 11190
                GoTo 11190
            Case 11200
                GoTo 11200
            Case 11210
                GoTo 11210
            Case 11220
                GoTo 11220
            Case 11230
                GoTo 11230
        End Select
11000:
        ' The heading is drawn at whatever X the caller left, and then X is reset to the left
        ' margin for the rows below.
        PrintString = "Reinforcement details"
        e.Graphics.DrawString(PrintString, PrintUFontBold, Brushes.Black, _
            PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintUFontSize.Height
        ' PrintLineFile is set before the page check, so if this call stops here, the next call
        ' resumes at the following block and does not repeat the heading.
        PrintLineFile = 11010
        ' check for new page
        CheckPageNewCompositeFile(sender, e)
        ' ThisNewPage is read right after CheckPageNewCompositeFile. When it is set, the handler
        ' returns and the rest of the section waits for the next call.
        If ThisNewPage Then
            Exit Sub
        End If
11010:
        ' Index 2 is the first support row in the negative-reinforcement arrays, and all its loops
        ' run from 2 to NoofSpans. The strength at support 2 gates the whole negative group down
        ' to 11060, and the area at support 2 gates just the area row.
        If NegReoStrength(2) > 0 Then
            If NegReoArea(2) > 0 Then
                PrintString = "Area of negative reinforcement (mm2/m)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                ' The loop does nothing when NoofSpans is below 2, so only the label is printed.
                For n = 2 To NoofSpans
                    PrintString = CStr(NegReoArea(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    ' Negative values are centred on 40+(n-1)*5 scale units, and half the text
                    ' width is subtracted to centre them. For n=2 this gives 45, midway between
                    ' the span-1 column at 42.5 and the span-2 column at 47.5, so each value sits
                    ' over the support between spans n-1 and n.
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11020
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11020:
            ' This check repeats the outer NegReoStrength test. It stays true when the jump lands
            ' here directly from the dispatch.
            If NegReoStrength(2) > 0 Then
                PrintString = "Strength of negative reinforcement (MPa)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    PrintString = CStr(NegReoStrength(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11030
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11030:
            ' The ductility row is printed only when DesignStandard is exactly "AS". It shows the
            ' NegReoDuctility text for each support as it is.
            If DesignStandard = "AS" Then
                PrintString = "Ductility Class"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    ' NegReoDuctility is printed as it is without CStr, so it is used as a string.
                    PrintString = NegReoDuctility(n)
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11040
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11040:
            'centroid of reo from top of concrete
            If NegReoCentre(2) > 0 Then
                ' The row is printed only when the support-2 centroid is positive. It lists
                ' NegReoCentre for supports 2 to NoofSpans.
                PrintString = "Depth of centroid from top (mm)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    PrintString = CStr(NegReoCentre(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11050
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11050:
            ' distance from support where reo is not effective
            If NegReoArea(2) > 0 Then
                ' Both the LHS row and the RHS row below depend on NegReoArea(2) only, not on the
                ' strength test that also wraps them.
                PrintString = "Dist from support where reo ineffective - LHS (mm)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    PrintString = CStr(NegReoEffLHS(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11060
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11060:
            ' The RHS distances use the same support columns as the LHS row above, so the two rows
            ' line up per support.
            If NegReoArea(2) > 0 Then
                PrintString = "Dist from support where reo ineffective - RHS (mm)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    PrintString = CStr(NegReoEffRHS(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11070
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
        End If
11070:
        ' Advances one line even when every negative row was skipped, which separates the negative
        ' group from what follows.
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 11080
        ' check for new page
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If
11080:
        ' shrinkage and temperature
        If CrackControlReoPos = "Top" Then
            ' The top mesh row appears when a global mesh size is set or span 1 has its own. Later
            ' spans alone do not trigger the row.
            If ChosenMeshSize <> "" Or SpanMeshSize(1) <> "" Then
                PrintString = "Shrinkage and temp mesh size at top"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For SpanIndex = 1 To NoofSpans
                    ' The global ChosenMeshSize is the default for each span, and an empty global
                    ' gives an empty cell.
                    If ChosenMeshSize <> "" Then PrintString = ChosenMeshSize Else PrintString = ""
                    ' A non-empty per-span size replaces the default. For example, global "A" with
                    ' span 2 set to "B" prints A, B, A for three spans.
                    If SpanMeshSize(SpanIndex) <> "" Then PrintString = SpanMeshSize(SpanIndex)
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    ' Span columns are centred on 42.5+(SpanIndex-1)*5 scale units: 42.5 for span
                    ' 1, 47.5 for span 2, and so on. These sit between the support columns used
                    ' above.
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (SpanIndex - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next SpanIndex
                PrinterCurrentX = PrinterMarginLeft
                ' Advances two lines, which leaves a blank line after the top mesh row.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
                PrintLineFile = 11090
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
        End If
11090:
        ' The deflection rows use the flag computed before the dispatch, so they print from span
        ' 1, one value per span.
        If RailsInUse = True Then
            PrintString = "Top reo in span for deflection design - area (mm2/m)"
            e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                PrinterCurrentX, PrinterCurrentY)
            ' Every span is listed, including spans whose TopDefReoArea is 0, as long as any one
            ' span is positive.
            For SpanIndex = 1 To NoofSpans
                PrintString = CStr(TopDefReoArea(SpanIndex))
                PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (SpanIndex - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
            Next SpanIndex
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 11100
            ' check for new page
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
11100:
            ' Label 11100 lies inside the RailsInUse block. A resumed call lands here directly,
            ' and the depth row relies on the area row having been printed on the previous page.
            PrintString = "Depth to top deflection reo (mm)"
            e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                PrinterCurrentX, PrinterCurrentY)
            For SpanIndex = 1 To NoofSpans
                PrintString = CStr(TopDefReoCentre(SpanIndex))
                PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (SpanIndex - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
            Next SpanIndex
            ' skip a line
            PrinterCurrentX = PrinterMarginLeft
            ' A double advance here leaves the blank line that the comment above asks for.
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
            PrintLineFile = 11110
            ' check for new page
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                Exit Sub
            End If
        End If
11110:
        ' The fire group needs both a positive span-1 strength and a positive FireResPeriod. The
        ' inner tests then look only at span-1 area and strength.
        If FERStrength(1) > 0 And FireResPeriod > 0 Then
            If FERArea(1) > 0 Then
                PrintString = "Area of fire emergency reinf (mm2/m)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                ' Fire rows use span columns from span 1, like the deflection rows, not the
                ' support columns used for negative reinforcement.
                For n = 1 To NoofSpans
                    PrintString = CStr(FERArea(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11120
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11120:
            ' Only FERStrength(1) is checked here. A jump straight to 11120 skips the
            ' FireResPeriod test at 296.
            If FERStrength(1) > 0 Then
                PrintString = "Strength of fire emergency reinf (MPa)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = CStr(FERStrength(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11130
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11130:
            ' Under "AS" the fire ductility cell is the fixed text "Normal" for every span. No
            ' stored value is read.
            If DesignStandard = "AS" Then
                PrintString = "Ductility Class"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    ' Because the string is constant, each cell measures to the same width and
                    ' centres identically in its column.
                    PrintString = "Normal"
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11140
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
        End If
11140:
        ' skip a line
        PrinterCurrentX = PrinterMarginLeft
        ' Unconditional spacing between the fire group and the bottom reinforcement group.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 11150
        ' check for new page
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If
11150:
        ' BottomReoInUse is reset and then set to 1 when any span has a positive PosReoArea. With
        ' areas 0, 120, 0, the result is 1.
        BottomReoInUse = 0
        For n = 1 To NoofSpans
            ' The flag only ever moves from 0 to 1 inside this loop, so the order of spans does
            ' not matter.
            If PosReoArea(n) > 0 Then BottomReoInUse = 1
        Next n
        If BottomReoInUse > 0 Then
            If BottomReoInUse > 0 Then
                PrintString = "Area of additional bottom reinf (mm2/m)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = CStr(PosReoArea(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11160
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11160:
            ' Each bottom row repeats the BottomReoInUse test. After a page break the Static value
            ' from the earlier call decides whether the row prints.
            If BottomReoInUse > 0 Then
                PrintString = "Strength of additional bottom reinf (MPa)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = CStr(PosReoStrength(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11170
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11170:
            ' PosReoDuctility is printed as it is for each span, with no check on DesignStandard,
            ' unlike the negative and fire ductility rows.
            If BottomReoInUse > 0 Then
                PrintString = "Ductility class of additional bottom reinf"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = PosReoDuctility(n)
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11180
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11180:
            ' centroid of reo
            If BottomReoInUse > 0 Then
                ' This row prints PosReoEffDepth under a centroid label, one value per span
                ' column.
                PrintString = "Depth to centroid of bottom reinf (mm)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = CStr(PosReoEffDepth(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11190
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11190:
            ' distance from support where reo is not effective
            If BottomReoInUse > 0 Then
                ' Same LHS and RHS layout as the negative rows, but per span from span 1 and in
                ' span columns.
                PrintString = "Dist from support where reo ineffective - LHS (mm)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = CStr(PosReoEffLHS(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11200
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
11200:
            ' The last row of the bottom group. It sends PrintLineFile to the bottom mesh block.
            If BottomReoInUse > 0 Then
                PrintString = "Dist from support where reo ineffective - RHS (mm)"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    PrintString = CStr(PosReoEffRHS(n))
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11210
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
        End If
11210:
        ' shrinkage and temperature
        If CrackControlReoPos = "Bottom" Then
            ' Same rule as the top mesh row: the global size or span 1's own size must be
            ' non-empty. Only one of the top and bottom mesh rows can print, depending on
            ' CrackControlReoPos.
            If ChosenMeshSize <> "" Or SpanMeshSize(1) <> "" Then
                PrintString = "Shrinkage and temp mesh size at bottom"
                e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                    PrinterCurrentX, PrinterCurrentY)
                For SpanIndex = 1 To NoofSpans
                    If ChosenMeshSize <> "" Then PrintString = ChosenMeshSize Else PrintString = ""
                    If SpanMeshSize(SpanIndex) <> "" Then PrintString = SpanMeshSize(SpanIndex)
                    PrintersSizeF = e.Graphics.MeasureString(PrintString, PrintFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (SpanIndex - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(PrintString, PrintFont, Brushes.Black, _
                        PrinterCurrentX, PrinterCurrentY)
                Next SpanIndex
                PrinterCurrentX = PrinterMarginLeft
                ' Advances a single line here, unlike the double advance after the top mesh row,
                ' because the spacing block at 11220 follows.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
                PrintLineFile = 11220
                ' check for new page
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    Exit Sub
                End If
            End If
        End If
11220:
        ' skip a line
        PrinterCurrentX = PrinterMarginLeft
        ' A closing blank line. It is also subject to a page check, so the section can end exactly
        ' at a page boundary.
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 11230
        ' check for new page
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            Exit Sub
        End If
11230:
        ' Reaching 11230 ends the section. PrintLineFile stays at 11230, so a later call with that
        ' value returns straight away.
        Exit Sub
ErrorHandler:
        ' An error whose message text equals "Cancel was selected." ends the handler quietly, with
        ' no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Any other error shows its message, then an advisory message, and then the project is
        ' saved.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. " + _
               "The project data will now be saved.")
        ' SaveProject runs after the two message boxes close, so the project is saved only once
        ' the user has dismissed both.
        SaveProject()


    End Sub

End Module
