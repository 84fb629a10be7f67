' Redraws the span diagram for the current block, XCount, after props have been added. A new
' bitmap for PicSpans holds the heading, the beam line and the end and original supports. Per-span
' text boxes, previous-span labels and per-prop picture boxes are sized and placed over that
' bitmap. All positions are worked out on an 11400 by 3675 unit grid scaled to the picture box,
' and each support's x comes from adding scaled span lengths from the left margin. Any runtime
' error goes to a handler that shows it and saves the project, unless the error text reads as a
' cancel.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class ChangePropPos
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Expects XCount to name an existing block whose SpansInBlock entry is at least 1, because
    ''' TotalLength, the sum of its spans, is the divisor of the drawing scale. It also reads
    ''' OriginalSpanNo at index 0 for the first span and picprop at index SpansInBlock + 1, so both
    ''' arrays must have those slots. Nothing is returned: the result is the new PicSpans image plus
    ''' the layout and visibility of the span and prop controls, and the scale factors, TotalLength,
    ''' ScaleDrawLength and LeftFrame left in the form's fields.
    ''' </summary>
    Sub DrawProppedSet()
        ' When the optional prop is selected, this procedure shows the spans with the original props plus the optional prop selected
        On Error GoTo ErrHandler

        ' Create an image to draw on.
        Dim bm As New Bitmap(PicSpans.Width, PicSpans.Height)
        ' gr draws into bm, which becomes PicSpans.Image a few lines on, so everything drawn
        ' through gr after that appears in the picture box once it is repainted; the Me.Refresh
        ' calls below force that repaint.
        Dim gr As Graphics = Graphics.FromImage(bm)
        Dim p As Pen = New Pen(Brushes.Blue, 1)
        ' The rectangle stops one pixel short of the width and height, so its right and bottom
        ' edges still fall on pixels inside the bitmap.
        Dim rect As Rectangle = New Rectangle(0, 0, bm.Width - 1, bm.Height - 1)
        DrawGraphicArea(gr, rect)
        ' Each call builds a new bitmap, so the one shown before is disposed before it is
        ' replaced; otherwise every redraw would keep another image's GDI+ resources alive.
        If PicSpans.Image IsNot Nothing Then PicSpans.Image.Dispose()
        PicSpans.Image = bm

        ' These coordinates are Integer, so each scaled Single expression assigned to them is
        ' rounded to a whole pixel before DrawLine receives it.
        Dim lngx1, lngy1, lngx2, lngy2 As Integer
        ' Font for the heading only; it is disposed with the pen and main Graphics after the prop
        ' loop.
        Dim drawFont As New Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim textSize As New SizeF
        Dim msgX As Integer = 0
        Dim msgY As Integer = 0

        Dim psingle As Single
        ' lngyd holds the beam line's y in pixels; each support symbol is drawn at fixed offsets
        ' below it.
        Dim lngyd As Single

        ' TYPE 1 = LEFT HAND PRINTS, SINGLE PROPS
        ' TYPE 2 = LEFT HAND PRINTS, SINGLE FRAMES
        ' TYPE 3 = RHS PRINTS, PRIMARY & SECONDARY FRAMES
        ' TYPE 4 = CENTRE PRINTS, PRIMARY & SECONDARY FRAMES

        If PropType = 1 Then
            ' AddPropFrame is turned off once the block holds as many spans as this prop type
            ' allows: exactly 10 for type 1, 9 or more for type 2, 8 or more for type 3. Ten is
            ' also the number of span slots the visibility loop below handles. Type 4 and any
            ' other value leave the control as it was.
            If SpansInBlock(XCount) = 10 Then
                AddPropFrame.Enabled = False
            Else
                AddPropFrame.Enabled = True
            End If
        ElseIf PropType = 2 Then
            If SpansInBlock(XCount) >= 9 Then
                AddPropFrame.Enabled = False
            Else
                AddPropFrame.Enabled = True
            End If
        ElseIf PropType = 3 Then
            If SpansInBlock(XCount) >= 8 Then
                AddPropFrame.Enabled = False
            Else
                AddPropFrame.Enabled = True
            End If
        End If

        ' LeftFrame must start at 0 on every redraw, because the prop loop uses it to count
        ' through the members of a shared frame (0 and 1 for type 2, 0 to 2 for type 3), and only
        ' the member met at 0 draws the frame.
        AddingProp = 0 'This variable is used to identify colours
        LeftFrame = 0  'Left framing near LHS of block
        ' Scale factors from the 11400 by 3675 unit layout to pixels. For a 760-pixel-wide picture
        ' box, widthfac is 760 / 11400 ≈ 0.0667, so the 300-unit left margin used throughout
        ' becomes 20 pixels.
        widthfac = PicSpans.Width / 11400
        heightfac = PicSpans.Height / 3675
        ' Both row captions start at the same 300-unit margin as the first span label and the
        ' first text box.
        lblOldSpans.Left = 300 * widthfac
        lblNewSpans.Left = 300 * widthfac

        ' The previous button is hidden on block 1 and the next button on the last block; when
        ' there is only one block, both are hidden.
        If NoofBlocks = 1 Then
            ' Don't show next/previous block if only one block
            PrevBlock.Visible = False
            NextBlock.Visible = False
        Else
            ' If this is the first block, don't show previous block
            If XCount = 1 Then
                PrevBlock.Visible = False
            Else
                PrevBlock.Visible = True
            End If
            ' If this is the last block, don't show next block
            If XCount = NoofBlocks Then
                NextBlock.Visible = False
            Else
                NextBlock.Visible = True
            End If
        End If


        ' Set visibility of span pictureboxes to avoid error if number of extra props is reduced
        For n As Short = 1 To 10 Step 1
            ' Slots beyond the current count are hidden, so controls left over from a redraw with
            ' more spans or props do not stay on screen. New-span text boxes and prop picture
            ' boxes follow SpansInBlock, and previous-span labels follow PrevNoofSpans.
            If n > SpansInBlock(XCount) Then
                txtBlockSpan(n).Visible = False
            Else
                txtBlockSpan(n).Visible = True
            End If
            If n > PrevNoofSpans(XCount) Then
                lblBlockSpan(n).Visible = False
            Else
                lblBlockSpan(n).Visible = True
            End If
            If n > SpansInBlock(XCount) Then
                picprop(n).Visible = False
            Else
                picprop(n).Visible = True
            End If
            ' The two end positions, 1 and SpansInBlock + 1, never use a picture box, because the
            ' loop further down draws the end supports straight onto the main bitmap. Being inside
            ' the loop, these two assignments are repeated on every pass.
            picprop(SpansInBlock(XCount) + 1).Visible = False
            picprop(1).Visible = False
        Next n

        TotalLength = 0
        ' Refresh repaints the form and its children at once, so the visibility changes above are
        ' shown before the layout is recomputed.
        Me.Refresh()
        ' TotalLength is the sum of the block's new span lengths in the units BlockSpan holds.
        For n As Short = 1 To SpansInBlock(XCount)
            TotalLength = TotalLength + BlockSpan(XCount, n)
        Next

        ' Pixels per unit of span length, after leaving a 300-unit margin on each side. Example: a
        ' 760-pixel client width with widthfac 0.0667 leaves 760 − 40 = 720 pixels. A block
        ' totalling 6000 then gives 0.12, so a 2400 span is drawn 288 pixels wide.
        ' ScaleDrawLengthHidden keeps the same value in a second field.
        ScaleDrawLength = (PicSpans.ClientRectangle.Width - (600 * widthfac)) / TotalLength
        ScaleDrawLengthHidden = ScaleDrawLength

        ' dupspan is a span's position, counted from 1, within its run of spans that share one
        ' OriginalSpanNo. It decides which text boxes of a repeated frame span stay visible.
        Dim dupspan As Integer
        Dim PropBM() As Bitmap
        Dim PropGr() As Graphics
        Dim PropPen() As Pen
        Dim recprop() As Rectangle
        dupspan = 0

        ' Draw new spans
        For n As Short = 1 To SpansInBlock(XCount)
            ' Incremented first, then reset to 1 whenever the original span number rises. Example:
            ' OriginalSpanNo 1, 1, 2, 2, 2 gives dupspan 1, 2, 1, 2, 3. At n = 1 the test reads
            ' index 0, but dupspan ends at 1 either way.
            dupspan = dupspan + 1
            ' For the coloured pen section
            If OriginalSpanNo(XCount, n) > OriginalSpanNo(XCount, n - 1) Then
                dupspan = 1
            End If


            ' Each text box is as wide as its scaled span. Only the first box gets an absolute
            ' Left at the margin; each later box is placed at the right edge of the one before. So
            ' the width of box n must be set before box n + 1 is positioned.
            txtBlockSpan(n).Width = BlockSpan(XCount, n) * ScaleDrawLength
            If n = 1 Then
                txtBlockSpan(n).Left = 300 * widthfac
            End If
            If n < SpansInBlock(XCount) Then
                txtBlockSpan(n + 1).Left = txtBlockSpan(n).Left + txtBlockSpan(n).Width
            End If
            ' Shows the length rounded to one decimal: 1234.56 becomes Int(12345.6 + 0.5) / 10 =
            ' 12346 / 10 = 1234.6.
            txtBlockSpan(n).Text = Int((BlockSpan(XCount, n) * 10) + 0.5) / 10

            ' This next section is used to colour in the adjacent props - the pair together.
            If n > 1 And n < SpansInBlock(XCount) Then     ' But not for the first span
                ' Only interior spans reach here, so n − 1 and n + 1 are valid indexes. For type
                ' 2, a span whose neighbours on both sides come from the same original span may
                ' have its text box hidden.
                If PropType = 2 And OriginalSpanNo(XCount, n - 1) = OriginalSpanNo(XCount, n) And OriginalSpanNo(XCount, n + 1) = OriginalSpanNo(XCount, n) Then
                    ' If this span and the both previous and next spans have the same original span no, then they are both fom the same prin
                    ' and are adjacent and to be coloured in as the prop position
                    ' This section is for centre prints in frames

                    If PropFrameWidth = 1 Then
                        ' A is the frame span length for the chosen PropFrameWidth: 1 gives 1200,
                        ' 2 gives 1500, 3 gives 1800 and 4 gives 2400. For any other width A keeps
                        ' whatever value it last held, since A is not local to this routine.
                        A = 1200
                    End If
                    If PropFrameWidth = 2 Then
                        A = 1500
                    End If
                    If PropFrameWidth = 3 Then
                        A = 1800
                    End If
                    If PropFrameWidth = 4 Then
                        A = 2400
                    End If

                    ' Only a span exactly equal to A counts, and its text box is hidden when
                    ' dupspan is even. Example: with PropFrameWidth 2 and interior 1500 spans
                    ' passing the neighbour test, dupspan 2 and 4 are hidden while 1 and 3 keep
                    ' their labels, giving one visible label per pair.
                    If BlockSpan(XCount, n) = A Then
                        If dupspan / 2 = Int(dupspan / 2) Then
                            ' For even numbers only this is the second span of the pair, so don't draw this pair of props on this span.
                            txtBlockSpan(n).Visible = False
                        End If
                    End If
                ElseIf PropType = 3 Then
                    ' The type 3 test also reads n + 2, so it stops two spans before the end of
                    ' the block.
                    If n > 1 And n < SpansInBlock(XCount) - 1 Then     ' But not for the first or last span
                        ' If this span, the previous two and the next two spans all have the same original span no, then they are all fom the same prin
                        ' and are adjacent and to be coloured in as the prop position
                        ' This section is for RHS prints in frames

                        If OriginalSpanNo(XCount, n - 1) = OriginalSpanNo(XCount, n) And OriginalSpanNo(XCount, n + 1) = OriginalSpanNo(XCount, n) And OriginalSpanNo(XCount, n + 2) = OriginalSpanNo(XCount, n) Then
                            ' If this span and the both previous and next spans have the same original span no, then they are both fom the same prin
                            ' and are adjacent and to be coloured in as the prop position

                            If PropFrameWidth = 7 Then
                                ' PropFrameWidth 7 gives 1200 and 8 gives 1500; other widths leave
                                ' A unchanged.
                                A = 1200 ' RHS
                            ElseIf PropFrameWidth = 8 Then
                                A = 1500
                            End If
                        End If
                    End If
                    ' This comparison sits outside the run test above, so it uses A as it stands,
                    ' whether or not that test set it on this pass.
                    If BlockSpan(XCount, n) = A Then
                        ' Hides the text box for every dupspan that is not the first of a group of
                        ' three: 1, 4 and 7 stay visible, while 2, 3, 5, 6, 8 and 9 are hidden.
                        ' Example: six interior 1200 spans with PropFrameWidth 7 keep labels on
                        ' dupspan 1 and 4 only. A dupspan of 10 or more stays visible.
                        If dupspan = 2 Or dupspan = 3 Or dupspan = 5 Or dupspan = 6 Or dupspan = 8 Or dupspan = 9 Then
                            ' For 2nd and 3rd spans in a group of 3 only
                            ' For 5th and 6th spans in a group of 6 only
                            ' For 8th and 9th spans in a group of 9 only
                            ' this is the second or third span of the pair, so don't draw this pair of props on this span.
                            txtBlockSpan(n).Visible = False
                        End If
                    End If
                End If
            End If
        Next n

        ' Draw previous spans
        For n As Short = 1 To PrevNoofSpans(XCount)
            ' Previous spans use the same ScaleDrawLength as the new ones, so both rows are drawn
            ' against the new TotalLength. Left is chained from label to label in the same way as
            ' the text boxes.
            lblBlockSpan(n).Width = (PrevBlockSpan(XCount, n) * ScaleDrawLength)
            If n = 1 Then
                lblBlockSpan(n).Left = 300 * widthfac
            End If
            If n < PrevNoofSpans(XCount) Then
                lblBlockSpan(n + 1).Left = lblBlockSpan(n).Left + lblBlockSpan(n).Width
            End If
            ' Rounded to one decimal in the same way as the new-span text.
            lblBlockSpan(n).Text = Int((PrevBlockSpan(XCount, n) * 10) + 0.5) / 10
        Next n
        Me.Refresh()

        ' The pen turns black for the beam line below. The heading is placed 300 units in and 50
        ' units down, and its text is brushed red through DrawStringMethod.
        p.Color = Color.Black
        msgX = 300 * widthfac
        msgY = 50 * heightfac
        ' msg is a field of the form, not a local. The heading gains the block number only when
        ' there is more than one block, for example "for Block of spans 2 of 3".
        msg = "Span configuration with props added"
        If NoofBlocks > 1 Then
            msg = msg & " for Block of spans " & XCount & " of " & NoofBlocks
        End If
        DrawStringMethod(gr, msg, drawFont, Brushes.Red, msgX, msgY)

        ' The beam line is drawn 700 units down, 3 pixels wide; each support branch below sets its
        ' own pen width.
        lngyd = 700 * heightfac
        p.Width = 3
        lngx1 = 300 * widthfac
        lngy1 = lngyd
        ' The line ends at the left margin plus the whole scaled length, which is the client width
        ' less the right-hand 300-unit margin.
        lngx2 = (300 * widthfac) + (TotalLength * ScaleDrawLength)
        lngy2 = lngyd
        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)

        ' psingle is the x of the current support, starting at the left margin. It is advanced by
        ' each scaled span at the bottom of the loop, so support n sits at the margin plus the sum
        ' of spans 1 to n − 1.
        psingle = 300 * widthfac
        ' Sized so that index n reaches SpansInBlock + 1, one slot per support position. Index 0,
        ' and any position that draws no frame bitmap, stays Nothing, which the disposal loop at
        ' the end checks for.
        ReDim PropBM(SpansInBlock(XCount) + 1)
        ReDim PropGr(SpansInBlock(XCount) + 1)
        ReDim PropPen(SpansInBlock(XCount) + 1)
        ReDim recprop(SpansInBlock(XCount) + 1)
        ' Draw props
        For n = 1 To SpansInBlock(XCount) + 1

            ' Positions whose BlockSupportWidth is 0 or less draw nothing, but psingle still
            ' advances past them.
            If BlockSupportWidth(XCount, n) > 0 Then
                p.Color = Color.Red
                ' The left end support is the first position, and its symbol comes from the
                ' support of the first original span. With a support width and a left bearing of
                ' 12.5 or more, it is a post 500 units down with two 100-unit diagonals forming a
                ' peak at the beam. With a smaller bearing, it is a stem from 60 to 250 units
                ' under a 200 by 40 unit box that starts 60 units below the beam.
                If n = 1 Then
                    If SupportWidth(OriginalSpanNo(XCount, n)) > 0 Then
                        If BearingLHS(OriginalSpanNo(XCount, n)) >= 12.5 Then
                            'large bearing == link
                            p.Width = 1
                            lngx1 = psingle
                            lngy1 = lngyd
                            lngx2 = psingle
                            lngy2 = lngyd + (500 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'Draw diagonal line \
                            lngx1 = psingle
                            lngy1 = lngyd
                            lngx2 = psingle - (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'Draw diagonal line /
                            lngx1 = psingle
                            lngy1 = lngyd
                            lngx2 = psingle + (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        Else
                            'low bearing == horzontal bar
                            p.Width = 1
                            lngx1 = psingle
                            lngy1 = lngyd + (60 * heightfac)
                            lngx2 = psingle
                            lngy2 = lngyd + (250 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            ' Four lines trace the box outline (top edge, right side, bottom edge,
                            ' left side), each starting where the previous one ended.
                            p.Width = 2 'start of vertical line
                            lngx1 = psingle - (100 * widthfac)
                            lngy1 = lngyd + (60 * heightfac)
                            lngx2 = psingle + (100 * widthfac)
                            lngy2 = lngyd + (60 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'End of vertical line
                            lngx1 = psingle + (100 * widthfac)
                            lngy1 = lngyd + (60 * heightfac)
                            lngx2 = psingle + (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'End of horizontal line
                            lngx1 = psingle + (100 * widthfac)
                            lngy1 = lngyd + (100 * heightfac)
                            lngx2 = psingle - (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'End of horizontal line
                            lngx1 = psingle - (100 * widthfac)
                            lngy1 = lngyd + (100 * heightfac)
                            lngx2 = psingle - (100 * widthfac)
                            lngy2 = lngyd + (60 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'Start of vertical line
                        End If
                        ' The end support is drawn on the main bitmap, so its picture box is
                        ' hidden.
                        picprop(n).Visible = False
                    Else
                        ' With no support width, the same box and stem are drawn, box first at
                        ' width 2 and stem after at width 1, and the first span's text box is
                        ' hidden.
                        p.Width = 2 'start of vertical line
                        lngx1 = psingle - (100 * widthfac)
                        lngy1 = lngyd + (60 * heightfac)
                        lngx2 = psingle + (100 * widthfac)
                        lngy2 = lngyd + (60 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'End of vertical line
                        lngx1 = psingle + (100 * widthfac)
                        lngy1 = lngyd + (60 * heightfac)
                        lngx2 = psingle + (100 * widthfac)
                        lngy2 = lngyd + (100 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'End of horizontal line
                        lngx1 = psingle + (100 * widthfac)
                        lngy1 = lngyd + (100 * heightfac)
                        lngx2 = psingle - (100 * widthfac)
                        lngy2 = lngyd + (100 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'End of horizontal line
                        lngx1 = psingle - (100 * widthfac)
                        lngy1 = lngyd + (100 * heightfac)
                        lngx2 = psingle - (100 * widthfac)
                        lngy2 = lngyd + (60 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'Start of vertical line
                        p.Width = 1
                        lngx1 = psingle
                        lngy1 = lngyd + (60 * heightfac)
                        lngx2 = psingle
                        lngy2 = lngyd + (250 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        txtBlockSpan(n).Visible = False
                    End If
                ElseIf n = SpansInBlock(XCount) + 1 Then
                    ' At the right end, the support looked up is the one after the last span's
                    ' original span number. The bearing comes from BearingRHS of that last
                    ' original span, and the symbols follow the same rules as at the left end.
                    If SupportWidth(OriginalSpanNo(XCount, n - 1) + 1) > 0 Then
                        If BearingRHS(OriginalSpanNo(XCount, n - 1)) >= 12.5 Then
                            'large bearing == link
                            p.Width = 1
                            lngx1 = psingle
                            lngy1 = lngyd
                            lngx2 = psingle
                            lngy2 = lngyd + (500 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'Draw diagonal line \
                            lngx1 = psingle
                            lngy1 = lngyd
                            lngx2 = psingle - (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            ' This repaints partway through the symbol; the finished image is
                            ' shown by the refresh after the loop.
                            Me.Refresh()
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'Draw diagonal line /
                            lngx1 = psingle
                            lngy1 = lngyd
                            lngx2 = psingle + (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        Else
                            'low bearing == horzontal bar
                            p.Width = 1
                            lngx1 = psingle
                            lngy1 = lngyd + (60 * heightfac)
                            lngx2 = psingle
                            lngy2 = lngyd + (250 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            p.Width = 2 'start of vertical line
                            lngx1 = psingle - (100 * widthfac)
                            lngy1 = lngyd + (60 * heightfac)
                            lngx2 = psingle + (100 * widthfac)
                            lngy2 = lngyd + (60 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'End of vertical line
                            lngx1 = psingle + (100 * widthfac)
                            lngy1 = lngyd + (60 * heightfac)
                            lngx2 = psingle + (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'End of horizontal line
                            lngx1 = psingle + (100 * widthfac)
                            lngy1 = lngyd + (100 * heightfac)
                            lngx2 = psingle - (100 * widthfac)
                            lngy2 = lngyd + (100 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'End of horizontal line
                            lngx1 = psingle - (100 * widthfac)
                            lngy1 = lngyd + (100 * heightfac)
                            lngx2 = psingle - (100 * widthfac)
                            lngy2 = lngyd + (60 * heightfac)
                            DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                            'Start of vertical line
                        End If
                        picprop(n).Visible = False
                    Else
                        p.Width = 2 'start of vertical line
                        lngx1 = psingle - (100 * widthfac)
                        lngy1 = lngyd + (60 * heightfac)
                        lngx2 = psingle + (100 * widthfac)
                        lngy2 = lngyd + (60 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'End of vertical line
                        lngx1 = psingle + (100 * widthfac)
                        lngy1 = lngyd + (60 * heightfac)
                        lngx2 = psingle + (100 * widthfac)
                        lngy2 = lngyd + (100 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'End of horizontal line
                        lngx1 = psingle + (100 * widthfac)
                        lngy1 = lngyd + (100 * heightfac)
                        lngx2 = psingle - (100 * widthfac)
                        lngy2 = lngyd + (100 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'End of horizontal line
                        lngx1 = psingle - (100 * widthfac)
                        lngy1 = lngyd + (100 * heightfac)
                        lngx2 = psingle - (100 * widthfac)
                        lngy2 = lngyd + (60 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'Start of vertical line
                        p.Width = 1
                        lngx1 = psingle
                        lngy1 = lngyd + (60 * heightfac)
                        lngx2 = psingle
                        lngy2 = lngyd + (250 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        ' Here n is one past the last span, so the text box hidden for a right end
                        ' with no support width is the last span's.
                        txtBlockSpan(SpansInBlock(XCount)).Visible = False
                    End If
                Else
                    ' An interior position where the original span number rises is a boundary
                    ' between original spans, drawn as the peaked post. Positions inside one
                    ' original span are added props, drawn below according to PropType.
                    If OriginalSpanNo(XCount, n - 1) < OriginalSpanNo(XCount, n) Then
                        p.Width = 1
                        lngx1 = psingle
                        lngy1 = lngyd
                        lngx2 = psingle
                        lngy2 = lngyd + (500 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'Draw diagonal line \
                        lngx1 = psingle
                        lngy1 = lngyd
                        lngx2 = psingle - (100 * widthfac)
                        lngy2 = lngyd + (100 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        'Draw diagonal line /
                        lngx1 = psingle
                        lngy1 = lngyd
                        lngx2 = psingle + (100 * widthfac)
                        lngy2 = lngyd + (100 * heightfac)
                        DrawLine(gr, p, lngx1, lngy1, lngx2, lngy2)
                        picprop(n).Visible = False
                    Else
                        ' PropType 4, and any other value, matches none of these branches, so its
                        ' interior props draw nothing here and their picture boxes keep the
                        ' visibility set earlier. Type 1 gives each prop its own picture box,
                        ' shifted 100 units left so the prop's centre line falls on psingle, 40
                        ' units below the beam.
                        If PropType = 1 Then
                            'PICTURE BOX
                            picprop(n).Left = psingle - (100 * widthfac)
                            picprop(n).Top = lngyd + (40 * heightfac)
                            picprop(n).Width = 210 * widthfac
                            picprop(n).Height = 250 * heightfac

                            Dim beight As Integer
                            Dim bewidth As Integer

                            beight = 250 * heightfac
                            bewidth = 200 * widthfac

                            ' Each prop bitmap becomes its picture box's image and is disposed
                            ' only when a later redraw replaces it. The Graphics and pen kept in
                            ' the arrays are disposed after the loop.
                            PropBM(n) = New Bitmap(bewidth, beight)
                            PropGr(n) = Graphics.FromImage(PropBM(n))
                            PropPen(n) = New Pen(Brushes.Blue, 1)
                            recprop(n) = New Rectangle(0, 0, PropBM(n).Width - 1, PropBM(n).Height - 1)
                            DrawGraphicArea(PropGr(n), recprop(n))

                            ' Set the PictureBox to display the image.
                            If picprop(n).Image IsNot Nothing Then picprop(n).Image.Dispose()
                            picprop(n).Image = PropBM(n)

                            ' A red 200 by 30 unit head plate along the top, then a single centre
                            ' post 200 units down at width 1.
                            PropPen(n).Width = 2
                            PropPen(n).Color = Color.Red
                            lngx1 = 0
                            lngy1 = 0
                            lngx2 = 200 * widthfac
                            lngy2 = 0
                            DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                            lngx1 = 200 * widthfac
                            lngy1 = 0
                            lngx2 = 200 * widthfac
                            lngy2 = 30 * heightfac
                            DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                            lngx1 = 200 * widthfac
                            lngy1 = 30 * heightfac
                            lngx2 = 0
                            lngy2 = 30 * heightfac
                            DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                            lngx1 = 0
                            lngy1 = 30 * heightfac
                            lngx2 = 0
                            lngy2 = 0
                            DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                            PropPen(n).Width = 1
                            lngx1 = 100 * widthfac
                            lngy1 = 0
                            lngx2 = 100 * widthfac
                            lngy2 = 200 * heightfac
                            DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                        ElseIf PropType = 2 Then ' For Each 2 props
                            ' Type 2 frames join two consecutive props. LeftFrame alternates 0, 1,
                            ' 0, 1, and only the prop met at 0 draws, in a box wide enough to
                            ' reach the next prop. LeftFrame is not reset at original supports, so
                            ' the pairing carries on across them.
                            If LeftFrame = 0 Then
                                ' NOTE ONE FRAME IS COMMON to 2 set of props
                                'PICTURE BOX
                                picprop(n).Left = psingle - (100 * widthfac)
                                picprop(n).Top = lngyd + (40 * heightfac)
                                ' Width is span n scaled, plus 300 units, less 7 units. Example: a
                                ' 1500 span at scale 0.12 with widthfac 0.0667 gives 180 + 20 −
                                ' 0.47 ≈ 199.5, stored as 200 pixels.
                                picprop(n).Width = BlockSpan(XCount, n) * ScaleDrawLength + (300 * widthfac) - (7 * widthfac)
                                Dim beight As Integer
                                Dim bewidth As Integer

                                bewidth = BlockSpan(XCount, n) * ScaleDrawLength + (300 * widthfac) - (7 * widthfac)
                                beight = 250 * heightfac

                                PropBM(n) = New Bitmap(bewidth, beight)
                                PropGr(n) = Graphics.FromImage(PropBM(n))
                                PropPen(n) = New Pen(Brushes.Blue, 1)
                                recprop(n) = New Rectangle(0, 0, PropBM(n).Width - (1 * widthfac), PropBM(n).Height - (1 * heightfac))
                                DrawGraphicArea(PropGr(n), recprop(n))

                                ' Set the PictureBox to display the image.
                                If picprop(n).Image IsNot Nothing Then picprop(n).Image.Dispose()
                                picprop(n).Image = PropBM(n)

                                PropPen(n).Color = Color.Red

                                PropPen(n).Width = 2
                                ' First head plate, over the left prop at x 0.
                                lngx1 = 0
                                lngy1 = 0
                                lngx2 = 200 * widthfac
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 200 * widthfac
                                lngy1 = 0
                                lngx2 = 200 * widthfac
                                lngy2 = 30 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 200 * widthfac
                                lngy1 = 30 * heightfac
                                lngx2 = 0
                                lngy2 = 30 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 0
                                lngy1 = 30 * heightfac
                                lngx2 = 0
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                                ' Second head plate, shifted right by the scaled span so it sits
                                ' over the next prop.
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy1 = 0
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy1 = 0
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy2 = (30 * heightfac)
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy1 = (30 * heightfac)
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy2 = (30 * heightfac)
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy1 = (30 * heightfac)
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                                ' Legs are drawn at 100 units and at the scaled span plus 100
                                ' units, joined by a tie 140 units down. From each leg at the tie,
                                ' a brace slopes inward to 300 units.
                                PropPen(n).Width = 1
                                lngx1 = 100 * widthfac
                                lngy1 = 0
                                lngx2 = 100 * widthfac
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 100 * widthfac
                                lngy1 = 140 * heightfac
                                lngx2 = 200 * widthfac
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 100 * widthfac
                                lngy1 = 140 * heightfac
                                lngx2 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy2 = 140 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 0
                                lngx2 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 140 * heightfac
                                lngx2 = (BlockSpan(XCount, n) * ScaleDrawLength)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                            End If
                            ' On the second prop of a pair the first has already drawn the shared
                            ' frame, so this picture box is hidden.
                            If LeftFrame = 1 Then
                                ' Don't draw frame as have already drawn this one
                                picprop(n).Visible = False
                            End If
                            If LeftFrame = 0 Then
                                LeftFrame = 1
                            Else
                                LeftFrame = 0
                            End If

                        ElseIf PropType = 3 Then ' For Each 3 props
                            ' Type 3 frames join three consecutive props. LeftFrame cycles 0, 1,
                            ' 2, and only the prop met at 0 draws, sized to cover spans n and n +
                            ' 1; the other two picture boxes are hidden. As with type 2, the cycle
                            ' is not reset at original supports.
                            If LeftFrame = 0 Then
                                ' NOTE ONE FRAME IS COMMON to 2 set of props
                                'PICTURE BOX
                                picprop(n).Left = psingle - (100 * widthfac)
                                picprop(n).Top = lngyd + (40 * heightfac)
                                ' Example: two 1200 spans at scale 0.12 and widthfac 0.0667 give
                                ' 288 + 20 − 0.47 ≈ 307.5, stored as 308 pixels.
                                picprop(n).Width = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (300 * widthfac) - (7 * widthfac)
                                Dim beight As Integer
                                Dim bewidth As Integer

                                bewidth = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (300 * widthfac) - (7 * widthfac)
                                beight = 250 * heightfac

                                PropBM(n) = New Bitmap(bewidth, beight)
                                PropGr(n) = Graphics.FromImage(PropBM(n))
                                PropPen(n) = New Pen(Brushes.Blue, 1)
                                recprop(n) = New Rectangle(0, 0, PropBM(n).Width - (1 * widthfac), PropBM(n).Height - (1 * heightfac))
                                DrawGraphicArea(PropGr(n), recprop(n))

                                ' Set the PictureBox to display the image.
                                If picprop(n).Image IsNot Nothing Then picprop(n).Image.Dispose()
                                picprop(n).Image = PropBM(n)

                                PropPen(n).Color = Color.Red

                                PropPen(n).Width = 2
                                lngx1 = 0
                                lngy1 = 0
                                lngx2 = 200 * widthfac
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 200 * widthfac
                                lngy1 = 0
                                lngx2 = 200 * widthfac
                                lngy2 = 30 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 200 * widthfac
                                lngy1 = 30 * heightfac
                                lngx2 = 0
                                lngy2 = 30 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 0
                                lngy1 = 30 * heightfac
                                lngx2 = 0
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                                ' Head plates go at x 0, at span n scaled, and at spans n and n +
                                ' 1 scaled, one over each of the three props.
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy1 = 0
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy1 = 0
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy2 = (30 * heightfac)
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (200 * widthfac)
                                lngy1 = (30 * heightfac)
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy2 = (30 * heightfac)
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy1 = (30 * heightfac)
                                lngx2 = BlockSpan(XCount, n) * ScaleDrawLength + (0)
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                                lngx1 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (0)
                                lngy1 = 0
                                lngx2 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (200 * widthfac)
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (200 * widthfac)
                                lngy1 = 0
                                lngx2 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (200 * widthfac)
                                lngy2 = (30 * heightfac)
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (200 * widthfac)
                                lngy1 = (30 * heightfac)
                                lngx2 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (0)
                                lngy2 = (30 * heightfac)
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (0)
                                lngy1 = (30 * heightfac)
                                lngx2 = (BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength + (0)
                                lngy2 = 0
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                                ' Three legs are joined by a tie 140 units down that spans all
                                ' three. Braces slope inward from the two outer legs and both ways
                                ' from the middle leg.
                                PropPen(n).Width = 1
                                lngx1 = 100 * widthfac
                                lngy1 = 0
                                lngx2 = 100 * widthfac
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 100 * widthfac
                                lngy1 = 140 * heightfac
                                lngx2 = 200 * widthfac
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = 100 * widthfac
                                lngy1 = 140 * heightfac
                                lngx2 = ((BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength) + (100 * widthfac)
                                lngy2 = 140 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                ' The middle leg sits at span n scaled plus 100 units, over the
                                ' second prop.
                                lngx1 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 0
                                lngx2 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 140 * heightfac
                                lngx2 = (BlockSpan(XCount, n) * ScaleDrawLength)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = (BlockSpan(XCount, n) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 140 * heightfac
                                lngx2 = (BlockSpan(XCount, n) * ScaleDrawLength) + (200 * widthfac)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = ((BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 0
                                lngx2 = ((BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength) + (100 * widthfac)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)
                                lngx1 = ((BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength) + (100 * widthfac)
                                lngy1 = 140 * heightfac
                                lngx2 = ((BlockSpan(XCount, n) + BlockSpan(XCount, n + 1)) * ScaleDrawLength)
                                lngy2 = 300 * heightfac
                                DrawLine(PropGr(n), PropPen(n), lngx1, lngy1, lngx2, lngy2)

                            End If
                            ' Members 1 and 2 of the group share the frame drawn at 0, so their
                            ' picture boxes are hidden.
                            If LeftFrame = 2 Or LeftFrame = 1 Then
                                ' Don't draw frame as have already drawn this one
                                picprop(n).Visible = False
                            End If
                            If LeftFrame = 0 Then
                                LeftFrame = 1
                            ElseIf LeftFrame = 1 Then
                                LeftFrame = 2
                            Else
                                LeftFrame = 0
                            End If
                        End If
                    End If
                End If
            End If
            ' this sets the position of the next prop on TOP of the WL
            If n <= SpansInBlock(XCount) Then
                ' Only spans 1 to SpansInBlock exist, so the pass for the right end support does
                ' not advance psingle.
                psingle = psingle + (BlockSpan(XCount, n) * ScaleDrawLength)
            End If

        Next
        ' The final repaint shows the finished bitmap, and then the drawing objects are released.
        ' The prop bitmaps are not disposed here, because they are the picture boxes' images.
        Me.Refresh()
        gr.Dispose()
        p.Dispose()
        drawFont.Dispose()
        ' Index 0 and positions that drew no frame hold Nothing, so each entry is checked before
        ' disposal.
        For k As Integer = 0 To UBound(PropGr)
            If PropGr(k) IsNot Nothing Then PropGr(k).Dispose()
            If PropPen(k) IsNot Nothing Then PropPen(k).Dispose()
        Next

        Exit Sub

ErrHandler:
        ' An error whose text is "Cancel was selected." ends the routine quietly. Any other error
        ' is shown, then an advice message follows, and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' The save runs only after both modal message boxes have been closed.
            SaveProject()
        End If

    End Sub

#End Region

End Class
