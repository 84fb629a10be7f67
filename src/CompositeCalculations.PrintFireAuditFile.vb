' Prints the fire limit state section of the composite slab report as a PrintPage handler that can
' stop at a page break and pick up again on the next page. Each row prints a label at the left
' margin and then one value per span, centred in a column for that span. After each row the
' vertical position moves down, PrintLineFile is set to the label of the next row, and
' CheckPageNewCompositeFile is called. If it flags ThisNewPage, the handler exits and the next
' PrintPage event jumps straight back to the stored label. Static locals keep the fonts, the YesNo
' flag and DeckArea from one page event to the next. A "Cancel was selected." error exits quietly;
' any other error is shown to the user and SaveProject is called.
Partial Module CompositeCalculations
    Private Sub PrintFireAuditFile(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Static YesNo As Short
        Dim strItem As String
        Static DeckArea As String
        Dim HeadingSize, HeadingUnderlineSize As SizeF
        Static HeadingFont, UnderlineFont, SmallFont As System.Drawing.Font
        ' DeckArea is Static because the decking table that fills it sits before label 15410 and
        ' is skipped when printing resumes there, so the value worked out on the earlier page must
        ' survive; any other entry point clears it and rebuilds it.
        If PrintLineFile <> 15410 Then DeckArea = ""
        ' Each font is created only on the first call and then reused by every later page event,
        ' because the variables are Static.
        If HeadingFont Is Nothing Then HeadingFont = New Font("Times New Roman", 12, FontStyle.Bold)
        If UnderlineFont Is Nothing Then UnderlineFont = New Font("Times New Roman", 10, FontStyle.Bold)
        If SmallFont Is Nothing Then SmallFont = New Font("Times New Roman", 10, FontStyle.Regular)
        On Error GoTo ErrorHandler
        ' Measuring a one-character string in each font gives the line heights used to step down
        ' the page; the text itself is never printed.
        strItem = "1" 'dummy value to fetch line height for writing data
        HeadingSize = e.Graphics.MeasureString(strItem, HeadingFont)
        HeadingUnderlineSize = e.Graphics.MeasureString(strItem, UnderlineFont)
        ' PrintersSizeF is module state and is measured again inside each row loop, so the step
        ' after a row uses the height of the last string measured in SmallFont.
        PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
        ' Sends control to the row where the previous page stopped; any value not listed here
        ' falls through to 15310 and prints the section from its heading.
        Select Case PrintLineFile
            Case 15310
                GoTo 15310
            Case 15320
                GoTo 15320
            Case 15330
                GoTo 15330
            Case 15340
                GoTo 15340
            Case 15350
                GoTo 15350
            Case 15360
                GoTo 15360
            Case 15370
                GoTo 15370
            Case 15380
                GoTo 15380
            Case 15390
                GoTo 15390
            Case 15400
                GoTo 15400
            Case 15410
                GoTo 15410
            Case 15420
                GoTo 15420
            Case 15430
                GoTo 15430
            Case 15440
                GoTo 15440
            Case 15450
                GoTo 15450
        End Select
15310:
        strItem = "Design for Fire Limit State"
        e.Graphics.DrawString(strItem, UnderlineFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft
        ' The heading is followed by two heading-font line heights, which leaves a blank line
        ' before the first data row.
        PrinterCurrentY = PrinterCurrentY + (HeadingUnderlineSize.Height * 2)
        PrintLineFile = 15320
        CheckPageNewCompositeFile(sender, e)
        ' Every row ends with this same hand-off: record the next label, let the page check run,
        ' and leave if a new page is needed so nothing is drawn past the page end.
        If ThisNewPage Then Exit Sub
15320:
        ' With no fire resistance period only this one line is printed, because every later row
        ' sits inside the FireResPeriod > 0 block.
        If FireResPeriod = 0 Then
            strItem = "Fire design not required."
            e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        End If
        If FireResPeriod > 0 Then
            strItem = "Fire design load on span (kPa)"
            e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' Fire load per span is dead load times 1.1 plus CombFac times imposed load, e.g.
                ' 4.0*1.1 + 0.4*3.0 = 5.6; the next line replaces this for BS with the unfactored
                ' dead load, giving 4.0 + 1.2 = 5.2.
                strItem = CStr(SlabDeadLoad2(n) * 1.1 + CombFac(n) * ImposedLoad(n)) 'Fire load on span
                If DesignStandard = "BS" Then strItem = CStr(SlabDeadLoad2(n) + CombFac(n) * ImposedLoad(n))
                ' Rounds to two decimals by adding a half before truncating, e.g. 5.576 becomes
                ' 557.6 + 0.5 = 558.1, then 558, then 5.58.
                strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                ' Centres the value on column 42.5 + 5 per extra span, in Printerscalewidth units,
                ' e.g. span 2 centres on 47.5 units from the left margin less half the text width.
                PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            PrintLineFile = 15330
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
15330:
            ' Only when BandBeam is 1 are two extra rows printed, using SlabDeadLoad1 for the left
            ' beam and SlabDeadLoad3 for the right beam with the same load formula as the span
            ' row.
            If BandBeam = 1 Then 'beam within width of slab
                strItem = "Fire design load on LHS beam (kPa)"
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    strItem = CStr(SlabDeadLoad1(n) * 1.1 + CombFac(n) * ImposedLoad(n))
                    If DesignStandard = "BS" Then strItem = CStr(SlabDeadLoad1(n) + CombFac(n) * ImposedLoad(n))
                    strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    ' Left-hand values sit 2.5 units left of the span centre (40 instead of 42.5),
                    ' and right-hand values 2.5 units right of it (45), so both share one span
                    ' column.
                    PrinterCurrentX = PrinterMarginLeft + CSng((40 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15340
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
15340:
                strItem = "Fire design load on RHS beam (kPa)"
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    strItem = CStr(SlabDeadLoad3(n) * 1.1 + CombFac(n) * ImposedLoad(n))
                    If DesignStandard = "BS" Then strItem = CStr(SlabDeadLoad3(n) + CombFac(n) * ImposedLoad(n))
                    strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = PrinterMarginLeft + CSng((45 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15350
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
15350:
            strItem = "Slab neg mom capacity - LHS support (kNm/m)"
            e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' SaveMomFireLHS is printed as stored, rounded to two decimals, at the left-hand
                ' position of each span.
                strItem = CStr(SaveMomFireLHS(n))
                strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                PrinterCurrentX = PrinterMarginLeft + CSng((40 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            PrintLineFile = 15360
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
15360:
            strItem = "Slab neg mom capacity - RHS support (kNm/m)"
            e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                strItem = CStr(SaveMomFireRHS(n))
                strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                PrinterCurrentX = PrinterMarginLeft + CSng((45 + (n - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            PrintLineFile = 15370
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
15370:
            strItem = "Positive moment in span (kNm/m)"
            e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                ' The positive moment is printed at the span centre, the same column used for the
                ' span load.
                strItem = CStr(SavePosMomFire(n))
                strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            PrintLineFile = 15380
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub
15380:
            ' YesNo becomes 1 if any span has positive reo with area above zero and "Normal"
            ' ductility; BS then forces it back to 0. Being Static, the flag stays set when a
            ' later page resumes at 15390 to 15420, where the labels read it.
            YesNo = 0
            For n = 1 To NoofSpans 'Are positive reo sections included?
                If PosReoArea(n) > 0 And PosReoDuctility(n) = "Normal" Then YesNo = 1
            Next n
            If DesignStandard = "BS" Then YesNo = 0 'do not include positive reinf in strength calc's for BS
            ' SavedNoofLines is a shared module field and takes a copy of the flag here.
            SavedNoofLines = YesNo
            ' The contributing-reo row appears when a span's bar reo counts, or under AS when the
            ' first span has mesh area and the mesh ductility is "Normal".
            If SavedNoofLines > 0 Or (DesignStandard = "AS" And ASecPos(1) > 0 And DuctileMesh = "Normal") Then 'there are positive reo sections within beam flutes
                strItem = "Pos reo in span contributing to fire design (mm2/m)"
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    ' Bar area counts only with "Normal" ductility; any other ductility starts the
                    ' span at 0.
                    If PosReoDuctility(n) = "Normal" Then
                        strItem = CStr(PosReoArea(n))
                    Else
                        strItem = CStr(0)
                    End If
                    ' Under AS the mesh area ASecPos is added when the mesh is not Low ductility,
                    ' for example 200 + 150 = 350.
                    If DesignStandard = "AS" And DuctileMesh <> "Low" Then strItem = CStr(CDbl(strItem) + ASecPos(n))
                    strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                    ' The cell is left blank when neither bars nor mesh count for that span, e.g.
                    ' PosReoArea 0 and ASecPos 0, or a "Low" bar with AS "Low" mesh.
                    If ((PosReoArea(n) = 0 Or PosReoDuctility(n) = "Low") And (ASecPos(n) = 0 Or DesignStandard = "AS" And DuctileMesh = "Low" And ASecPos(n) > 0)) Then strItem = "" 'no reo / not inc'd in strength
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15390
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If
15390:
            ' Without decking a single "required" row is printed; with decking the branch below
            ' prints the deck contribution and the remaining requirement as well.
            If DeckIncluded = 0 Then
                If DesignStandard = "AS" Then 'Open a can of worms
                    ' The plain wording is used when nothing below already counts (no contributing
                    ' bars, and the first span's mesh is absent or "Low"); otherwise the
                    ' requirement is described as additional.
                    If YesNo = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        strItem = "Bottom reo req'd in span (mm2/m)"
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Else
                        strItem = "Additional bottom reo req'd in span (mm2/m)"
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else ' BS etc
                    strItem = "Bottom reinf req'd in span (mm2/m)"
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
                For n = 1 To NoofSpans
                    strItem = CStr(SaveAstPosFire(n))
                    ' In this branch the required area is shown to two decimals, unlike the
                    ' decking branch, which rounds to whole mm2.
                    strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                ' Resuming at 15400 lands just before the Else, so control passes to the end of
                ' this If and goes on to the fire reo rows at 15430.
                PrintLineFile = 15400
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
15400:
            Else 'Decking is considered
                ' DeckArea is looked up by fire period (60, 90 or 120) and BMT (0.75, 0.9 or 1),
                ' with a separate value for BS, e.g. period 90 and BMT 0.9 give 215 under AS and
                ' 196 under BS; any other period gives 0.
                If FireResPeriod = 60 Then
                    If BMT = 0.75 Then
                        DeckArea = 266
                        If DesignStandard = "BS" Then DeckArea = 261
                    ElseIf BMT = 0.9 Then
                        DeckArea = 319
                        If DesignStandard = "BS" Then DeckArea = 313
                    ElseIf BMT = 1 Then
                        DeckArea = 354
                        If DesignStandard = "BS" Then DeckArea = 348
                    End If
                ElseIf FireResPeriod = 90 Then
                    If BMT = 0.75 Then
                        DeckArea = 179
                        If DesignStandard = "BS" Then DeckArea = 163
                    ElseIf BMT = 0.9 Then
                        DeckArea = 215
                        If DesignStandard = "BS" Then DeckArea = 196
                    ElseIf BMT = 1 Then
                        DeckArea = 239
                        If DesignStandard = "BS" Then DeckArea = 217
                    End If
                ElseIf FireResPeriod = 120 Then
                    If BMT = 0.75 Then
                        DeckArea = 183
                        If DesignStandard = "BS" Then DeckArea = 154
                    ElseIf BMT = 0.9 Then
                        DeckArea = 220
                        If DesignStandard = "BS" Then DeckArea = 185
                    ElseIf BMT = 1 Then
                        DeckArea = 244
                        If DesignStandard = "BS" Then DeckArea = 205
                    End If
                Else
                    DeckArea = 0
                End If
                ' The same label choice as the no-deck branch, printed before the required area.
                If DesignStandard = "AS" Then 'Open a can of worms
                    If YesNo = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        strItem = "Bottom reo req'd in span (mm2/m)"
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Else
                        strItem = "Additional bottom reo req'd in span (mm2/m)"
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else 'BS etc
                    strItem = "Bottom reinf req'd in span (mm2/m)"
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
                For n = 1 To NoofSpans
                    strItem = CStr(SaveAstPosFire(n))
                    ' Multiplying and dividing by 1 rounds to whole units, e.g. 312.6 + 0.5 =
                    ' 313.1, which truncates to 313.
                    strItem = CStr(Int(CDbl(strItem) * 1 + 0.5) / 1)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15410
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
15410:
                strItem = "Decking contribution (mm2/m)"
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 1 To NoofSpans
                    ' The deck contribution depends only on period, BMT and standard, so every
                    ' span column shows the same value.
                    strItem = DeckArea
                    strItem = CStr(Int(CDbl(strItem) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15420
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
15420:
                ' Under AS the wording depends on the same flag and first-span mesh test as the
                ' earlier rows; BS always uses the "additional" wording.
                If DesignStandard = "AS" Then 'Open a can of worms
                    If YesNo = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        strItem = "Additional bottom reo req'd in span (mm2/m)"
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Else
                        strItem = "Addnl bottom reo req'd after deck contribtn (mm2/m)"
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Else 'BS etc
                    strItem = "Additional bottom reinf req'd in span (mm2/m)"
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
                For n = 1 To NoofSpans
                    ' This row prints AstPosFire, the same array the "Design OK?" check compares
                    ' against, not SaveAstPosFire printed above.
                    strItem = AstPosFire(n)
                    strItem = CStr(Int(CDbl(strItem) * 1 + 0.5) / 1)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15430
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If 'ends addnl'l beam fire reo reqd
15430:
            ' YesNo is reused here for a different test, whether any span has fire reo area above
            ' zero, so the earlier flag is lost from this point on.
            YesNo = 0
            For n = 1 To NoofSpans 'Is fire reinforcement provided in any span?
                If FERArea(n) > 0 Then YesNo = 1
            Next n
            ' With no fire reo in any span, both the provided row and the check row are skipped.
            If YesNo = 1 Then 'fire design
                If DesignStandard = "AS" Then
                    strItem = "Fire reo provided in span (mm2/m)"
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Else
                    strItem = "Fire reinf provided in span (mm2/m)"
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                End If
                For n = 1 To NoofSpans
                    strItem = CStr(FERArea(n))
                    strItem = CStr(Int(CDbl(strItem) * 1 + 0.5) / 1)
                    PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                    PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                    e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                PrintLineFile = 15440
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
15440:
                strItem = "Design OK?"
                e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' A span passes when provided FERArea is at least AstPosFire, e.g. 250 against 250
                ' is OK while 200 against 250 is NOT OK.
                For n = 1 To NoofSpans 'Fire: AreaProv Vs AreaReq
                    strItem = "OK"
                    If FERArea(n) < AstPosFire(n) Then
                        strItem = "NOT OK"
                        Printer.FontBold = True
                    End If
                    If strItem = "OK" Then
                        PrintersSizeF = e.Graphics.MeasureString(strItem, SmallFont)
                        PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                        e.Graphics.DrawString(strItem, SmallFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ElseIf strItem = "NOT OK" Then
                        ' A failing span is measured and drawn in the bold font so it stands out,
                        ' and is centred with that font's wider text.
                        PrintersSizeF = e.Graphics.MeasureString(strItem, UnderlineFont)
                        PrinterCurrentX = CSng(PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2))
                        e.Graphics.DrawString(strItem, UnderlineFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                Next n
                PrinterCurrentX = PrinterMarginLeft
                ' The step after this row uses the bold font's line height, because failing spans
                ' are printed in that font.
                PrinterCurrentY = PrinterCurrentY + (HeadingUnderlineSize.Height * 1)
                PrintLineFile = 15450
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
15450:
                'nothing for now
            End If
        End If
        ' Normal finish; this keeps the flow from running into the error handler.
        Return
ErrorHandler:
        ' A cancel during printing is matched by its message text and ends the page event without
        ' any prompt.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error is shown to the user, followed by a second notice, and then
            ' SaveProject is called so the project data is written before the handler ends.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
