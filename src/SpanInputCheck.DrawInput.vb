' Draws a side elevation of the spans entered on SpanInformationForm into a new bitmap shown in
' Picture1. It draws black deck lines, blue slab outlines and span numbers, and red support
' symbols with support numbers, then adds an overall length dimension, support widths, and depth
' dimensions for the deepest and shallowest slab and, when BandBeam is 1, band beam. Every
' position is a fixed fraction of the picture's client size plus a real length in millimetres
' scaled by ScaleDrawLength or ScaleDrawHeight, and those scales come from totals found at the
' start. The drawing carries running state in module-level variables (CC1, A, B, StartX, StartY,
' x1, x2), so its blocks depend on running in order, and x1, x2 and CC1 are reset to zero on a
' normal exit.
Imports System.Drawing.Drawing2D
Partial Module SpanInputCheck
#Region "Draw Picture"

    ''' <summary>
    ''' Index 1 of SlabDepth, SpanLength, SupportWidth and the overhang arrays is read
    ''' unconditionally, so NoofSpans is expected to be at least 1. Span arrays run 1..NoofSpans,
    ''' and SupportWidth and BandBeamDepth run 1..NoofSpans+1, because support i sits at the left
    ''' end of span i.
    ''' </summary>
    Public Sub DrawInput()
        'This sub draws the input spans and deck details picture

        '"MaxSlabDepth" is the maximum depth of one slab in the set of spans, found HERE
        '"TotalLength" is the total length of all the spans (mm), found HERE
        '"MaxLHOverhang" is the maximum LHS overhang or half the width of the LHS support, used to draw the picture
        '"MaxRHOverhang" is the maximum RHS overhang or half the width of the RHS support, used to draw the picture

        'Define a bitmap for holding the drawing image
        Dim ibm As Bitmap = New System.Drawing.Bitmap(SpanInformationForm.Picture1.Width, SpanInformationForm.Picture1.Height)

        'Now get a graphics object from the image so I can draw on the image
        Dim gr As Graphics = Graphics.FromImage(ibm)

        'Create a pen for drawing the outline
        Dim myPen As Pen = New Pen(System.Drawing.Brushes.Blue, 1)

        ' DrawGraphicArea is given the whole bitmap, using inclusive right and bottom edges (hence
        ' the -1), before any span is drawn over it.
        DrawGraphicArea(gr, New Rectangle(0, 0, ibm.Width - 1, ibm.Height - 1))
        ' The new bitmap is attached before the old image is disposed, so the picture box never
        ' holds a disposed image, and all later drawing goes into the attached bitmap through gr.
        Dim oldPictureImage As Image = SpanInformationForm.Picture1.Image
        SpanInformationForm.Picture1.Image = ibm
        If oldPictureImage IsNot Nothing Then oldPictureImage.Dispose()

        Dim X1Slab, Y1Slab, X2Slab, Y2Slab As Single 'Coordinates of sqare for outline of slabs
        ' MyFont (bold) is used to measure every label and to draw the two captions, and LabelFont
        ' draws the numbers themselves. Centring therefore uses the bold width.
        Dim MyFont As New Font("MS Sans Serif", 8, FontStyle.Bold) 'Define the text font to be used
        Dim LabelFont As New Font("MS Sans Serif", 8)
        Dim TextSize As New SizeF() 'Size of text
        ' From here on, any run-time error jumps to INPUTERR1, which disposes the drawing objects.
        ' A failure above this line, such as creating the bitmap, does not reach that handler.
        On Error GoTo INPUTERR1

        'Draw the slabs on the picture
        'Find the total length of the slabs in order to set the scale, in mm
        TotalLength = 0
        ' Both running extremes start from span 1. With a single span the maximum and minimum
        ' indices are therefore both 1, and the minimum depth dimension is skipped later.
        MaxSlabDepth = SlabDepth(1)
        ' Despite its name, MaxSlabDepth1 tracks the smallest slab depth, and MinSlabDepthNumber
        ' is the span that has it.
        Dim MaxSlabDepth1 As Single = SlabDepth(1)
        Dim MaxSlabDepthNumber As Short = 1
        ' LBHSupport and UBHSupport are the support indices of the deepest and shallowest band
        ' beam. They stay 1 when BandBeam is not 1 and are then unused.
        Dim LBHSupport As Short = 1
        Dim MinSlabDepthNumber As Short = 1
        Dim UBHSupport As Short = 1
        Dim i As Short
        ' The strict < and > comparisons keep the first span that reaches an extreme. Ties are
        ' settled by the next loop.
        For i = 1 To NoofSpans
            TotalLength = TotalLength + SpanLength(i)
            If MaxSlabDepth < SlabDepth(i) Then
                'The maximum slab depth is found here.
                MaxSlabDepth = SlabDepth(i)
                MaxSlabDepthNumber = i
            End If

            If MaxSlabDepth1 > SlabDepth(i) Then
                'The minimum slab depth is found here.
                MaxSlabDepth1 = SlabDepth(i)
                MinSlabDepthNumber = i
            End If
        Next i


        ' Among spans of equal extreme depth, the longest span wins, which gives its depth
        ' dimension the most room. Example: depths 200, 250, 250 with lengths 5000, 4000, 6000.
        ' The first loop picks span 2 as deepest, and this loop moves it to span 3 because 6000 >
        ' 4000. Span 1 stays the shallowest.
        For i = 1 To NoofSpans
            ''This section of code finds the greatest width slab in cases where there are two or more slabs with the same depth
            If SlabDepth(i) = MaxSlabDepth Then
                If SpanLength(i) > SpanLength(MaxSlabDepthNumber) Then
                    MaxSlabDepthNumber = i
                End If
            End If
            If SlabDepth(i) = MaxSlabDepth1 Then
                If SpanLength(i) > SpanLength(MinSlabDepthNumber) Then
                    MinSlabDepthNumber = i
                End If
            End If

        Next

        ' With band beams, MaxSlabDepth becomes the larger of the deepest slab and the deepest
        ' band beam, so the vertical scale fits whichever is taller. LBHSupport moves only when a
        ' band beam is strictly deeper than every slab. Otherwise it stays at support 1.
        If BandBeam = 1 Then
            'Make the max depth any band beam depth which is greater and find the min band beam depth
            For i = 1 To NoofSpans + 1
                If BandBeamDepth(i) > MaxSlabDepth Then
                    'The maximum slab depth is found here.
                    MaxSlabDepth = BandBeamDepth(i)
                    LBHSupport = i
                End If
            Next i
            ' The minimum is taken over band beam depths alone, starting from support 1, so a
            ' support with a band beam depth of 0 becomes the minimum.
            MaxSlabDepth1 = BandBeamDepth(1)
            For i = 2 To NoofSpans + 1

                If MaxSlabDepth1 > BandBeamDepth(i) Then
                    'The minimum band beam depth is found here.
                    MaxSlabDepth1 = BandBeamDepth(i)
                    UBHSupport = i
                End If
            Next i
            ''This section of code finds the greatest width slab in cases where there are two or more slabs with the same depth
            For i = 1 To NoofSpans + 1
                If BandBeamDepth(i) = MaxSlabDepth Then
                    If SupportWidth(i) > SupportWidth(LBHSupport) Then
                        LBHSupport = i
                    End If
                End If
                If BandBeamDepth(i) = MaxSlabDepth1 Then
                    If SupportWidth(i) > SupportWidth(UBHSupport) Then
                        UBHSupport = i
                    End If
                End If
            Next

        End If

        ' CC1 is the y of the current deck line, with y growing downward. Without band beams every
        ' deck line sits at 60% of the height, so slab tops step up and down with depth. With band
        ' beams the base is 40%, and each span's deck is pushed down by its own slab depth, so all
        ' slab tops line up.
        CC1 = 0.6 * (SpanInformationForm.Picture1.ClientRectangle.Height) 'Height at base for drawing spans and deck framing
        If BandBeam = 1 Then
            CC1 = 0.4 * (SpanInformationForm.Picture1.ClientRectangle.Height) 'Height at base for drawing spans and deck framing
        End If


        'maximum LHS overhang
        MaxLHOverhang = SupportWidth(1) / 2
        ' Room is reserved left of support 1 for whichever sticks out further, the deck overhang
        ' or half the support. Example: support 300 and overhang 200 give 200, while overhang 100
        ' gives 150.
        If LHSDeckOverhang(1) > MaxLHOverhang Then
            MaxLHOverhang = LHSDeckOverhang(1)
        End If

        'Maximum RHS overhang
        MaxRHOverhang = SupportWidth(NoofSpans + 1) / 2
        ' The same rule applies at the right end, using the last span's overhang and the last
        ' support, which is support NoofSpans+1.
        If RHSDeckOverhang(NoofSpans) > MaxRHOverhang Then
            MaxRHOverhang = RHSDeckOverhang(NoofSpans)
        End If

        ' Pixels per millimetre, chosen so the spans plus both end allowances fill the usable
        ' width. Example: a width of 1000, spans of 4000 and 6000, MaxLHOverhang 200 and
        ' MaxRHOverhang 150 give 958 / 10350 ≈ 0.0926, so the 4000 span is about 370 pixels long.
        ScaleDrawLength = ((SpanInformationForm.Picture1.ClientRectangle.Width) * 0.958) / (TotalLength + MaxLHOverhang + MaxRHOverhang) 'scale factor to convert from real lengths (mm) to drawing lengths (pixels)
        ' The deepest slab or band beam is drawn 20% of the picture height tall. Example: a height
        ' of 500 and MaxSlabDepth 250 give 0.4 pixels per mm, so the 250 slab is 100 pixels deep.
        ScaleDrawHeight = (SpanInformationForm.Picture1.ClientRectangle.Height * 0.2) / MaxSlabDepth 'scale factor to convert from real lengths (mm) to drawing lengths (pixels)
        ' A is the running vertical offset added to support symbols and band beam bottoms. It is 0
        ' for RibAttach 1, and otherwise a small negative fraction of the height that lifts the
        ' supports slightly.
        If RibAttach = 1 Then
            A = 0
        Else
            A = SpanInformationForm.Picture1.ClientRectangle.Height * -0.008492569002123142
        End If

        ' Deck lines are black and 3 wide. RibAttach 1 thickens them to 5.
        myPen.Width = 3
        myPen.Color = Color.Black

        If RibAttach = 1 Then
            myPen.Width = 5
        End If
        If BandBeam = 1 Then
            ' With band beams, span 1's deck is lowered by its slab depth. This is undone before
            ' the span loop, once span 1 and supports 1 and 2 are drawn.
            CC1 = CC1 + SlabDepth(1) * ScaleDrawHeight
        End If


        ' Start drawing the spans
        ' Draw the Top of the first slab (+) Overhang
        X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - LHSDeckOverhang(1)) * ScaleDrawLength)
        ' Every x below is the fixed left margin plus a real distance times ScaleDrawLength,
        ' measured from the left edge of the reserved overhang zone, so support 1 sits at margin +
        ' MaxLHOverhang. Every deck y is CC1 lifted by a small fixed fraction of the height.
        Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
        X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + RHSDeckOverhang(1)) * ScaleDrawLength)
        Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

        'Draw the rebate if required
        If IntEndContinuity = 1 And RHSDeckEnd(1) = 1 And IntEndSup(2) = 1 Then
            ' The rebate is drawn when continuity is on, span 1's right deck end flag is set and
            ' support 2 is an intermediate end support. A 5-wide line overdraws the last B of span
            ' 1's deck up to support 2. B is 10% of the span, raised to a floor proportional to
            ' the picture width.
            myPen.Width = 5
            B = 0.1 * SpanLength(1)
            If B < SpanInformationForm.Picture1.ClientRectangle.Width * 0.02560819462227913 Then
                B = SpanInformationForm.Picture1.ClientRectangle.Width * 0.02560819462227913
            End If
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - LHSDeckOverhang(1) + SpanLength(1) - B) * ScaleDrawLength)
            Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1)) * ScaleDrawLength)
            Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
        End If
        'Draw the band beam for span 1 (if required)
        myPen.Width = 1
        ' From here slab outlines are thin blue lines drawn above the deck line: y minus depth
        ' times ScaleDrawHeight is higher on screen.
        myPen.Color = Color.Blue
        If BandBeam = 1 Then
            ' x1 is the larger of span 1's left overhang and half of support 1. It is kept in the
            ' shared x1 because the band beam under support 1 reuses it, so nothing may change x1
            ' in between.
            x1 = LHSDeckOverhang(1)
            If x1 < SupportWidth(1) / 2 Then x1 = SupportWidth(1) / 2
            ' If support 1 has a band beam, the left edge of the outline starts at the beam
            ' bottom, (BandBeamDepth(1) - SlabDepth(1)) scaled below the deck. Otherwise the depth
            ' difference term is zero and the edge starts on the deck line.
            If BandBeamDepth(1) > 0 Then
                X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - x1) * ScaleDrawLength)
                Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - x1) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            Else
                X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - x1) * ScaleDrawLength)
                Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + (SlabDepth(1) - SlabDepth(1)) * ScaleDrawHeight
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - x1) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            End If
            ' Each outline segment starts where the previous one ended. The top line runs from the
            ' left edge to support 2, where the span loop draws its step.
            X1Slab = X2Slab
            Y1Slab = Y2Slab
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1)) * ScaleDrawLength)
            Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            ' For a single span, the top line continues over the right end, to the larger of span
            ' 1's right overhang and half of support 2, mirroring the left side.
            If NoofSpans = 1 Then
                'Draw the Top of the first slab (+) Overhang
                x2 = RHSDeckOverhang(1)
                If x2 < SupportWidth(2) / 2 Then x2 = SupportWidth(2) / 2
                X1Slab = X2Slab
                Y1Slab = Y2Slab
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + x2) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            End If
        Else
            ' Draw the Top of the first slab (+) Overhang
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - LHSDeckOverhang(1)) * ScaleDrawLength)
            ' Without band beams, the left edge of span 1's outline is a vertical line at the
            ' start of the deck overhang, rising from the deck line to the slab top.
            Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - LHSDeckOverhang(1)) * ScaleDrawLength)
            Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight

            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            ' With several spans, the top line stops at support 2 and the loop continues from
            ' there. A single span's top line also covers its right overhang.
            If NoofSpans > 1 Then
                X1Slab = X2Slab
                Y1Slab = Y2Slab
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1)) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            Else
                'Draw the Top of the first slab (+) Overhang
                X1Slab = X2Slab
                Y1Slab = Y2Slab
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + RHSDeckOverhang(1)) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            End If

            If NoofSpans = 1 Then
                'Draw the Top of the first slab (+) Overhang
                X1Slab = X2Slab
                Y1Slab = Y2Slab
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + RHSDeckOverhang(1)) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            End If
        End If

        'Put Span Numbers in Blue
        msg = "1"
        ' The span number is centred at mid-span by subtracting half its measured width, and it is
        ' raised above the slab top by a fixed fraction of the height. The zero-multiplied term
        ' adds no offset.
        TextSize = gr.MeasureString(msg, MyFont)

        DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Blue, ((SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1) / 2) * ScaleDrawLength) - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142))

        'Draw the supports
        'Draw the LH Support

        If SupportWidth(1) > 0 Then 'Draw the Support
            ' With band beams, A drops by how far support 1's beam reaches below span 1's slab, so
            ' the support hangs under the beam rather than under the deck.
            If BandBeam = 1 Then
                A = A + (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight
            End If
            ' For band beams without RibAttach, adding this fraction cancels the lift that A was
            ' given at the start.
            If BandBeam = 1 And RibAttach = 0 Then
                A = A + SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If


            ' The red support symbol is a triangle. Its apex is just below the deck at the support
            ' centre, and its two base corners lie equally left and right of the apex, one fixed
            ' fraction of the height lower.
            myPen.Width = 1
            myPen.Color = Color.Red
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.014938113529662825 + (MaxLHOverhang) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            'draw left vertical leg of support
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.014938113529662825 + (MaxLHOverhang) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.02774221084080239 + (MaxLHOverhang) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.02774221084080239 + (MaxLHOverhang) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            ' The thick line across the apex shows the real support width, centred on the support:
            ' SupportWidth(1)/2 scaled on each side.
            myPen.Width = 3
            'draw the top of the support
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang - SupportWidth(1) / 2) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SupportWidth(1) / 2) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            'Draw the support band beam for support 1 (if required)
            If BandBeam = 1 Then
                ' Band beam under support 1. Because A now includes the beam's extra depth, this
                ' horizontal line lies at the beam bottom. It runs from x1 left of the support to
                ' the support's right face, and the next line rises by the same depth back to span
                ' 1's deck.
                myPen.Width = 1
                myPen.Color = Color.Blue
                X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang - x1) * ScaleDrawLength)
                Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A

                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SupportWidth(1) / 2) * ScaleDrawLength)
                Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

                X1Slab = X2Slab
                ' Y1Slab is left as it was, so the vertical rise starts at the beam bottom.
                Y1Slab = Y1Slab
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SupportWidth(1) / 2) * ScaleDrawLength)
                Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            End If

            'Put Support number in Red
            msg = "1"
            ' The support number goes below the triangle base, centred on the support.
            TextSize = gr.MeasureString(msg, MyFont)
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Red, ((SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength) - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.12738853503184713) + A)
            ' The A adjustments are reversed under the same conditions, so A returns to its base
            ' value before support 2. Any change to the conditions that add to A must be mirrored
            ' here.
            If BandBeam = 1 Then
                A = A - (BandBeamDepth(1) - SlabDepth(1)) * ScaleDrawHeight
            End If
            If BandBeam = 1 And RibAttach = 0 Then
                A = A - SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If

        Else
            ' A support with zero width gets only its number, at the usual label height.
            msg = "1"
            TextSize = gr.MeasureString(msg, MyFont)
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Red, ((SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength) - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.12738853503184713) + A)

        End If

        'Draw the second support
        If SupportWidth(2) > 0 Then 'Draw the Support
            ' Support 2 sits at SpanLength(1) past support 1. Its band beam depth is measured
            ' against span 1's slab because A is built from the left side.
            If BandBeam = 1 Then
                A = A + (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight
            End If
            If BandBeam = 1 And RibAttach = 0 Then
                A = A + SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If
            ' When span 1 carries a rebate into support 2, that support is also lowered by one
            ' more small fraction. It is raised again after its number is drawn.
            If IntEndContinuity = 1 And RHSDeckEnd(1) = 1 And IntEndSup(2) = 1 Then
                A = A + SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If

            myPen.Width = 1
            myPen.Color = Color.Red
            ' The triangle and width line repeat the support 1 geometry, shifted right by
            ' SpanLength(1).
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.014938113529662825 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            'draw left vertical leg of support
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.014938113529662825 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.02774221084080239 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.02774221084080239 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            myPen.Width = 3
            'draw the top of the support
            X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1) - SupportWidth(2) / 2) * ScaleDrawLength
            Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength
            Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            'Draw the support band beam for support 2 (if required)
            If BandBeam = 1 Then
                myPen.Width = 1
                myPen.Color = Color.Blue
                ' The band beam under support 2 has three segments. The left face drops from span
                ' 1's deck to the beam bottom, a line runs across the support width, and the right
                ' face rises to the next span's deck.
                X1Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) - SupportWidth(2) / 2) * ScaleDrawLength)
                Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) - SupportWidth(2) / 2) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                X1Slab = X2Slab
                Y1Slab = Y2Slab
                X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength)
                Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                ' The right face rises by the depth relative to span 1 when there is no span 2, or
                ' relative to span 2 otherwise, so it meets the deck line that span 2 will draw.
                If NoofSpans = 1 Then
                    X1Slab = X2Slab
                    Y1Slab = Y2Slab
                    X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength)
                    Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                Else
                    X1Slab = X2Slab
                    Y1Slab = Y2Slab
                    X2Slab = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + ((MaxLHOverhang + SpanLength(1) + SupportWidth(2) / 2) * ScaleDrawLength)
                    Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - (BandBeamDepth(2) - SlabDepth(2)) * ScaleDrawHeight
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                End If
            End If
            'Put Support number in Red
            msg = "2"
            TextSize = gr.MeasureString(msg, MyFont)
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Red, ((SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength) - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.12738853503184713) + A)
            ' The reversal matches the three additions made for support 2, in the same conditions.
            If BandBeam = 1 Then
                A = A - (BandBeamDepth(2) - SlabDepth(1)) * ScaleDrawHeight
            End If
            If BandBeam = 1 And RibAttach = 0 Then
                A = A - SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If
            If IntEndContinuity = 1 And RHSDeckEnd(1) = 1 And IntEndSup(2) = 1 Then
                A = A - SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If
        Else

            msg = "2"
            TextSize = gr.MeasureString(msg, MyFont)
            ' When support 2 has no width, only its number is drawn, at the level of the other
            ' support numbers.
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Red, ((SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength) - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.12738853503184713) + A)
        End If
        ' Loop state: StartX is the x of the support at the left end of the next span, and StartY
        ' is the previous slab's top. Each iteration draws from them and then advances them.
        StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang + SpanLength(1)) * ScaleDrawLength
        StartY = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(1)) * ScaleDrawHeight
        If BandBeam = 1 Then
            ' CC1 is returned to the bare band beam base. Each iteration adds its own span's slab
            ' depth and removes it again at the end.
            CC1 = CC1 - SlabDepth(1) * ScaleDrawHeight
        End If
        ' Draws spans 2..NoofSpans and the support at each right end. With one span this loop does
        ' not run. n is a module-level variable here.
        For n = 2 To NoofSpans 'Draw the last slabs

            If BandBeam = 1 Then
                CC1 = CC1 + SlabDepth(n) * ScaleDrawHeight
            End If
            ' Each span's deck line starts black and 3 wide. With ribs attached and no HP+ ends,
            ' it is drawn 5 wide along its whole length.
            myPen.Width = 3

            myPen.Color = Color.Black

            If RibAttach = 1 And HPPlusEnds = 0 Then
                myPen.Width = 5 ' Make the rib thicker to show the C-profiles attached to the rib.
            End If

            ' Draw the Top of the first slab (+) Overhang
            X1Slab = StartX - (LHSDeckOverhang(n) * ScaleDrawLength)
            Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
            X2Slab = StartX + ((SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength)
            Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            ' With HP+ ends, any of the conditions below promotes the pen to 5, and then the whole
            ' deck line is redrawn. When none holds, the pen stays 3 and the redraw repeats the
            ' first line.
            If RibAttach = 1 And HPPlusEnds = 1 Then
                'Highlight the HPPLus ends
                If n = NoofSpans Then
                    'Highlight the last HP+ End on the last span
                    myPen.Width = 5
                End If
                ' When support 1 has no width, the left HP+ end falls on span 2.
                If SupportWidth(1) = 0 And n = 2 Then
                    'Highlight the LHS HP+ End on span 2
                    myPen.Width = 5
                End If
                ' When the last support has no width, the right HP+ end falls on the second-last
                ' span.
                If SupportWidth(NoofSpans + 1) = 0 And n = NoofSpans - 1 Then
                    'Highlight the RHS HP+ End on 2nd last span
                    myPen.Width = 5
                End If
                If RHSDeckEnd(n) = 1 Then
                    'Highlight a RHS HP+ End
                    myPen.Width = 5
                End If
                If RHSDeckEnd(n - 1) = 1 Then
                    'Highlight a RHS HP+ End
                    myPen.Width = 5
                End If
                X1Slab = StartX - (LHSDeckOverhang(n) * ScaleDrawLength)
                Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                X2Slab = StartX + ((SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength)
                Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                ' And binds tighter than Or, so this holds for span 2, for span 3 when support 1
                ' has no width, or for any later span whose span two back has its right deck end
                ' flag set. B is 10% of the span with a 300 mm floor. Example: 2400 gives 300, and
                ' 5000 gives 500.
                If n = 2 Or SupportWidth(1) = 0 And n = 3 Or n > 2 And RHSDeckEnd(n - 2) = 1 Then
                    'Highlight a LHS HP+ End on span 2
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    myPen.Width = 5
                    X1Slab = StartX - (LHSDeckOverhang(n) * ScaleDrawLength)
                    Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    X2Slab = StartX + (B * ScaleDrawLength)
                    Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                End If
                ' This holds for the second-last span, or, when the last support has no width, for
                ' the span before that (n > 2). The thick line covers the last B of the span plus
                ' its right overhang.
                If n = NoofSpans - 1 Or n > 2 And SupportWidth(NoofSpans + 1) = 0 And n = NoofSpans - 2 Then
                    'Highlight the RHS HP+ End on 2nd last span
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    myPen.Width = 5
                    X1Slab = StartX - (LHSDeckOverhang(n) * ScaleDrawLength) + ((SpanLength(n) - B) * ScaleDrawLength)
                    Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    X2Slab = StartX + ((SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength)
                    Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                End If

                ' If the next span's right deck end flag is set, the right end of this span is
                ' thickened over its last B and its overhang.
                If n < NoofSpans Then
                    ' Highlight the LHS HP+ End on the following span
                    If RHSDeckEnd(n + 1) = 1 Then
                        B = 0.1 * SpanLength(n)
                        If B < 300 Then
                            B = 300
                        End If
                        myPen.Width = 5
                        X1Slab = StartX - (LHSDeckOverhang(n) * ScaleDrawLength) + ((SpanLength(n) - B) * ScaleDrawLength)
                        Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                        X2Slab = StartX + ((SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength)
                        Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                    End If
                End If
            End If
            'Draw the rebate 
            If IntEndContinuity = 1 Then
                'Highlight the LHS rebate
                If RHSDeckEnd(n - 1) = 1 And IntEndSup(n) = 1 Then
                    ' The LHS rebate runs B from the support at StartX into span n, not from the
                    ' overhang start.
                    myPen.Width = 5
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    X1Slab = StartX
                    Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    X2Slab = StartX + (B * ScaleDrawLength)
                    Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                End If
                'Highlight the RHS rebate
                If RHSDeckEnd(n) = 1 And n < NoofSpans And IntEndSup(n + 1) = 1 Then
                    'highlight the end of the deck of span n that definately has the rebate
                    myPen.Width = 5
                    ' The RHS rebate ends exactly at the next support and leaves the overhang out.
                    B = 0.1 * SpanLength(n)
                    If B < 300 Then
                        B = 300
                    End If
                    X1Slab = StartX + ((SpanLength(n) - B) * ScaleDrawLength)
                    Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    X2Slab = StartX + (SpanLength(n) * ScaleDrawLength)
                    Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571)
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                End If
            End If

            myPen.Width = 1
            myPen.Color = Color.Blue
            ' The top outline normally stops at the next support. The last span also covers its
            ' right overhang or, with band beams, half of the last support when that is larger.
            ' Example: span 6000, overhang 100 and support 400 give 6200.
            LengthSlab = SpanLength(n)
            If n = NoofSpans Then
                LengthSlab = SpanLength(n) + RHSDeckOverhang(n)
            End If
            If n = NoofSpans And BandBeam = 1 And RHSDeckOverhang(n) < SupportWidth(n + 1) / 2 Then
                LengthSlab = SpanLength(n) + SupportWidth(n + 1) / 2
            End If
            ' The vertical step at StartX joins the previous slab's top to this slab's top, so it
            ' has zero length when the depths and deck levels match.
            X1Slab = StartX
            Y1Slab = StartY
            X2Slab = StartX
            Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(n)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            X1Slab = StartX
            Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(n)) * ScaleDrawHeight
            X2Slab = StartX + (LengthSlab) * ScaleDrawLength
            Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(n)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            'Put Span Numbers in Blue
            msg = CStr(n)
            TextSize = gr.MeasureString(msg, MyFont)

            ' The span number is centred on mid-span. Both IIf branches are zero, so the number of
            ' digits does not shift it.
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Blue, ((StartX + SpanLength(n) / 2 * ScaleDrawLength) - (TextSize.Width / 2)) - IIf(n < 10, 0 * (SpanInformationForm.Picture1.ClientRectangle.Width), 0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(n)) * ScaleDrawHeight - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142))

            ' StartX advances to the right-end support, and StartY becomes this slab's top, ready
            ' for the next step.
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            StartY = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) - (SlabDepth(n)) * ScaleDrawHeight
            ' Draw the Top of the last support
            If SupportWidth(n + 1) > 0 Then

                ' The support at the right of span n is adjusted like supports 1 and 2, with its
                ' band beam depth measured against span n's slab.
                If BandBeam = 1 Then
                    A = A + (BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight
                End If
                If BandBeam = 1 And RibAttach = 0 Then
                    A = A + SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
                End If

                If IntEndContinuity = 1 And RHSDeckEnd(n) = 1 And IntEndSup(n + 1) = 1 Then
                    A = A + SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
                End If

                myPen.Color = Color.Red

                ' Later supports are drawn with small offsets around StartX rather than with the
                ' left-margin constants. The base half-width is one fixed fraction of the width
                ' each side.
                X1Slab = StartX
                Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
                X2Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.006402048655569782)
                Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                'Draw the left leg of the support
                X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.006402048655569782)
                Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
                X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.006402048655569782)
                Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                ' Draw the rhs of the support
                X1Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.006402048655569782)
                Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.08492569002123142) + A
                X2Slab = StartX
                Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

                ' The thick line shows the real width of support n+1, centred on StartX.
                myPen.Width = 3
                X1Slab = StartX - (SupportWidth(n + 1) / 2) * ScaleDrawLength
                Y1Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
                X2Slab = StartX + (SupportWidth(n + 1) / 2) * ScaleDrawLength
                Y2Slab = CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) + A
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)


                'Draw the support band beam for support (n + 1) (if required)
                If BandBeam = 1 Then
                    ' The band beam outline drops from span n's deck to the beam bottom and
                    ' crosses the support.
                    myPen.Width = 1
                    myPen.Color = Color.Blue
                    X1Slab = StartX - ((SupportWidth(n + 1) / 2) * ScaleDrawLength)
                    Y1Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - ((BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight)
                    X2Slab = StartX - (SupportWidth(n + 1) / 2 * ScaleDrawLength)
                    Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                    X1Slab = X2Slab
                    Y1Slab = Y2Slab
                    X2Slab = StartX + ((SupportWidth(n + 1) / 2) * ScaleDrawLength)
                    Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A
                    DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                    ' An intermediate beam's right face rises to span n+1's deck. The last beam
                    ' rises to span n's deck, and the right-end line after the loop continues from
                    ' there.
                    If n < NoofSpans Then
                        X1Slab = X2Slab
                        Y1Slab = Y2Slab
                        X2Slab = StartX + (SupportWidth(n + 1) / 2 * ScaleDrawLength)
                        Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - ((BandBeamDepth(n + 1) - SlabDepth(n + 1)) * ScaleDrawHeight)
                        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                    Else
                        X1Slab = X2Slab
                        Y1Slab = Y2Slab
                        X2Slab = StartX + (SupportWidth(n + 1) / 2 * ScaleDrawLength)
                        Y2Slab = (CC1) - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + A - ((BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight)
                        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                    End If
                End If
            End If

            'Put Support number in Red
            msg = CStr(n + 1)
            TextSize = gr.MeasureString(msg, MyFont)
            ' The support number is drawn even when the support has zero width.
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Red, ((StartX - (TextSize.Width / 2)) - IIf(n + 1 < 10, 0 * (SpanInformationForm.Picture1.ClientRectangle.Width), 0 * (SpanInformationForm.Picture1.ClientRectangle.Width))), CC1 + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.12738853503184713) + A)

            ' The reversal also requires SupportWidth > 0, because the additions were made only
            ' inside that branch.
            If BandBeam = 1 And SupportWidth(n + 1) > 0 Then
                A = A - (BandBeamDepth(n + 1) - SlabDepth(n)) * ScaleDrawHeight
            End If
            If BandBeam = 1 And RibAttach = 0 And SupportWidth(n + 1) > 0 Then
                A = A - SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If
            If IntEndContinuity = 1 And RHSDeckEnd(n) = 1 And IntEndSup(n + 1) = 1 And SupportWidth(n + 1) > 0 Then
                A = A - SpanInformationForm.Picture1.ClientRectangle.Height * 0.008492569002123142
            End If

            If BandBeam = 1 Then
                ' CC1 drops span n's slab depth, leaving the band beam base for the next span.
                CC1 = CC1 - SlabDepth(n) * ScaleDrawHeight
            End If
        Next n
        'Put Support numbers and widths in red
        DrawStringMethod(gr, "Support numbers and widths (mm)", MyFont, System.Drawing.Brushes.Red, SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606, (0.4 * SpanInformationForm.Picture1.ClientRectangle.Height + MaxSlabDepth * ScaleDrawHeight) + 0.29723991507430997 * SpanInformationForm.Picture1.ClientRectangle.Height)

        'Put Span numbers and lengths in blue
        DrawStringMethod(gr, "Span numbers and lengths (mm)", MyFont, System.Drawing.Brushes.Blue, SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606, (0.4 * SpanInformationForm.Picture1.ClientRectangle.Height + MaxSlabDepth * ScaleDrawHeight) - (MaxSlabDepth * ScaleDrawHeight) - 0.3821656050955414 * SpanInformationForm.Picture1.ClientRectangle.Height)

        ' The right end of the outline is a vertical line at the larger of the last overhang and,
        ' with band beams, half the last support. It runs from the last slab top down to the deck
        ' or, when the last support has a band beam, to its bottom.
        myPen.Width = 1
        myPen.Color = Color.Blue
        x1 = RHSDeckOverhang(NoofSpans)
        If BandBeam = 1 And x1 < SupportWidth(NoofSpans + 1) / 2 Then
            x1 = SupportWidth(NoofSpans + 1) / 2
        End If

        If BandBeam = 1 Then
            ' x2 is how far the last band beam reaches below the last slab. It is 0 when that
            ' support has no beam depth or when there are no band beams.
            x2 = BandBeamDepth(NoofSpans + 1) - SlabDepth(NoofSpans)
            If BandBeamDepth(NoofSpans + 1) = 0 Then x2 = 0
        Else
            x2 = 0
        End If
        If BandBeam = 1 Then
            ' CC1 is temporarily set to the last span's deck level. It is restored right after, so
            ' the depth dimensions below start from the base again.
            CC1 = CC1 + (SlabDepth(NoofSpans)) * ScaleDrawHeight
        End If
        X1Slab = StartX + x1 * ScaleDrawLength
        Y1Slab = StartY
        X2Slab = StartX + x1 * ScaleDrawLength
        Y2Slab = CC1 - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.004246284501061571) + x2 * ScaleDrawHeight
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

        If BandBeam = 1 Then
            CC1 = CC1 - (SlabDepth(NoofSpans)) * ScaleDrawHeight
        End If

        'Draw the span length dimension line
        myPen.Width = 1
        ' The MaxSlabDepth terms cancel, so the length dimension line sits a fixed fraction above
        ' 40% of the height, clear of the slab tops.
        StartY = (0.4 * SpanInformationForm.Picture1.ClientRectangle.Height + MaxSlabDepth * ScaleDrawHeight) - (MaxSlabDepth * ScaleDrawHeight) - 0.16985138004246284 * SpanInformationForm.Picture1.ClientRectangle.Height
        StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
        X1Slab = StartX
        Y1Slab = StartY
        X2Slab = StartX + (TotalLength) * ScaleDrawLength
        Y2Slab = StartY
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

        'Draw ticks for the ends of the length indication lines.
        X1Slab = StartX
        ' Each support position gets a vertical tick and a short slash crossing the line.
        Y1Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
        X2Slab = StartX
        Y2Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

        X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.004268032437046522)
        Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
        X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.004268032437046522)
        Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

        ' StartX steps support by support. Each span length label is centred half a span back from
        ' the new tick and placed above the line.
        For n = 1 To NoofSpans
            StartX = StartX + SpanLength(n) * ScaleDrawLength
            X1Slab = StartX
            Y1Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            X2Slab = StartX
            Y2Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.004268032437046522)
            Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.004268032437046522)
            Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            msg = CStr(SpanLength(n))
            TextSize = gr.MeasureString(msg, MyFont)
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Blue, (StartX - (SpanLength(n) / 2 * ScaleDrawLength) - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), (0.4 * SpanInformationForm.Picture1.ClientRectangle.Height + MaxSlabDepth * ScaleDrawHeight) - (MaxSlabDepth * ScaleDrawHeight) - 0.24416135881104034 * SpanInformationForm.Picture1.ClientRectangle.Height)

        Next n

        'Write the support widths.
        StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
        ' Support widths are written on one row below the supports, each centred on its support.
        For i = 1 To NoofSpans + 1
            msg = CStr(SupportWidth(i))
            TextSize = gr.MeasureString(msg, MyFont)
            DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Red, (StartX - (TextSize.Width / 2)) - (0 * (SpanInformationForm.Picture1.ClientRectangle.Width)), (0.4 * SpanInformationForm.Picture1.ClientRectangle.Height + MaxSlabDepth * ScaleDrawHeight) + 0.21231422505307856 * SpanInformationForm.Picture1.ClientRectangle.Height)
            ' StartX is not advanced past the last support, because there is no span after it.
            If i <= NoofSpans Then
                StartX = StartX + SpanLength(i) * ScaleDrawLength
            End If
        Next i


        ' Draw the dimensions of the different slab depths
        'Draw the maximum slab depth
        StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
        ' StartX walks to the middle of the deepest span, summing the full lengths of the spans
        ' before it.
        For i = 1 To NoofSpans
            If i = MaxSlabDepthNumber Then
                StartX = StartX + SpanLength(i) / 2 * ScaleDrawLength
                Exit For
            Else
                StartX = StartX + SpanLength(i) * ScaleDrawLength

            End If

        Next i
        msg = CStr(SlabDepth(MaxSlabDepthNumber))
        ' After the loop, CC1 is back at its base. Without band beams that is the deck line. With
        ' band beams the deck is one slab depth below the base, hence the addition.
        StartY = CC1

        If BandBeam = 1 Then
            StartY = CC1 + (SlabDepth(MaxSlabDepthNumber)) * ScaleDrawHeight
        End If

        myPen.Width = 1
        ' The depth dimension is a vertical line just left of StartX, spanning the slab from deck
        ' to top.
        X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
        Y1Slab = StartY
        X2Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
        Y2Slab = StartY - (SlabDepth(MaxSlabDepthNumber)) * ScaleDrawHeight
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

        ' Short slashes mark both ends of the depth line, offset equally above and below each end.
        X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
        Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
        X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
        Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
        X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
        Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (SlabDepth(MaxSlabDepthNumber)) * ScaleDrawHeight
        X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
        Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (SlabDepth(MaxSlabDepthNumber)) * ScaleDrawHeight
        DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
        ' Draw the max slab
        msg = CStr(SlabDepth(MaxSlabDepthNumber))
        TextSize = gr.MeasureString(msg, MyFont)
        ' The depth label is centred vertically on the middle of the slab and drawn to the right
        ' of StartX.
        StartY = CC1 - (SlabDepth(MaxSlabDepthNumber) / 2) * ScaleDrawHeight - TextSize.Height / 2

        If BandBeam = 1 Then
            StartY = CC1 + (SlabDepth(MaxSlabDepthNumber) / 2) * ScaleDrawHeight - TextSize.Height / 2
        End If

        DrawStringMethod(gr, msg, LabelFont, System.Drawing.Brushes.Blue, StartX, StartY - 0 * (SpanInformationForm.Picture1.ClientRectangle.Height))

        'Draw the minimum slab depth
        If MaxSlabDepthNumber <> MinSlabDepthNumber Then
            ' The shallowest span gets the same dimension, but only when it is a different span
            ' from the deepest. This always happens unless all depths tie or there is one span.
            StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
            For i = 1 To NoofSpans
                If i = MinSlabDepthNumber Then
                    StartX = StartX + SpanLength(i) / 2 * ScaleDrawLength
                    Exit For
                Else
                    StartX = StartX + SpanLength(i) * ScaleDrawLength
                End If
            Next i
            msg = CStr(SlabDepth(MinSlabDepthNumber))
            StartY = CC1
            If BandBeam = 1 Then
                StartY = CC1 + (SlabDepth(MinSlabDepthNumber)) * ScaleDrawHeight
            End If
            myPen.Width = 1
            myPen.Color = Color.Blue
            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
            Y1Slab = StartY
            X2Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
            Y2Slab = StartY - (SlabDepth(MinSlabDepthNumber)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
            Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
            Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
            Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (SlabDepth(MinSlabDepthNumber)) * ScaleDrawHeight
            X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
            Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (SlabDepth(MinSlabDepthNumber)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            ' Draw the min slab
            msg = CStr(SlabDepth(MinSlabDepthNumber))
            TextSize = gr.MeasureString(msg, MyFont)
            StartY = CC1 - (SlabDepth(MinSlabDepthNumber) / 2) * ScaleDrawHeight - TextSize.Height / 2
            If BandBeam = 1 Then
                StartY = CC1 + (SlabDepth(MinSlabDepthNumber) / 2) * ScaleDrawHeight - TextSize.Height / 2
            End If
            DrawStringMethod(gr, CStr(SlabDepth(MinSlabDepthNumber)), LabelFont, System.Drawing.Brushes.Blue, StartX, StartY)
        End If

        'Draw the maximum band depth
        If BandBeam = 1 Then
            ' For the deepest band beam, StartX walks to the support LBHSupport itself (not a
            ' mid-span) by summing the span lengths before it. For the last support, the loop runs
            ' out at the right end.
            StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
            For i = 1 To NoofSpans
                If i = LBHSupport Then
                    StartX = StartX
                    Exit For
                Else
                    StartX = StartX + SpanLength(i) * ScaleDrawLength
                End If
            Next i
            msg = CStr(BandBeamDepth(LBHSupport))
            ' The beam depth is measured down from the base level, where the slab tops lie, so the
            ' line spans the full beam depth at that support.
            StartY = CC1 + (BandBeamDepth(LBHSupport)) * ScaleDrawHeight
            myPen.Width = 1
            myPen.Color = Color.Blue
            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
            Y1Slab = StartY
            X2Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
            Y2Slab = StartY - (BandBeamDepth(LBHSupport)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
            Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
            Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
            Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (BandBeamDepth(LBHSupport)) * ScaleDrawHeight
            X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
            Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (BandBeamDepth(LBHSupport)) * ScaleDrawHeight
            DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
            ' Draw the max band depth
            msg = CStr(BandBeamDepth(LBHSupport))
            TextSize = gr.MeasureString(msg, MyFont)

            If BandBeam = 1 Then
                ' BandBeam is already 1 inside this block, so the label is always re-centred on
                ' the middle of the beam.
                StartY = CC1 + (BandBeamDepth(LBHSupport) / 2) * ScaleDrawHeight - TextSize.Height / 2
            End If
            DrawStringMethod(gr, CStr(BandBeamDepth(LBHSupport)), LabelFont, System.Drawing.Brushes.Blue, StartX + 0 * (SpanInformationForm.Picture1.ClientRectangle.Width), StartY)

            'Draw the minimum band depth
            If LBHSupport <> UBHSupport Then
                ' The shallowest band beam is dimensioned only when it is a different support from
                ' the deepest, and it is located in the same way.
                StartX = SpanInformationForm.Picture1.ClientRectangle.Width * 0.021340162185232606 + (MaxLHOverhang) * ScaleDrawLength
                For i = 1 To NoofSpans
                    If i = UBHSupport Then
                        StartX = StartX
                        Exit For
                    Else
                        StartX = StartX + SpanLength(i) * ScaleDrawLength
                    End If
                Next i
                msg = CStr(BandBeamDepth(UBHSupport))
                StartY = CC1 + (BandBeamDepth(UBHSupport)) * ScaleDrawHeight
                myPen.Width = 1
                myPen.Color = Color.Blue
                X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
                Y1Slab = StartY
                X2Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.0017072129748186087)
                Y2Slab = StartY - (BandBeamDepth(UBHSupport)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)

                X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
                Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
                X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
                Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854)
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                X1Slab = StartX - (SpanInformationForm.Picture1.ClientRectangle.Width * 0.00597524541186513)
                Y1Slab = StartY + (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (BandBeamDepth(UBHSupport)) * ScaleDrawHeight
                X2Slab = StartX + (SpanInformationForm.Picture1.ClientRectangle.Width * 0.002560819462227913)
                Y2Slab = StartY - (SpanInformationForm.Picture1.ClientRectangle.Height * 0.021231422505307854) - (BandBeamDepth(UBHSupport)) * ScaleDrawHeight
                DrawLine(gr, myPen, X1Slab, Y1Slab, X2Slab, Y2Slab)
                ' Draw the min band depth
                msg = CStr(BandBeamDepth(UBHSupport))
                TextSize = gr.MeasureString(msg, MyFont)

                If BandBeam = 1 Then
                    StartY = CC1 + (BandBeamDepth(UBHSupport) / 2) * ScaleDrawHeight - TextSize.Height / 2
                End If
                DrawStringMethod(gr, CStr(BandBeamDepth(UBHSupport)), LabelFont, System.Drawing.Brushes.Blue, StartX, StartY)
            End If
        End If

        ' x1, x2 and CC1 are shared module variables used by this drawing. They are cleared so
        ' that a later call starts from known values.
        x1 = 0
        x2 = 0
        CC1 = 0

        'Clean up
        gr.Dispose()
        gr = Nothing
        myPen.Dispose()
        MyFont.Dispose()
        LabelFont.Dispose()


        ' A full garbage collection runs after each redraw. It is the last step before a normal
        ' exit.
        GC.Collect()
        Exit Sub


' The drawing objects are disposed here too, since the normal cleanup is skipped on error.
INPUTERR1:
        gr.Dispose()
        myPen.Dispose()
        MyFont.Dispose()
        LabelFont.Dispose()
        ' The error is recognised by its message text. A user cancel ends silently, without any
        ' message.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error shows its message, then an advice message, and then SaveProject is
            ' called, as that message announces.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

            SaveProject()
        End If
    End Sub

#End Region
End Module
