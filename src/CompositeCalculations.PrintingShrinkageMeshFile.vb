' Draws the shrinkage and transverse mesh section of the composite report onto a print page, and
' can stop and resume across page breaks. Each numbered label is one printed row. PrintLineFile,
' shared with CheckPageNewCompositeFile, holds the row to run next: every row stores its successor
' before the page check, so when ThisNewPage is set the handler returns and the next page's call
' jumps back through the Select Case. Per-span values are drawn as centred columns. SpanMeshReq
' supplies each span's rounded required area, and AnySpanMeshChosen decides whether per-span
' meshes are checked.
Option Strict Off
Option Explicit On
Partial Module CompositeCalculations

    ''' <summary>
    ''' PrintPage handler for this section. The AS path prints crack control rows, the required
    ''' area, a suggested mesh and an OK check; other standards print only the heading, a blank row
    ''' and the area row.
    ''' </summary>
    Private Sub PrintingShrinkageMeshFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim MeshSize As Single
        Dim MeshNameprim As String

        ' MeshNameprim starts empty on each call, so a first span with an unmatched DuctileMesh
        ' prints nothing, and later spans repeat the previous span's name.
        MeshNameprim = ""

        ' Static fonts are created on the first call and reused on every later page and call.
        Static Drawfont As New System.Drawing.Font("Times New Roman", 12, FontStyle.Bold)
        Static Drawfont10 As New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
        Dim StringSize, StringSize10 As SizeF
        Static printFont As New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)

        On Error GoTo errHandler
        ' Measuring "1" gives line heights. PrintersSizeF is shared and overwritten by each value
        ' measured below, so a row's advance uses the height of the last string drawn.
        msg = "1"
        StringSize = e.Graphics.MeasureString(msg, Drawfont)
        StringSize10 = e.Graphics.MeasureString(msg, Drawfont10)
        PrintersSizeF = e.Graphics.MeasureString(msg, printFont)

        ' Any PrintLineFile value not listed, such as a fresh start of the section, falls through
        ' to the heading at 15210.
        Select Case PrintLineFile
            Case 15210 : GoTo 15210
            Case 15220 : GoTo 15220
            Case 15230 : GoTo 15230
            Case 15240 : GoTo 15240
            Case 15250 : GoTo 15250
            Case 15260 : GoTo 15260
            Case 15270 : GoTo 15270
            Case 15280 : GoTo 15280
            Case 15290 : GoTo 15290
        End Select

15210:
        If DesignStandard = "AS" Then
            msg = "Shrinkage and temperature mesh requirement"
        Else
            msg = "Transverse reinforcement requirement"
        End If
        e.Graphics.DrawString(msg, Drawfont10, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX = PrinterMarginLeft
        ' The heading is followed by a gap of two bold 10pt line heights.
        PrinterCurrentY = PrinterCurrentY + StringSize10.Height * 2
        ' The next step is stored before the page check, so a page break resumes after this row
        ' instead of printing it twice.
        PrintLineFile = 15220
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

15220:
        ' For non-AS nothing is drawn, but the line advance below still runs, leaving a blank row.
        If DesignStandard = "AS" Then
            'as standard
            msg = "Thickness of concrete assumed to be that above decking ribs"
            e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Else
            'eurocode
        End If
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15230
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

15230:
        ' Non-AS skips both crack control rows and goes straight to the area row.
        If DesignStandard = "AS" Then
            'as standard
            'modified
            'crack control requirement
            msg = "Degree of crack control req'd"
            e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To NoofSpans
                msg = CrackControl
                ' Moderate and Strong are shortened; any other value prints as stored.
                If CrackControl = "Moderate" Then msg = "Modrt"
                If CrackControl = "Strong" Then msg = "Strng"
                PrintersSizeF = e.Graphics.MeasureString(msg, printFont)
                ' Column x is margin + (42.5 + (n-1)*5) scaled units, minus half the text width to
                ' centre it; span 1 sits at 42.5 and span 3 at 52.5.
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            PrintLineFile = 15240
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub

        Else
            'eurocode
            GoTo 15250
        End If

15240:
        'crack control reo position
        msg = "Position of crack control reo"
        e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            msg = CrackControlReoPos
            ' "Bottom" prints as "On deck"; other positions print as stored.
            If CrackControlReoPos = "Bottom" Then msg = "On deck"
            PrintersSizeF = e.Graphics.MeasureString(msg, printFont)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15250
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

15250:
        msg = "Area of mesh req'd (mm2/m)"
        e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To NoofSpans
            ' The light area is the default, and Moderate or Strong crack control selects its own
            ' array.
            msg = AsecLt(n)
            If CrackControl = "Moderate" Then msg = AsecMod(n)
            If CrackControl = "Strong" Then msg = AsecStr(n)

            ' AS Amended with Unrestrained design always reports the light area, whatever the
            ' crack control.
            If (DesignStandard = "AS") And (Standard = "Amended") And (CompDesMtd = "Unrestrained") Then
                'as standard modified
                'unrestrained correcgtion
                msg = AsecLt(n)
            End If

            ' Adds 1 and then truncates, so 312.4 prints 313 and an exact 312 also prints 313.
            ' Option Strict Off lets the number go back into msg for measuring.
            msg = Int(CDbl(msg) + 1)
            PrintersSizeF = e.Graphics.MeasureString(msg, printFont)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15260
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

15260:
        If DesignStandard = "AS" Then
            'as standard
            msg = "Mesh size"
            e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            For n = 1 To NoofSpans
                msg = AsecLt(n)
                If CrackControl = "Moderate" Then msg = AsecMod(n)
                If CrackControl = "Strong" Then msg = AsecStr(n)

                ' SpanMeshReq rounds to nearest, so 312.4 gives 312, one below the area row. For
                ' an unknown CrackControl it returns MeshSize unchanged: 0 for the first span, or
                ' the previous span's value after that.
                MeshSize = SpanMeshReq(n, MeshSize)

                ' Each test compares against the area of the next smaller mesh, so the smallest
                ' listed mesh that covers the need is picked. A need of 300 exceeds 290 but not
                ' 354, giving SL102; a need of 100 gives SL62.
                If DuctileMesh = "Low" Then
                    If MeshSize > 1112 Then
                        MeshNameprim = "2RL1218"
                    ElseIf MeshSize > 709 Then
                        MeshNameprim = "RL1218"
                    ElseIf MeshSize > 454 Then
                        MeshNameprim = "RL1018"
                    ElseIf MeshSize > 354 Then
                        MeshNameprim = "RL818"
                    ElseIf MeshSize > 290 Then
                        MeshNameprim = "SL102"
                    ElseIf MeshSize > 227 Then
                        MeshNameprim = "SL92"
                    ElseIf MeshSize > 179 Then
                        MeshNameprim = "SL82"
                    ElseIf MeshSize > 141 Then
                        MeshNameprim = "SL72"
                    Else
                        MeshNameprim = "SL62"
                    End If
                ElseIf DuctileMesh = "Normal" Then
                    If MeshSize > 1640 Then
                        MeshNameprim = "3ARCN101"
                    ElseIf MeshSize > 820 Then
                        MeshNameprim = "2ARCN101"
                    ElseIf MeshSize > 545 Then
                        MeshNameprim = "ARCN101"
                    ElseIf MeshSize > 410 Then
                        MeshNameprim = "ARCN101.5"
                    ElseIf MeshSize <= 410 Then
                        MeshNameprim = "ARCN102"
                    Else
                        MeshNameprim = "4ARCN101"
                    End If
                End If
                ' A project-wide choice beats a per-span choice, which beats the suggested mesh.
                If ChosenMeshSize <> "" Then MeshNameprim = ChosenMeshSize
                If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then MeshNameprim = SpanMeshSize(n)

                PrintersSizeF = e.Graphics.MeasureString(MeshNameprim, printFont)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(MeshNameprim, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
            ' Without a project-wide mesh the per-span check follows; with one, the check at 15270
            ' runs against its area.
            If ChosenMeshSize = "" Then GoTo SpanMeshCheck
            PrintLineFile = 15270
            CheckPageNewCompositeFile(sender, e)
            If ThisNewPage Then Exit Sub

        Else
            'eurocode
            GoTo MeshCheckDone
        End If

15270:
        ' Each span's required area is worked out again here, so the result does not rest on the
        ' 15260 block having run in this same call. A result is printed for each span.
        For n = 1 To NoofSpans
            MeshSize = SpanMeshReq(n, MeshSize)
            ' Compares against ChosenMeshAreaPrim as it currently stands, and an equal area
            ' passes.
            If MeshSize <= ChosenMeshAreaPrim Then
                msg = "OK"
            Else
                msg = "NOT OK"
            End If
            If msg = "OK" Then
                PrintersSizeF = e.Graphics.MeasureString(msg, printFont)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ElseIf msg = "NOT OK" Then
                ' NOT OK is drawn in bold and measured with that same font, so it stays centred.
                PrintersSizeF = e.Graphics.MeasureString(msg, Drawfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, Drawfont10, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
        Next
        PrinterCurrentX = PrinterMarginLeft
        ' This advances one bold line, and MeshCheckDone then adds another.
        PrinterCurrentY = PrinterCurrentY + StringSize10.Height * 1
        GoTo MeshCheckDone

' Reached only from the mesh size row when no project-wide mesh is set. It skips the row unless at
' least one span names its own mesh.
SpanMeshCheck:
        ' Whether spans have their own mesh is judged from every span.
        If Not ((ChosenMeshSize = "") And AnySpanMeshChosen()) Then GoTo MeshCheckDone
        PrintLineFile = 15280
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

15280:
        ' Maps a span's mesh name to primary and secondary area by writing the shared
        ' ChosenMeshAreaPrim and ChosenMeshAreaSec. An unlisted name keeps the previous span's
        ' areas, and the values stay changed after printing.
        For n = 1 To NoofSpans
            If SpanMeshSize(n) = "SL62" Then
                ChosenMeshAreaPrim = 141
                ChosenMeshAreaSec = 141
            End If
            If SpanMeshSize(n) = "SL72" Then
                ChosenMeshAreaPrim = 179
                ChosenMeshAreaSec = 179
            End If
            If SpanMeshSize(n) = "SL82" Then
                ChosenMeshAreaPrim = 227
                ChosenMeshAreaSec = 227
            End If
            If SpanMeshSize(n) = "SL92" Then
                ChosenMeshAreaPrim = 290
                ChosenMeshAreaSec = 290
            End If
            If SpanMeshSize(n) = "SL102" Then
                ChosenMeshAreaPrim = 354
                ChosenMeshAreaSec = 354
            End If
            If SpanMeshSize(n) = "RL718" Then
                ChosenMeshAreaPrim = 358
                ChosenMeshAreaSec = 227
            End If
            If SpanMeshSize(n) = "RL818" Then
                ChosenMeshAreaPrim = 454
                ChosenMeshAreaSec = 227
            End If
            If SpanMeshSize(n) = "RL918" Then
                ChosenMeshAreaPrim = 581
                ChosenMeshAreaSec = 227
            End If
            If SpanMeshSize(n) = "RL1018" Then
                ChosenMeshAreaPrim = 709
                ChosenMeshAreaSec = 227
            End If
            If SpanMeshSize(n) = "RL1118" Then
                ChosenMeshAreaPrim = 899
                ChosenMeshAreaSec = 227
            End If
            If SpanMeshSize(n) = "RL1218" Then
                ChosenMeshAreaPrim = 1112
                ChosenMeshAreaSec = 227
            End If
            ' Doubled meshes are matched in the "2 of ..." form. The suggested names "2RL1218" and
            ' "2ARCN101" match no entry here.
            If SpanMeshSize(n) = "2 of RL1218" Then
                ChosenMeshAreaPrim = 2224
                ChosenMeshAreaSec = 454
            End If
            If SpanMeshSize(n) = "ARCN102" Then
                ChosenMeshAreaPrim = 410
                ChosenMeshAreaSec = 410
            End If
            If SpanMeshSize(n) = "ARCN101.5" Then
                ChosenMeshAreaPrim = 545
                ChosenMeshAreaSec = 545
            End If
            If SpanMeshSize(n) = "ARCN101" Then
                ChosenMeshAreaPrim = 820
                ChosenMeshAreaSec = 820
            End If
            If SpanMeshSize(n) = "2 of ARCN101" Then
                ChosenMeshAreaPrim = 1640
                ChosenMeshAreaSec = 1640
            End If
            If SpanMeshSize(n) = "3 of ARCN101" Then
                ChosenMeshAreaPrim = 2460
                ChosenMeshAreaSec = 2460
            End If
            ' Same rounding as the suggestion row: RL818 gives 454, so a required area of 460
            ' prints NOT OK.
            MeshSize = SpanMeshReq(n, MeshSize)
            If MeshSize <= ChosenMeshAreaPrim Then
                msg = "OK"
            Else
                msg = "NOT OK"
            End If
            ' A span without its own mesh takes the suggested one and is not checked.
            If SpanMeshSize(n) = "" Then msg = ""

            If msg = "OK" Then
                PrintersSizeF = e.Graphics.MeasureString(msg, printFont)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, printFont, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ElseIf msg = "NOT OK" Then
                PrintersSizeF = e.Graphics.MeasureString(msg, Drawfont10)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                e.Graphics.DrawString(msg, Drawfont10, System.Drawing.Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
        Next
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + StringSize10.Height * 1

' Every path meets here and gets one more line of the last measured height before the final page
' check.
MeshCheckDone:
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 1
        PrintLineFile = 15290
        CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub

15290:
        ' End of the section; a call resumed at this step draws nothing and returns.
        Exit Sub

errHandler:     'Handle user hitting cancel button

        ' Cancel is recognised only by its message text. Any other error shows its message and an
        ' advisory box, then saves the project, and PrintLineFile is left unchanged.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Example Steel Co for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Returns the span's required area for Strong, Moderate or Minor crack control, rounded to
    ''' nearest (312.5 gives 313); any other crack control returns the MeshSize passed in.
    ''' </summary>
    Private Function SpanMeshReq(ByVal n As Integer, ByVal MeshSize As Single) As Single
        If CrackControl = "Strong" Then Return Int(AsecStr(n) + 0.5)
        If CrackControl = "Moderate" Then Return Int(AsecMod(n) + 0.5)
        If CrackControl = "Minor" Then Return Int(AsecLt(n) + 0.5)
        Return MeshSize
    End Function

    ''' <summary>
    ''' True as soon as any span from 1 to NoofSpans has a mesh name; False when none does or
    ''' NoofSpans is below 1.
    ''' </summary>
    Private Function AnySpanMeshChosen() As Boolean
        For i As Integer = 1 To NoofSpans
            If SpanMeshSize(i) <> "" Then Return True
        Next
        Return False
    End Function

End Module
