Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Partial Module CompositeCalculations

	''' <summary>
	''' Print-page handler that draws one page of the patterned-load results table and returns. It
	''' is called again for each page and resumes at the block named by PrintLineFile, so every
	''' block must leave PrintLineFile pointing at the block after it before it can end the call.
	''' Other module-level state it reads and writes (PrinterCurrentX, PrinterCurrentY,
	''' PrintersSizeF, msg, SavedLoadNo, SavedNoofLines, TryBendingShear) also carries over from one
	''' page call to the next.
	''' </summary>
	Private Sub PrintingPatternLoadCombosFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		Dim j As Short
		Dim ResultString As String = ""
		Dim PtNo As Short
		Dim OtherString As String
		Static ThisFont As New Font("Times New Roman", 12, FontStyle.Bold)
		Static headingfont As New Font("Times New Roman", 10, FontStyle.Bold)
		Dim headingSizeF As SizeF
        Dim headingSizeF2 As SizeF
        Static TextFont1 As New Font("Times New Roman", 10, FontStyle.Regular)

        ' The handler covers every page call and every block reached by GoTo.
        On Error GoTo PrinterErrorHandler

        ' Set up Header string
        msg = "1"
        ' A one-character string is measured only to get a line height for each font. The widths
        ' are not used for spacing.
        headingSizeF = e.Graphics.MeasureString(msg, ThisFont)
        headingSizeF2 = e.Graphics.MeasureString(msg, headingfont)

        ' Set up Text String
        PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)

        ' Select Case of case point
        Select Case PrintLineFile
            ' 11730 has no GoTo because the first block follows straight after End Select. Any
            ' value not listed also falls through to that first block.
            Case 11730
            Case 11740
                GoTo 11740
            Case 11750
                GoTo 11750
            Case 11760
                GoTo 11760
            Case 11770
                GoTo 11770
            Case 11780
                GoTo 11780
            Case 11790
                GoTo 11790
            Case 11800
                GoTo 11800
            Case 11810
                GoTo 11810
            Case 11820
                GoTo 11820
            ' All resume points inside the point-load rows go to 11830, so the point-load
            ' locations are rebuilt on every page before printing carries on. The code after it
            ' then uses PrintLineFile to jump past the parts already printed.
            Case 11830 To 11880
                GoTo 11830
            Case 11890
                GoTo 11890
            Case 11900
                GoTo 11900
            Case 11910
                GoTo 11910
            Case 11920
                GoTo 11920
            Case 11930
                GoTo 11930
            Case 11940
                GoTo 11940
            Case 11950
                GoTo 11950
            Case 11960
                GoTo 11960
            Case 11970
                GoTo 11970
            Case 11980
                GoTo 11980
            Case 11990
                GoTo 11990
            Case 12000
                GoTo 12000
            Case 12010
                GoTo 12010
            Case 12020
                GoTo 12020
            Case 12030
                GoTo 12030
            Case 12040
                GoTo 12040
            Case 12050
                GoTo 12050
            Case 12060
                GoTo 12060
            Case 12070
                GoTo 12070
            Case 12080
                GoTo 12080
            Case 12090 To 12100
                GoTo 12090
            Case 12110
                GoTo 12110
            Case 12120
                GoTo 12120
            Case 12130
                GoTo 12130
            Case 12140
                GoTo 12140
            ' Every resume point in the after-redistribution section goes to 12150. A second
            ' dispatch there picks the exact block.
            Case 12150 To 12330
                GoTo 12150
        End Select

