' Prints the formwork design summary through the shared Printer object, updating progress text on
' MessageformForm and returning early once ThisCancel is set. It first lists each original span's
' number, length and prop count in columns 5 units apart starting at x = 42.5. It then draws one
' scaled diagram per block of spans, with arrows at original supports and prop or frame symbols at
' intermediate supports. Next it regroups the per-block sub-span results in BlockSpan, FmwkOK and
' FmwkFail into local tables keyed by original span number and prints them, adding Pass/Fail rows
' per check when any span fails, and ends with a Yes/NO verdict per span. CheckPageNew follows the
' printed lines, and thisstep advances once per block plus once for the propping table, shown
' against MaxSteps.
Partial Module FormworkCalculations

    Public Sub PrintFmwkResultsSummary()

        ' PRINT SUMMARY OF FORMWORK RESULTS

        Dim i As Integer
        Dim j As Integer
        Dim thisblockspan() As Single
        Dim arrowx() As Single
        Dim centrex As Single
        Dim stepx As Single
        Dim thisX As Single
        Dim thisY As Single
        Dim oldfontsize As Single
        Dim oldx As Single
        Dim oldy As Single
        Dim firstx As Single
        Dim colpos As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim fmwkresult(,) As Single
        Dim fmwkok2(,) As Integer
        Dim fmwkfail2(,) As String
        Dim maxcolpos As Integer
        Dim blockOK() As Boolean
        Dim blocksOK As Boolean

        PrintingFormsReqd.MsgStatus = "SUMMARY OF FORMWORK DESIGN RESULTS"

        Printer.Print()
        Printer.Print()
        PrintingFormsReqd.CheckPageNew()
        Printer.FontSize = 12
        Printer.CurrentX = 10
        Printer.FontBold = True
        If Not ThisNewPage Then Printer.Write(PrintingFormsReqd.MsgStatus)
        Printer.Print()
        PrintingFormsReqd.CheckPageNew()

        Printer.Print()
        Printer.FontBold = False
        Printer.FontSize = 10
        Printer.CurrentX = 10
        ' Column layout shared by every table: span n is centred at x = 42.5 + (n - 1) * 5, so
        ' span 1 sits at 42.5 and span 3 at 52.5. Subtracting half the text width centres each
        ' value on that point.
        Printer.Write("Original span number")
        For n = 1 To NoofSpans
            msg = n
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        PrintingFormsReqd.CheckPageNew()
        Printer.Write("Original span length (mm)")
        For n = 1 To NoofSpans
            msg = SpanLength(n)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n

        Printer.Print() : PrintingFormsReqd.CheckPageNew()
        Printer.Print() : PrintingFormsReqd.CheckPageNew()
        Dim thisframewidth As Integer
        Dim thisdoubleframe As String
        ' These checks run in sequence and later ones overwrite msg, so a PropType of 2 or 3 picks
        ' the frame label even when ProvProp is 0.
        If ProvProp = 0 Or PropType = 1 Then msg = "Number of props"
        If PropType = 2 Then msg = "Number of propping frames"
        If PropType = 3 Then msg = "Number of double propping frames"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = CStr(NoofProps(n))
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        If ProvProp = 1 And PropType = 2 Then
            Printer.Print() : PrintingFormsReqd.CheckPageNew()
            ' PropFrameWidth codes 1 to 4 map to frame widths in mm. Any other code leaves
            ' thisframewidth at its default of 0, so "0mm" is printed.
            If PropFrameWidth = 1 Then thisframewidth = 1200
            If PropFrameWidth = 2 Then thisframewidth = 1500
            If PropFrameWidth = 3 Then thisframewidth = 1800
            If PropFrameWidth = 4 Then thisframewidth = 2400
            Printer.Write("Frame width = " & thisframewidth & "mm")
        End If
        If ProvProp = 1 And PropType = 3 Then
            Printer.Print() : PrintingFormsReqd.CheckPageNew()
            thisdoubleframe = ""
            ' Only codes 7 and 8 name a double frame; any other code prints an empty width.
            If PropFrameWidth = 7 Then thisdoubleframe = "2/1200"
            If PropFrameWidth = 8 Then thisdoubleframe = "2/1500"
            Printer.Write("Double frame width = " & thisdoubleframe & "mm")
        End If

        Printer.Print()
        PrintingFormsReqd.CheckPageNew()
        If ProvProp = 1 Then
            ' Int drops the fraction, so a PropWidth of 99.9 prints as 99.
            Printer.Write("Prop width = " & Int(PropWidth) & "mm")
            Printer.Print()
        End If

        Printer.Print()
        Printer.Print()
        PrintingFormsReqd.CheckPageNew()

        ' thisblockspan holds each block's total length, which scales that block's diagram into
        ' the 80-unit band from x = 10 to x = 90. arrowx holds the midpoint of each original span
        ' in the current block, measured from the block's left end.
        ReDim thisblockspan(NoofBlocks)
        ReDim arrowx(MaxNoofSpansInBlock)
        For i = 1 To NoofBlocks
            ' DoEvents lets the cancel flag and the message form update. Cancelling returns
            ' mid-report and leaves whatever has already been printed.
            Application.DoEvents()
            If ThisCancel Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Preparing results for block of spans " & i
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            MessageformForm.Refresh()
            ' A block needs about 10 units of height for its span numbers and diagram. If that
            ' would pass 90 less one text line, CurrentY is pushed to 90 before CheckPageNew, and
            ' four blank lines follow.
            If Printer.CurrentY + 10 > 90 - Printer.TextHeight(msg) Then
                Printer.CurrentY = 90
                PrintingFormsReqd.CheckPageNew()
                Printer.Print()
                Printer.Print()
                Printer.Print()
                Printer.Print()
            End If

            thisblockspan(i) = 0
            ' blocktype(k) names the support symbol at the left end of sub-span k, so index
            ' SpansInBlock + 1 is the block's right end. The array is re-declared for each block.
            Dim blocktype(SpansInBlock(i) + 1) As String
            For n = 1 To SpansInBlock(i)
                thisblockspan(i) = thisblockspan(i) + BlockSpan(i, n)
                ' Both ends of a block are always drawn as arrows.
                If n = 1 Then blocktype(n) = "arrow"
                If n = SpansInBlock(i) Then blocktype(n + 1) = "arrow"
                If n > 1 Then
                    ' Two consecutive sub-spans from the same original span are separated by an
                    ' intermediate prop or frame leg. A change of original span number marks an
                    ' original support, which is drawn as an arrow.
                    If OriginalSpanNo(i, n) = OriginalSpanNo(i, n - 1) Then
                        If PropType = 1 Then blocktype(n) = "prop"
                        ' Frame legs pair up: a leg that follows an arrow or a completed pair is
                        ' frame1, and the next is frame2. An original span split into three
                        ' sub-spans therefore gets frame1, then frame2, at its two interior
                        ' supports.
                        If PropType = 2 Then
                            blocktype(n) = "frame1"
                            If blocktype(n - 1) = "frame1" Then blocktype(n) = "frame2"
                        End If
                        ' Double frames cycle in threes: frame1, frame2i, frame3. A fourth
                        ' consecutive leg starts a new frame1 because the previous entry is
                        ' frame3.
                        If PropType = 3 Then
                            blocktype(n) = "frame1"
                            If blocktype(n - 1) = "frame1" Then blocktype(n) = "frame2i"
                            If blocktype(n - 2) = "frame1" And blocktype(n - 1) = "frame2i" Then blocktype(n) = "frame3"
                        End If
                    Else
                        blocktype(n) = "arrow"
                    End If
                End If
            Next n

            i2 = 1
            stepx = 0
            centrex = 0
            Dim thisspanno() As Integer
            ReDim thisspanno(MaxNoofSpansInBlock)
            thisspanno(1) = OriginalSpanNo(i, 1)
            ' centrex is the running distance to the end of sub-span n, and stepx is the start of
            ' the current original span; each arrow stores their midpoint. Example: sub-spans 2000
            ' (span 1), then 1500 and 1500 (span 2), give arrowx(1) = 1000 and arrowx(2) = (5000 +
            ' 2000) / 2 = 3500, and i2 ends at 3.
            For n = 1 To SpansInBlock(i)
                centrex = centrex + BlockSpan(i, n)
                thisspanno(i2) = OriginalSpanNo(i, n)
                If blocktype(n + 1) = "arrow" Then
                    arrowx(i2) = (centrex + stepx) / 2
                    i2 = i2 + 1
                    stepx = centrex
                End If
            Next n

            thisY = Printer.CurrentY
            For n = 1 To i2 - 1
                msg = thisspanno(n)
                ' Scaling example: with a block total of 5000, arrowx 3500 maps to 10 + 80 / 5000
                ' * 3500 = 66.
                Printer.CurrentX = 10 + 80 / thisblockspan(i) * arrowx(n) - Printer.TextWidth(msg) / 2
                Printer.CurrentY = thisY
                Printer.Print(msg)
            Next n : Printer.Print() : PrintingFormsReqd.CheckPageNew()

            Printer.DrawStyle = 1
            Printer.DrawWidth = 2
            thisX = Printer.CurrentX
            thisY = Printer.CurrentY
            oldfontsize = Printer.FontSize
            Printer.FontSize = 8
            ' The block line runs from the current point to x = 90. The left-end arrow is then a
            ' 4-unit vertical stroke plus two 1-unit diagonals that form its head at the line.
            Printer.Line(90, Printer.CurrentY) ' Along block line
            ' Each Line call draws from the current point and leaves the current point at its end.
            ' That is why CurrentX and CurrentY are restored before every stroke that must start
            ' at the support.
            Printer.CurrentX = thisX
            Printer.CurrentY = thisY
            oldx = thisX : oldy = thisY
            Printer.DrawWidth = 2
            Printer.Line(thisX, thisY + 4) : Printer.CurrentX = thisX : Printer.CurrentY = thisY
            Printer.Line(thisX - 1, thisY + 1) : Printer.CurrentX = thisX : Printer.CurrentY = thisY
            Printer.Line(thisX + 1, thisY + 1)
            For n = 1 To SpansInBlock(i)
                ' Each sub-span length is rounded to the nearest whole number with Int(x + 0.5)
                ' and centred in its scaled width at font size 8. thisX then advances to the
                ' sub-span's right end, where its right-hand support is drawn.
                Printer.CurrentX = thisX + 80 / thisblockspan(i) * BlockSpan(i, n) / 2 - Printer.TextWidth(Int(BlockSpan(i, n) + 0.5)) / 2

                Printer.CurrentY = thisY
                Printer.Write(Int(BlockSpan(i, n) + 0.5))
                Printer.CurrentX = thisX + 80 / thisblockspan(i) * BlockSpan(i, n)
                thisX = Printer.CurrentX
                Printer.CurrentY = thisY
                If blocktype(n + 1) = "arrow" Then
                    Printer.Line(thisX, thisY + 4) : Printer.CurrentX = thisX : Printer.CurrentY = thisY
                    Printer.Line(thisX - 1, thisY + 1) : Printer.CurrentX = thisX : Printer.CurrentY = thisY
                    Printer.Line(thisX + 1, thisY + 1)
                ElseIf blocktype(n + 1) = "prop" Then
                    ' A prop is a short stroke from 0.5 to 2 below the line, under a small cap
                    ' outlined from thisX - 1 to thisX + 1.
                    Printer.CurrentY = thisY + 0.5
                    Printer.Line(thisX, thisY + 2)
                    Printer.CurrentX = thisX - 1 : Printer.CurrentY = thisY
                    Printer.Line(thisX - 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY)
                ElseIf blocktype(n + 1) = "frame1" Then
                    ' A frame leg is longer, reaching 3.5, and has a diagonal brace from height 2.
                    ' frame1 braces to the right and records its x in firstx, so the following
                    ' legs of the same frame can draw the horizontal tie back to it.
                    Printer.CurrentY = thisY + 0.5
                    Printer.Line(thisX, thisY + 3.5)
                    Printer.CurrentX = thisX - 1 : Printer.CurrentY = thisY
                    Printer.Line(thisX - 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY)
                    Printer.CurrentX = thisX : Printer.CurrentY = thisY + 2
                    Printer.Line(thisX + 1, thisY + 3.5)
                    firstx = thisX
                ElseIf blocktype(n + 1) = "frame2" Or blocktype(n + 1) = "frame2i" Then
                    ' frame2 braces left only, while frame2i, the middle leg of a double frame,
                    ' braces both ways. Both draw the tie at height 2 back to firstx.
                    Printer.CurrentY = thisY + 0.5
                    Printer.Line(thisX, thisY + 3.5)
                    Printer.CurrentX = thisX - 1 : Printer.CurrentY = thisY
                    Printer.Line(thisX - 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY)
                    Printer.CurrentX = thisX : Printer.CurrentY = thisY + 2
                    Printer.Line(thisX - 1, thisY + 3.5)
                    If blocktype(n + 1) = "frame2i" Then
                        Printer.CurrentX = thisX : Printer.CurrentY = thisY + 2
                        Printer.Line(thisX + 1, thisY + 3.5)
                    End If
                    Printer.CurrentX = thisX : Printer.CurrentY = thisY + 2
                    Printer.Line(firstx, thisY + 2)
                ElseIf blocktype(n + 1) = "frame3" Then
                    ' frame3 closes a double frame. firstx still holds the frame1 position, so its
                    ' tie spans all three legs.
                    Printer.CurrentY = thisY + 0.5
                    Printer.Line(thisX, thisY + 3.5)
                    Printer.CurrentX = thisX - 1 : Printer.CurrentY = thisY
                    Printer.Line(thisX - 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY + 0.5) : Printer.Line(thisX + 1, thisY)
                    Printer.CurrentX = thisX : Printer.CurrentY = thisY + 2
                    Printer.Line(thisX - 1, thisY + 3.5)
                    Printer.CurrentX = thisX : Printer.CurrentY = thisY + 2
                    Printer.Line(firstx, thisY + 2)
                End If
            Next n

            Printer.FontSize = oldfontsize
            ' CurrentY moves 6 units below the line so the next block clears the support symbols,
            ' which reach at most 4 below it.
            Printer.CurrentY = thisY + 6
            Printer.Print() : PrintingFormsReqd.CheckPageNew()

        Next i

        Application.DoEvents()
        If ThisCancel Then Exit Sub
        ' One further progress step is counted for the propping table.
        MessageformForm.lblSubMessage.Text = "Preparing results of propping ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()
        Printer.Print() : Printer.Print() : PrintingFormsReqd.CheckPageNew()
        Printer.Write("Original span number")
        For n = 1 To NoofSpans
            msg = n
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print() : PrintingFormsReqd.CheckPageNew()
        If ProvProp = 1 Then
            Printer.Write("Span lengths after propping")
            Printer.Print() : Printer.Print() : PrintingFormsReqd.CheckPageNew()
        End If
        ' The first row of lengths is labelled here; later rows are labelled inside the print
        ' loop.
        Printer.Write("Span length (mm) - 1")
        Dim nlines As Integer
        nlines = 1
        ' i1 tracks the original span being collected, i2 its sub-span column, and nlines the
        ' table row, which stays equal to i1. Rows and columns start at 1, and the 10 in the ReDim
        ' leaves room for up to 10 sub-spans per original span.
        i1 = 1
        i2 = 0
        ReDim fmwkresult(NoofSpans, 10)
        ReDim fmwkok2(NoofSpans, 10)
        ReDim fmwkfail2(NoofSpans, 10)

        maxcolpos = 1
        For i = 1 To NoofBlocks
            For j = 1 To SpansInBlock(i)
                ' Blocks are walked in order, so sub-spans are expected with original span numbers
                ' 1, 2, 3 and so on. A sub-span numbered neither i1 nor i1 + 1 is not recorded.
                ' Example: one block numbered 1, 2, 2 gives row 1 with one column and row 2 with
                ' two, and maxcolpos becomes 2.
                If OriginalSpanNo(i, j) = i1 Then
                    i2 = i2 + 1
                    fmwkresult(nlines, i2) = BlockSpan(i, j)
                    fmwkok2(nlines, i2) = FmwkOK(i, j)
                    ' A sub-span flagged OK that still carries failure text is recorded as failed
                    ' (0).
                    If FmwkOK(i, j) = 1 And FmwkFail(i, j) <> "" Then
                        fmwkok2(nlines, i2) = 0
                    End If
                    fmwkfail2(nlines, i2) = FmwkFail(i, j)
                    If i2 > maxcolpos Then
                        maxcolpos = i2
                    End If
                ElseIf OriginalSpanNo(i, j) = i1 + 1 Then
                    i1 = i1 + 1
                    ' A new row starts at column 1, which never exceeds maxcolpos because
                    ' maxcolpos starts at 1.
                    i2 = 1
                    nlines = nlines + 1
                    fmwkresult(nlines, i2) = BlockSpan(i, j)
                    fmwkok2(nlines, i2) = FmwkOK(i, j)
                    If FmwkOK(i, j) = 1 And FmwkFail(i, j) <> "" Then
                        fmwkok2(nlines, i2) = 0
                    End If
                    fmwkfail2(nlines, i2) = FmwkFail(i, j)
                End If
            Next
        Next

        ReDim blockOK(NoofSpans)
        ' blocksOK becomes True as soon as any sub-span with a length fails, and it decides below
        ' whether the per-check Pass/Fail rows print. blockOK(n) turns False when any sub-span of
        ' original span n fails.
        blocksOK = False
        For n = 1 To NoofSpans
            blockOK(n) = True
            For colpos = 1 To maxcolpos
                ' Cells start at 0, so a zero length marks an unused column and is skipped.
                If fmwkresult(n, colpos) > 0 Then
                    If fmwkok2(n, colpos) = 0 Then
                        blockOK(n) = False
                        blocksOK = True
                    End If
                End If
            Next
        Next

        ' Each sub-span column prints a row of lengths. Only when some span failed, four check
        ' rows follow. A cell shows Fail when its failure text contains that check's marker
        ' ("Def", "1", "2a" or "2b"), found anywhere in the text by InStr.
        For colpos = 1 To maxcolpos
            For n = 1 To NoofSpans
                ' Lengths are rounded as in the diagram, and empty cells print blank so the
                ' columns stay aligned.
                If fmwkresult(n, colpos) > 0 Then msg = Int(fmwkresult(n, colpos) + 0.5) Else msg = ""
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            PrintingFormsReqd.CheckPageNew()
            If blocksOK Then
                Printer.CurrentX = 12.5
                Printer.Write("Deflection")
                For n = 1 To NoofSpans
                    If fmwkresult(n, colpos) > 0 Then
                        If blocksOK Then
                            If InStr(fmwkfail2(n, colpos), "Def") = 0 Then
                                msg = "Pass"
                            Else
                                msg = "Fail"
                            End If

                        Else
                            msg = "Pass"
                        End If
                    Else
                        msg = ""
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                PrintingFormsReqd.CheckPageNew()
                Printer.CurrentX = 12.5
                Printer.Write("Stage I")
                For n = 1 To NoofSpans
                    If fmwkresult(n, colpos) > 0 Then
                        If blocksOK Then
                            If InStr(fmwkfail2(n, colpos), "1") = 0 Then
                                msg = "Pass"
                            Else
                                msg = "Fail"
                            End If
                        Else
                            msg = "Pass"
                        End If
                    Else
                        msg = ""
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                PrintingFormsReqd.CheckPageNew()
                Printer.CurrentX = 12.5
                Printer.Write("Stage II - 1kPa")
                For n = 1 To NoofSpans
                    If fmwkresult(n, colpos) > 0 Then
                        If blocksOK Then
                            If InStr(fmwkfail2(n, colpos), "2a") = 0 Then
                                msg = "Pass"
                            Else
                                msg = "Fail"
                            End If
                        Else
                            msg = "Pass"
                        End If
                    Else
                        msg = ""
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                PrintingFormsReqd.CheckPageNew()
                Printer.CurrentX = 12.5
                Printer.Write("Stage II - 3kPa heaped load")
                For n = 1 To NoofSpans
                    If fmwkresult(n, colpos) > 0 Then
                        If blocksOK Then
                            If InStr(fmwkfail2(n, colpos), "2b") = 0 Then
                                msg = "Pass"
                            Else
                                msg = "Fail"
                            End If
                        Else
                            msg = "Pass"
                        End If
                    Else
                        msg = ""
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
            End If
            ' A heading for the next column is written only when another column follows, so the
            ' last pass ends without a trailing heading.
            If colpos < maxcolpos Then
                Printer.Print()
                PrintingFormsReqd.CheckPageNew()
                Printer.Write("Span lengths (mm) - " & colpos + 1)
            End If
        Next

        Printer.Print()
        Printer.Print()
        PrintingFormsReqd.CheckPageNew()
        Printer.FontBold = True
        Printer.FontSize = 14
        Printer.Write("Design OK?")
        For n = 1 To NoofSpans
            ' The verdict is per original span and covers every sub-span of it, including those
            ' flagged OK but carrying failure text.
            If blockOK(n) Then msg = "Yes" Else msg = "NO"
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.FontSize = 10
        Printer.Print()
        Printer.Print()
        Printer.Print()
        PrintingFormsReqd.CheckPageNew()
        Printer.FontBold = True
        ' The closing banner puts 45 asterisks on each side of the title.
        For n = 1 To 45 : Printer.Write("*") : Next n
        Printer.Write("  END OF FORMWORK RESULTS SUMMARY  ")
        For n = 1 To 45 : Printer.Write("*") : Next n
        Printer.Print()

    End Sub


End Module
