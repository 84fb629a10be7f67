' Draws a scaled side view of a multi-span slab into a new bitmap shown in
' FormPointLoadForm.picDraw: the deck and slab outline, the supports and their numbers, a
' dimensioned ground line, and every point load, wheel load and moving load. DrawPtLdInput reads
' the shared span, depth, support, overhang and load arrays and writes shared working values such
' as TotalLength, MaxSlabDepth, the two draw scales, CC1, StartX, StartY, x1 and x2 as it goes.
' The order matters: extremes and scales come first, then span 1 with supports 1 and 2, then a
' loop over the remaining spans, the right-hand closing edge, the ground line and finally the
' loads. Every shape is drawn through DrawLine and DrawStringMethod onto the same Graphics, and an
' error handler releases the drawing objects and either returns quietly or reports the error and
' saves the project.
Partial Module SpanInputCheck
    ''' <summary>
    ''' Flag value that the shared selections (BandBeam, RibAttach, HPPlusEnds, IntEndContinuity,
    ''' RHSDeckEnd, IntEndSup) are compared against to take the alternate drawing path.
    ''' </summary>
    Private Const BlckClick As Short = 1
    ''' <summary>
    ''' Other flag value. RibAttach and HPPlusEnds are tested against it where the drawing depends
    ''' on the flag being off rather than on.
    ''' </summary>
    Private Const BtnClick As Short = 0
    ''' <summary>
    ''' Rebuilds the whole picture on every call. Sizes, pen widths and text offsets are fixed
    ''' fractions of picDraw's client width or height, so the layout scales with the control. Spans
    ''' and supports are numbered from 1, and support ii sits at the left end of span ii.
    ''' </summary>
    Public Sub DrawPtLdInput()

        ' Running minimum. It first holds the shallowest slab depth and, in band-beam mode, is
        ' then reused for the shallowest band-beam depth.
        Dim TrialDepth As Single
        ' DepthNo and DepthNo1 hold the indexes of the deepest and shallowest spans. DepthNoDB and
        ' DepthNoDB1 hold the same for band-beam depths, which are indexed by support.
        Dim DepthNo As Short
        Dim DepthNo1 As Short
        Dim DepthNoDB As Short
        Dim DepthNoDB1 As Short
        Dim ii As Short
        Dim x As Short
        ' Distance from the left support to the left end of the span being tested while a load is
        ' placed.
        Dim id As Single
        Dim z As Short
        ' Largest point-load value. Every load arrow is scaled against it.
        Dim NN As Single
        ' Distance of a load from the left support: its start point for a moving load, otherwise
        ' its fixed x coordinate.
        Dim LoadPosition As Single
        ' Fraction of client height given to the arrow of the largest load.
        Dim PtLoadHt As Single

        'Create new bitmap such that the same bitmap height & width is also the same for the print graphic.
        '*************************************************************************************************
        Dim bmp As New Bitmap(FormPointLoadForm.picDraw.Width,
                              FormPointLoadForm.picDraw.Height)

        'Creating new graphics
        Dim g As Graphics = Graphics.FromImage(bmp)

        Dim d As New Pen(Brushes.Blue, 1)
        ' Covers the whole bitmap less one pixel on the right and bottom. It is handed to
        ' DrawGraphicArea before anything else is drawn.
        Dim rectT As New Rectangle(0, 0, bmp.Width - 1, bmp.Height - 1)

        Call DrawGraphicArea(g, rectT)
        ' The new bitmap replaces the control's image before drawing starts. The old image is
        ' disposed only after the swap, so picDraw never points at a disposed image. This bitmap
        ' becomes oldImage, and is disposed, on the next call.
        Dim oldImage As Image = FormPointLoadForm.picDraw.Image
        FormPointLoadForm.picDraw.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' All four are Integer, so each computed coordinate is rounded to a whole pixel when it is
        ' assigned.
        Dim sngX1, sngY1, sngX2, sngY2 As Integer
        Dim f As New Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim BoxS As SizeF

        ' Only errors from here on reach Err_Handler. Failures while creating the bitmap,
        ' graphics, pen or font go to the caller.
        On Error GoTo Err_Handler
        FormPointLoadForm.picDraw.Visible = True
        FormPointLoadForm.picDraw.BringToFront()

        ' TotalLength is shared state, so it is cleared before summing; otherwise repeated calls
        ' would keep adding span lengths.
        TotalLength = 0
        ' Both extremes start from span 1, so the first loop only needs strict comparisons.
        MaxSlabDepth = SlabDepth(1)
        TrialDepth = SlabDepth(1)
        DepthNo = 1
        DepthNo1 = 1
        DepthNoDB = 1
        DepthNoDB1 = 1

        ' One pass sums the spans and finds the first deepest and first shallowest span. Strict <
        ' and > keep the earliest index when depths tie.
        For ii = 1 To NoofSpans
            TotalLength = TotalLength + SpanLength(ii)
            If MaxSlabDepth < SlabDepth(ii) Then
                MaxSlabDepth = SlabDepth(ii)
                DepthNo = ii
            End If

            If TrialDepth > SlabDepth(ii) Then
                TrialDepth = SlabDepth(ii)
                DepthNo1 = ii
            End If
        Next ii

        ' Among spans that share the extreme depth, this pass moves the index to the longest one.
        ' For example, depths {200, 250, 250} with lengths {4000, 3000, 5000} give DepthNo = 2
        ' after the first loop and 3 after this one.
        For ii = 1 To NoofSpans
            If SlabDepth(ii) = MaxSlabDepth Then
                If SpanLength(ii) > SpanLength(DepthNo) Then
                    DepthNo = ii
                End If
            End If

            If SlabDepth(ii) = TrialDepth Then
                If SpanLength(ii) > SpanLength(DepthNo1) Then
                    DepthNo1 = ii
                End If
            End If
        Next ii

        ' In band-beam mode MaxSlabDepth may be raised to the deepest band beam, which then drives
        ' ScaleDrawHeight. Band beams are indexed by support, so the loops run to NoofSpans + 1.
        If BandBeam = BlckClick Then
            For ii = 1 To NoofSpans + 1 Step 1
                If BandBeamDepth(ii) > MaxSlabDepth Then
                    MaxSlabDepth = BandBeamDepth(ii)
                    DepthNoDB = ii
                End If
            Next


            ' The minimum is reseeded from support 1, so from here TrialDepth no longer holds the
            ' shallowest slab depth.
            TrialDepth = BandBeamDepth(1)
            For ii = 2 To NoofSpans + 1 Step 1
                If TrialDepth > BandBeamDepth(ii) Then
                    TrialDepth = BandBeamDepth(ii)
                    DepthNoDB1 = ii
                End If
            Next

            ' Ties are broken by the widest support. The MaxSlabDepth test only matches when the
            ' maximum came from a band beam.
            For ii = 1 To NoofSpans + 1 Step 1
                If BandBeamDepth(ii) = MaxSlabDepth Then
                    If SupportWidth(ii) > SupportWidth(DepthNoDB) Then
                        DepthNoDB = ii
                    End If
                End If

                If BandBeamDepth(ii) = TrialDepth Then
                    If SupportWidth(ii) > SupportWidth(DepthNoDB1) Then
                        DepthNoDB1 = ii
                    End If
                End If
            Next
        End If


        ' CC1 is the baseline the deck line is drawn from: 60% down the picture, or 40% in
        ' band-beam mode to leave room for the downstands below.
        CC1 = 0.6 * FormPointLoadForm.picDraw.ClientRectangle.Height
        If BandBeam = BlckClick Then
            CC1 = 0.4 * FormPointLoadForm.picDraw.ClientRectangle.Height
        End If

        ' Reserves room left of support 1 for the larger of half its width and the span-1 deck
        ' overhang. For example, a 400 support with a 150 overhang gives 200.
        MaxLHOverhang = SupportWidth(1) / 2
        If LHSDeckOverhang(1) > MaxLHOverhang Then
            MaxLHOverhang = LHSDeckOverhang(1)
        End If

        ' Same reservation at the right end, using the last support and the last span's right
        ' overhang.
        MaxRHOverhang = SupportWidth(NoofSpans + 1) / 2
        If RHSDeckOverhang(NoofSpans) > MaxRHOverhang Then
            MaxRHOverhang = RHSDeckOverhang(NoofSpans)
        End If

        ' Fits the total length plus both reserved overhangs into the client width less twice the
        ' left margin used for every x below. For example, a width of 1000 and 10000 + 200 + 200
        ' gives (1000 − 25.79) / 10400 ≈ 0.0937 pixels per unit.
        ScaleDrawLength = (FormPointLoadForm.picDraw.ClientRectangle.Width -
                           0.025789813023855575 * FormPointLoadForm.picDraw.ClientRectangle.Width) /
                          (TotalLength + MaxLHOverhang + MaxRHOverhang)

        ' The deepest section is drawn 10% of the client height tall. For example, a height of 500
        ' and a MaxSlabDepth of 250 give 0.2 pixels per unit of depth.
        ScaleDrawHeight = 0.1 * FormPointLoadForm.picDraw.ClientRectangle.Height / MaxSlabDepth

        ' Starting vertical offset for every support symbol and band-beam outline. It is negative,
        ' lifting them slightly, unless RibAttach is set.
        A = -0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '-30
        If RibAttach = BlckClick Then
            A = 0
        End If
        ' Deck lines are black, 3 pixels wide, or 5 when RibAttach is set.
        d.Width = 3
        d.Color = Color.Black

        If RibAttach = BlckClick Then
            d.Width = 5
        End If

        ' In band-beam mode CC1 is moved down by the span's own slab depth while that span is
        ' drawn. The slab top (CC1 minus depth) then lands on the same line for every span, and
        ' only the underside varies.
        If BandBeam = BlckClick Then
            CC1 = CC1 + SlabDepth(1) * ScaleDrawHeight
        End If

        ' Span 1 deck line, from the left end of its left overhang to the right end of its right
        ' overhang. It sits a small fixed fraction of height above CC1.
        sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
              (MaxLHOverhang - LHSDeckOverhang(1)) * ScaleDrawLength
        sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

        sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                (MaxLHOverhang + SpanLength(1) + RHSDeckOverhang(1)) * ScaleDrawLength
        sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

        ' Thickens the last part of span 1 when the continuity flags are set for its right end and
        ' support 2. B is 10% of the span with a floor of 300: a 4000 span gives 400, and a 2000
        ' span gives 200, raised to 300.
        If IntEndContinuity = BlckClick And RHSDeckEnd(1) = BlckClick And IntEndSup(2) = BlckClick Then
            d.Width = 5
            B = 0.1 * SpanLength(1)
            If B < 300 Then
                B = 300
            End If
            sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
              (MaxLHOverhang - LHSDeckOverhang(1) + SpanLength(1) - B) * ScaleDrawLength
            sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
        End If

        ' The slab outline is drawn in thin blue, the supports later in red.
        d.Width = 1
        d.Color = Color.Blue
        If BandBeam = BlckClick Then
            ' x1 is the larger of the left overhang and half of support 1. It sets the left face
            ' of the band-beam outline here and is reused for the support-1 outline further down.
            x1 = LHSDeckOverhang(1)
            If x1 < SupportWidth(1) / 2 Then
                x1 = SupportWidth(1) / 2
            End If
            ' The left edge runs from the downstand bottom (BandBeamDepth minus SlabDepth below
            ' the deck line, since y grows downward) up to the slab top.
            If BandBeamDepth(1) > 0 Then
                sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                      (MaxLHOverhang - x1) * ScaleDrawLength
                sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height +
                        (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight

                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                        (MaxLHOverhang - x1) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                        SlabDepth(1) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            Else
                sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                      (MaxLHOverhang - x1) * ScaleDrawLength
                sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height +
                        (SlabDepth(1) - SlabDepth(1)) * ScaleDrawHeight

                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                        (MaxLHOverhang - x1) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                        SlabDepth(1) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If

            ' The top of span 1 continues from the top of the left edge to the span's right end.
            ' The shared endpoints keep the outline joined.
            sngX1 = sngX2
            sngY1 = sngY2
            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                    SlabDepth(1) * ScaleDrawHeight

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            ' With a single span the top line is carried past the end by the larger of the right
            ' overhang and half of support 2.
            If NoofSpans = 1 Then
                x2 = RHSDeckOverhang(1)
                If x2 < SupportWidth(2) / 2 Then
                    x2 = SupportWidth(2) / 2
                End If

                sngX1 = sngX2
                sngY1 = sngY2
                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                       (MaxLHOverhang + SpanLength(1) + x2) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                        SlabDepth(1) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If
        Else

            ' Without band beams the left edge rises from the deck line to the slab top at the
            ' outer end of the left overhang.
            sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                  (MaxLHOverhang - LHSDeckOverhang(1)) * ScaleDrawLength
            sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang - LHSDeckOverhang(1)) * ScaleDrawLength
            sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                    SlabDepth(1) * ScaleDrawHeight

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)


            ' With several spans the span-1 top stops at support 2, where the loop below draws the
            ' step to span 2's depth.
            If NoofSpans > 1 Then
                sngX1 = sngX2
                sngY1 = sngY2
                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                      (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                        SlabDepth(1) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            Else
                ' A single span's top runs on to the end of its right overhang.
                sngX1 = sngX2
                sngY1 = sngY2
                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                       (MaxLHOverhang + SpanLength(1) + RHSDeckOverhang(1)) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                        SlabDepth(1) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If

            If NoofSpans = 1 Then
                sngX1 = sngX2
                sngY1 = sngY2
                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                        (MaxLHOverhang + SpanLength(1) + RHSDeckOverhang(1)) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                        SlabDepth(1) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If
        End If


        FormPointLoadForm.picDraw.ForeColor = Color.Blue

        msg = "1"
        BoxS = g.MeasureString(msg, f)

        ' Span number centred over mid-span, a fixed fraction of height above the slab top.
        DrawStringMethod(g, msg, f, Brushes.Blue,
            0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                 (MaxLHOverhang + SpanLength(1) / 2) * ScaleDrawLength - BoxS.Width / 2,
            CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height - SlabDepth(1) * ScaleDrawHeight -
             0.16194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height)

        d.Color = Color.Red

        ' A support with zero width gets only its number (the Else branch). A non-zero width gets
        ' the full symbol.
        If SupportWidth(1) > 0 Then
            If BandBeam = BlckClick Then
                ' Adding to A pushes the symbol below the band beam's downstand. Every amount
                ' added here is subtracted again after the label, so the next support starts from
                ' the same offset.
                A = A + (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight
            End If

            ' This cancels the negative starting offset from earlier, so a band beam without
            ' RibAttach starts its symbol at the downstand itself.
            If BandBeam = BlckClick And RibAttach = BtnClick Then
                A = A + 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '+30
            End If

            d.Width = 1
            ' Three lines form a triangle with its apex under the support centre, about ±0.0097 of
            ' the width wide at the base. This matches the offsets used for later supports.
            sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                  MaxLHOverhang * ScaleDrawLength
            sngY1 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            sngX2 = 0.003223726627981947 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    MaxLHOverhang * ScaleDrawLength
            sngY2 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            sngX1 = 0.003223726627981947 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                   MaxLHOverhang * ScaleDrawLength
            sngY1 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A
            sngX2 = 0.02256608639587363 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    MaxLHOverhang * ScaleDrawLength
            sngY2 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            sngX1 = 0.02256608639587363 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                   MaxLHOverhang * ScaleDrawLength
            sngY1 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A
            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    MaxLHOverhang * ScaleDrawLength
            sngY2 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)


            ' Thick horizontal line as wide as the support, drawn at the apex height.
            d.Width = 3
            sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang - SupportWidth(1) / 2) * ScaleDrawLength
            sngY1 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SupportWidth(1) / 2) * ScaleDrawLength
            sngY2 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            ' Band-beam outline at support 1: its bottom runs from the left face at x1 to the
            ' right face of the support, at the deck line shifted by A. The right face then rises
            ' by the downstand back to the deck line.
            If BandBeam = BlckClick Then
                d.Width = 1
                sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                      (MaxLHOverhang - x1) * ScaleDrawLength
                sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                      (MaxLHOverhang + SupportWidth(1) / 2) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                sngX1 = sngX2
                sngY1 = sngY2
                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                       (MaxLHOverhang + SupportWidth(1) / 2) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A -
                        (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If

            'END LHS

            msg = "1"
            BoxS = g.MeasureString(msg, f)

            ' The support number sits below the triangle and moves with A.
            DrawStringMethod(g, msg, f, Brushes.Red,
                              0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                              MaxLHOverhang * ScaleDrawLength - BoxS.Width / 2, CC1 +
                              0.20242914979757085 * FormPointLoadForm.picDraw.ClientRectangle.Height + A)
            ' Undoes both band-beam additions so A returns to its starting offset.
            If BandBeam = BlckClick Then
                A = A - (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight
            End If
            If BandBeam = BlckClick And RibAttach = BtnClick Then
                A = A - 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '-30
            End If
        Else
            ' Zero-width support 1: only its number is drawn, at the position a symbol would have.
            FormPointLoadForm.picDraw.ForeColor = Color.Red

            msg = "1"
            BoxS = g.MeasureString(msg, f)
            DrawStringMethod(g, msg, f, Brushes.Red,
                             0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                             MaxLHOverhang * ScaleDrawLength - BoxS.Width / 2, CC1 +
                             0.20242914979757085 * FormPointLoadForm.picDraw.ClientRectangle.Height + A)
        End If

        ' Support 2 is drawn here rather than in the loop because span 1 was drawn outside it. Its
        ' downstand is measured from span 1's slab depth.
        If SupportWidth(2) > 0 Then
            If BandBeam = BlckClick Then
                A = A + (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight
            End If


            If BandBeam = BlckClick And RibAttach = BtnClick Then
                A = A + 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '+30
            End If

            ' Under the same continuity condition that thickened the deck above support 2, its
            ' symbol is pushed down a further 0.0162 of the height, about 8 pixels at a height of
            ' 500.
            If IntEndContinuity = BlckClick And RHSDeckEnd(1) = BlckClick And IntEndSup(2) = BlckClick Then
                A = A + 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '+30
            End If

            d.Width = 1
            sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                      (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY1 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            sngX2 = 0.003223726627981947 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY2 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            sngX1 = 0.003223726627981947 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                   (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY1 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A
            sngX2 = 0.02256608639587363 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                   (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY2 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            sngX1 = 0.02256608639587363 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                     (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY1 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A
            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            sngY2 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            d.Width = 3
            sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1) - SupportWidth(2) / 2) * ScaleDrawLength
            sngY1 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength
            sngY2 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            ' Outline of the band beam at support 2: left face down from the deck line, bottom
            ' across the support width, then the right face back up.
            If BandBeam = BlckClick Then
                d.Width = 1
                sngX1 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1) - SupportWidth(2) / 2) * ScaleDrawLength
                sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height +
                        A - (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight

                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                    (MaxLHOverhang + SpanLength(1) - SupportWidth(2) / 2) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                sngX1 = sngX2
                sngY1 = sngY2
                sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                       (MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                ' With one span the right face returns to span 1's deck line.
                If NoofSpans = 1 Then
                    sngX1 = sngX2
                    sngY1 = sngY2
                    sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                       (MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height +
                            A - (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight

                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                Else
                    sngX1 = sngX2
                    sngY1 = sngY2
                    sngX2 = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                       (MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height +
                            A - (BandBeamDepth(2) - SlabDepth(2)) * ScaleDrawHeight

                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                End If

            End If

            ' Number 2 is always placed at support 2's position, whatever its width.
            msg = "2"
            BoxS = g.MeasureString(msg, f)

            DrawStringMethod(g, msg, f, Brushes.Red,
                0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                             (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength - BoxS.Width / 2, CC1 +
                              0.20242914979757085 * FormPointLoadForm.picDraw.ClientRectangle.Height + A)


            ' Reverses the three conditional additions made above for support 2, under the same
            ' conditions.
            If BandBeam = BlckClick Then
                A = A - (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight
            End If
            If BandBeam = BlckClick And RibAttach = BtnClick Then
                A = A - 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '-30
            End If

            If IntEndContinuity = BlckClick And RHSDeckEnd(1) = BlckClick And IntEndSup(2) = BlckClick Then
                A = A - 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '-30
            End If

        Else
            ' Zero-width support 2 gets only its number.
            msg = "2"
            BoxS = g.MeasureString(msg, f)

            DrawStringMethod(g, msg, f, Brushes.Red,
                             0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                             (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength - BoxS.Width / 2, CC1 +
                             0.20242914979757085 * FormPointLoadForm.picDraw.ClientRectangle.Height + A)
        End If

        d.Color = Color.Blue
        ' StartX is support 2's position and StartY span 1's slab top. The loop advances both span
        ' by span, and the step line at each support starts from StartY.
        StartX = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
        StartY = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                 SlabDepth(1) * ScaleDrawHeight

        ' Removes the span-1 shift from CC1 so the loop can apply each span's own depth.
        If BandBeam = BlckClick Then
            CC1 = CC1 - SlabDepth(1) * ScaleDrawHeight
        End If

        ' Draws spans 2 onward. Each pass ends by placing the support at the span's right end, so
        ' support n + 1 belongs to pass n.
        For n = 2 To NoofSpans
            ' Same per-span shift as for span 1, undone at the end of the pass.
            If BandBeam = BlckClick Then
                CC1 = CC1 + SlabDepth(n) * ScaleDrawHeight
            End If

            'deck end
            d.Width = 3
            d.Color = Color.Black
            ' With RibAttach set and HPPlusEnds off, every deck line from span 2 on is thick.
            If RibAttach = BlckClick And HPPlusEnds = BtnClick Then
                d.Width = 5
            End If

            ' The deck line runs from the left overhang end to the right overhang end, relative to
            ' the support at StartX.
            sngX1 = StartX - LHSDeckOverhang(n) * ScaleDrawLength
            sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
            sngX2 = StartX + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
            sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            ' With RibAttach and HPPlusEnds set, the deck line is redrawn thick for the last span,
            ' for the span next to a zero-width end support, and next to a flagged right-hand deck
            ' end. Otherwise it is redrawn at the width set above.
            If RibAttach = BlckClick And HPPlusEnds = BlckClick Then
                If n = NoofSpans Then
                    d.Width = 5
                End If
                If SupportWidth(1) = 0 And n = 2 Then
                    d.Width = 5
                End If
                If SupportWidth(NoofSpans + 1) = 0 And n = NoofSpans - 1 Then
                    d.Width = 5
                End If
                If RHSDeckEnd(n) = BlckClick Then
                    d.Width = 5
                End If
                If RHSDeckEnd(n - 1) = BlckClick Then
                    d.Width = 5
                End If

                sngX1 = StartX - LHSDeckOverhang(n) * ScaleDrawLength
                sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

                sngX2 = StartX + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
                sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                ' And binds tighter than Or: n = 2, or span 3 after a zero-width first support, or
                ' a flagged deck end two spans back. VB's And and Or evaluate every operand, so
                ' RHSDeckEnd(0) is read when n = 2.
                If n = 2 Or SupportWidth(1) = 0 And n = 3 Or n > 2 And RHSDeckEnd(n - 2) = BlckClick Then
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    d.Width = 5

                    sngX1 = StartX - LHSDeckOverhang(n) * ScaleDrawLength
                    sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

                    sngX2 = StartX + B * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                End If

                ' The last-but-one span, or the span two from the end when the last support has
                ' zero width, gets a thick segment of length B ending at its right overhang.
                If n = NoofSpans - 1 Or n > 2 And SupportWidth(NoofSpans + 1) = 0 And n = NoofSpans - 2 Then
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    d.Width = 5
                    sngX1 = StartX - LHSDeckOverhang(n) * ScaleDrawLength +
                        (SpanLength(n) - B) * ScaleDrawLength
                    sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

                    sngX2 = StartX + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                End If

                ' A thick segment also marks the right end of a span whose next span has a flagged
                ' right-hand deck end.
                If n < NoofSpans Then
                    If RHSDeckEnd(n + 1) = BlckClick Then
                        B = 0.1 * SpanLength(n)
                        If B < 300 Then
                            B = 300
                        End If
                        d.Width = 5
                        sngX1 = StartX - LHSDeckOverhang(n) * ScaleDrawLength +
                            (SpanLength(n) - B) * ScaleDrawLength
                        sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

                        sngX2 = StartX + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
                        sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                    End If
                End If

            End If

            ' Continuity thickening: a segment B long from the support at StartX when the previous
            ' span's right end and this support are flagged, and one ending at the span's right
            ' end when this span's end and the next support are flagged.
            If IntEndContinuity = BlckClick Then
                If RHSDeckEnd(n - 1) = BlckClick And IntEndSup(n) = BlckClick Then
                    d.Width = 5
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    sngX1 = StartX
                    sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    sngX2 = StartX + B * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                End If

                ' Because And does not short-circuit, IntEndSup(n + 1) is read even when n =
                ' NoofSpans.
                If RHSDeckEnd(n) = BlckClick And n < NoofSpans And IntEndSup(n + 1) = BlckClick Then
                    d.Width = 5
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    sngX1 = StartX + (SpanLength(n) - B) * ScaleDrawLength
                    sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    sngX2 = StartX + SpanLength(n) * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                End If
            End If

            d.Width = 1
            d.Color = Color.Blue
            ' Length of the slab top line. The last span also covers its right overhang, or in
            ' band-beam mode half the end support if that is longer. For example, span 5000,
            ' overhang 100 and support 400 give 5200.
            LengthSlab = SpanLength(n)
            If n = NoofSpans Then
                LengthSlab = SpanLength(n) + RHSDeckOverhang(n)
            End If
            If n = NoofSpans And BandBeam = BlckClick And RHSDeckOverhang(n) < SupportWidth(n + 1) / 2 Then
                LengthSlab = SpanLength(n) + SupportWidth(n + 1) / 2
            End If

            ' Vertical step at the support joining the previous span's top (StartY) to this span's
            ' top. It has zero length when the depths match.
            sngX1 = StartX
            sngY1 = StartY
            sngX2 = StartX
            sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                    SlabDepth(n) * ScaleDrawHeight
            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            sngX1 = StartX
            sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                    SlabDepth(n) * ScaleDrawHeight
            sngX2 = StartX + LengthSlab * ScaleDrawLength
            sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                    SlabDepth(n) * ScaleDrawHeight
            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            FormPointLoadForm.picDraw.ForeColor = Color.Blue
            ' Span number centred over the span, the same height above its top as span 1's label.
            msg = CStr(n)
            BoxS = g.MeasureString(msg, f)
            DrawStringMethod(g, msg, f, Brushes.Blue,
                             StartX + SpanLength(n) / 2 * ScaleDrawLength - BoxS.Width / 2,
                 CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height - SlabDepth(n) * ScaleDrawHeight -
                              0.16194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height)

            d.Color = Color.Red
            ' StartX moves to the span's right-hand support, and StartY keeps this span's top for
            ' the next step line.
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            StartY = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                     SlabDepth(n) * ScaleDrawHeight

            ' Support n + 1 is drawn as for support 1: a triangle, a thick bearing line and, in
            ' band-beam mode, the downstand outline.
            If SupportWidth(n + 1) > 0 Then
                If BandBeam = BlckClick Then
                    A = A + (BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight
                End If

                If BandBeam = BlckClick And RibAttach = BtnClick Then
                    A = A + 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '+30
                End If

                ' Triangle from the apex under the support to ±0.0097 of the width at its base.
                sngX1 = StartX
                sngY1 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                sngX2 = StartX - 0.009671179883945842 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                sngX1 = StartX - 0.009671179883945842 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                sngX2 = StartX + 0.009671179883945842 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                sngX1 = StartX + 0.009671179883945842 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = CC1 + 0.1700404858299595 * FormPointLoadForm.picDraw.ClientRectangle.Height + A
                sngX2 = StartX
                sngY2 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                d.Width = 3

                ' Bearing line as wide as the support, centred on StartX.
                sngX1 = StartX - SupportWidth(n + 1) / 2 * ScaleDrawLength
                sngY1 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                sngX2 = StartX + SupportWidth(n + 1) / 2 * ScaleDrawLength
                sngY2 = CC1 + 0.048582995951417005 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                ' Left face down from this span's deck line, then the bottom across the support
                ' width.
                If BandBeam = BlckClick Then
                    d.Width = 1
                    sngX1 = StartX - SupportWidth(n + 1) / 2 * ScaleDrawLength
                    sngY1 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A -
                            (BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight

                    sngX2 = StartX - SupportWidth(n + 1) / 2 * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                    sngX1 = sngX2
                    sngY1 = sngY2
                    sngX2 = StartX + SupportWidth(n + 1) / 2 * ScaleDrawLength
                    sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A

                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                    ' Between spans the right face stops at the next span's deck line (offset by
                    ' SlabDepth(n + 1) − SlabDepth(n) from this one). At the last support it
                    ' returns to this span's deck line.
                    If n < NoofSpans Then
                        sngX1 = sngX2
                        sngY1 = sngY2
                        sngX2 = StartX + SupportWidth(n + 1) / 2 * ScaleDrawLength
                        sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A -
                                (BandBeamDepth(n + 1) - SlabDepth(n + 1)) * ScaleDrawHeight

                        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                    Else
                        sngX1 = sngX2
                        sngY1 = sngY2
                        sngX2 = StartX + SupportWidth(n + 1) / 2 * ScaleDrawLength
                        sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + A -
                                (BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight

                        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                    End If
                End If
            End If
            ' The number is drawn even when the support has zero width.
            msg = CStr(n + 1)
            BoxS = g.MeasureString(msg, f)

            DrawStringMethod(g, msg, f, Brushes.Red,
                            StartX - BoxS.Width / 2, CC1 +
                0.20242914979757085 * FormPointLoadForm.picDraw.ClientRectangle.Height + A)

            ' The undo is gated on SupportWidth(n + 1) > 0 because the matching additions were
            ' made only inside that branch.
            If BandBeam = BlckClick And SupportWidth(n + 1) > 0 Then
                A = A - (BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight
            End If
            If BandBeam = BlckClick And RibAttach = BtnClick And SupportWidth(n + 1) > 0 Then
                A = A - 0.016194331983805668 * FormPointLoadForm.picDraw.ClientRectangle.Height '-30
            End If
            ' Restores CC1 so the next span's shift starts from the unshifted baseline.
            If BandBeam = BlckClick Then
                CC1 = CC1 - SlabDepth(n) * ScaleDrawHeight
            End If

        Next n

        'END RHS

        d.Width = 1
        d.Color = Color.Blue

        ' The right-hand closing edge sits at the last overhang, or at half the end support in
        ' band-beam mode when that is further out.
        x1 = RHSDeckOverhang(NoofSpans)
        If BandBeam = BlckClick And x1 < SupportWidth(NoofSpans + 1) / 2 Then
            x1 = SupportWidth(NoofSpans + 1) / 2
        End If

        ' x2 is the end band beam's downstand below the deck line. It is zero without band beams
        ' or when that band beam has no depth.
        If BandBeam = BlckClick Then
            x2 = BandBeamDepth(NoofSpans + 1) - SlabDepth(NoofSpans)
            If BandBeamDepth(NoofSpans + 1) = 0 Then
                x2 = 0
            End If
        Else
            x2 = 0
        End If

        ' Temporary last-span shift so the edge's lower end meets that span's deck line. It is
        ' undone straight after.
        If BandBeam = BlckClick Then
            CC1 = CC1 + SlabDepth(NoofSpans) * ScaleDrawHeight
        End If

        ' Vertical edge from the last slab top down to the deck line, or to the downstand bottom.
        sngX1 = StartX + x1 * ScaleDrawLength
        sngY1 = StartY
        sngX2 = StartX + x1 * ScaleDrawLength
        sngY2 = CC1 - 0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height + x2 * ScaleDrawHeight
        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

        If BandBeam = BlckClick Then
            CC1 = CC1 - SlabDepth(NoofSpans) * ScaleDrawHeight
        End If

        d.Width = 1
        StartY = 0.4 * FormPointLoadForm.picDraw.ClientRectangle.Height +
                 MaxSlabDepth * ScaleDrawHeight - MaxSlabDepth * ScaleDrawHeight - 0.05157962604771115 * FormPointLoadForm.picDraw.ClientRectangle.Width

        ' The dimension line sits at 95% of the height and spans from support 1 to the last
        ' support.
        StartY = 0.95 * FormPointLoadForm.picDraw.ClientRectangle.Height 'set start point for ground line
        StartX = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                 MaxLHOverhang * ScaleDrawLength
        sngX1 = StartX

        sngY1 = StartY

        sngX2 = StartX + TotalLength * ScaleDrawLength
        sngY2 = StartY


        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

        ' Each support position gets a vertical tick of ±0.0405 of the height and a short diagonal
        ' slash through it.
        sngX1 = StartX
        sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
        sngX2 = StartX
        sngY2 = StartY + 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)


        sngX1 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
        sngY1 = StartY + 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
        sngX2 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
        sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
        DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

        ' StartX steps support by support. Each span length is centred between the two ticks, one
        ' pixel above the line, and converted to text by the assignment to msg.
        For n = 1 To NoofSpans
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            sngX1 = StartX
            sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
            sngX2 = StartX
            sngY2 = StartY + 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            sngX1 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
            sngY1 = StartY + 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
            sngX2 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
            sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            'SpanLength Labels
            msg = SpanLength(n)
            BoxS = g.MeasureString(msg, f)
            DrawStringMethod(g, msg, f, Brushes.Blue,
                             StartX - SpanLength(n) / 2 * ScaleDrawLength - BoxS.Width / 2, (StartY - BoxS.Height) - 1)
        Next n

        StartX = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                 MaxLHOverhang * ScaleDrawLength

        For ii = 1 To NoofSpans + 1 Step 1
            If ii > NoofSpans Then
            Else
                StartX = StartX + SpanLength(ii) * ScaleDrawLength
            End If
        Next ii

        StartX = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                 MaxLHOverhang * ScaleDrawLength

        For ii = 1 To NoofSpans Step 1
            If ii = DepthNo Then
                StartX = StartX + SpanLength(ii) / 2 * ScaleDrawLength
                Exit For
            Else
                StartX = StartX + SpanLength(ii) * ScaleDrawLength
            End If
        Next ii

        msg = SlabDepth(DepthNo)

        ' The largest load's arrow takes 30% of the height, or 20% in band-beam mode where the
        ' slab sits higher.
        PtLoadHt = 0.3

        If BandBeam = BlckClick Then
            PtLoadHt = 0.2
        End If

        ' CC1 is reset to the unshifted deck line, which in band-beam mode is also the common
        ' slab-top line.
        CC1 = 0.6 * FormPointLoadForm.picDraw.ClientRectangle.Height -
               0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height

        If BandBeam = BlckClick Then
            CC1 = 0.4 * FormPointLoadForm.picDraw.ClientRectangle.Height -
                0.008097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
        End If

        StartY = CC1

        StartX = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                 MaxLHOverhang * ScaleDrawLength

        ' Arrow height is PtLoadHt × height / NN × load. With a height of 500, NN = 20 and a load
        ' of 10 at 0.3, the arrow is 75 pixels and the largest load gets 150.
        NN = PointLoadValue(1)
        For x = 1 To NoofPointloads
            If PointLoadValue(x) > NN Then
                NN = PointLoadValue(x)
            End If
        Next

        d.Width = 1
        ' Each load: find the slab top under it, draw its arrow and value, then add travel arrows
        ' for moving loads and a second outline for wheels.
        For x = 1 To NoofPointloads
            id = 0
            ' Positions are measured from support 1, whose x is StartX.
            If MovingLoad(x) = True Then
                LoadPosition = StartPoint(x)
            Else
                LoadPosition = xcoordinate(x)
            End If
            z = SlabDepth(1)
            ' Subtracts the depth of the span the load sits in. Exactly on an interior support it
            ' takes the deeper neighbour. For example, spans 4000 and 5000 with depths 200 and 250
            ' and a load at 4000 subtract 250 at ii = 1, and ii = 2 adds nothing because the
            ' left-end case only acts for span 1.
            For ii = 1 To NoofSpans

                If LoadPosition > id And LoadPosition < id + SpanLength(ii) Then
                    StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                ElseIf LoadPosition = id Then
                    If ii > 1 Then
                    Else
                        StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                    End If
                ElseIf LoadPosition = id + SpanLength(ii) Then
                    If ii < NoofSpans Then
                        If SlabDepth(ii + 1) > SlabDepth(ii) Then
                            StartY = StartY - SlabDepth(ii + 1) * ScaleDrawHeight
                        Else
                            StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                        End If
                    Else
                        StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                    End If
                End If
                id = id + SpanLength(ii)
                ' In band-beam mode all slab tops share CC1, so StartY is reset each pass and the
                ' arrow tip stays on that line.
                If BandBeam = BlckClick Then
                    StartY = CC1
                End If
            Next
            ' StartX now holds the load's x. It is reset at the end of the pass, so loads do not
            ' accumulate.
            StartX = StartX + LoadPosition * ScaleDrawLength

            d.Color = Drawing.Color.DarkSalmon

            If Wheel(x) = True Then
                d.Color = Drawing.Color.DarkSalmon
            Else
                If MovingLoad(x) = True Then
                    d.Color = Drawing.Color.DarkSalmon
                End If
            End If

            ' Shaft from the slab top upward, with a length proportional to the load.
            sngX1 = StartX
            sngY1 = StartY
            sngX2 = StartX
            sngY2 = StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x)
            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            ' Two short lines form the arrowhead at the slab top.
            sngX1 = StartX
            sngY1 = StartY
            sngX2 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
            sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            sngX1 = StartX
            sngY1 = StartY
            sngX2 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
            sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

            DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

            ' A wheel load gets a second, higher head, a second full shaft one wheel width to the
            ' right, and a bar joining the two shaft tops.
            If Wheel(x) = True Then
                sngX1 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                sngX2 = StartX
                sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                sngX2 = StartX
                sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY1 = StartY
                sngX2 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY2 = StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x)
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY1 = StartY
                sngX2 = StartX + WheelWidth(x) * ScaleDrawLength - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY1 = StartY
                sngX2 = StartX + WheelWidth(x) * ScaleDrawLength + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + WheelWidth(x) * ScaleDrawLength - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                sngX2 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + WheelWidth(x) * ScaleDrawLength + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                sngX2 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX
                sngY1 = StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x)

                sngX2 = StartX + WheelWidth(x) * ScaleDrawLength
                sngY2 = StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x)
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If

            ' The value is centred above the shaft, or above the middle of the wheel width for a
            ' wheel.
            msg = CStr(PointLoadValue(x))

            If Wheel(x) = False Then
                BoxS = g.MeasureString(msg, f)

                DrawStringMethod(g, msg, f, Brushes.DarkSalmon, StartX - BoxS.Width / 2,
                                 StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height /
                                NN * PointLoadValue(x) - BoxS.Height)
            Else
                BoxS = g.MeasureString(msg, f)
                DrawStringMethod(g, msg, f, Brushes.DarkSalmon, StartX + WheelWidth(x) * ScaleDrawLength / 2 - BoxS.Width / 2,
                                 StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) - BoxS.Height)
            End If


            ' A moving load also marks its end point. The slab-top search is repeated for EndPoint
            ' with the same rules as for the start.
            If MovingLoad(x) = True Then
                StartY = CC1 'set start point for ground line
                id = 0
                z = SlabDepth(1)
                LoadPosition = EndPoint(x)
                For ii = 1 To NoofSpans

                    If LoadPosition > id And LoadPosition < id + SpanLength(ii) Then
                        StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                    ElseIf LoadPosition = id Then
                        If ii > 1 Then
                        Else
                            StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                        End If
                    ElseIf LoadPosition = id + SpanLength(ii) Then
                        If ii < NoofSpans Then
                            If SlabDepth(ii + 1) > SlabDepth(ii) Then
                                StartY = StartY - SlabDepth(ii + 1) * ScaleDrawHeight
                            Else
                                StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                            End If
                        Else
                            StartY = StartY - SlabDepth(ii) * ScaleDrawHeight
                        End If
                    End If

                    id = id + SpanLength(ii)
                    If BandBeam = BlckClick Then
                        StartY = CC1
                    End If
                Next

                ' StartX advances by the travel distance to the end point.
                StartX = StartX + (EndPoint(x) - StartPoint(x)) * ScaleDrawLength

                sngX1 = StartX
                sngY1 = StartY
                sngX2 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX
                sngY1 = StartY
                sngX2 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                If Wheel(x) = True Then
                    sngX1 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                    sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    sngX2 = StartX
                    sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                    sngX1 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                    sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    sngX2 = StartX
                    sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                End If

                ' The dashed shaft uses three dashes of 1/5 of the arrow height separated by gaps:
                ' 0–1/5, 2/5–3/5 and 4/5–1.
                For n = 1 To 3 Step 1
                    sngX1 = StartX
                    sngY1 = StartY - (n - 1) * 2 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                    sngX2 = StartX
                    sngY2 = StartY - ((n - 1) * 2 + 1) * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                Next
                ' The dashed travel line at 3/5 of the arrow height uses 10 dashes and 9 gaps,
                ' each 1/19 of the travel, so together they exactly span from end back to start.
                For n = 1 To 10 Step 1
                    sngX1 = StartX - (n - 1) * 2 * (EndPoint(x) - StartPoint(x)) * ScaleDrawLength / 19
                    sngY1 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                    sngX2 = StartX - ((n - 1) * 2 + 1) * (EndPoint(x) - StartPoint(x)) * ScaleDrawLength / 19
                    sngY2 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                Next

                ' Head at the end point, pointing right.
                sngX1 = StartX
                sngY1 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                sngX2 = StartX - 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5 -
                     0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX
                sngY1 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                sngX2 = StartX - 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5 +
                     0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                ' Head at the start point, pointing left, so the travel line is a double-headed
                ' arrow.
                sngX1 = StartX - (EndPoint(x) - StartPoint(x)) * ScaleDrawLength
                sngY1 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                sngX2 = StartX - (EndPoint(x) - StartPoint(x)) * ScaleDrawLength + 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5 -
                     0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX - (EndPoint(x) - StartPoint(x)) * ScaleDrawLength
                sngY1 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                sngX2 = StartX - (EndPoint(x) - StartPoint(x)) * ScaleDrawLength + 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 3 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5 +
                     0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
            End If

            ' For wheels a dashed second shaft and double head are drawn one wheel width left of
            ' StartX. StartX is the end point for moving loads and the load point otherwise.
            If Wheel(x) = True Then
                StartX = StartX - WheelWidth(x) * ScaleDrawLength
                sngX1 = StartX
                sngY1 = StartY
                sngX2 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX
                sngY1 = StartY
                sngX2 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY2 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height

                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX - 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                sngX2 = StartX
                sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                sngX1 = StartX + 0.006447453255963894 * FormPointLoadForm.picDraw.ClientRectangle.Width
                sngY1 = StartY - 0.04048582995951417 * FormPointLoadForm.picDraw.ClientRectangle.Height
                sngX2 = StartX
                sngY2 = StartY - 0.08097165991902834 * FormPointLoadForm.picDraw.ClientRectangle.Height
                DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)

                For n = 1 To 3 Step 1
                    sngX1 = StartX
                    sngY1 = StartY - (n - 1) * 2 * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                    sngX2 = StartX
                    sngY2 = StartY - ((n - 1) * 2 + 1) * PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x) / 5
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                Next


                ' The dashed top bar has three dashes of 1/5 of the wheel width.
                For n = 1 To 3 Step 1
                    sngX1 = StartX + (n - 1) * 2 * WheelWidth(x) * ScaleDrawLength / 5
                    sngY1 = StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x)
                    sngX2 = StartX + ((n - 1) * 2 + 1) * WheelWidth(x) * ScaleDrawLength / 5
                    sngY2 = StartY - PtLoadHt * FormPointLoadForm.picDraw.ClientRectangle.Height / NN * PointLoadValue(x)
                    DrawLine(g, d, sngX1, sngY1, sngX2, sngY2)
                Next
            End If

            ' Both start points are reset so the next load is measured from support 1 and the deck
            ' line again.
            StartX = 0.012894906511927788 * FormPointLoadForm.picDraw.ClientRectangle.Width +
                     MaxLHOverhang * ScaleDrawLength

            StartY = CC1 'reset start point
        Next

        ' These shared values are left at zero after a normal finish. The error path skips this
        ' reset.
        x1 = 0
        x2 = 0
        CC1 = 0

        ' The bitmap is not disposed because picDraw now owns it, and the next call disposes it as
        ' oldImage.
        f.Dispose()
        d.Dispose()
        g.Dispose()
        Exit Sub
' Releases the font, pen and graphics before reporting.
Err_Handler:
        f.Dispose()
        d.Dispose()
        g.Dispose()
        ' An error whose text equals "Cancel was selected." ends the drawing without a message.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error shows its text, then a second message saying the project will be
            ' saved.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. " &
                   "The project data will now be saved.")

            ' The project is saved after the messages are dismissed, and the method then returns
            ' with the picture only partly drawn.
            Call SaveProject()
        End If

    End Sub


End Module