11730:
        ' Heading
        msg = "Maximum moments and shears due to factored dead load and patterned live load"
        ' The before/after wording is added only when redistribution is on. Otherwise this is the
        ' only table.
        If MomRedist = 1 Then
            msg = msg & " - before redistribution"
        End If

        e.Graphics.DrawString(msg, headingfont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Set current X and Current Y
        PrinterCurrentX = PrinterMarginLeft
        ' Two heading heights leave a blank line under the heading.
        PrinterCurrentY = PrinterCurrentY + (headingSizeF2.Height * 2)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11740
        ' PrintLineFile already names the next block at this point. If the page is full, the next
        ' call resumes after this line and does not draw it twice. The same set-then-check order
        ' is used at every page check below.
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11740:

        ' Live load patterns considered
        msg = "Live load patterns considered are: "
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Set current X and Current Y
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11750
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11750:

        ' Live load patterns considered
        PrinterCurrentX = PrinterMarginLeft + (15 * Printerscalewidth)
        msg = "1. All spans loaded with factored dead and live loads"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Set current X and Current Y
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11760
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11760:

        ' Live load patterns considered
        PrinterCurrentX = PrinterMarginLeft + (15 * Printerscalewidth)
        msg = "2. Alterate spans loaded with factored live loads and all spans loaded with factored dead loads"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Set current X and Current Y
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11770
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11770:

        ' Live load patterns considered
        PrinterCurrentX = PrinterMarginLeft + (15 * Printerscalewidth)
        msg = "3. Two adjacent spans loaded with factored live loads and all spans loaded with factored dead loads"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Set current X and Current Y
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 2)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11780
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11780:

        ' Note
        If DesignStandard = "BS" Then
            PrinterCurrentX = PrinterMarginLeft + (15 * Printerscalewidth)
            msg = "NOTE: All spans have same partial safety factor for dead loads as per BS5959:Part4"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Set current X and Current Y
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Test for new page
            CheckPageNewCompositeFile(sender, e)
        End If

        ' Skip a line
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11790
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11790:

        ' Combination heading
        PrinterCurrentX = PrinterMarginLeft
        msg = "Maximum negative moment at support"
        'UPGRADE_WARNING: Couldn't resolve default property of object PrinterCurrentY. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        e.Graphics.DrawString(msg, headingfont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Set current X and Current Y
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 2)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11800
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11800:

        ' Combination Heading
        msg = "Max factored udl on span (kPa)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' All Spans
        For n = 1 To NoofSpans
            ' Start Carry-over moment
            ' Left hand side of support and calculate Live Load Carry-over moment
            If n = 1 Then
                ' Calculate Live Load Carry-over moment
                ResultString = LoadSpanNegMomRHS(n)
            Else
                ' Calculate Live Load Carry-over moment
                ResultString = LoadSpanNegMomLHS(n)
            End If

            ' Calculate factored Live Load Carry-over moment
            ResultString = CStr(CDbl(ResultString) * LiveLoadFac * ImposedLoad(n))

            ' Left hand side of support and calculate Dead Load Carry-over moment co-existing with Live Load Carry-over moment
            If n = 1 Then
                ' A flag of 1 selects DeadLoadFacMax; any other value selects DeadLoadFacMin. For
                ' example, 4.5 kPa live plus 1.2 × 4.0 kPa dead gives 9.3 kPa.
                If MaxDeadLdFacNegMomRHS(n) = 1 Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object SlabDeadLoad2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ' Calculate Dead Load Carry-over moment
                    ResultString = CStr(CDbl(ResultString) + DeadLoadFacMax * SlabDeadLoad2(n))
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object SlabDeadLoad2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ' Calculate Dead Load Carry-over moment
                    ResultString = CStr(CDbl(ResultString) + DeadLoadFacMin * SlabDeadLoad2(n))
                End If
            Else
                If MaxDeadLdFacNegMomLHS(n) = 1 Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object SlabDeadLoad2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ' Calculate Dead Load Carry-over moment
                    ResultString = CStr(CDbl(ResultString) + DeadLoadFacMax * SlabDeadLoad2(n))
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object SlabDeadLoad2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ' Calculate Dead Load Carry-over moment
                    ResultString = CStr(CDbl(ResultString) + DeadLoadFacMin * SlabDeadLoad2(n))
                End If

                ' End Dead Load Carry-over moment
                ' Right hand side of support and calculate Live Load Carry-over moment If not last support
                If n < NoofSpans Then
                    ' Start Constant Left plus patterned Live Load Carry-over moment
                    ' Right hand side of support and calculate Live Load Carry-over moment
                    msg = LoadSpanNegMomRHS(n) * LiveLoadFac * ImposedLoad(n)

                    ' Right hand side of support and calculate Dead Load Carry-over moment co-existing with Live Load Carry-over moment
                    If MaxDeadLdFacNegMomRHS(n) = 1 Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object SlabDeadLoad2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        ' Calculate Dead Load Carry-over moment
                        msg = CStr(CDbl(msg) + DeadLoadFacMax * SlabDeadLoad2(n))
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object SlabDeadLoad2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        ' Calculate Dead Load Carry-over moment
                        msg = CStr(CDbl(msg) + DeadLoadFacMin * SlabDeadLoad2(n))
                    End If

                    ' Compare moments and present maximum
                    If CDbl(ResultString) < CDbl(msg) Then
                        ResultString = msg
                    End If

                End If
            End If

            ' Rounds half up to 2 decimals. For example, 3.456 becomes Int(345.6 + 0.5) / 100 =
            ' 3.46. Int floors, so -3.456 becomes Int(-345.1) / 100 = -3.46.
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            ' PrintersSizeF is re-measured for each value, and its height then sets the next line
            ' advance. Every value uses TextFont1, so the height stays one text line.
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            ' Centres the value on its column. Support n is at 40 + 5(n-1) units and the middle of
            ' span n is at 42.5 + 5(n-1). For example, span 3 centres at 52.5 units ×
            ' Printerscalewidth, less half the text width.
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Strip Load for Bandbeams
        If BandBeam = 1 Then

            ' Move to new line
            PrinterCurrentX = PrinterMarginLeft
            ' X goes back to the margin because the span loop left it at the last column.
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)

            ' Move to next print line and test for new page
            PrintLineFile = 11810
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

11810:

            ' ---- Strip Load for Bandbeams
            ' Combination Header
            msg = "Max factored udl on band beams (kPa)"
            ' The support values are drawn on this same line, and there is no page check between
            ' the heading and the loop.
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            ' Store negative moment continuous loading
            PrintLineFile = 11820
