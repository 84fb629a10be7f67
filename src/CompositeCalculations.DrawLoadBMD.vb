' Draws a load diagram along the deck: factored slab loads appear as rows of small arrows with a
' line across their tops, and factored point loads appear as larger black arrows. A first pass
' finds the largest factored distributed load and the largest factored point load, and each sets
' its own vertical scale. The routine then walks the spans from left to right. Each span is split
' into three zones at ChangeDist1 and ChangeDist2, and StartX moves past each zone as it is drawn.
' It relies on module state shared with other routines: the baseline q, the factors widthfac and
' heightfac, and ScaleDrawLength. It also overwrites the shared values Maximum, Delta and StartY.
Imports VB = Microsoft.VisualBasic
Partial Module CompositeCalculations

    Private Sub DrawLoadBMD()

        ' This stays zero when there are no point loads, and it is read only inside the point-load
        ' branches.
        Dim PointLoadHeightFac As Single

        Dim gr As Graphics = DrawOutputSlabPictureType.gr
        Dim grPen As Pen = DrawOutputSlabPictureType.grPen

        ' These are Integer pixel coordinates, so the Single expressions assigned to them are
        ' rounded to whole pixels.
        Dim BorderX, BorderY, EndX, EndY As Integer

        Dim DrpFont As Font
        Dim LblFont As Font
        Dim LblBrush As SolidBrush
        Dim StringSize As SizeF
        Dim XZerointheta, YZerointheta, Zerointheta As Integer

        DrpFont = New Font("MS Sans Serif", 8, FontStyle.Bold)
        LblFont = New Font("MS Sans Serif", 8)
        ' Uses the same OLE colour as the distributed-load pen, so the kPa labels match their
        ' arrows.
        LblBrush = New SolidBrush(ColorTranslator.FromOle(&H4080))
        StringSize = New SizeF()

        ' Any runtime error below jumps to the handler at the end, which still releases the font
        ' and brush objects.
        On Error GoTo drawloadbmderror

        ' Seeds the running maximum with the first zone of span 1 under load pattern 1, then scans
        ' every zone of every span under every pattern.
        Maximum = SlabDeadLoad1(1) * DeadLoadFacMax + ImposedLoad(1) * LiveLoadFac * SlabLoad(1, 1)
        ' There are NoofSpans + 2 load patterns, so 2 spans give patterns 1 to 4.
        ' SlabLoad(pattern, span) scales the imposed load for that pattern.
        For TryAgain = 1 To (3 + SpanInputCheck.NoofSpans - 1)
            For n = 1 To SpanInputCheck.NoofSpans
                If (SlabDeadLoad1(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TryAgain, n) > Maximum) Then Maximum = SlabDeadLoad1(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TryAgain, n)
                If (SlabDeadLoad2(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TryAgain, n) > Maximum) Then Maximum = SlabDeadLoad2(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TryAgain, n)
                If (SlabDeadLoad3(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TryAgain, n) > Maximum) Then Maximum = SlabDeadLoad3(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * SlabLoad(TryAgain, n)
            Next n
        Next TryAgain

        ' Point loads get their own scale, so a large point load does not flatten the
        ' distributed-load blocks.
        If (PointLoadExists) Then
            For n = 1 To SpanInputCheck.NoofSpans
                For Ln = 1 To NoofPtloadonSpan(n)
                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then Delta = DeadLoadFacMax * PTLOnSpan(n, Ln)
                    If LoadClass(PtLdNo(n, Ln)) = "Live" Then Delta = LiveLoadFac * PTLOnSpan(n, Ln)
                    If MaxPointLoad < Delta Then MaxPointLoad = Delta
                Next Ln
            Next n
            ' The largest factored point load is drawn 250 * heightfac tall. For example, a 50 kN
            ' maximum with heightfac 1 gives 5 px per kN.
            PointLoadHeightFac = 250 * heightfac / MaxPointLoad
        End If
        ' The largest factored distributed load is drawn 200 * heightfac tall. For example, 10 kPa
        ' gives 20 px per kPa, so point-load arrows always stand taller than the blocks.
        ScaleDrawHeight = 200 * heightfac / Maximum
        ' The drawing starts after a 300 * widthfac margin, plus either half the first support
        ' width or the left deck overhang, whichever is larger.
        StartX = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
        If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
            StartX = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
        End If
        ' q is the baseline. Every arrow tip sits on q, and since screen y grows downward, q minus
        ' a height is above the baseline.
        StartY = q

        For n = 1 To SpanInputCheck.NoofSpans
            ' Maximum is reused here as the largest pattern factor for this span. Each zone
            ' therefore shows dead load plus imposed load under its worst pattern. The global
            ' maximum is no longer needed because ScaleDrawHeight already holds it.
            Maximum = SlabLoad(1, n)
            For TryAgain = 1 To (3 + SpanInputCheck.NoofSpans - 1)
                If (SlabLoad(TryAgain, n) > Maximum) Then Maximum = SlabLoad(TryAgain, n)
            Next TryAgain

            ' Nine stations sit at eighths of the zone, with p measured from the zone start. For
            ' example, ChangeDist1 = 2 m gives stations every 0.25 m.
            For Y = 0 To 8
                p = ChangeDist1(n) / 8 * Y
                Delta = SlabDeadLoad1(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * Maximum
                grPen.Width = 1
                grPen.Color = ColorTranslator.FromOle(&H4080)

                ' The first station has no earlier station to join, so it draws only the arrow.
                ' The other stations also draw the top segment back to the previous station.
                If (Y = 0) Then
                    BorderX = StartX
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX
                    BorderY = q
                    ' The arrow barbs run 25 units back and up from the tip on q, giving a 45
                    ' degree head when widthfac equals heightfac.
                    EndX = StartX - 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX
                    BorderY = q
                    EndX = StartX + 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                Else
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength - 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength + 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)

                    ' This horizontal line at load height joins the previous station to this one,
                    ' and the eight segments close the top of the block.
                    BorderX = StartX + (p - ChangeDist1(n) / 8) * ScaleDrawLength
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q - Delta * ScaleDrawHeight
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                End If

            Next Y
            ' Point loads are drawn before StartX moves on, because PtLPosOnSpan is measured from
            ' the start of the span. Moving this block after the next StartX update would shift
            ' every arrow.
            If PointLoadExists And NoofPtloadonSpan(n) > 0 Then

                For Ln = 1 To NoofPtloadonSpan(n)

                    If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                        DeltaPt = PTLOnSpan(n, Ln) * DeadLoadFacMax
                    ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                        DeltaPt = PTLOnSpan(n, Ln) * LiveLoadFac
                    End If
                    p = PtLPosOnSpan(n, Ln)

                    ' Point-load arrows use a thicker black pen and 50-unit barbs so they stand
                    ' out from the distributed arrows.
                    grPen.Width = 2
                    grPen.Color = Color.Black

                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q - DeltaPt * PointLoadHeightFac
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength - 50 * widthfac
                    EndY = q - 50 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength + 50 * widthfac
                    EndY = q - 50 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)

                    ' The label is placed 300 * widthfac to the left of the arrow and 400 *
                    ' heightfac above the baseline.
                    XZerointheta = StartX + p * ScaleDrawLength - 300 * widthfac
                    YZerointheta = q - 400 * heightfac
                    ' Values are labelled only for TryBendingShear modes 1 or 4, and only when
                    ' there are no moving loads or EndMoving is set.
                    If ((TryBendingShear = 1 Or TryBendingShear = 4) And (NoofMovLds = 0 Or EndMoving = True)) Then

                        ' Rounds to two decimals. For example, 12.345 becomes Int(1234.5 + 0.5) /
                        ' 100 = 12.35, shown as "12.35kN".
                        msg = Int(DeltaPt * 100 + 0.5) / 100 & "kN"
                        StringSize = gr.MeasureString(msg, DrpFont)
                        SpanInputCheck.DrawStringMethod(gr, msg, LblFont, Brushes.Black, XZerointheta, YZerointheta)
                    End If
                Next Ln
            End If

            ' Moves StartX to the start of the middle zone, which ends at ChangeDist2.
            StartX = StartX + ChangeDist1(n) * ScaleDrawLength
            StartY = q + Delta * ScaleDrawHeight

            For Y = 0 To 8
                ' Stations here are eighths of the middle zone's own length, ChangeDist2 -
                ' ChangeDist1.
                p = (ChangeDist2(n) - ChangeDist1(n)) / 8 * Y
                Delta = SlabDeadLoad2(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * Maximum
                grPen.Width = 1
                grPen.Color = ColorTranslator.FromOle(&H4080)

                If (Y = 0) Then
                    BorderX = StartX
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX
                    BorderY = q
                    EndX = StartX - 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX
                    BorderY = q
                    EndX = StartX + 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                Else
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength - 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength + 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)

                    BorderX = StartX + (p - (ChangeDist2(n) - ChangeDist1(n)) / 8) * ScaleDrawLength
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q - Delta * ScaleDrawHeight
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                End If
            Next Y
            ' Only the middle zone gets a kPa label, placed near the zone's midpoint. Delta does
            ' not depend on Y, so its last value is the zone's load.
            XZerointheta = StartX + (ChangeDist2(n) - ChangeDist1(n)) / 2 * ScaleDrawLength - 300 * widthfac
            YZerointheta = q - 450 * heightfac
            msg = Int(Delta * 100 + 0.5) / 100 & "kPa"
            StringSize = gr.MeasureString(msg, DrpFont)
            SpanInputCheck.DrawStringMethod(gr, msg, LblFont, LblBrush, XZerointheta, YZerointheta)
            ' Moves StartX to the start of the last zone.
            StartX = StartX + (ChangeDist2(n) - ChangeDist1(n)) * ScaleDrawLength
            StartY = q + Delta * ScaleDrawHeight

            For Y = 0 To 8
                ' The last zone runs from ChangeDist2 to the end of the span.
                p = (SpanLength(n) - ChangeDist2(n)) / 8 * Y
                Delta = SlabDeadLoad3(n) * DeadLoadFacMax + ImposedLoad(n) * LiveLoadFac * Maximum
                grPen.Width = 1
                grPen.Color = ColorTranslator.FromOle(&H4080)

                If (Y = 0) Then
                    BorderX = StartX
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX
                    BorderY = q
                    EndX = StartX - 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX
                    BorderY = q
                    EndX = StartX + 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                Else
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength - 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                    BorderX = StartX + p * ScaleDrawLength
                    BorderY = q
                    EndX = StartX + p * ScaleDrawLength + 25 * widthfac
                    EndY = q - 25 * heightfac
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)

                    BorderX = StartX + (p - (SpanLength(n) - ChangeDist2(n)) / 8) * ScaleDrawLength
                    BorderY = q - Delta * ScaleDrawHeight
                    EndX = StartX + p * ScaleDrawLength
                    EndY = q - Delta * ScaleDrawHeight
                    SpanInputCheck.DrawLine(gr, grPen, BorderX, BorderY, EndX, EndY)
                End If
            Next Y
            ' The three advances add up to SpanLength(n) * ScaleDrawLength, so the next span
            ' starts exactly where this one ends.
            StartX = StartX + (SpanLength(n) - ChangeDist2(n)) * ScaleDrawLength
            StartY = q + Delta * ScaleDrawHeight
        Next n
        ' On the normal path the GDI objects are released here, and Exit Sub skips the handler.
        DrpFont.Dispose()
        LblFont.Dispose()
        LblBrush.Dispose()
        Exit Sub
drawloadbmderror:
        DrpFont.Dispose()
        LblFont.Dispose()
        LblBrush.Dispose()
        ' A cancel from the user ends the routine quietly, without a message or a save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Contoso Deck Supplies for advice. The project data will now be saved.")
        ' For any other error the message is shown and the project is then saved.
        SaveProject()
    End Sub

End Module
