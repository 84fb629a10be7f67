' Draws the page footer (left text, a centred page number and right-aligned text), either on the
' Printer object or on a PrintPageEventArgs graphics surface, and starts a new page with repeated
' headings when output nears the bottom. Both footer routines raise the shared PrintPageNo and
' PageNoAudit counters, so each page should get exactly one footer. CheckPageNewComposite prints
' the footer before Printer.NewPage, then calls PrintingHeaderwithSupports, then rewrites the
' MsgStatus title and the column headings. A cancellation exits quietly; any other error is shown
' and then SaveProject runs.
Imports System.Drawing.Printing

Partial Module PrintingFormsReqd

    Public Sub PrintingFooterPageNo()
        On Error GoTo ErrorHandler
        ' The number goes up before the text is built, so the footer shows the number of the page
        ' being finished; for example, 2 becomes 3 and "Page 3" is printed.
        PrintPageNo += 1s
        Printer.CurrentX = 10
        Printer.CurrentY = 95
        Printer.FontBold = False
        Printer.FontItalic = True
        Printer.Write(FooterLeft)
        msg = "Page " & CStr(PrintPageNo)
        ' Centres the text on x = 50: text 6 units wide starts at 47.
        Printer.CurrentX = 50 - Printer.TextWidth(msg) / 2
        Printer.Write(msg)
        msg = FooterRight
        ' Right-aligns at 90 only when FooterRight is set; otherwise the write continues from
        ' where the page number ended.
        If FooterRight IsNot Nothing Then Printer.CurrentX = 90 - Printer.TextWidth(msg)
        Printer.Write(FooterRight)
        Printer.FontItalic = False
        ' Rises together with PrintPageNo on every footer that finishes without error.
        PageNoAudit += 1s

        Exit Sub
        ErrorHandler:
        ' A cancellation leaves without saving; any other error is shown and the project data is
        ' saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Contoso Deck Systems for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Public Sub PrintingFooterPageNoFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        On Error GoTo ErrorHandler
        ' The font is created on each call and disposed on both the normal path and the error
        ' path.
        Dim font As New System.Drawing.Font("Times New Roman", 10, FontStyle.Italic)

        PrintPageNo += 1s

        msg = "Page " & CStr(PrintPageNo)
        ' This measurement is used only for its Height, which puts the footer one text line below
        ' the 100-unit mark.
        PrintersSizeF = e.Graphics.MeasureString(msg, font)
        PrinterCurrentX = PrinterMarginLeft
        ' For example, a top margin of 50, a scale of 10 and a height of 15 give 50 + 1000 + 15 =
        ' 1065.
        PrinterCurrentY = PrinterMarginTop + 100 * Printerscaleheight + PrintersSizeF.Height
        e.Graphics.DrawString(FooterLeft, font, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        msg = "Page " & CStr(PrintPageNo)
        PrintersSizeF = e.Graphics.MeasureString(msg, font)
        ' With a left margin of 50 and a scale of 8, the centre is 450, minus half the text width.
        PrinterCurrentX = PrinterMarginLeft + 50 * Printerscalewidth - PrintersSizeF.Width / 2
        e.Graphics.DrawString(msg, font, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        msg = FooterRight
        PrintersSizeF = e.Graphics.MeasureString(msg, font)
        ' When FooterRight is Nothing, X stays at the page number's start.
        If FooterRight IsNot Nothing Then PrinterCurrentX = PrinterMarginLeft + 100 * Printerscalewidth - PrintersSizeF.Width
        e.Graphics.DrawString(msg, font, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PageNoAudit += 1s
        font.Dispose()

        Exit Sub
        ErrorHandler:
        ' Needed because an error skips the Dispose on the normal path.
        If font IsNot Nothing Then font.Dispose()
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Contoso Deck Systems for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Public Sub CheckPageNewComposite()
        On Error GoTo ErrorHandler

        ' A break happens once CurrentY comes within one text line of 90, which leaves room for
        ' the footer at 95; the height is measured from whatever msg currently holds.
        If Printer.CurrentY >= 90 - Printer.TextHeight(msg) Then
            PrintingFooterPageNo()
            Printer.NewPage()
            PrintingHeaderwithSupports()
            Printer.Print()
            Printer.Print()
            Printer.FontBold = True
            Printer.FontSize = 12
            Printer.CurrentX = 7.5
            Printer.Write(MsgStatus)
            Printer.FontSize = 10
            Printer.Print()
            Printer.Print()
            ' Supports sit at 40 + 5(n−1) and spans 2.5 units further, between their supports; 3
            ' spans give supports at 40, 45, 50 and 55 and spans at 42.5, 47.5 and 52.5.
            If Not SpanSummary Then
                Printer.CurrentX = 7.5
                Printer.Write("Support number")
                For XCount = 1 To NoofSpans + 1
                    msg = CStr(XCount)
                    Printer.CurrentX = 40 + (XCount - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next XCount
                Printer.Print()
                Printer.CurrentX = 7.5
                Printer.Write("Span number")
                For XCount = 1 To NoofSpans
                    msg = CStr(XCount)
                    Printer.CurrentX = 42.5 + (XCount - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next XCount
                Printer.FontBold = False
                Printer.Print()
                Printer.Print()
            End If
            Printer.CurrentX = 7.5

            ' The summary headings are centred at 45, 65 and 85; a single span gets only Midspan.
            If SpanSummary Then
                Printer.FontBold = True
                Printer.FontUnderline = True

                If NoofSpans > 1 Then
                    msg = "LHS"
                    Printer.CurrentX = 45 - Printer.TextWidth(msg) / 2
                    Printer.Write("LHS")
                    msg = "Midspan"
                    Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                    Printer.Write("Midspan")
                    msg = "RHS"
                    Printer.CurrentX = 85 - Printer.TextWidth(msg) / 2
                    Printer.Write("RHS")
                    Printer.Print()
                    ' Checks again that the heading line has not reached the page bottom.
                    CheckPageNewComposite()
                ElseIf NoofSpans = 1 Then
                    msg = "Midspan"
                    Printer.CurrentX = 65 - Printer.TextWidth(msg) / 2
                    Printer.Write("Midspan")
                End If
                Printer.FontBold = False
                Printer.FontUnderline = False
                Printer.CurrentX = 7.5
            End If
        Else
            Printer.CurrentX = 7.5
        End If

        Exit Sub
        ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Contoso Deck Systems for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