11820:
            ' Band beams are listed per support, NoofSpans + 1 values. The first support uses span
            ' 1's left side with SlabDeadLoad1. The last support uses the last span's right side
            ' with SlabDeadLoad3. An interior support takes the larger of the right side of the
            ' span before it and the left side of the span after it.
            For n = 1 To NoofSpans + 1
                ' Start Carry-over moment
                If n = 1 Then
                    ' Left hand support 
                    ' Start Constant Left plus patterned Live Load Carry-over moment
                    ' Right hand side of support and calculate Live Load Carry-over moment
                    If MaxDeadLdFacNegMomLHS(n) = 1 Then
                        ResultString = CStr((LoadSpanNegMomLHS(n) * LiveLoadFac * ImposedLoad(n)) + (DeadLoadFacMax * SlabDeadLoad1(n)))
                    Else
                        ResultString = CStr((LoadSpanNegMomLHS(n) * LiveLoadFac * ImposedLoad(n)) + (DeadLoadFacMin * SlabDeadLoad1(n)))
                    End If
                Else
                    ' Not left hand support
                    If n <= NoofSpans Then
                        If MaxDeadLdFacNegMomRHS(n - 1) = 1 Then
                            ResultString = CStr((LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1)) + (DeadLoadFacMax * SlabDeadLoad3(n - 1)))
                        Else
                            ResultString = CStr((LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1)) + (DeadLoadFacMin * SlabDeadLoad3(n - 1)))
                        End If
                        msg = CStr(LoadSpanNegMomLHS(n) * LiveLoadFac * ImposedLoad(n))
                        If MaxDeadLdFacNegMomLHS(n) = 1 Then
                            msg = CStr(CDbl(msg) + (DeadLoadFacMax * SlabDeadLoad1(n)))
                        Else
                            msg = CStr(CDbl(msg) + (DeadLoadFacMin * SlabDeadLoad1(n)))
                        End If
                        If CDbl(ResultString) < CDbl(msg) Then
                            ResultString = msg
                        End If
                    Else

                        ' Right hand support 
                        ' Start Constant Left plus patterned Live Load Carry-over moment
                        ' Right hand side of support and calculate Live Load Carry-over moment
                        If MaxDeadLdFacNegMomRHS(n - 1) = 1 Then
                            ResultString = CStr((LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1)) + (DeadLoadFacMax * SlabDeadLoad3(n - 1)))
                        Else
                            ResultString = CStr((LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1)) + (DeadLoadFacMin * SlabDeadLoad3(n - 1)))
                        End If
                    End If
                End If
                ' End all carry-overs
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                ' Band beam values centre on the support columns (40 + 5(n-1)), not on the span
                ' columns.
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            Next n
        End If
        ' Skip a line from last printed
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 2)
        ' The 15-unit indent is used only by the point-load heading drawn next. 11890 puts X back
        ' to the margin.
        PrinterCurrentX = PrinterMarginLeft + (15 * Printerscalewidth)

        ' Max factored point loads for moment
        PrintLineFile = 11830
11830:
        ' Max factored point loads - mom and shear design
        ' Aussie standard only
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            ' Get p/t locations
            For PtNo = 1 To NoofPointloads
                ' Moving loads are located from their start point rather than their x-coordinate.
                PA(PtNo) = xcoordinate(PtNo)
                If MovingLoad(PtNo) Then PA(PtNo) = StartPoint(PtNo)
                ' Each wheel load overwrites ThisWheelSpacing and ThisWheelLength, so when
                ' PTLocation runs these hold the values of the last wheel load in the list.
                If Wheel(PtNo) Then
                    ThisWheelSpacing = WheelWidth(PtNo)
                    ThisWheelLength = WheelLength(PtNo)
                End If
            Next PtNo
            ' Calculate p/t locations
            TryBendingShear = 2
            ' PTLocation runs twice, first with TryBendingShear = 2 and then with 1. Whatever it
            ' leaves in the shared point-load arrays comes from the second call, and
            ' TryBendingShear stays 1 after this block. Keep this order if the calls are changed.
            PTLocation()
            TryBendingShear = 1
            PTLocation()

            ' Set max of point loads on this span
            j = 1
            ' j becomes the largest number of point loads on any one span, and at least 1. This
            ' gives the number of point-load rows, with one row listing each span's load of that
            ' index.
            For n = 1 To NoofSpans
                If NoofPtloadonSpan(n) > j Then j = NoofPtloadonSpan(n)
            Next n
            If PrintLineFile = 11840 Then
            Else
                ' The row loop is re-entered here after a page break. The jump skips 11840, so
                ' SavedLoadNo and SavedNoofLines keep the values from the earlier page. On a fresh
                ' arrival the code instead sets 11840 and checks the page before any row is drawn.
                If PrintLineFile >= 11850 And PrintLineFile <= 11880 Then GoTo 11850
                PrintLineFile = 11840
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then Exit Sub
            End If

11840:
            ' Row count and resume row are held in module-level fields so they survive the page
            ' break. The loop counter does not.
            SavedLoadNo = j
            SavedNoofLines = 0
            PrintLineFile = 11850
11850:
            ' Combinations given - mom and shear
            For PtNo = 1 To SavedLoadNo
11855:
                ' The row count is read back from SavedLoadNo, which outlives this call. The local
                ' j is zero again on every new page call.
                j = SavedLoadNo
                ' The loop jumps ahead only when SavedNoofLines is larger than the counter. Within
                ' this block SavedNoofLines is set to 0 and then to the row being printed.
                If SavedNoofLines > PtNo Then PtNo = SavedNoofLines
                SavedNoofLines = PtNo
                ' Combination heading
                If PrintLineFile = 11870 Then
                ElseIf PrintLineFile = 11880 Then
                    PrintLineFile = 11850
                    GoTo 11880
                Else
