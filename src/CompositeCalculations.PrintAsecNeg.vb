' Prints a six-row table about top temperature reinforcement, with one column for each span from
' the second span on. PrintAsecNeg writes it through the Printer object, using CurrentX and
' TextWidth. PrintAsecNegfile draws the same rows onto the graphics of a print-page event. Both
' read NoofSpans, ASecNeg and NegReoCentre, reuse the shared msg and n variables, and call a
' PrintingFormsReqd page check after every row. Three rows print fixed values for every span
' rather than computed ones.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Printing

Partial Module CompositeCalculations


    ''' <summary>
    ''' Each row writes its label, then one value per span positioned by CurrentX, and Printer.Print
    ''' ends the line before the page check runs.
    ''' </summary>
    Private Sub PrintAsecNeg()
        On Error GoTo ErrHandler

        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        msg = "Area of top temperature reo (mm2/m)"
        Printer.Write(msg)
        ' Columns start at span 2, so when NoofSpans is below 2 the loop is skipped and only the
        ' label prints. Each value is centred on 40 + (n - 1) * 5 Printer units. For example, n =
        ' 2 gives a centre of 45, so a value 4 units wide starts at 43, and n = 3 gives a centre
        ' of 50.
        For n = 2 To NoofSpans
            msg = CStr(ASecNeg(n))
            Printer.CurrentX = (40 + (n - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        msg = "Yield strength of top temperature reo (mm2/m)"
        Printer.Write(msg)
        For n = 2 To NoofSpans
            ' Yield strength is the constant 500 for every span and is not read from any array.
            msg = CStr(500)
            Printer.CurrentX = (40 + (n - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        msg = "Ductility class of top temperature reo (mm2/m)"
        Printer.Write(msg)
        For n = 2 To NoofSpans
            ' Ductility class is the fixed text Low for every span.
            msg = "Low"
            Printer.CurrentX = (40 + (n - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        msg = "Depth to top temperature reo (mm2/m)"
        Printer.Write(msg)
        For n = 2 To NoofSpans
            msg = CStr(NegReoCentre(n))
            Printer.CurrentX = (40 + (n - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        msg = "Distance on LHS from support centre where reo ineffective (mm)"
        Printer.Write(msg)
        For n = 2 To NoofSpans
            ' Both ineffective-distance rows print 0 for every span.
            msg = CStr(0)
            Printer.CurrentX = (40 + (n - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        msg = "Distance on RHS from support centre where reo ineffective (mm)"
        Printer.Write(msg)
        For n = 2 To NoofSpans
            msg = CStr(0)
            Printer.CurrentX = (40 + (n - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewComposite()

        Exit Sub

ErrHandler:  'user pressed Cancel button
        ' Cancellation is recognised only by the error's message text, and in that case the
        ' routine returns without saving. Any other error shows its text and a notice, then calls
        ' SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ' Created once and shared by every call of the page handler below.
    Private ReadOnly AsecNegFontTitle As New Font("Times New Roman", 12, FontStyle.Bold)
    Private ReadOnly AsecNegFontHeading As New Font("Times New Roman", 10, FontStyle.Bold)
    Private ReadOnly AsecNegFont As New Font("Times New Roman", 10, FontStyle.Regular)

    ''' <summary>
    ''' Draws the same six rows as PrintAsecNeg for one print-page event. Before each page check,
    ''' PrintLineFile is set to the numeric label of the row that follows. If ThisNewPage is then
    ''' set, the handler returns at once, so PrintLineFile still names the first row not yet drawn
    ''' on this call.
    ''' </summary>
    Private Sub PrintAsecNegfile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Local aliases for the three shared fonts, so the drawing code below refers to them by
        ' short names.
        Dim PrintFontTitle As Font = AsecNegFontTitle
        Dim PrintFontHeading As Font = AsecNegFontHeading
        Dim PrintFont As Font = AsecNegFont
        On Error GoTo ErrHandler
        ' The digit 1 is only a sample for measuring text height. Its height in PrintFont sets the
        ' first downward step before any row is drawn.
        msg = "1"
        Dim Bounds1 As SizeF = e.Graphics.MeasureString(msg, PrintFontTitle)
        Dim Bounds2 As SizeF = e.Graphics.MeasureString(msg, PrintFontHeading)
        PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13510
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13510:
        msg = "Area of top temperature reo (mm2/m)"
        e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 2 To NoofSpans
            msg = CStr(ASecNeg(n))
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
            ' The column centre is PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth, and
            ' half the measured width is subtracted to centre the value. For example, with a
            ' margin of 50, a Printerscalewidth of 10 and a width of 20, span 2 starts at 50 + 450
            ' - 10 = 490.
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n
        ' X returns to the left margin so the next label starts the line.
        PrinterCurrentX = PrinterMarginLeft
        ' The step down uses the height of the last value measured in the loop. When the loop does
        ' not run, it uses the height of whatever was measured last before it.
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13520
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13520:
        msg = "Yield strength of top temperature reo (mm2/m)"
        e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 2 To NoofSpans
            msg = CStr(500)
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13530
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13530:
        msg = "Ductility class of top temperature reo (mm2/m)"
        e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 2 To NoofSpans
            ' The blank lines inside this loop have no effect. The row draws Low centred in each
            ' column like the other rows.
            msg = "Low"

            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        Next n
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13540
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13540:
        msg = "Depth to top temperature reo (mm2/m)"
        e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        For n = 2 To NoofSpans
            ' NegReoCentre is indexed by span number, the same way as ASecNeg in the first row.
            msg = CStr(NegReoCentre(n))
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13550
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13550:
        msg = "Distance on LHS from support centre where reo ineffective (mm)"
        e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 2 To NoofSpans
            msg = CStr(0)
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13560
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13560:
        msg = "Distance on RHS from support centre where reo ineffective (mm)"
        e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        For n = 2 To NoofSpans
            msg = CStr(0)
            PrintersSizeF = e.Graphics.MeasureString(msg, PrintFont)
            PrinterCurrentX = PrinterMarginLeft + (40 + (n - 1) * 5) * Printerscalewidth - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, PrintFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        Next n
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY += PrintersSizeF.Height * 1.0
        PrintLineFile = 13570
        PrintingFormsReqd.CheckPageNewCompositeFile(sender, e)
        If ThisNewPage Then Exit Sub
13570:
        ' Reaching this label means all six rows were drawn in this call.
        Exit Sub

ErrHandler:  'user pressed Cancel button
        ' Same handling as PrintAsecNeg: cancellation returns quietly, and any other error shows
        ' its messages and then calls SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Module
