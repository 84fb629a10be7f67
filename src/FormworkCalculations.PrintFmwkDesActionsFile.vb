Option Strict Off
Option Explicit On

Imports Microsoft
Imports System.Drawing.Printing
Imports JalroLia.ShowMessageAttribute
Partial Module FormworkCalculations
    ''' <summary>
    ''' Handles one PrintPage event and may be called several times for one report. PrintLineFile,
    ''' which is not declared here, holds the next row to print. Each call skips the rows that
    ''' earlier pages already drew, and it stops as soon as CheckPageNewFile sets ThisNewPage. The
    ''' rows come in groups: serviceability, then Stage I (or storage), then Stage IIa, then, for AS
    ''' only, Stage IIb.
    ''' </summary>
    Public Sub PrintFmwkDesActionsFile(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        '==================================================================================
        'This Subroutine is the printing module for the FORMWORK DESIGN ACTIONS Report
        '==================================================================================
        Dim myFont18B As New System.Drawing.Font("Times New Roman", 12, FontStyle.Bold)
        ' Section and table headings are drawn in this 10-point bold font. Each heading row moves
        ' down by FontHeightB, which is measured from this font just below, so changing its size
        ' moves every heading row with it.
        Dim myFont16BU As New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
        Dim FontHeight As SizeF
        Dim FontHeightB As SizeF
        Dim MySizeF As SizeF
        ' MySizeF starts at zero on every call, so on a resumed page a value row has no height
        ' until a value has been measured.
        MySizeF = New SizeF(0, 0)
        ' Captions and all numeric values use this 10-point regular font. The value rows advance
        ' by heights measured in it, so the spacing of the tables follows this font's size.
        Dim myfont14 As New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)
        ' A one-character string is measured only to get the line height of each font; this text
        ' itself is not drawn.
        msg = "1"
        ' The underlined font is used only for the two sub-headings of each table, one for the
        ' negative moments and one for the positive moments. Those rows advance by a height
        ' measured in this font, not by FontHeightB.
        Dim myfont14U As New System.Drawing.Font("Times New Roman", 10, FontStyle.Underline)
        ' The GoTo jumps from the Select Case below land on labels inside this same Try block.
        ' That is allowed only because the jumps never enter the block from outside it.
        Try
        FontHeight = e.Graphics.MeasureString(msg, myFont18B)
        ' FontHeightB.Height is the vertical step for every heading row in all four sections,
        ' taken once or twice. A one-line step keeps a sub-heading tight under its heading, and a
        ' two-line step leaves a blank line before a table.
        FontHeightB = e.Graphics.MeasureString(msg, myFont16BU)
        ' PrintersSizeF is not declared in this method, so the body-font size measured here
        ' outlasts this call.
        PrintersSizeF = e.Graphics.MeasureString(msg, myfont14)
        ' Any value up to 4800, including zero at the start of a report, means printing begins at
        ' the first heading.
        If PrintLineFile <= 4800 Then
            PrintLineFile = 4800
        End If
        ' Each case must match a PrintF label with the same number. A value above 4800 and below
        ' 5250 that is not listed here matches nothing, so it falls through and printing restarts
        ' at the serviceability heading. A jump to a label inside one of the If blocks below
        ' enters that block without testing DesignStandard again, so the block carries on as it
        ' was decided on the earlier page.
        Select Case PrintLineFile
            ' The case values rise by ten in the order the rows are drawn. The value stored before
            ' each page check is therefore the case that resumes at the next undrawn row. A
            ' resumed call skips everything above its label, including section headings drawn on
            ' the earlier page.
            Case 4810
                GoTo PrintF4810
            Case 4820
                GoTo PrintF4820
            Case 4830
                GoTo PrintF4830
            Case 4840
                GoTo PrintF4840
            Case 4850
                GoTo PrintF4850
            Case 4860
                GoTo PrintF4860
            Case 4870
                GoTo PrintF4870
            Case 4880
                GoTo PrintF4880
            Case 4890
                GoTo PrintF4890
            Case 4900
                GoTo PrintF4900
            Case 4910
                GoTo PrintF4910
            Case 4920
                GoTo PrintF4920
            Case 4930
                GoTo PrintF4930
            Case 4940
                GoTo PrintF4940
            Case 4950
                GoTo PrintF4950
            Case 4960
                GoTo PrintF4960
            Case 4970
                GoTo PrintF4970
            Case 4980
                GoTo PrintF4980
            Case 4990
                GoTo PrintF4990
            Case 5000
                GoTo PrintF5000
            Case 5010
                GoTo PrintF5010
            Case 5020
                GoTo PrintF5020
            Case 5030
                GoTo PrintF5030
            Case 5040
                GoTo PrintF5040
            Case 5050
                GoTo PrintF5050
            Case 5060
                GoTo PrintF5060
            Case 5070
                GoTo PrintF5070
            Case 5080
                GoTo PrintF5080
            Case 5090
                GoTo PrintF5090
            Case 5100
                GoTo PrintF5100
            Case 5110
                GoTo PrintF5110
            Case 5120
                GoTo PrintF5120
            Case 5130
                GoTo PrintF5130
            Case 5140
                GoTo PrintF5140
            Case 5150
                GoTo PrintF5150
            Case 5160
                GoTo PrintF5160
            Case 5170
                GoTo PrintF5170
            Case 5180
                GoTo PrintF5180
            Case 5190
                GoTo PrintF5190
            Case 5200
                GoTo PrintF5200
            Case 5210
                GoTo PrintF5210
            Case 5220
                GoTo PrintF5220
            Case 5230
                GoTo PrintF5230
            Case 5240
                GoTo PrintF5240
            ' A value at or past 5250 means this part of the report is finished, so the call draws
            ' nothing.
            Case Is >= 5250
                GoTo PrintF5250
        End Select
        '=====================================================================================
        '     SERVICEABILITY LOAD
        '=====================================================================================
        'SERVICEABILITY LOADS
        With MessageformForm
            ' Refresh forces the progress window to repaint at once. thisstep is shown and then
            ' incremented, so each section counts as one step. This update sits before the first
            ' resume label of its section, so a section that continues on a new page does not
            ' count again.
            .lblSubMessage.text = "Generating analysis report - serviceability loads.."
            .lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            .Refresh()
        End With

        ' The heading is drawn at whatever PrinterCurrentX the caller left. The rows below reset X
        ' to the left margin themselves.
        msg = "Design actions due to serviceability load"
        e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' The heading moves down by one bold line with no blank line after it, so the sub-heading
        ' that follows sits directly beneath it.
        PrinterCurrentY += FontHeightB.Height * 1
        '***********************************************************
        PrinterCurrentX = PrinterMarginLeft
        ' PrintLineFile is set to the following label before CheckPageNewFile is called. If the
        ' page is full, the next call then resumes after the row just drawn instead of drawing it
        ' twice. Every row below keeps this order.
        PrintLineFile = 4810
        ' CheckPageNewFile receives the same sender and event arguments and decides from the
        ' shared position whether a new page is needed. This handler acts only on the ThisNewPage
        ' flag it leaves and returns at once when the flag is True.
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF4810:
        msg = "Moments, shears and deflections due to serviceability load"
        e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' The doubled advance leaves one blank bold line between this sub-heading and the first
        ' row of values.
        PrinterCurrentY += FontHeightB.Height * 2
        '***********************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4820
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF4820:
        msg = "Concrete weight (kPa)"
        ' Only the caption depends on ProvPonding; the values always come from OldConcWt.
        If ProvPonding = 1 Then
            msg = "Concrete weight (inc ponding) (kPa)"
        End If
        ' The caption is drawn first at the left margin. The loop then moves X once per value
        ' while Y stays fixed, so the caption and its values share one baseline.
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' XCount picks the block being reported, and every array read in this handler is indexed
        ' by it. All the rows on a page therefore describe the same block, with one column per
        ' span of that block.
        For n = 1 To SpansInBlock(XCount)
            ' Rounds half up to two decimals. For example, 2.125 gives Int(213.0) / 100 = 2.13.
            ' Int rounds toward minus infinity, so halves of negative values also move up: -2.125
            ' gives Int(-212.0) / 100 = -2.12.
            msg = Int(OldConcWt(XCount, n) * 100 + 0.5) / 100.0
            ' The value's text is measured in the body font. Its width centres the value in its
            ' column, and its height later sets how far the row moves down.
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            ' Centres each value under its span column. Columns are 5 scale units apart, starting
            ' at 42.5. With Printerscalewidth = 10, span 2 is centred at PrinterMarginLeft + 475,
            ' less half the width of the text.
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        ' Advances by the height of the last value measured. When SpansInBlock(XCount) is zero the
        ' loop draws nothing, and the row advances by whatever MySizeF last held. That is zero if
        ' no value has been measured since MySizeF was reset at the top of this call.
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4830
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            ' A page break in the serviceability value rows sets AuditBlockNo from TRY_Renamed
            ' before returning. Breaks in the other sections leave AuditBlockNo unchanged.
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If
PrintF4830:
        msg = "Main deflection load in span (kPa)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' As in every value row, the load is rounded half up to two decimals and turned into
            ' text by implicit conversion. Trailing zeros are therefore dropped: 1.50 prints as
            ' 1.5 and 2.00 prints as 2.
            msg = Int(w2cDef(XCount, n) * 100 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            ' Span columns are centred at 42.5 + 5(n - 1) scale units, multiplied by
            ' Printerscalewidth and added to the left margin. For span 3 with Printerscalewidth =
            ' 10, the centre is PrinterMarginLeft + 525, less half the text width.
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        ' For a row with values, the advance is the height of the last span's value. All values
        ' share one font, so that height stands for the whole row.
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4840
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If

PrintF4840:
        msg = "Neg moment at support (kNm/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' There is one more support than there are spans, so this loop runs SpansInBlock + 1
        ' times. Each of the first supports takes the left-hand moment of the span to its right.
        ' The last support takes the right-hand moment of the last span. With 3 spans, support 4
        ' prints NegMomDefRHS(XCount, 3) at column 40 + 3 * 5 = 55.
        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then Allowable = NegMomDefLHS(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomDefRHS(XCount, n - 1)
            ' Allowable is not declared in this method. After the loop it still holds the last
            ' support moment printed, which is the right-hand moment of the last span.
            msg = Int(Allowable * 100 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            ' Supports sit at 40, 45, 50 and so on, which are the edges of the span columns
            ' centred at 42.5, 47.5 and so on.
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        ' In a support row the last value measured is the extra end support, so its height sets
        ' the advance.
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4850
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If

PrintF4850:
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' CDbl converts the shear before scaling, so the rounding is done in Double whatever
            ' type ShearDefLHS holds. A shear of -3.456 gives Int(-345.1) = -346, which prints as
            ' -3.46.
            msg = Int(CDbl(ShearDefLHS(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            ' The left-hand shear of span n is printed at its left support, 40 + (n - 1) * 5.
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4860
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If

PrintF4860:
        msg = "Shear force RHS support (kN/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' For span 1 with Printerscalewidth = 10, the right-hand shear is centred at
            ' PrinterMarginLeft + 450. That is half a column right of the span value centred at
            ' PrinterMarginLeft + 425.
            msg = Int(CDbl(ShearDefRHS(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            ' The right-hand shear of span n is printed at its right support, 45 + (n - 1) * 5.
            ' That is the same column as the left-hand shear of span n + 1 on the row above.
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4870
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If

PrintF4870:
        msg = "Max deflection (mm)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' Maximum deflection uses the same two-decimal rounding and is centred in the span
            ' column, like the load row above.
            msg = Int(MaxDef(XCount, n) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4880
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If

PrintF4880:
        msg = "Min deflection (mm)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' Small deflections round to zero. For example, 0.004 gives Int(0.9) = 0 and prints as
            ' 0.
            msg = Int(MinDef(XCount, n) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        ' Doubling the advance leaves a blank line that closes the serviceability table. The other
        ' doubled advances close their tables the same way.
        PrinterCurrentY += MySizeF.Height * 2
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 4890
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            AuditBlockNo = TRY_Renamed
            Exit Sub
        End If

        '     MAXIMUM MOMENTS AND SHEARS DUE TO LIMIT STATE LOADS
PrintF4890:
        ' proceed is zero at the start of every call, because a local declared with Dim and no
        ' initializer holds its default value from procedure entry. Under AS it is never set, and
        ' it is not needed, since the AS test alone admits the block.
        Dim proceed As Short
        ' Under BS, the storage section prints only if some span has StackdMat above zero. The
        ' check runs over NoofSpans spans rather than SpansInBlock(XCount). proceed is set only
        ' for BS.
        If DesignStandard = "BS" Then
            proceed = 0
            For n = 1 To NoofSpans
                ' One span with StackdMat above zero is enough. Later spans with zero do not clear
                ' the flag, because the loop only ever sets it.
                If StackdMat(n) > 0 Then
                    proceed = 1
                End If
            Next
        End If

        If DesignStandard = "AS" Or (DesignStandard = "BS" And proceed = 1) Then
            If DesignStandard = "AS" Then
                ' Only AS records a progress step for this section. A BS storage block draws its
                ' heading without changing thisstep or the progress labels.
                With MessageformForm
                    .lblSubMessage.text = "Generating analysis report - Stage I loads.."
                    .lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                    thisstep = thisstep + 1
                    .Refresh()
                End With
                ' The heading is drawn at PrinterCurrentX, which the last serviceability row reset
                ' to the left margin.
                msg = "Design actions due to Stage I loads - live load and stacked material load"
                e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
                msg = "Design actions due to Storage loads"
                e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            End If
            PrinterCurrentY += FontHeightB.Height * 1
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4900
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                ' A break after this heading resumes at the sub-heading label inside the If. The
                ' heading is not drawn again, and the StackdMat scan above is not repeated.
                Exit Sub
            End If
PrintF4900:
            ' The sub-heading wording is chosen again here from DesignStandard, because a resumed
            ' call reaches this label without passing the heading branch above.
            If DesignStandard = "AS" Then
                msg = "Maximum moments and shears due to Stage I loads"
            Else
                msg = "Maximum moments and shears due to storage loads"
            End If
            e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' The two-line advance leaves a blank line between this heading and the underlined
            ' sub-heading of the negative-moment table.
            PrinterCurrentY += FontHeightB.Height * 2
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4910
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4910:
            '===================================================================
            msg = "Maximum negative moment at support"
            ' X is set to the margin again, although the previous row already did so. The
            ' sub-heading therefore starts at the margin whatever X the page check left.
            PrinterCurrentX = PrinterMarginLeft
            ' The underlined font is measured so that the advance matches the font this
            ' sub-heading is drawn in.
            MySizeF = e.Graphics.MeasureString(msg, myfont14U)
            e.Graphics.DrawString(msg, myfont14U, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4920
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4920:
            msg = "Limit state load on span (kPa)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(Load1SpanNegMomLHS(XCount, n) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4930
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4930:
            msg = "Neg moment at support (kNm/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then Allowable = NegMomLHS1(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomRHS1(XCount, n - 1)
                msg = Int(Allowable * 100 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4940
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4940:
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(CDbl(ShearLHS1(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4950
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4950:
            msg = "Shear force RHS support (kN/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(CDbl(ShearRHS1(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height * 2
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4960
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4960:
            '=====================================================
            msg = "Maximum positive moment in span"
            ' Measuring the underlined sub-heading also replaces MySizeF. If the next value row
            ' has no spans, it advances by this sub-heading's height rather than by a value's
            ' height.
            e.Graphics.DrawString(msg, myfont14U, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            MySizeF = e.Graphics.MeasureString(msg, myfont14U)
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4970
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If

PrintF4970:
            msg = "Limit state load on span (kPa)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' Load1SpanPosMom is the limit state load that goes with the maximum positive
                ' moment, centred under each span like the other span rows.
                msg = Int(Load1SpanPosMom(XCount, n) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4980
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If

PrintF4980:
            msg = "Pos moment in span (kNm/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' The positive moment belongs to the span itself, so it is centred in the span
                ' column rather than at a support.
                msg = Int(CDbl(PosMom1(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 4990
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF4990:
            msg = "Neg mom LHS support (kNm/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' PosMom1NegMomLHS is the left-support moment of the positive-moment case, drawn
                ' at the left support column 40 + 5(n - 1). This row has no end-support entry, so
                ' it prints SpansInBlock values rather than SpansInBlock + 1.
                msg = Int(CDbl(PosMom1NegMomLHS(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5000
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5000:
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' PosMom1ShearLHS is likewise drawn at the left support of each span, under the
                ' moment on the row above.
                msg = Int(CDbl(PosMom1ShearLHS(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height * 2
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5010
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
        End If

PrintF5010:
        ' Stage IIa prints for every standard. Any value other than BS, including one that is
        ' neither AS nor BS, gets the Stage II wording.
        msg = "Design actions due to Stage II loads - distributed live load and concrete load"
        ' Only the wording differs by standard. The same Load2a, NegMom2a, Shear2a and PosMom2a
        ' values are printed in both cases.
        If DesignStandard = "BS" Then
            msg = "Design actions due to distributed live load and concrete load"
        End If

        With MessageformForm
            .lblSubMessage.text = "Generating analysis report - Stage IIa loads.."
            .lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            .Refresh()
        End With

        ' The heading is drawn at PrinterCurrentX, which the preceding row or skipped section left
        ' at the left margin.
        e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY += FontHeightB.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft + 7.5 * Printerscalewidth
        PrintLineFile = 5020
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5020:
        '==================================================================
        '     MAXIMUM MOMENTS AND SHEARS DUE TO LIMIT STATE LOADS
        msg = "Maximum moments and shears due to Stage II loads"
        If DesignStandard = "BS" Then
            msg = "Maximum moments and shears due to limit state loads"
        End If
        e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY += FontHeightB.Height * 2
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft + 7.5 * Printerscalewidth
        PrintLineFile = 5030
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5030:
        '=====================================================================================
        msg = "Maximum negative moment at support"
        e.Graphics.DrawString(msg, myfont14U, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        MySizeF = e.Graphics.MeasureString(msg, myfont14U)
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5040
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5040:
        msg = "Limit state load on span (kPa)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' Load2aSpanNegMomLHS is the Stage IIa limit state load for the negative-moment case.
            ' Under BS it fills the same row under the limit state heading.
            msg = Int(Load2aSpanNegMomLHS(XCount, n) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5050
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5050:
        msg = "Neg moment at support (kNm/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' As above, the extra support at the end takes the right-hand Stage IIa moment of the last
        ' span.
        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then Allowable = NegMomLHS2a(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomRHS2a(XCount, n - 1)
            msg = Int(Allowable * 100 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5060
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5060:
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(CDbl(ShearLHS2a(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5070
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5070:
        msg = "Shear force RHS support (kN/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(CDbl(ShearRHS2a(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height * 2
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5080
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If

PrintF5080:
        msg = "Maximum positive moment in span"
        e.Graphics.DrawString(msg, myfont14U, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        MySizeF = e.Graphics.MeasureString(msg, myfont14U)
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5090
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5090:
        msg = "Limit state load on span (kPa)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' Load2aSpanPosMom is the Stage IIa limit state load for the positive-moment case,
            ' centred under each span.
            msg = Int(Load2aSpanPosMom(XCount, n) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5100
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5100:
        msg = "Pos moment in span (kNm/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(CDbl(PosMom2a(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5110
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5110:
        msg = "Neg mom LHS support (kNm/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            ' PosMom2aNegMomLHS is printed only at the left support of each span, giving
            ' SpansInBlock values with no end-support entry.
            msg = Int(CDbl(PosMom2aNegMomLHS(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        PrintLineFile = 5120
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5120:
        msg = "Shear force LHS support (kN/m)"
        e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(CDbl(PosMom2aShearLHS(XCount, n)) * 100.0 + 0.5) / 100.0
            MySizeF = e.Graphics.MeasureString(msg, myfont14)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next
        PrinterCurrentY += MySizeF.Height * 2
        '***************************************************
        PrinterCurrentX = PrinterMarginLeft
        ' This is the last resume point for any standard other than AS. A break here makes the
        ' next call jump to the Stage IIb label, test DesignStandard and draw nothing more.
        PrintLineFile = 5130
        CheckPageNewFile(sender, e)
        If ThisNewPage = True Then
            Exit Sub
        End If
PrintF5130:
        ' Only AS prints the Stage IIb rows. For any other standard, nothing more is drawn after
        ' the Stage IIa tables, and PrintLineFile stays at 5130.
        If DesignStandard = "AS" Then
            ' The Stage IIb heading starts at the left margin where the previous row left X. Its
            ' headings are not indented, unlike those of Stage IIa.
            msg = "Design actions due to Stage II loads - heaped live load and concrete load"
            With MessageformForm
                .lblSubMessage.text = "Generating analysis report - Stage IIb loads.."
                .lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep = thisstep + 1
                .Refresh()
            End With
            If DesignStandard = "BS" Then
                msg = "Design actions due to 3kPa live load and concrete load"
            End If
            e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' The heading advances by one bold line, so the sub-heading follows directly beneath
            ' it, as in Stage I.
            PrinterCurrentY += FontHeightB.Height * 1
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5140
            '***************************************************
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5140:
            '===================================================================
            '     MAXIMUM MOMENTS AND SHEARS DUE TO LIMIT STATE LOADS
            msg = "Maximum moments and shears due to Stage II loads"
            If DesignStandard = "BS" Then
                msg = "Maximum moments and shears due to limit state loads"
            End If
            ' This sub-heading is drawn at the margin, and the two-line advance leaves a blank
            ' line before the underlined negative-moment sub-heading.
            e.Graphics.DrawString(msg, myFont16BU, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY += FontHeightB.Height * 2
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5150
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5150:
            msg = "Maximum negative moment at support"
            e.Graphics.DrawString(msg, myfont14U, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            MySizeF = e.Graphics.MeasureString(msg, myfont14U)
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5160
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5160:
            msg = "Limit state load on span (kPa)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' Load2bSpanNegMomLHS holds the Stage IIb limit state load for the negative-moment
                ' case, one value per span.
                msg = Int(Load2bSpanNegMomLHS(XCount, n) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5170
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5170:
            msg = "Neg moment at support (kNm/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            ' As above, the extra support at the end takes the right-hand Stage IIb moment of the
            ' last span.
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then Allowable = NegMomLHS2b(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomRHS2b(XCount, n - 1)
                msg = Int(Allowable * 100 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5180
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5180:
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(CDbl(ShearLHS2b(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5190
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5190:
            msg = "Shear force RHS support (kN/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' Right-hand Stage IIb shears sit at the right support column 45 + 5(n - 1). With
                ' 3 spans, the last one falls at column 55, the end support.
                msg = Int(CDbl(ShearRHS2b(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (45 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height * 2
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5200
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5200:
            '==================================================================
            msg = "Maximum positive moment in span"
            e.Graphics.DrawString(msg, myfont14U, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            MySizeF = e.Graphics.MeasureString(msg, myfont14U)
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5210
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5210:
            msg = "Limit state load on span (kPa)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' Load2bSpanPosMom is the Stage IIb limit state load for the positive-moment case,
                ' which can differ from the negative-moment load two tables above.
                msg = Int(Load2bSpanPosMom(XCount, n) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5220
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5220:
            msg = "Pos moment in span (kNm/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' PosMom2b is centred under each span, in the same column as its load on the row
                ' above.
                msg = Int(CDbl(PosMom2b(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (42.5 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5230
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5230:
            msg = "Neg mom LHS support (kNm/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                ' PosMom2bNegMomLHS is placed at each span's left support only, so no value
                ' appears at the end support.
                msg = Int(CDbl(PosMom2bNegMomLHS(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            PrintLineFile = 5240
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
PrintF5240:
            msg = "Shear force LHS support (kN/m)"
            e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(CDbl(PosMom2bShearLHS(XCount, n)) * 100.0 + 0.5) / 100.0
                MySizeF = e.Graphics.MeasureString(msg, myfont14)
                PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - MySizeF.Width / 2
                e.Graphics.DrawString(msg, myfont14, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Next
            PrinterCurrentY += MySizeF.Height * 2
            '***************************************************
            PrinterCurrentX = PrinterMarginLeft
            ' 5250 marks this part of the report as finished. A later call with this value jumps
            ' straight to the end.
            PrintLineFile = 5250
            ' The page is checked even after the last row. A break here returns before the closing
            ' labels, and the next call jumps straight to the end.
            CheckPageNewFile(sender, e)
            If ThisNewPage = True Then
                Exit Sub
            End If
        End If
        '==============================================================================
        '==============================================================================
PrintF5250:
PrintF5999:
        Finally
            ' This runs on every return, including each Exit Sub inside the Try. No font created
            ' in this call outlives it, and the next PrintPage call builds its own.
            myFont18B.Dispose()
            myFont16BU.Dispose()
            myfont14.Dispose()
            myfont14U.Dispose()
        End Try
    End Sub
End Module