11860:
                    msg = "Max factored point loads - mom design (kN/m)"
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' moment all Spans
                    For n = 1 To NoofSpans
                        ' A zero load number means this span has fewer loads than the row index,
                        ' so "-" is shown.
                        If PtLdNo(n, PtNo) > 0 Then
                            If LoadClass(PtLdNo(n, PtNo)) = "Dead" Then
                                ' Dead point loads in the moment row always use DeadLoadFacMax.
                                ' Loads of class Live, or whose number equals LinkedLoad(2), use
                                ' LiveLoadFac.
                                msg = CStr(Int(PTLOnSpan(n, PtNo) * DeadLoadFacMax * 100 + 0.5) / 100)
                            ElseIf LoadClass(PtLdNo(n, PtNo)) = "Live" Or PtLdNo(n, PtNo) = LinkedLoad(2) Then
                                msg = CStr(Int(PTLOnSpan(n, PtNo) * LiveLoadFac * 100 + 0.5) / 100)
                            End If
                        Else
                            msg = "-"
                        End If
                        PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                        PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next n

                    ' Skip a line from last printed
                    PrinterCurrentX = PrinterMarginLeft
                    PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)

                    ' Move to next print line and test for new page
                    PrintLineFile = 11870
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage Then
                        ' Exit here as printed out of page
                        ' Routine will be re-entered at next Print Line File number by print page event
                        Exit Sub
                    End If
                End If
11870:
                ' Max factored point loads
                msg = "Max factored point loads - shear design (kN/m)"
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' shear all Spans
                For n = 1 To NoofSpans
                    If PtLdNo(n, PtNo) > 0 Then
                        If LoadClass(PtLdNo(n, PtNo)) = "Dead" Then
                            ' A zero load or a non-positive shear width prints "-". The guard also
                            ' keeps the division below from running with a zero width.
                            If PTLOnSpan(n, PtNo) <> 0 And ShearWidth(n, PtNo) > 0 Then
                                ' The load is scaled by moment width over shear width before
                                ' factoring. For example, 10 × 1.2 / 0.8 × 1.5 = 22.5.
                                msg = CStr(Int(PTLOnSpan(n, PtNo) * MomWidth(n, PtNo) / ShearWidth(n, PtNo) * DeadLoadFacMax * 100 + 0.5) / 100)
                            Else
                                msg = "-"
                            End If
                        Else
                            If LoadClass(PtLdNo(n, PtNo)) = "Live" Or PtLdNo(n, PtNo) = LinkedLoad(2) Then
                                If PTLOnSpan(n, PtNo) <> 0 And ShearWidth(n, PtNo) > 0 Then
                                    msg = CStr(Int(PTLOnSpan(n, PtNo) * MomWidth(n, PtNo) / ShearWidth(n, PtNo) * LiveLoadFac * 100 + 0.5) / 100)
                                Else
                                    msg = "-"
                                End If
                            End If
                        End If
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n

                ' Skip a line from last printed
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)

                PrintLineFile = 11880
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    ' Exit here as printed out of page
                    ' Routine will be re-entered at next Print Line File number by 
                    ' print page event
                    Exit Sub
                End If


                ' PrintLineFile is put back to 11850 so that the next row's check at 11870/11880
                ' does not see the value left by this row and skip its moment line. After the last
                ' row it stays at 11880.
                If PtNo < SavedLoadNo Then PrintLineFile = 11850
11880:
            Next PtNo

        End If
