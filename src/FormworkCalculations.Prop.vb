' Inserts a prop, a three-prop frame or a five-prop frame into span n of block XCount. It works on
' module-level arrays that hold each block's spans by position, with supports running one index
' further than spans, so support i sits at the left of span i and support i + 1 at its right. A
' prop at an unsupported outer end only fills that support. Otherwise the later spans and supports
' are shifted right, the new spans and supports are written in, and every piece sharing the same
' OriginalSpanNo is resized so the pieces still add up to that span's FmwkEffSpan. SpansInBlock is
' read but never changed here, so loops run to SpansInBlock plus the number of added spans, and
' AddSpan, ChangedSpans and ProppedThisTime carry the change out, while TooManySpans is set to 1
' when the insertion is refused.
Partial Module FormworkCalculations

    Public Sub Prop()

        ' Counts the pieces of the propped original span in left-to-right order during uneven
        ' spacing, so the first and last piece can be told apart from the inner ones.
        Dim j As Short
        ' Any runtime error in the body is routed to ErrorHandler at the end of the method.
        On Error GoTo ErrorHandler

        ' A prop at the left end of the block, where span 1 has no support yet (width 0), just
        ' becomes that support. No span is added, and NoofEdgeProps is counted so the span
        ' formulas below leave it out of the number of props that split the span.
        If n = 1 And BlockSupportWidth(XCount, n) = 0 Then
            'End Span Prop
            BlockSupportWidth(XCount, n) = PropWidth
            BlockBearing(XCount, n) = PropWidth
            ' Counters are kept per original span rather than per block position, because
            ' splitting changes positions but OriginalSpanNo stays with every piece.
            ProppedThisTime(OriginalSpanNo(XCount, n)) = 1
            NoofProps(OriginalSpanNo(XCount, n)) = NoofProps(OriginalSpanNo(XCount, n)) + 1
            NoofEdgeProps(OriginalSpanNo(XCount, n)) = NoofEdgeProps(OriginalSpanNo(XCount, n)) + 1

        ElseIf n = SpansInBlock(XCount) And BlockSupportWidth(XCount, (n + 1)) = 0 Then
            'End Span Prop
            BlockSupportWidth(XCount, (n + 1)) = PropWidth
            ' This is the right-end case: the last span's right support is at index n + 1, since
            ' supports run one index past spans.
            BlockBearing(XCount, (n + 1)) = PropWidth
            ProppedThisTime(OriginalSpanNo(XCount, n)) = 1
            NoofProps(OriginalSpanNo(XCount, n)) = NoofProps(OriginalSpanNo(XCount, n)) + 1
            NoofEdgeProps(OriginalSpanNo(XCount, n)) = NoofEdgeProps(OriginalSpanNo(XCount, n)) + 1

        ElseIf SpansInBlock(XCount) = 10 Or (PropType = 2 And SpansInBlock(XCount) > 8) Or (PropType = 3 And SpansInBlock(XCount) > 7) Then
            ' These limits keep the block at 10 spans or fewer once the new spans are in. A single
            ' prop adds one span, a three-prop frame two and a five-prop frame three, so 8 spans
            ' plus a five-prop frame would give 11 and is refused, and any type is refused at 10.
            ' The message is shown only when Brochure is 0.
            If Brochure = 0 Then
                msg = MsgBox("Error - number of spans after propping exceeds 10. Please check span lengths and terminate decking if possible.", vbOKOnly, "JalroLia® Slab Designer™")
            End If

            ' Flags the refusal; no array has been changed on this path.
            TooManySpans = 1
            Exit Sub

        Else
            ' AddSpan accumulates how many spans this call adds: one per prop, raised to two for a
            ' three-prop frame and to three for a five-prop frame.
            AddSpan = AddSpan + 1
            ChangedSpans = 1
            ' ProppedThisTime is marked for the original span on every accepted insertion, as it
            ' is for end props above.
            ProppedThisTime(OriginalSpanNo(XCount, n)) = 1

            If PropType = 2 Then
                AddSpan = AddSpan + 1
            End If

            If PropType = 3 Then
                AddSpan = AddSpan + 2
            End If


            ' The shift loops run from the last span down to n + 1 so each value is copied before
            ' its slot is overwritten. Spans move right by the number of spans added, and each
            ' span's right support (Num + 1) moves with it. When n is the last span the loop does
            ' not run at all, which is why the code further down copies support n + 1 out
            ' explicitly.
            If PropType = 1 Then 'Single Prop


                For Num = SpansInBlock(XCount) To (n + 1) Step -1
                    BlockSpan(XCount, (Num + 1)) = BlockSpan(XCount, Num)
                    ' Supports move in pairs, Num + 1 first and then Num. On the final pass (Num =
                    ' n + 1) the old right support of span n therefore ends at n + 2.
                    BlockSupportWidth(XCount, Num + 2) = BlockSupportWidth(XCount, (Num + 1))
                    BlockSupportWidth(XCount, (Num + 1)) = BlockSupportWidth(XCount, Num)
                    BlockBearing(XCount, Num + 2) = BlockBearing(XCount, (Num + 1))
                    BlockBearing(XCount, (Num + 1)) = BlockBearing(XCount, Num)
                    BlockSupIntEndCont(XCount, Num + 2) = BlockSupIntEndCont(XCount, Num + 1)
                    BlockSupIntEndCont(XCount, (Num + 1)) = BlockSupIntEndCont(XCount, Num)
                    BlockSlabDepth(XCount, (Num + 1)) = BlockSlabDepth(XCount, Num)
                    OriginalSpanNo(XCount, (Num + 1)) = OriginalSpanNo(XCount, Num)
                Next

            ElseIf PropType = 2 Then ' 3 Prop Frame

                ' This shifts by two positions, leaving span slots n + 1 and n + 2 free for the
                ' frame bay and the far gap.
                For Num = SpansInBlock(XCount) To (n + 1) Step -1
                    BlockSpan(XCount, (Num + 2)) = BlockSpan(XCount, Num)
                    BlockSupportWidth(XCount, Num + 3) = BlockSupportWidth(XCount, (Num + 1))
                    BlockSupportWidth(XCount, (Num + 2)) = BlockSupportWidth(XCount, Num)
                    BlockBearing(XCount, Num + 3) = BlockBearing(XCount, (Num + 1))
                    BlockBearing(XCount, (Num + 2)) = BlockBearing(XCount, Num)
                    BlockSupIntEndCont(XCount, Num + 3) = BlockSupIntEndCont(XCount, Num + 1)
                    BlockSupIntEndCont(XCount, (Num + 2)) = BlockSupIntEndCont(XCount, Num)
                    BlockSlabDepth(XCount, (Num + 2)) = BlockSlabDepth(XCount, Num)
                    OriginalSpanNo(XCount, (Num + 2)) = OriginalSpanNo(XCount, Num)
                Next


            ElseIf PropType = 3 Then ' 5 Prop Frame
                ' This shifts by three positions, freeing slots n + 1 to n + 3 for the two frame
                ' bays and the far gap.
                For Num = SpansInBlock(XCount) To (n + 1) Step -1
                    BlockSpan(XCount, (Num + 3)) = BlockSpan(XCount, Num)
                    BlockSupportWidth(XCount, Num + 4) = BlockSupportWidth(XCount, (Num + 1))
                    BlockSupportWidth(XCount, (Num + 3)) = BlockSupportWidth(XCount, Num)
                    BlockBearing(XCount, Num + 4) = BlockBearing(XCount, (Num + 1))
                    BlockBearing(XCount, (Num + 3)) = BlockBearing(XCount, Num)
                    BlockSupIntEndCont(XCount, Num + 4) = BlockSupIntEndCont(XCount, Num + 1)
                    BlockSupIntEndCont(XCount, (Num + 3)) = BlockSupIntEndCont(XCount, Num)
                    BlockSlabDepth(XCount, (Num + 3)) = BlockSlabDepth(XCount, Num)
                    OriginalSpanNo(XCount, (Num + 3)) = OriginalSpanNo(XCount, Num)
                Next

            End If
            'end block adjust loop

            NoofProps(OriginalSpanNo(XCount, n)) = NoofProps(OriginalSpanNo(XCount, n)) + 1

            ' NoofProps has already been raised, so the formulas see the count including this
            ' prop. With k = NoofProps + 1 - NoofEdgeProps pieces, a single prop gives each piece
            ' FmwkEffSpan / k. For example, 3600 with one prop gives 1800, and with a second prop
            ' 1200.
            If PropType = 1 Then 'Single Props

                'Calc Effective Span
                BlockSpan(XCount, (n)) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)))

                BlockSpan(XCount, (n + 1)) = BlockSpan(XCount, n)
                ' The new piece at n + 1 copies the length, depth and original number of span n.
                ' The old right support goes to n + 2, and the new support at n + 1 takes the
                ' prop's width with an end-continuity value of 0.
                BlockSupportWidth(XCount, (n + 2)) = BlockSupportWidth(XCount, (n + 1))

                BlockSupportWidth(XCount, (n + 1)) = PropWidth
                BlockBearing(XCount, (n + 2)) = BlockBearing(XCount, (n + 1))

                BlockBearing(XCount, (n + 1)) = PropWidth

                BlockSupIntEndCont(XCount, (n + 2)) = BlockSupIntEndCont(XCount, (n + 1))

                BlockSupIntEndCont(XCount, (n + 1)) = 0

                BlockSlabDepth(XCount, (n + 1)) = BlockSlabDepth(XCount, n)

                OriginalSpanNo(XCount, (n + 1)) = OriginalSpanNo(XCount, n)

                ' Once a span has more than one prop, every earlier piece of the same original
                ' span is reset to the new equal length, so all k pieces stay equal. The loop
                ' reaches SpansInBlock + 1 because the block now holds one more span than
                ' SpansInBlock records.
                If NoofProps(OriginalSpanNo(XCount, n)) > 1 Then
                    For Num = 1 To (SpansInBlock(XCount) + 1)
                        If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then BlockSpan(XCount, Num) = BlockSpan(XCount, n)
                    Next
                End If

                ' PropSpacing 2 makes the pieces next to a flagged end shorter: those get a base
                ' length b and the inner pieces 1.2 × b, with b chosen so all pieces sum to
                ' FmwkEffSpan. The flag of the preceding original span is read for the left end
                ' and this span's own flag for the right end. When neither flag is set, the equal
                ' lengths above stand.
                If PropSpacing = 2 Then
                    ' With both ends flagged, the first and last pieces get b and the k - 2 inner
                    ' ones 1.2b, so b = FmwkEffSpan / (k + 0.2(k - 2)). For example, 3600 with two
                    ' props gives k = 3 and b = 3600 / 3.2 = 1125, with a middle piece of 1350,
                    ' totalling 3600.
                    If RHSDeckEnd(OriginalSpanNo(XCount, n) - 1) = 1 And RHSDeckEnd(OriginalSpanNo(XCount, n)) = 1 Then
                        j = 0
                        For Num = 1 To (SpansInBlock(XCount) + 1)
                            If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                j = j + 1
                                If j = 1 Then
                                    ' This is the first piece of this original span in
                                    ' left-to-right order.
                                    BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 + (NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2 - NoofEdgeProps(OriginalSpanNo(XCount, n)))
                                Else
                                    ' j equal to k marks the last piece of this original span.
                                    If j = (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) Then
                                        BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 + (NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2 - NoofEdgeProps(OriginalSpanNo(XCount, n)))
                                    Else
                                        BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 + (NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 1.2
                                    End If
                                End If
                            End If
                        Next
                    Else
                        ' With only the left end flagged, the first piece gets b and the other k -
                        ' 1 get 1.2b, so b = FmwkEffSpan / (k + 0.2(k - 1)). For example, 3600
                        ' with one prop gives k = 2 and b ≈ 1636, with a second piece of ≈ 1964.
                        If RHSDeckEnd(OriginalSpanNo(XCount, n) - 1) = 1 Then
                            j = 0
                            For Num = 1 To (SpansInBlock(XCount) + 1)
                                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                    j = j + 1
                                    If j = 1 Then
                                        BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + ((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2))
                                    Else
                                        BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + ((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)) * 1.2
                                    End If
                                End If
                            Next
                        Else

                            ' With only the right end flagged, this is the mirror case: the last
                            ' piece (j = k) is at b and the rest at 1.2b.
                            If RHSDeckEnd(OriginalSpanNo(XCount, n)) = 1 Then
                                j = 0

                                For Num = 1 To (SpansInBlock(XCount) + 1)
                                    If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                        j = j + 1
                                        If j = (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) Then
                                            BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + ((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2))
                                        Else
                                            BlockSpan(XCount, Num) = FmwkEffSpan(OriginalSpanNo(XCount, n)) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + ((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)) * 1.2
                                        End If
                                    End If
                                Next

                            End If

                        End If

                    End If

                End If


            ElseIf PropType = 2 Then '3 Prop Frame

                ' A is the frame bay width for the chosen PropFrameWidth; any other PropFrameWidth
                ' value leaves A as it was.
                If PropFrameWidth = 1 Then A = 1200
                If PropFrameWidth = 2 Then A = 1500
                If PropFrameWidth = 3 Then A = 1800
                If PropFrameWidth = 4 Then A = 2400

                ' The insertion is refused when span n is exactly A and both its neighbours exist
                ' and differ from A. On the first or last span this test never fires.
                If BlockSpan(XCount, (n)) = A Then
                    If n > 1 Then
                        If BlockSpan(XCount, (n - 1)) <> A Then

                            If n < SpansInBlock(XCount) Then
                                If BlockSpan(XCount, (n + 1)) <> A Then
                                    Num = MsgBox("Error- Propping frame too wide - either use a narrower frame or individual props", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                                    TooManySpans = 1


                                    Exit Sub

                                End If
                            End If
                        End If
                    End If
                End If

                ' Each interior frame takes one bay of width A out of the span, so with m =
                ' NoofProps - NoofEdgeProps frames some length must be left over. For example,
                ' 2400 with two 1200 frames leaves 0 and is refused.
                If (FmwkEffSpan(OriginalSpanNo(XCount, n)) - ((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * A)) <= 0 Then
                    Num = MsgBox("Error- cannot put in a propping frame as span too narrow - either reduce the frame width or use individual props", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    TooManySpans = 1


                    Exit Sub

                End If

                ' The m bays are removed and the rest is shared equally by the m + 1 gaps. For
                ' example, 4800 with one 1500 frame gives (4800 - 1500) / 2 = 1650, so the pieces
                ' are 1650, 1500, 1650.
                BlockSpan(XCount, (n)) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)))

                ' Slot n + 1 is the frame bay and slot n + 2 the gap beyond it. The frame's two
                ' props become supports n + 1 and n + 2, and the old right support of span n goes
                ' to n + 3.
                BlockSpan(XCount, (n + 1)) = A

                BlockSpan(XCount, (n + 2)) = BlockSpan(XCount, (n))

                BlockSupportWidth(XCount, (n + 3)) = BlockSupportWidth(XCount, (n + 1))

                BlockSupportWidth(XCount, (n + 1)) = PropWidth

                BlockSupportWidth(XCount, (n + 2)) = PropWidth

                BlockBearing(XCount, (n + 3)) = BlockBearing(XCount, (n + 1))

                BlockBearing(XCount, (n + 1)) = PropWidth

                BlockBearing(XCount, (n + 2)) = PropWidth

                BlockSupIntEndCont(XCount, (n + 3)) = BlockSupIntEndCont(XCount, (n + 1))

                ' The new prop supports get an end-continuity value of 0, as for a single prop.
                BlockSupIntEndCont(XCount, (n + 1)) = 0

                BlockSupIntEndCont(XCount, (n + 2)) = 0

                BlockSlabDepth(XCount, (n + 1)) = BlockSlabDepth(XCount, (n))

                BlockSlabDepth(XCount, (n + 2)) = BlockSlabDepth(XCount, (n))

                OriginalSpanNo(XCount, (n + 1)) = OriginalSpanNo(XCount, (n))

                OriginalSpanNo(XCount, (n + 2)) = OriginalSpanNo(XCount, (n))


                ' Inside the For loop Num is raised by one after each matched gap, so the bay that
                ' follows is skipped and keeps width A; only the gaps take the new length. The
                ' loop runs to SpansInBlock + 2 to cover both added spans.
                If NoofProps(OriginalSpanNo(XCount, n)) > 1 Then
                    For Num = 1 To (SpansInBlock(XCount) + 2)
                        If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                            BlockSpan(XCount, Num) = BlockSpan(XCount, n)
                            Num = Num + 1
                        End If
                    Next
                End If

                ' Uneven spacing works as for single props but applies to the m + 1 gaps only,
                ' since the skip after each match means j counts gaps, not bays. With both ends
                ' flagged, b = (FmwkEffSpan - m·A) / (k + 0.2(k - 2)), where k = m + 1 gaps.
                If PropSpacing = 2 Then
                    If RHSDeckEnd(OriginalSpanNo(XCount, n) - 1) = 1 And RHSDeckEnd(OriginalSpanNo(XCount, n)) = 1 Then
                        j = 0

                        For Num = 1 To (SpansInBlock(XCount) + 2)
                            If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                j = j + 1
                                If j = 1 Then
                                    BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))

                                Else

                                    If j = (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) Then
                                        BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))

                                    Else
                                        BlockSpan(XCount, Num) = ((FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))) * 1.2
                                    End If

                                End If
                                ' Skips the frame bay that follows this gap.
                                Num = Num + 1
                            End If
                        Next

                    Else
                        ' With only the left end flagged, the first gap gets b and the rest 1.2b,
                        ' where b = (FmwkEffSpan - m·A) / (k + 0.2(k - 1)).
                        If RHSDeckEnd(OriginalSpanNo(XCount, n) - 1) = 1 Then
                            j = 0
                            For Num = 1 To (SpansInBlock(XCount) + 2)
                                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                    j = j + 1
                                    If j = 1 Then
                                        BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))

                                    Else
                                        BlockSpan(XCount, Num) = ((FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))) * 1.2

                                    End If
                                    Num = Num + 1
                                End If
                            Next
                        Else
                            ' With only the right end flagged, the last gap (j = k) gets b and the
                            ' rest 1.2b.
                            If RHSDeckEnd(OriginalSpanNo(XCount, n)) = 1 Then
                                j = 0
                                For Num = 1 To (SpansInBlock(XCount) + 2)
                                    If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                        j = j + 1
                                        If j = (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) Then
                                            BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))
                                        Else
                                            BlockSpan(XCount, Num) = ((FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))) * 1.2
                                        End If
                                        Num = Num + 1
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If

            ElseIf PropType = 3 Then '5 Prop Frame
                ' These are the five-prop frame widths; each frame holds two bays of this width.
                If PropFrameWidth = 7 Then A = 1200
                If PropFrameWidth = 8 Then A = 1500

                ' This is the same too-wide test as for the three-prop frame, checked against the
                ' five-prop width.
                If BlockSpan(XCount, (n)) = A Then
                    If n > 1 Then
                        If BlockSpan(XCount, (n - 1)) <> A Then

                            If n < SpansInBlock(XCount) Then
                                If BlockSpan(XCount, (n + 1)) <> A Then
                                    Num = MsgBox("Error- Propping frame too wide - either use a narrower frame or individual props", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                                    TooManySpans = 1

                                    Exit Sub

                                End If
                            End If
                        End If
                    End If
                End If

                ' Each interior frame here removes two bays, 2·A. For example, 2400 with one 1200
                ' frame leaves 0 and is refused.
                If (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 2) * (A))) <= 0 Then
                    Num = MsgBox("Error- cannot put in a propping frame as span too narrow - either reduce the frame width or use individual props", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    TooManySpans = 1

                    Exit Sub

                End If

                ' The gaps share what is left after removing 2·m·A. For example, 6000 with one
                ' 1200 frame gives (6000 - 2400) / 2 = 1800, so the pieces are 1800, 1200, 1200,
                ' 1800.
                BlockSpan(XCount, (n)) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)))
                BlockSpan(XCount, (n + 1)) = A
                BlockSpan(XCount, (n + 2)) = A
                BlockSpan(XCount, (n + 3)) = BlockSpan(XCount, (n))

                ' Slots n + 1 and n + 2 are the two bays and n + 3 the far gap. Three new props
                ' sit at supports n + 1 to n + 3, and the old right support of span n moves to n +
                ' 4.
                BlockSupportWidth(XCount, (n + 4)) = BlockSupportWidth(XCount, (n + 1))
                BlockSupportWidth(XCount, (n + 1)) = PropWidth
                BlockSupportWidth(XCount, (n + 2)) = PropWidth
                BlockSupportWidth(XCount, (n + 3)) = PropWidth

                BlockBearing(XCount, (n + 4)) = BlockBearing(XCount, (n + 1))
                BlockBearing(XCount, (n + 1)) = PropWidth
                BlockBearing(XCount, (n + 2)) = PropWidth
                BlockBearing(XCount, (n + 3)) = PropWidth

                BlockSupIntEndCont(XCount, (n + 4)) = BlockSupIntEndCont(XCount, (n + 1))
                BlockSupIntEndCont(XCount, (n + 1)) = 0
                BlockSupIntEndCont(XCount, (n + 2)) = 0
                BlockSupIntEndCont(XCount, (n + 3)) = 0

                BlockSlabDepth(XCount, (n + 1)) = BlockSlabDepth(XCount, (n))
                BlockSlabDepth(XCount, (n + 2)) = BlockSlabDepth(XCount, (n))
                BlockSlabDepth(XCount, (n + 3)) = BlockSlabDepth(XCount, (n))

                OriginalSpanNo(XCount, (n + 1)) = OriginalSpanNo(XCount, (n))
                OriginalSpanNo(XCount, (n + 2)) = OriginalSpanNo(XCount, (n))
                OriginalSpanNo(XCount, (n + 3)) = OriginalSpanNo(XCount, (n))

                ' Num is raised by two after each matched gap to step over both bays. The loop
                ' reaches SpansInBlock + 3 for the three added spans.
                If NoofProps(OriginalSpanNo(XCount, n)) > 1 Then
                    For Num = 1 To (SpansInBlock(XCount) + 3)
                        If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                            BlockSpan(XCount, Num) = BlockSpan(XCount, n)
                            Num = Num + 2
                        End If
                    Next
                End If

                ' Uneven spacing over the gaps follows the same three cases as above, with 2·m·A
                ' removed first.
                If PropSpacing = 2 Then
                    If RHSDeckEnd(OriginalSpanNo(XCount, n) - 1) = 1 And RHSDeckEnd(OriginalSpanNo(XCount, n)) = 1 Then
                        j = 0

                        For Num = 1 To (SpansInBlock(XCount) + 3)
                            If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                j = j + 1
                                If j = 1 Then
                                    BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))

                                Else

                                    If j = (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) Then
                                        BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))
                                    Else

                                        BlockSpan(XCount, Num) = ((FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))) * 1.2

                                    End If
                                End If
                                ' Steps over the two bays after this gap.
                                Num = Num + 2
                            End If
                        Next
                    Else
                        If RHSDeckEnd(OriginalSpanNo(XCount, n) - 1) = 1 Then
                            j = 0

                            For Num = 1 To (SpansInBlock(XCount) + 3)
                                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                    j = j + 1
                                    If j = 1 Then
                                        BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))

                                    Else
                                        BlockSpan(XCount, Num) = ((FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))) * 1.2

                                    End If
                                    Num = Num + 2
                                End If
                            Next
                        Else
                            If RHSDeckEnd(OriginalSpanNo(XCount, n)) = 1 Then
                                j = 0

                                For Num = 1 To (SpansInBlock(XCount) + 3)
                                    If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                                        j = j + 1
                                        If j = (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n))) Then
                                            BlockSpan(XCount, Num) = (FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))
                                        Else
                                            BlockSpan(XCount, Num) = ((FmwkEffSpan(OriginalSpanNo(XCount, n)) - (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n)))) * 2 * (A))) / (NoofProps(OriginalSpanNo(XCount, n)) + 1 - NoofEdgeProps(OriginalSpanNo(XCount, n)) + (((NoofProps(OriginalSpanNo(XCount, n)) - NoofEdgeProps(OriginalSpanNo(XCount, n))) * 0.2)))) * 1.2
                                        End If
                                        Num = Num + 2
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If

            End If

        End If

        ' Ends normal flow here so it does not run into the handler.
        Exit Sub

' Only runtime errors reach this point.
ErrorHandler:
        ' A cancel error, recognised by its message text, leaves quietly. Any other error shows
        ' its text and an advice message, then calls SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

End Module
