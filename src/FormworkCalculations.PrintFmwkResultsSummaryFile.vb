' Prints the formwork design summary from a print-page handler that can be raised once per page
' and picks up where the previous page stopped. Each call first regroups the per-block results
' (BlockSpan, OriginalSpanNo, FmwkOK, FmwkFail) into tables indexed by original span and sub-span
' position. It then prints, in order, a header table of original spans and props, a scaled
' dimension-line drawing of each block with its supports, props and frames, a per-sub-span
' pass/fail table, a per-span Design OK row and a closing banner. Before each CheckPageNewFile
' call PrintLineFile names the label to resume at; if ThisNewPage is then True the sub exits, and
' the GoTo dispatch near the top jumps to that label on the next call. Positions are measured from
' the page margins in units of Printerscalewidth across and Printerscaleheight down.
Imports JalroLia.SpanInputCheck
Imports JalroLia.PrintingFormsReqd

Partial Module FormworkCalculations


    ''' <summary>
    ''' Runs with the page event's Graphics and reads and writes shared printer state, such as
    ''' PrinterCurrentX, PrinterCurrentY, PrintLineFile, msg and PrintersSizeF, which carries over
    ''' between calls.
    ''' </summary>
    Public Sub PrintFmwkResultsSummaryFile(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' Static fonts are created on the first call and kept afterwards, so later page events
        ' reuse the same Font objects instead of building new ones.
        Static helveticaBold12 As New Font("Times New Roman", 12, FontStyle.Bold)
        Static helveticaBold10 As New Font("Times New Roman", 10, FontStyle.Bold)
        Dim leftSizeF, rightSizeF As SizeF
        Static helvetica10 As New Font("Times New Roman", 10, FontStyle.Regular)
        Dim frameWidth As Integer

        ' Only X is reset at the start of a call; PrinterCurrentY comes in from shared state, so
        ' vertical placement continues from whatever set it last.
        PrinterCurrentX = PrinterMarginLeft

        InputOnly = False

        ' Only the height of this measurement is used: it is the line step for headings and also
        ' enters the bottom-of-page test in the block drawing loop.
        leftSizeF = e.Graphics.MeasureString(msg, helveticaBold12)
        rightSizeF = e.Graphics.MeasureString(msg, helveticaBold10)

        ' The whole summary is drawn only while FmwkSummaryComplete is False; otherwise the
        ' handler returns without drawing anything.
        If FmwkSummaryComplete = False Then

            Dim x1, x2, posn, first, last As Integer
            ' The three tables are indexed as (original span, sub-span position); index 0 in both
            ' dimensions stays unused, and positions run up to 10.
            Dim spanLengths(NoofSpans, 10) As Single
            Dim spanOK(NoofSpans, 10) As Integer
            Dim spanFail(NoofSpans, 10) As String
            Dim maxno As Integer
            Dim DeflOK() As Boolean
            Dim NoofDefl As Integer
            Dim deflfail As Boolean
            Dim totallength, eachlength, thisposn As Single
            Dim Span() As Integer
            Dim propposn As Single
            Dim mypen As Pen
            Dim penarrowposn, thisarrowposn, yarrowposn, penarrowsize As Single
            Dim noofarrows As Integer
            Dim arrowposnx, arrowposny As Single
            Dim i As Integer


            ' first is the original span being filled, last is the original span number that
            ' continues it, posn is the position inside that span, and maxno is the largest
            ' position seen, which sets how many row groups the pass/fail table prints.
            first = 1
            last = 1
            posn = 0
            maxno = 1

            ' Example: block 1 with original numbers 1, 1, 2 and block 2 with 2, 3 store span 1 at
            ' positions 1 and 2, span 2 at positions 1 (block 1) and 2 (block 2), and span 3 at
            ' position 1, leaving maxno at 2.
            For x1 = 1 To NoofBlocks
                Dim thisno As Integer
                thisno = SpansInBlock(x1)
                For x2 = 1 To thisno
                    ' A sub-span with the current original number is added at the next position;
                    ' one numbered one higher starts the next span at position 1; a sub-span with
                    ' any other number is not stored.
                    If OriginalSpanNo(x1, x2) = last Then
                        posn += 1
                        spanLengths(first, posn) = CSng(BlockSpan(x1, x2))
                        spanOK(first, posn) = FmwkOK(x1, x2)
                        ' A sub-span counts as failed when FmwkOK is 0, and also when FmwkOK is 1
                        ' but a failure text is present.
                        If FmwkOK(x1, x2) = 1 And FmwkFail(x1, x2) <> "" Then
                            spanOK(first, posn) = 0
                        End If
                        spanFail(first, posn) = FmwkFail(x1, x2)
                        If posn > maxno Then
                            maxno = posn
                        End If
                    ElseIf OriginalSpanNo(x1, x2) = last + 1 Then
                        last += 1
                        posn = 1
                        first += 1
                        spanLengths(first, posn) = CSng(BlockSpan(x1, x2))
                        spanOK(first, posn) = FmwkOK(x1, x2)
                        If FmwkOK(x1, x2) = 1 And FmwkFail(x1, x2) <> "" Then
                            spanOK(first, posn) = 0
                        End If
                        spanFail(first, posn) = FmwkFail(x1, x2)
                    End If
                Next
            Next

            ' DeflOK(n) ends False when any stored sub-span of span n has a positive length and a
            ' failed status; deflfail is True when any span fails and later decides whether the
            ' four check rows are printed. Zero-length positions are empty slots and are ignored.
            DeflOK = New Boolean(NoofSpans) {}
            deflfail = False

            For n = 1 To NoofSpans
                DeflOK(n) = True
                For i = 1 To maxno
                    If spanLengths(n, i) > 0 Then
                        If spanOK(n, i) = 0 Then
                            DeflOK(n) = False
                            deflfail = True
                        End If

                    End If
                Next
            Next

            'start page
            If PrintLineFile < 1100 Then PrintLineFile = 1100
            ' PrintLineFile holds the label reached when the last page filled; a value below 1100
            ' is raised to 1100 so a fresh run starts at the title. The regrouping above runs on
            ' every call before this jump, so resumed sections still find their tables filled.
            If PrintLineFile = 1100 Then GoTo lineFile1100
            If PrintLineFile = 1110 Then GoTo lineFile1110
            If PrintLineFile = 1120 Then GoTo lineFile1120
            If PrintLineFile = 1130 Then GoTo lineFile1130
            If PrintLineFile = 1140 Then GoTo lineFile1140
            If PrintLineFile = 1150 Then GoTo lineFile1150
            If PrintLineFile = 1160 Then GoTo lineFile1160
            If PrintLineFile = 1170 Then GoTo lineFile1170
            If PrintLineFile = 1180 Then GoTo lineFile1180
            If PrintLineFile = 1190 Then GoTo lineFile1190
            If PrintLineFile = 1200 Then GoTo lineFile1200
            If PrintLineFile = 1210 Then GoTo lineFile1210
            If PrintLineFile = 1220 Then GoTo lineFile1220
            If PrintLineFile = 1230 Then GoTo lineFile1230
            If PrintLineFile = 1240 Then GoTo lineFile1240
            If PrintLineFile = 1250 Then GoTo lineFile1250
            If PrintLineFile = 1260 Then GoTo lineFile1260

lineFile1100:

            MsgStatus = "SUMMARY OF FORMWORK DESIGN RESULTS"

            PrinterCurrentY += leftSizeF.Height * 2
            PrinterCurrentX = PrinterMarginLeft

            ' Each section sets PrintLineFile to the label that follows it before checking the
            ' page, so a page break resumes after this section instead of repeating it.
            PrintLineFile = 1110
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1110:

            If ThisNewPage = False Then
                e.Graphics.DrawString(MsgStatus, helveticaBold12, Brushes.Black,
                   PrinterCurrentX, PrinterCurrentY)
            End If

            PrintLineFile = 1120
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1120:

            PrinterCurrentY += leftSizeF.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            msg = "Original span number"
            e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
               PrinterCurrentX, PrinterCurrentY)
            ' The column for original span n is centred at 42.5 + (n - 1) * 5 width units from the
            ' margin; span 3 sits at 52.5 units, less half its text width.
            For x1 = 1 To NoofSpans
                msg = x1
                PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (x1 - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                   PrinterCurrentX, PrinterCurrentY)
            Next
            ' The line step uses the height of the last value measured, that is, the final
            ' column's text.
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1130
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1130:

            msg = "Original span length (mm)"
            e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
               PrinterCurrentX, PrinterCurrentY)
            For x1 = 1 To NoofSpans
                msg = SpanLength(x1)
                PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (x1 - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                   PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1140
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1140:

            ' Adds one blank line between the span table and the prop rows.
            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1150
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1150:

            ' With ProvProp 0 every prop row is skipped, and control goes straight to the spacing
            ' before the block drawings.
            If ProvProp = 0 Then
                PrintLineFile = 1185
                GoTo lineFile1185
            End If

            ' PropType 1, 2 and 3 select the row caption for props, propping frames and double
            ' propping frames; any other value leaves msg as it was.
            If PropType = 1 Then
                msg = "Number of props"
            End If
            If PropType = 2 Then
                msg = "Number of propping frames"
            End If
            If PropType = 3 Then
                msg = "Number of double propping frames"
            End If
            e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                              PrinterCurrentX, PrinterCurrentY)
            For x1 = 1 To NoofSpans
                ' Prop counts are truncated toward zero with Fix before they are printed.
                msg = CInt(Fix(NoofProps(x1)))
                PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (x1 - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                  PrinterCurrentX, PrinterCurrentY)
            Next

            ' The frame width row is printed only for propping frames (PropType 2); double frames
            ' get their own row below.
            If ProvProp = 1 And PropType = 2 Then
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 1160
                CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
lineFile1160:


                ' PropFrameWidth codes 1 to 4 give frame widths of 1200, 1500, 1800 and 2400 mm;
                ' any other code leaves frameWidth at 0 from its declaration.
                If PropFrameWidth = 1 Then
                    frameWidth = 1200
                End If
                If PropFrameWidth = 2 Then
                    frameWidth = 1500
                End If
                If PropFrameWidth = 3 Then
                    frameWidth = 1800
                End If
                If PropFrameWidth = 4 Then
                    frameWidth = 2400
                End If
                msg = "Frame width = " & frameWidth & "mm"
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                  PrinterCurrentX, PrinterCurrentY)
            End If

            If ProvProp = 1 And PropType = 3 Then
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 1170
                CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub
lineFile1170:

                Dim DoubleFrameWidthString As String = ""

                ' Double frames use codes 7 and 8, printed as 2/1200 or 2/1500; any other code
                ' prints an empty width.
                If PropFrameWidth = 7 Then
                    DoubleFrameWidthString = "2/1200"
                End If
                If PropFrameWidth = 8 Then
                    DoubleFrameWidthString = "2/1500"
                End If
                msg = "Double frame width = " & DoubleFrameWidthString & "mm"
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                  PrinterCurrentX, PrinterCurrentY)
            End If

            PrinterCurrentY += PrintersSizeF.Height
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1180
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1180:


            ' Prop width is printed whenever propping is provided, truncated to whole millimetres.
            If ProvProp = 1 Then
                msg = "Prop width = " & CInt(Fix(PropWidth)) & "mm"
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                  PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY += PrintersSizeF.Height
            End If

lineFile1185:

            PrinterCurrentY += PrintersSizeF.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1190
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
            ' savedthisblock is cleared only on the pass that reaches this point; a call resumed
            ' at label 1190 skips this line and keeps the saved block.
            savedthisblock = 0
lineFile1190:

            Dim blockSpanSum() As Single = New Single(NoofBlocks) {}
            Dim arrowposn() As Single = New Single(MaxNoofSpansInBlock) {}
            Dim NoofArrows2 As Integer
            Dim ArrowType() As String

            ' Each loop pass draws one block. Any pass can end the page, so the block to restart
            ' from is kept in savedthisblock.
            For x1 = 1 To NoofBlocks
                ' On a resumed call the loop counter jumps forward to the saved block; otherwise
                ' the current block is recorded as the restart point.
                If savedthisblock > x1 Then
                    x1 = savedthisblock
                Else
                    savedthisblock = x1
                End If
                ' DoEvents lets the progress form repaint and lets a cancel request set
                ' ThisCancel; once it is set the handler stops drawing.
                Application.DoEvents()
                If ThisCancel = True Then Exit Sub
                Common.MessageformForm.lblSubMessage.Text = "Preparing results for block of spans " & x1
                Common.MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep += 1
                Common.MessageformForm.Refresh()

                ' If about 10 more height units would pass the 90-unit line below the top margin
                ' (less one heading height), Y is moved to 99 units before the page check. The
                ' step counter is stepped back because this block's progress message is shown
                ' again when the call resumes.
                If PrinterCurrentY + 10 * Printerscaleheight > PrinterMarginTop + 90 * Printerscaleheight - leftSizeF.Height Then
                    'end of page
                    PrinterCurrentY = PrinterMarginTop + 99 * Printerscaleheight
                    PrintLineFile = 1190
                    savedthisblock = x1
                    thisstep -= 1
                    CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then Exit Sub
                    ' Runs only when no new page was started; it adds four heading heights of
                    ' space before the drawing.
                    PrinterCurrentY += leftSizeF.Height * 4
                End If


                blockSpanSum(x1) = 0
                ' ArrowType(k) describes the boundary on the left of sub-span k, and index
                ' SpansInBlock + 1 describes the right end; the array is rebuilt for every block,
                ' so no values carry over.
                ReDim ArrowType(SpansInBlock(x1) + 1)

                For n = 1 To SpansInBlock(x1)
                    'sum all spans in this block
                    blockSpanSum(x1) += BlockSpan(x1, n)
                    If n = 1 Then
                        'first arrow
                        ArrowType(n) = "arrow"
                    End If
                    If n = SpansInBlock(x1) Then
                        'last arrow
                        ArrowType(n + 1) = "arrow"
                    End If
                    ' A boundary between two sub-spans of the same original span is a prop or
                    ' frame position; a boundary between different original spans is a support,
                    ' drawn as an arrow.
                    If n > 1 Then
                        'arrow at joint?
                        If OriginalSpanNo(x1, n) = OriginalSpanNo(x1, n - 1) Then
                            'at joint
                            If PropType = 1 Then
                                ArrowType(n) = "prop"
                            Else
                                ' With PropType 2, joints alternate frame1, frame2, frame1, and so
                                ' on, because a joint that follows a frame1 becomes frame2 and a
                                ' joint after a support starts again at frame1.
                                If PropType = 2 Then
                                    ArrowType(n) = "frame1"
                                    If ArrowType(n - 1) = "frame1" Then
                                        ArrowType(n) = "frame2"
                                    End If
                                Else
                                    ' With PropType 3, joints cycle frame1, frame2i, frame3 and
                                    ' then frame1 again, because the joint after frame3 matches
                                    ' neither test. At n = 2 the n - 2 entry is index 0, which is
                                    ' never assigned, so that test fails.
                                    If PropType = 3 Then
                                        ArrowType(n) = "frame1"
                                        If ArrowType(n - 1) = "frame1" Then
                                            ArrowType(n) = "frame2i"
                                        End If
                                        If ArrowType(n - 2) = "frame1" And ArrowType(n - 1) = "frame2i" Then
                                            ArrowType(n) = "frame3"
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            'not at joint - add arrow
                            ArrowType(n) = "arrow"
                        End If
                    End If
                Next

                'find out total number of arrowheads
                noofarrows = 1
                ' totallength runs along the sub-spans and thisarrowposn holds the last support
                ' position. When the boundary after sub-span n is a support, the midpoint of the
                ' two is stored. Example: span 1 split 2000 and 1500 at a prop, then span 2 of
                ' 3000, gives midpoints 1750 and 5000 with noofarrows ending at 3.
                thisarrowposn = 0
                totallength = 0

                ' Span(k) ends as the original span number of the k-th interval between supports,
                ' because it is overwritten for every sub-span until that interval closes.
                ReDim Span(MaxNoofSpansInBlock)
                Span(1) = OriginalSpanNo(x1, 1)

                For n = 1 To SpansInBlock(x1)
                    totallength += BlockSpan(x1, n)
                    Span(noofarrows) = OriginalSpanNo(x1, n)

                    If ArrowType(n + 1) = "arrow" Then
                        'at arrowhead so find mid-point
                        arrowposn(noofarrows) = (totallength + thisarrowposn) / 2
                        noofarrows += 1
                        thisarrowposn = totallength
                    End If
                Next

                yarrowposn = PrinterCurrentY

                'dimension line
                For n = 1 To noofarrows - 1
                    msg = Span(n)
                    PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)

                    ' The block is drawn across 80 width units starting 10 units in, scaled by
                    ' blockSpanSum; in the example above (sum 6500) span 1's number is centred at
                    ' 10 + 80 * 1750 / 6500, about 31.5 units.
                    PrinterCurrentX = PrinterMarginLeft + 10 * Printerscalewidth + 80 / blockSpanSum(x1) * arrowposn(n) * Printerscalewidth -
                                PrintersSizeF.Width / 2


                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                        PrinterCurrentX, PrinterCurrentY)
                Next
                ' The line step uses the last label's height to move below the span numbers to the
                ' dimension line.
                PrinterCurrentY += PrintersSizeF.Height

                PrinterCurrentX = PrinterMarginLeft

                mypen = Pens.Black

                ' penarrowposn tracks the x of the current boundary as the drawing moves right; it
                ' starts at the left end of the line, 10 units in.
                penarrowposn = PrinterCurrentX + 10 * Printerscalewidth
                yarrowposn = PrinterCurrentY
                penarrowsize = 10
                NoofArrows2 = 8
                'print horizontal line
                DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, PrinterMarginLeft + 90 * Printerscalewidth, yarrowposn)
                PrinterCurrentX = penarrowposn
                PrinterCurrentY = yarrowposn

                arrowposnx = penarrowposn
                arrowposny = yarrowposn

                'print first arrow end line
                DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, penarrowposn, yarrowposn + 4 * Printerscaleheight)
                PrinterCurrentX = penarrowposn
                PrinterCurrentY = yarrowposn
                'print joining sloping lines
                DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, penarrowposn - 1 * Printerscalewidth, yarrowposn + 1 * Printerscaleheight)
                PrinterCurrentX = penarrowposn
                PrinterCurrentY = yarrowposn

                ' The left-end tick runs 4 height units down, and the two sloping lines form an
                ' arrowhead 1 unit wide and 1 unit deep on each side.
                DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, penarrowposn + 1 * Printerscalewidth, yarrowposn + 1 * Printerscaleheight)


                'draw props/frames
                For n = 1 To SpansInBlock(x1)
                    'print values of spans
                    msg = Int(BlockSpan(x1, n) + 0.5)
                    PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                    ' Each sub-span length, rounded half up by Int(x + 0.5), is centred at the
                    ' current boundary plus half of the sub-span's scaled width.
                    PrinterCurrentX = penarrowposn + 80 * Printerscalewidth / blockSpanSum(x1) * BlockSpan(x1, n) / 2 - PrintersSizeF.Width / 2

                    PrinterCurrentY = yarrowposn

                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                        PrinterCurrentX, PrinterCurrentY)

                    'draw arrowhead/prop/frame

                    PrinterCurrentX = penarrowposn + 80 * Printerscalewidth / blockSpanSum(x1) * BlockSpan(x1, n) 'move across
                    ' Each sub-span moves the boundary by its share of 80 units, so when the
                    ' sub-spans add up to blockSpanSum the last boundary lands at 90 units, the
                    ' right end of the horizontal line.
                    penarrowposn = PrinterCurrentX
                    PrinterCurrentY = yarrowposn
                    ' The marker at the right boundary of sub-span n is chosen by ArrowType(n +
                    ' 1); a support gets the same tick and arrowhead as the left end.
                    If ArrowType(n + 1) = "arrow" Then
                        DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, penarrowposn, yarrowposn + 4 * Printerscaleheight)

                        'print joining sloping lines
                        DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, penarrowposn - 1 * Printerscalewidth, yarrowposn + 1 * Printerscaleheight)

                        DrawLine(e.Graphics, mypen, penarrowposn, yarrowposn, penarrowposn + 1 * Printerscalewidth, yarrowposn + 1 * Printerscaleheight)
                    ElseIf ArrowType(n + 1) = "prop" Then
                        ' A prop is a short post from 0.5 to 2 height units below the line, capped
                        ' by a head 2 units wide and 0.5 units deep.
                        PrinterCurrentY = yarrowposn + 0.5 * Printerscaleheight
                        DrawLine(e.Graphics, mypen, penarrowposn, PrinterCurrentY, penarrowposn, yarrowposn + 2 * Printerscaleheight)
                        PrinterCurrentX = penarrowposn - 1 * Printerscalewidth
                        PrinterCurrentY = yarrowposn

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, PrinterCurrentX, PrinterCurrentY + 0.5 * Printerscaleheight)

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY + 0.5 * Printerscaleheight, PrinterCurrentX + 2 * Printerscalewidth, PrinterCurrentY + 0.5 * Printerscaleheight)

                        DrawLine(e.Graphics, mypen, PrinterCurrentX + 2 * Printerscalewidth, PrinterCurrentY + 0.5 * Printerscaleheight, PrinterCurrentX + 2 * Printerscalewidth, PrinterCurrentY)
                    ElseIf ArrowType(n + 1) = "frame1" Then
                        ' A first frame leg is a post from 0.5 to 4 units down with the same cap,
                        ' plus a brace from the post at 2 units down to a point 1 unit right at
                        ' 3.5 units.
                        PrinterCurrentY = yarrowposn + 0.5 * Printerscaleheight
                        DrawLine(e.Graphics, mypen, penarrowposn, PrinterCurrentY, penarrowposn, PrinterCurrentY + 3.5 * Printerscaleheight)
                        PrinterCurrentX = penarrowposn - 1 * Printerscalewidth
                        PrinterCurrentY = yarrowposn

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn - 1 * Printerscalewidth, PrinterCurrentY + 0.5 * Printerscaleheight)
                        DrawLine(e.Graphics, mypen, penarrowposn - 1 * Printerscalewidth, PrinterCurrentY + 0.5 * Printerscaleheight, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight)
                        DrawLine(e.Graphics, mypen, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight, penarrowposn + 1 * Printerscalewidth, yarrowposn)


                        PrinterCurrentX = penarrowposn
                        PrinterCurrentY = yarrowposn + 2 * Printerscaleheight
                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn + 1 * Printerscalewidth, yarrowposn + 3.5 * Printerscaleheight)


                        ' propposn remembers this frame1 leg so that later legs of the same frame
                        ' can be tied back to it.
                        propposn = penarrowposn
                    ElseIf ArrowType(n + 1) = "frame2" Or ArrowType(n + 1) = "frame2i" Then
                        PrinterCurrentY = yarrowposn + 0.5 * Printerscaleheight
                        ' The second leg gets a leftward brace, and frame2i also gets a rightward
                        ' one; a horizontal tie 2 units down then joins this leg to the frame1 leg
                        ' at propposn.
                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn, yarrowposn + 3.5 * Printerscaleheight)
                        PrinterCurrentX = penarrowposn - 1 * Printerscalewidth
                        PrinterCurrentY = yarrowposn

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn - 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight)
                        DrawLine(e.Graphics, mypen, penarrowposn - 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight)
                        DrawLine(e.Graphics, mypen, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0 * Printerscaleheight)

                        PrinterCurrentX = penarrowposn
                        PrinterCurrentY = yarrowposn + 2 * Printerscaleheight

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn - 1 * Printerscalewidth, yarrowposn + 3.5 * Printerscaleheight)

                        'draw other frame in double-frame

                        If ArrowType(n + 1) = "frame2i" Then
                            PrinterCurrentX = penarrowposn



                            PrinterCurrentY = yarrowposn + 2 * Printerscaleheight

                            DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn + 1 * Printerscalewidth, yarrowposn + 3.5 * Printerscaleheight)


                        End If

                        PrinterCurrentX = penarrowposn
                        PrinterCurrentY = yarrowposn + 2 * Printerscaleheight

                        ' The tie runs from this leg back to the stored frame1 leg, 2 height units
                        ' below the line.
                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, propposn, yarrowposn + 2 * Printerscaleheight)

                    ElseIf ArrowType(n + 1) = "frame3" Then
                        'inner frame of double-frame
                        PrinterCurrentY = yarrowposn + 0.5 * Printerscaleheight
                        ' The third leg of a double frame has only a leftward brace. Its tie goes
                        ' back to the frame1 leg two joints earlier, since propposn changes only
                        ' at frame1.
                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn, yarrowposn + 3.5 * Printerscaleheight)
                        PrinterCurrentX = penarrowposn - 1 * Printerscalewidth
                        PrinterCurrentY = yarrowposn

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn - 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight)
                        DrawLine(e.Graphics, mypen, penarrowposn - 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight)
                        DrawLine(e.Graphics, mypen, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0.5 * Printerscaleheight, penarrowposn + 1 * Printerscalewidth, yarrowposn + 0 * Printerscaleheight)


                        PrinterCurrentX = penarrowposn
                        PrinterCurrentY = yarrowposn + 2 * Printerscaleheight

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, penarrowposn - 1 * Printerscalewidth, yarrowposn + 3.5 * Printerscaleheight)


                        'draw other frame in double-frame
                        PrinterCurrentX = penarrowposn
                        PrinterCurrentY = yarrowposn + 2 * Printerscaleheight

                        DrawLine(e.Graphics, mypen, PrinterCurrentX, PrinterCurrentY, propposn, yarrowposn + 2 * Printerscaleheight)

                        Common.Printer.Line(propposn, yarrowposn + 2)
                    End If
                Next


                NoofArrows2 = 10
                ' The next block starts 6 height units below this dimension line plus one text
                ' height.
                PrinterCurrentY = yarrowposn + 6 * Printerscaleheight

                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 1190
                ' savedthisblock points past the finished block so a resumed call does not draw it
                ' again; after the last block the resume label becomes 1200.
                savedthisblock = x1 + 1
                If x1 = NoofBlocks Then PrintLineFile = 1200
                CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub


            Next

            PrintLineFile = 1200

            Application.DoEvents()
            If ThisCancel = True Then Exit Sub
lineFile1200:

            ' Advances the progress counter once for the propping results section.
            Common.MessageformForm.lblSubMessage.Text = "Preparing results of propping ...."
            Common.MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep += 1
            Common.MessageformForm.Refresh()


            PrinterCurrentY += PrintersSizeF.Height * 2

            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1210
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub

lineFile1210:


            ' The pass/fail table repeats the original span header with the same column positions
            ' as the first table.
            msg = "Original span number"
            e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                               PrinterCurrentX, PrinterCurrentY)
            For x1 = 1 To NoofSpans
                msg = x1
                PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (x1 - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                               PrinterCurrentX, PrinterCurrentY)
            Next

            PrinterCurrentY += PrintersSizeF.Height

            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1220
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1220:


            ' With propping provided, a caption line and a blank line come before the length rows.
            If ProvProp = 1 Then
                'print span length after propping
                msg = "Span lengths after propping"
                e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                               PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY += PrintersSizeF.Height * 2
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 1230
                CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

            End If
lineFile1230:


            ' This caption is for sub-span position 1; the captions for later positions are drawn
            ' at the end of the previous position's loop pass.
            msg = "Span length (mm) - 1"
            e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
               PrinterCurrentX, PrinterCurrentY)

            ' The grouping is rebuilt with the same rules as at the start of the call, refreshing
            ' the tables, maxno, DeflOK and deflfail before the rows are printed.
            first = 1
            last = 1
            posn = 0
            maxno = 1

            For x1 = 1 To NoofBlocks
                Dim thisno As Integer
                thisno = SpansInBlock(x1)
                For x2 = 1 To thisno
                    If OriginalSpanNo(x1, x2) = last Then
                        posn += 1
                        spanLengths(first, posn) = CSng(BlockSpan(x1, x2))
                        spanOK(first, posn) = FmwkOK(x1, x2)
                        If FmwkOK(x1, x2) = 1 And FmwkFail(x1, x2) <> "" Then
                            spanOK(first, posn) = 0
                        End If
                        spanFail(first, posn) = FmwkFail(x1, x2)
                        If posn > maxno Then
                            maxno = posn
                        End If
                    ElseIf OriginalSpanNo(x1, x2) = last + 1 Then
                        last += 1
                        posn = 1
                        first += 1
                        spanLengths(first, posn) = CSng(BlockSpan(x1, x2))
                        spanOK(first, posn) = FmwkOK(x1, x2)
                        If FmwkOK(x1, x2) = 1 And FmwkFail(x1, x2) <> "" Then
                            spanOK(first, posn) = 0
                        End If
                        spanFail(first, posn) = FmwkFail(x1, x2)
                    End If
                Next
            Next

            deflfail = False

            For n = 1 To NoofSpans
                DeflOK(n) = True
                For i = 1 To maxno
                    If spanLengths(n, i) > 0 Then
                        If spanOK(n, i) = 0 Then
                            DeflOK(n) = False
                            deflfail = True
                        End If
                    End If
                Next
            Next

            ' Static, so the row position s and which of five sub-rows to resume at survive
            ' between page events. They are cleared only on the pass that starts the table; a
            ' resumed call enters at label 1240, below the reset.
            Static arrowposition, posnarrowposn As Integer
            Dim s As Integer

            arrowposition = 0
            posnarrowposn = 0

            PrintLineFile = 1240
lineFile1240:

            ' One group of rows is printed for each sub-span position from 1 to maxno. On a
            ' resumed call s is set back to the saved position, and posnarrowposn 1 to 5 jumps to
            ' labels 1241 to 1245.
            For s = 1 To maxno
                If arrowposition > 0 Then
                    s = arrowposition
                End If
                If arrowposition > 0 Then
                    arrowposition = 0
                    If posnarrowposn = 1 Then
                        GoTo lineFile1241
                    End If
                    If posnarrowposn = 2 Then
                        GoTo lineFile1242
                    End If
                    If posnarrowposn = 3 Then
                        GoTo lineFile1243
                    End If
                    If posnarrowposn = 4 Then
                        GoTo lineFile1244
                    End If
                    If posnarrowposn = 5 Then
                        GoTo lineFile1245
                    End If
                End If

                'print span lengths
                For n = 1 To NoofSpans
                    ' An original span with fewer than s sub-spans has zero length at position s
                    ' and gets a blank cell.
                    If spanLengths(n, s) > 0 Then
                        msg = Int(spanLengths(n, s) + 0.5)
                    Else
                        msg = ""
                    End If
                    PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                       PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY += PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 1240
                CheckPageNewFile(sender, e)
                If ThisNewPage = True Then
                    ' Saving s with sub-row 1 lets the next call resume with the deflection row at
                    ' the same position.
                    arrowposition = s
                    posnarrowposn = 1
                    Exit Sub
                End If
lineFile1241:

                ' The four check rows appear only when some span failed. Each cell reads Fail when
                ' the span's failure text contains the row's marker (Def, 1, 2a or 2b) and Pass
                ' otherwise; empty positions stay blank.
                If deflfail Then
                    PrinterCurrentX = PrinterMarginLeft + 12.5 * Printerscalewidth
                    msg = "Deflection"
                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                       PrinterCurrentX, PrinterCurrentY)
                    For n = 1 To NoofSpans
                        If spanLengths(n, s) > 0 Then
                            If deflfail = True Then
                                ' InStr returns 0 when the marker is absent, and that case prints
                                ' Pass.
                                If InStr(spanFail(n, s), "Def") = 0 Then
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
                        PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2

                        e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                           PrinterCurrentX, PrinterCurrentY)
                    Next
                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 1240
                    CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then
                        arrowposition = s
                        posnarrowposn = 2
                        Exit Sub
                    End If
lineFile1242:

                    PrinterCurrentX = PrinterMarginLeft + 12.5 * Printerscalewidth
                    msg = "Stage I"
                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                   PrinterCurrentX, PrinterCurrentY)

                    For n = 1 To NoofSpans
                        If spanLengths(n, s) > 0 Then
                            If deflfail = True Then
                                If InStr(spanFail(n, s), "1") = 0 Then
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
                        PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                    PrinterCurrentX, PrinterCurrentY)
                    Next
                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 1240
                    CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then
                        arrowposition = s
                        posnarrowposn = 3
                        Exit Sub
                    End If
lineFile1243:

                    PrinterCurrentX = PrinterMarginLeft + 12.5 * Printerscalewidth
                    msg = "Stage II - 1kPa"
                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                   PrinterCurrentX, PrinterCurrentY)

                    For n = 1 To NoofSpans
                        If spanLengths(n, s) > 0 Then
                            If deflfail = True Then
                                If InStr(spanFail(n, s), "2a") = 0 Then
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
                        PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                    PrinterCurrentX, PrinterCurrentY)
                    Next

                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 1240
                    CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then
                        arrowposition = s
                        posnarrowposn = 4
                        Exit Sub
                    End If
lineFile1244:

                    PrinterCurrentX = PrinterMarginLeft + 12.5 * Printerscalewidth
                    msg = "Stage II - 3kPa heaped load"
                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                   PrinterCurrentX, PrinterCurrentY)

                    For n = 1 To NoofSpans
                        If spanLengths(n, s) > 0 Then
                            If deflfail = True Then
                                If InStr(spanFail(n, s), "2b") = 0 Then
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
                        PrintersSizeF = e.Graphics.MeasureString(msg, helvetica10)
                        PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                                    PrinterCurrentX, PrinterCurrentY)
                    Next
                End If

                ' Between positions, the caption for the next position is printed with the number
                ' s + 1; with maxno 2 the captions read "- 1" and then "- 2".
                If s < maxno Then

                    PrinterCurrentY += PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft

                    PrintLineFile = 1240
                    CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then
                        arrowposition = s
                        posnarrowposn = 5
                        Exit Sub
                    End If
lineFile1245:

                    msg = "Span lengths (mm) - " & s + 1
                    e.Graphics.DrawString(msg, helvetica10, Brushes.Black,
                               PrinterCurrentX, PrinterCurrentY)
                End If

            Next

            PrinterCurrentY += PrintersSizeF.Height * 2
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1250
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub


lineFile1250:

            Static helveticacenter14 As New Font("Times New Roman", 14, FontStyle.Bold)

            ' The verdict for each original span comes from DeflOK: Yes when no stored sub-span
            ' failed, NO otherwise.
            msg = "Design OK?"
            e.Graphics.DrawString(msg, helveticacenter14, Brushes.Black,
                           PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                If DeflOK(n) = True Then
                    msg = "Yes"
                Else
                    msg = "NO"
                End If
                PrintersSizeF = e.Graphics.MeasureString(msg, helveticacenter14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, helveticacenter14, Brushes.Black,
                   PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += PrintersSizeF.Height * 3
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 1260
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then Exit Sub
lineFile1260:

            ' The closing banner has 45 asterisks on each side of the end text and is centred at
            ' 50 width units from the left margin.
            msg = ""
            For n = 1 To 45
                msg += "*"
            Next
            msg += "  END OF FORMWORK RESULTS SUMMARY  "
            For n = 1 To 45
                msg += "*"
            Next
            PrintersSizeF = e.Graphics.MeasureString(msg, helveticaBold10)
            PrinterCurrentX = PrinterMarginLeft + 50 * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, helveticaBold10, Brushes.Black,
               PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += PrintersSizeF.Height * 3
            PrinterCurrentX = PrinterMarginLeft
            ' The page footer with the page number is drawn after the closing banner.
            PrintingFooterPageNoFile(sender, e)

        End If

    End Sub

End Module