11890:

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11900
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11900:

        ' Maximum negative moment at support centreline
        msg = "Max neg moment at support centreline (mom) (kNm/m)"
        'UPGRADE_WARNING: Couldn't resolve default property of object PrinterCurrentY. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' moment all Supports
        For n = 1 To NoofSpans + 1
            ' Support n takes the left-end moment of span n.
            If n <= NoofSpans Then
                ResultString = CStr(MaxSlabNegMomLHS(n))
            End If
            ' Start at Right hand support
            If n = NoofSpans + 1 Then
                ' The last support has no span to its right, so it takes the right-end moment of
                ' the last span with its sign reversed.
                ResultString = CStr(-MaxSlabNegMomRHS(n - 1))
            End If
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11910
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11910:

        ' Maximum shear force on LHS support at slabs design - note not redistributed
        msg = "Max shear force LHS support centre (shear) (kN/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on LHS
        For n = 1 To NoofSpans
            msg = CStr(Int(MaxSlabShearLHS(n) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            ' Left-end values of span n print under support n.
            PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11920
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11920:

        ' Maximum shear force on RHS support at slabs design - note not redistributed
        msg = "Max shear force RHS support centre (shear) (kN/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on RHS
        For n = 1 To NoofSpans
            msg = CStr(Int(MaxSlabShearRHS(n) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            ' Right-end values of span n use the 45 column, which is support n + 1, the right
            ' support of that span.
            PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11930
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11930:
        ' Cycle through all supports on RHS distance to critical
        If NoofSpans > 1 Then
            msg = "Dist from support centre to slab critical section (neg mom) (mm)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 2 To NoofSpans
                'UPGRADE_WARNING: Couldn't resolve default property of object Asup(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If n <= NoofSpans Then
                    ResultString = CStr(Asup(n))
                End If
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 11940
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

        End If
11940:

        ' Maximum beam slab at LHS critical section - note not redistributed
        msg = "Max slab des neg moment at LHS critcl sectn (kNm/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on LHS
        For n = 1 To NoofSpans
            ResultString = CStr(MaxSlabDesNegMomLHS(n))
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11950
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11950:

        ' Maximum slab at RHS critical section - note not redistributed
        msg = "Max slab des neg moment at RHS critcl sectn (kNm/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on RHS
        For n = 1 To NoofSpans
            ResultString = CStr(MaxSlabDesNegMomRHS(n))
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 11960
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

11960:

        ' Band beams only and if less than 3 spans
        If BandBeam = 1 Then

            ' Cycle through all supports on RHS distance to critical
            If NoofSpans > 1 Then
                msg = "Dist from support centre to beam critcl sectn (neg mom) (mm)"
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For n = 2 To NoofSpans
                    ' Every interior support prints 0 in this row.
                    If n <= NoofSpans Then ResultString = CStr(0)
                    msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n

                ' Skip a line from last printed
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                '
                ' Move to next print line and test for new page
                PrintLineFile = 11970
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    '
                    ' Exit here as printed out of page
                    ' Routine will be re-entered at next Print Line File number by print page event
                    Exit Sub
                End If

            End If
11970:

            ' Maximum beam slab at LHS critical section - note not redistributed
            msg = "Max beam des neg moment at LHS critcl sectn (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on LHS
            For n = 1 To NoofSpans
                ' This row prints MaxSlabNegMomLHS, the same array as the support-centreline row,
                ' not the design-section arrays.
                ResultString = CStr(MaxSlabNegMomLHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 11980
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

11980:

            ' Maximum beam slab at RHS critical section - note not redistributed
            msg = "Max beam des neg moment at RHS critcl sectn (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on RHS
            For n = 1 To NoofSpans
                ' Prints MaxSlabNegMomRHS, centred under the right support of each span.
                ResultString = CStr(MaxSlabNegMomRHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 11990
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

        End If
11990:
        ' All Spans 
        ' Maximum distance from support to slab critical section
        msg = "Dist from support face to slab critcl sectn (shear) (mm)"
        'UPGRADE_WARNING: Couldn't resolve default property of object PrinterCurrentY. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on LHS
        For n = 1 To NoofSpans
            'UPGRADE_WARNING: Couldn't resolve default property of object dShearLHS(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ResultString = CStr(dShearLHS(n))
            ' Except for the last span, the printed distance is the smaller of this span's left
            ' value and dShearRHS of the next span.
            If n < NoofSpans Then
                'UPGRADE_WARNING: Couldn't resolve default property of object dShearRHS(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If CDbl(ResultString) > dShearRHS(n + 1) Then ResultString = CStr(dShearRHS(n + 1))
            End If
            ' Rounded to 0.1 mm. For example, 123.46 becomes Int(1234.6 + 0.5) / 10 = 123.5.
            msg = CStr(Int(CDbl(ResultString) * 10 + 0.5) / 10)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            ' The distance is printed at the span column, not under a support.
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12000
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12000:

        ' Maximum slab design shear
        msg = "Max slab des shear at LHS critcl sectn (shear)(kN/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on LHS
        For n = 1 To NoofSpans
            ResultString = CStr(MaxSlabDesShearLHS(n))
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12010
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12010:

        ' Maximum slab design shear at RHS critical section 
        msg = "Max slab des shear at RHS critcl sectn (shear) (kN/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Cycle through all supports on RHS
        For n = 1 To NoofSpans
            ResultString = CStr(MaxSlabDesShearRHS(n))
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Beam if less than 3 spans
        If BandBeam = 1 Then

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12020
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12020:
            ' All Spans 
            ' Maximum distance from beam centre to beam critical section
            msg = "Dist from beam centre to beam critcl sectn (shear) (mm)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all beam
            For n = 1 To NoofSpans
                ' Every span prints a literal 0, with no rounding.
                ResultString = CStr(0)
                msg = ResultString
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12030
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12030:

            ' Maximum beam slab shear
            msg = "Max beam des shear at LHS critcl sectn-shear design (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on LHS
            For n = 1 To NoofSpans
                ' Beam shear rows print MaxSlabShearLHS and MaxSlabShearRHS, the same arrays as
                ' the support-centre shear rows.
                ResultString = CStr(MaxSlabShearLHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12040
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12040:

            ' Maximum slab design shear at RHS critical secion
            msg = "Max beam des shear at RHS critcl sectn-shear design (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on RHS
            For n = 1 To NoofSpans
                ResultString = CStr(MaxSlabShearRHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
        End If

        PrinterCurrentX = PrinterMarginLeft
        ' Three line heights separate the negative-moment section from the positive-moment
        ' section.
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 3)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12050
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12050:

        ' Maximum positive moments in span due to dead and live
        msg = "Maximum positive moment in span"
        e.Graphics.DrawString(msg, headingfont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' New line
        PrinterCurrentX = PrinterMarginLeft
        ' Only one heading height here, so no blank line follows this heading.
        PrinterCurrentY = PrinterCurrentY + (headingSizeF2.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12060
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12060:

        ' Combination Heading
        msg = "Max factored udl on span (kPa)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' All Spans
        For n = 1 To NoofSpans
            ' Dead factor is chosen per span by its flag (1 = max). Live load is scaled by
            ' MaxLoadSpanPosMom(n). For example, 4.0 × 1.2 + 1.5 × 3.0 × 1 = 9.3 kPa. A pattern
            ' value of 0 removes the live part.
            If DeadLdFacMaxPosMom(n) = 1 Then
                ResultString = CStr((SlabDeadLoad2(n) * DeadLoadFacMax) + (LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)))
            Else
                ResultString = CStr((SlabDeadLoad2(n) * DeadLoadFacMin) + (LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)))
            End If
            msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n
        ' Calculate band beam factored load through spans in this direction
        If BandBeam = 1 Then
            ' Band beams only
            ' Move to new line
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)

            '
            ' Move to next print line and test for new page
            PrintLineFile = 12070
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If
12070:
            ' Start Strip load for Bandbeams
            ' Combination Header
            msg = "Max factored udl on band beam (kPa)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            '
            For n = 1 To NoofSpans + 1
                ' Support 1 uses span 1 with SlabDeadLoad1, and the last support uses the last
                ' span with SlabDeadLoad3.
                If n = 1 Then
                    If DeadLdFacMaxPosMom(n) = 1 Then
                        ResultString = CStr((SlabDeadLoad1(n) * DeadLoadFacMax) + (LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)))
                    Else
                        ResultString = CStr((SlabDeadLoad1(n) * DeadLoadFacMin) + (LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)))
                    End If
                Else
                    If n = NoofSpans + 1 Then
                        If DeadLdFacMaxPosMom(n - 1) = 1 Then
                            ResultString = CStr((SlabDeadLoad3(n - 1) * DeadLoadFacMax) + (LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)))
                        Else
                            ResultString = CStr((SlabDeadLoad3(n - 1) * DeadLoadFacMin) + (LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)))
                        End If
                    Else
                        If DeadLdFacMaxPosMom(n - 1) = 1 Then
                            ResultString = CStr((SlabDeadLoad3(n - 1) * DeadLoadFacMax) + (LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)))
                        Else
                            ResultString = CStr((SlabDeadLoad3(n - 1) * DeadLoadFacMin) + (LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)))
                        End If
                        If DeadLdFacMaxPosMom(n) = 1 Then
                            OtherString = CStr((SlabDeadLoad1(n) * DeadLoadFacMax) + (LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)))
                        Else
                            OtherString = CStr((SlabDeadLoad1(n) * DeadLoadFacMin) + (LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)))
                        End If
                        ' An interior support shows the larger of the two adjacent span loadings.
                        If CDbl(ResultString) < CDbl(OtherString) Then ResultString = OtherString
                    End If
                End If
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n
        End If
        ' Max factored point loads 
        ' Aussie standard only
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            ' Get point load locations
            For PtNo = 1 To NoofPointloads
                ' Resuming at 12080 or 12090 jumps past this block, so rows drawn on a later page
                ' use whatever PTLocation left from the previous call.
                PA(PtNo) = xcoordinate(PtNo)
                If MovingLoad(PtNo) Then PA(PtNo) = StartPoint(PtNo)
                If Wheel(PtNo) Then
                    ThisWheelSpacing = WheelWidth(PtNo)
                    ThisWheelLength = WheelLength(PtNo)
                End If
            Next PtNo
            ' Calculate locations
            PTLocation()

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12080
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12080:
            ' Max factored point loads - mom and shear design
            msg = "Max factored point loads (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            ' Set max of point loads on this span
            j = 1
            For n = 1 To NoofSpans
                If NoofPtloadonSpan(n) > j Then j = NoofPtloadonSpan(n)
            Next n
            SavedNoofLines = 0
            SavedLoadNo = j

            ' Combinations given
12090:
            j = SavedLoadNo
            For PtNo = 1 To j
                ' On a resumed page the row counter jumps to the row after SavedNoofLines, the
                ' last row printed. On a fresh pass SavedNoofLines is 0.
                If SavedNoofLines >= PtNo Then PtNo = SavedNoofLines + 1
                ' Combination given for all Spans
                For n = 1 To NoofSpans
                    If PtLdNo(n, PtNo) > 0 Then
                        If LoadClass(PtLdNo(n, PtNo)) = "Dead" Then
                            ' Unlike the moment rows earlier, dead point loads here follow each
                            ' span's max/min dead factor flag.
                            If DeadLdFacMaxPosMom(n) = 1 Then
                                msg = CStr(Int(PTLOnSpan(n, PtNo) * DeadLoadFacMax * 100 + 0.5) / 100)
                            Else
                                msg = CStr(Int(PTLOnSpan(n, PtNo) * DeadLoadFacMin * 100 + 0.5) / 100)
                            End If
                        ElseIf LoadClass(PtLdNo(n, PtNo)) = "Live" Or PtLdNo(n, PtNo) = LinkedLoad(2) Then
                            ' Live point loads carry the same span pattern value as the live udl
                            ' above.
                            msg = CStr(Int(PTLOnSpan(n, PtNo) * LiveLoadFac * MaxLoadSpanPosMom(n) * 100 + 0.5) / 100)
                        End If
                    Else
                        msg = "-"
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n

                ' Skip a line from last printed
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)

                ' Move to next print line and test for new page
                SavedNoofLines = PtNo
                If PtNo < j Then PrintLineFile = 12100 Else PrintLineFile = 12110
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    ' Exit here as printed out of page
                    ' Routine will be re-entered at next Print Line File number by print page event
                    Exit Sub
                End If

