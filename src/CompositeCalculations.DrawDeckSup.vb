' Draws a side elevation of the deck and its supports on the shared slab picture graphics, scaling
' lengths by ScaleDrawLength. A first pass draws one deck line per span, and a second walks the
' same support positions to draw each non-zero support width just below the deck. A set ZoomSpan
' shifts both passes left so that span lands where span 1 normally would.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Module CompositeCalculations

    Private Sub DrawDeckSup()

        On Error GoTo PROC_ERR

        Dim gr As System.Drawing.Graphics = DrawOutputSlabPictureType.gr
        Dim grPen As System.Drawing.Pen = DrawOutputSlabPictureType.grPen

        Dim XBeg As Integer = 0
        Dim YBeg As Integer = 0
        Dim XEnd As Integer = 0
        Dim YEnd As Integer = 0

        Dim drawFont As New System.Drawing.Font("MS Sans Serif", 8, System.Drawing.FontStyle.Bold)
        Dim drawBrush As SizeF
        drawBrush = New SizeF

        Dim i As Integer
        Dim StartSupW As Single
        grPen.Width = 3
        grPen.Color = Color.Black

        q = 1200 * heightfac
        If ZoomSpan = "" Then
            ' The first support centre sits half its width right of the margin, or at the left
            ' overhang if that is larger; e.g. margin 300, scale 100, width 0.4, overhang 0.3
            ' gives 330.
            p = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
            If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                p = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
            End If
        Else
            p = 300 * widthfac + SupportWidth(ZoomSpan) / 2 * ScaleDrawLength
            If LHSDeckOverhang(ZoomSpan) > SupportWidth(ZoomSpan) / 2 Then
                p = 300 * widthfac + LHSDeckOverhang(ZoomSpan) * ScaleDrawLength
            End If
            ' Stepping back over the earlier spans puts the zoomed span at the margin; StartSupW
            ' keeps this start for the support pass.
            For n = ZoomSpan - 1 To 1 Step -1
                p = p - SpanLength(n) * ScaleDrawLength
            Next
            StartSupW = p
        End If
        For n = 1 To NoofSpans 'draws Spans
            ' Each line runs from the left overhang to past the right overhang, then p moves to
            ' the next support centre.
            XBeg = p - LHSDeckOverhang(n) * ScaleDrawLength
            YBeg = q
            XEnd = p + (SpanLength(n) + RHSDeckOverhang(n)) * ScaleDrawLength
            YEnd = q
            DrawLine(gr, grPen, XBeg, YBeg, XEnd, YEnd)
            p = p + SpanLength(n) * ScaleDrawLength
        Next n

        'draw supports
        If ZoomSpan = "" Then
            p = 300 * widthfac + SupportWidth(1) / 2 * ScaleDrawLength
            If LHSDeckOverhang(1) > SupportWidth(1) / 2 Then
                p = 300 * widthfac + LHSDeckOverhang(1) * ScaleDrawLength
            End If
        Else
            p = StartSupW
        End If
        ' There is one more support than spans, so p advances only while a following span exists,
        ' even past zero-width supports.
        For n = 1 To NoofSpans + 1 'draws SupportWidths of supports
            If SupportWidth(n) > 0 Then 'draw  supports
                grPen.Width = 3
                grPen.Color = ColorTranslator.FromOle(&H8080)
                XBeg = p - SupportWidth(n) / 2 * ScaleDrawLength
                YBeg = q + 40 * heightfac
                XEnd = p + SupportWidth(n) / 2 * ScaleDrawLength
                YEnd = q + 40 * heightfac
                DrawLine(gr, grPen, XBeg, YBeg, XEnd, YEnd)


                If n <= NoofSpans Then
                    p = p + SpanLength(n) * ScaleDrawLength
                End If
            Else
                If n <= NoofSpans Then
                    p = p + SpanLength(n) * ScaleDrawLength
                End If
            End If
        Next n

        drawFont.Dispose()
        ' Normal completion must not fall into the error handler.
        Exit Sub 'to avoid throughing error
PROC_ERR:
        If drawFont IsNot Nothing Then drawFont.Dispose()
        ' A cancel ends silently; other errors are shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub
End Module