12100:
            Next PtNo
        Else

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12110
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If
        End If

12110:

        ' Maximum positive moments (slab)
        msg = "Max pos moment in span (kNm/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' moment all Spans
        For n = 1 To NoofSpans
            msg = CStr(Int(MaxSlabPosMom(n) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12120
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12120:

        ' Minimum positive moments
        msg = "Min pos moment in span (kNm/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' moment all Spans
        For n = 1 To NoofSpans
            msg = CStr(Int(MinSlabPosMom(n) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12130
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12130:

        ' Maximum negative LHS moments
        msg = "Neg mom LHS support (kNm/m)"
        'UPGRADE_WARNING: Couldn't resolve default property of object PrinterCurrentY. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' moment all Spans
        For n = 1 To NoofSpans
            msg = CStr(Int(NegMomLHSPosMom(n) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12140
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12140:

        ' Maximum shear LHS at slabs
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Shear all Spans
        For n = 1 To NoofSpans
            msg = CStr(Int(ShearSlabLHSPosMom(n) * 100 + 0.5) / 100)
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
            PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n

        ' Skip a line from last printed
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 2)
        '
        ' Move to next print line and test for new page
        PrintLineFile = 12150
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then
            '
            ' Exit here as printed out of page
            ' Routine will be re-entered at next Print Line File number by print page event
            Exit Sub
        End If

12150:

        ' After redistribution results 
        If MomRedist = 1 Then
            ' With moment redistribution
            ' Select Case of case point
            Select Case PrintLineFile
                ' 12160 has no GoTo because the 12160 block follows End Select.
                Case 12160
                Case 12170
                    GoTo 12170
                Case 12180
                    GoTo 12180
                Case 12190
                    GoTo 12190
                Case 12200
                    GoTo 12200
                Case 12210
                    GoTo 12210
                ' Both 12220 and 12230 enter at 12220. The check there skips the left-hand beam
                ' row if it was already printed.
                Case 12220 To 12230
                    GoTo 12220
                Case 12240
                    GoTo 12240
                Case 12250
                    GoTo 12250
                ' Both 12260 and 12270 enter at 12260.
                Case 12260 To 12270
                    GoTo 12260
                Case 12280
                    GoTo 12280
                Case 12290
                    GoTo 12290
                Case 12300
                    GoTo 12300
                Case 12310
                    GoTo 12310
                Case 12320
                    GoTo 12320
                Case 12330
                    GoTo 12330
                ' Any other value, such as 12150 on arrival from above, prints the
                ' after-redistribution heading first.
                Case Else
                    ' Heading
                    msg = "Maximum moments And shears due to factored dead load and patterned live load"
                    msg = msg & " - after redistribution"
                    e.Graphics.DrawString(msg, headingfont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Set current X and Current Y
                    PrinterCurrentX = PrinterMarginLeft
                    PrinterCurrentY = PrinterCurrentY + (headingSizeF2.Height * 2)
                    '
                    ' Move to next print line and test for new page
                    PrintLineFile = 12160
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage Then
                        '
                        ' Exit here as printed out of page
                        ' Routine will be re-entered at next Print Line File number by print page event
                        Exit Sub
                    End If
            End Select
12160:
            ' Combination heading
            msg = "Maximum negative moment at support"
            e.Graphics.DrawString(msg, headingfont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' New line
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (headingSizeF2.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12170
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12170:
            ' Negative moment at support centreline
            msg = "Max neg moment at support centreline (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' moment all Supports
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ResultString = CStr(MaxSlabNegMomRedistLHS(n))
                End If
                ' Start at Right hand support
                If n = NoofSpans + 1 Then
                    ' As before redistribution, the last support takes the right-end moment of the
                    ' last span with its sign reversed.
                    ResultString = CStr(-MaxSlabNegMomRedistRHS(n - 1))
                End If
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12180
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12180:
            ' Maximum shear force on LHS support
            msg = "Max shear force LHS support centre (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on LHS
            For n = 1 To NoofSpans
                msg = CStr(Int(MaxSlabShearRedistLHS(n) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12190
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12190:
            ' Maximum shear force on RHS support
            msg = "Max shear force RHS support centre (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on RHS
            For n = 1 To NoofSpans
                msg = CStr(Int(MaxSlabShearRedistRHS(n) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12200
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12200:
            ' Maximum slab at LHS critical section
            msg = "Max slab des neg moment at LHS critcl sectn (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on LHS
            For n = 1 To NoofSpans
                If n <= NoofSpans Then
                    ResultString = CStr(MaxSlabDesNegMomRedistLHS(n))
                End If
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12210
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12210:
            ' Maximum slab at RHS critical section
            msg = "Max slab des neg moment at RHS critcl sectn (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on RHS
            For n = 1 To NoofSpans
                ResultString = CStr(MaxSlabDesNegMomRedistRHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12220
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12220:
            ' Band beams only
            If BandBeam = 1 Then
                ' 12230 here means the left-hand beam row was printed before the page break, so
                ' only the right-hand row is drawn now.
                If PrintLineFile = 12230 Then
                Else
                    ' Maximum beam at LHS critical section
                    msg = "Max beam des neg moment at LHS critcl sectn (kNm/m)"
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    ' Cycle through all supports on LHS
                    For n = 1 To NoofSpans
                        If n <= NoofSpans Then
                            ResultString = CStr(MaxSlabNegMomRedistLHS(n))
                        End If
                        msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                        PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                        PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    Next n

                    ' Skip a line from last printed
                    PrinterCurrentX = PrinterMarginLeft
                    PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                    '
                    ' Move to next print line and test for new page
                    PrintLineFile = 12230
                    CheckPageNewCompositeFile(sender, e)
                    If ThisNewPage Then
                        '
                        ' Exit here as printed out of page
                        ' Routine will be re-entered at next Print Line File number by print page event
                        Exit Sub
                    End If
                End If
12230:
                ' Maximum beam at RHS critical section
                msg = "Max beam des neg moment at RHS critcl sectn (kNm/m)"
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Cycle through all supports on RHS
                For n = 1 To NoofSpans
                    ResultString = CStr(MaxSlabNegMomRedistRHS(n))
                    msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                    PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n

                ' Skip a line from last printed
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                '
                ' Move to next print line and test for new page
                PrintLineFile = 12240
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    '
                    ' Exit here as printed out of page
                    ' Routine will be re-entered at next Print Line File number by print page event
                    Exit Sub
                End If
            End If
12240:
            ' Maximum slab design shear at LHS critical section
            msg = "Max slab design shear at LHS critical section (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on LHS
            For n = 1 To NoofSpans
                ResultString = CStr(MaxSlabDesShearRedistLHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12250
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12250:
            ' Maximum slab design shear at RHS critical section
            msg = "Max slab design shear at RHS critical section (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Cycle through all supports on RHS
            For n = 1 To NoofSpans
                ResultString = CStr(MaxSlabDesShearRedistRHS(n))
                msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Band beams only
            If BandBeam = 1 Then

                ' Skip a line from last printed
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                '
                ' Move to next print line and test for new page
                PrintLineFile = 12260
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    '
                    ' Exit here as printed out of page
                    ' Routine will be re-entered at next Print Line File number by print page event
                    Exit Sub
                End If

12260:
                If PrintLineFile = 12270 Then GoTo 12270
                ' Maximum beam design shear at LHS critical section
                msg = "Max beam design shear at LHS critical section (kN/m)"
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Cycle through all supports on LHS
                For n = 1 To NoofSpans
                    ResultString = CStr(MaxSlabShearRedistLHS(n))
                    msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n

                ' Skip a line from last printed
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                '
                ' Move to next print line and test for new page
                PrintLineFile = 12270
                CheckPageNewCompositeFile(sender, e)
                If ThisNewPage Then
                    '
                    ' Exit here as printed out of page
                    ' Routine will be re-entered at next Print Line File number by print page event
                    Exit Sub
                End If

12270:
                ' Maximum beam design shear at RHS critical section
                msg = "Max beam design shear at RHS critical section (kN/m)"
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Cycle through all supports on RHS
                For n = 1 To NoofSpans
                    ResultString = CStr(MaxSlabShearRedistRHS(n))
                    msg = CStr(Int(CDbl(ResultString) * 100 + 0.5) / 100)
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                    PrinterCurrentX = PrinterMarginLeft + ((45 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next n
            End If

            PrinterCurrentX = PrinterMarginLeft
            ' Three line heights before the positive-moment heading, matching the
            ' before-redistribution layout.
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 3)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12280
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12280:
            ' Maximum positive moments in span due to dead and live
            msg = "Maximum positive moment in span"
            e.Graphics.DrawString(msg, headingfont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' New line
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (headingSizeF2.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12290
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12290:
            ' Maximum positive moments (slab)
            msg = "Max pos moment in span (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' moment all Spans
            For n = 1 To NoofSpans
                msg = CStr(Int(MaxSlabPosMomRedist(n) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12300
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12300:
            ' Minimum positive moments
            msg = "Min pos moment in span (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' moment all Spans
            For n = 1 To NoofSpans
                msg = CStr(Int(MinSlabPosMomRedist(n) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12310
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12310:
            ' Maximum negative LHS moments
            msg = "Neg mom LHS support (kNm/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' moment all Spans
            For n = 1 To NoofSpans
                msg = CStr(Int(NegMomLHSPosMomRedist(n) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12320
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12320:
            ' Maximum shear LHS at slabs
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' Shear all Spans
            For n = 1 To NoofSpans
                msg = CStr(Int(ShearSlabLHSPosMomRedist(n) * 100 + 0.5) / 100)
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFont1)
                PrinterCurrentX = PrinterMarginLeft + ((40 + ((n - 1) * 5)) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next n

            ' Skip a line from last printed
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 2)
            '
            ' Move to next print line and test for new page
            PrintLineFile = 12330
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then
                '
                ' Exit here as printed out of page
                ' Routine will be re-entered at next Print Line File number by print page event
                Exit Sub
            End If

12330:
        End If
        ' Stops normal completion from running into the error handler below.
        Exit Sub
PrinterErrorHandler:
        ' Cancelling the print job is recognised by its error message text. It ends the call with
        ' no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' Any other error is shown to the user, and then the project is saved before the handler
        ' ends.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products For advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Module
