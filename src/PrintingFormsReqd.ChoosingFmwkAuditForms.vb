' Prints the formwork audit trail for one or more blocks in two ways. One way drives the Printer
' object directly; the other is a PrintPage handler that draws with Graphics and is called once
' per page. ChoosingFmwkAuditForms handles the printer and preview actions: it loops over blocks,
' calls PrintingFmwkAuditForms for each, then ends the document. ChoosingFmwkAuditFormsFile
' handles every other action, resuming at the block saved in ThisXCount on each call and setting
' e.HasMorePages when a page fills or a new block begins. Blocks are either all of 1..NoofBlocks,
' when PrintSpans(0) is 1, or the nonzero entries of PrintSpans(1..10). All routines share module
' state such as XCount, msg, PrinterCurrentX/Y and PageNoAudit.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Partial Module PrintingFormsReqd

    Public Sub ChoosingFmwkAuditForms()

        ' ThisNoBlocks keeps the caller's XCount, since XCount is reused as the current block
        ' index; every exit path except the error handler puts it back.
        Dim ThisNoBlocks As Single
        ThisNoBlocks = XCount
        On Error GoTo ErrorHandler
        ' Any other print action does nothing here and only restores XCount.
        If PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Or PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview Then

            ' PreviewMaximize runs on its own thread while the blocks print and is aborted after
            ' EndDoc.
            Dim revivethread4 As New System.Threading.Thread(AddressOf PreviewMaximize)
            revivethread4.Start()
            ' A Default duplex setting leaves the printer's current duplex mode unchanged.
            If PrinterOptions.Duplex = System.Drawing.Printing.Duplex.Default Then
            Else
                Printer.Duplex = PrinterOptions.Duplex
            End If
            Printer.PrintAction = PrinterOptions.PrintAction
            ' KillDoc discards anything already pending on Printer, so the blocks go into a fresh
            ' job.
            Printer.KillDoc()

            ' PrintSpans(0) = 1 selects every block from 1 to NoofBlocks. Otherwise entries 1..10
            ' name block numbers and zero marks an unused entry. For example, 3, 5, 0, ... prints
            ' blocks 3 and 5.
            If PrinterOptions.PrintSpans(0) = 1 Then
                XCount = 1
                Do Until XCount > NoofBlocks
                    ' DoEvents before and after each block lets a cancel click set ThisCancel. A
                    ' cancel restores XCount and returns without calling EndDoc.
                    Application.DoEvents()
                    If ThisCancel = True Then
                        XCount = ThisNoBlocks
                        Exit Sub
                    End If
                    PrintingFmwkAuditForms()
                    Application.DoEvents()
                    If ThisCancel = True Then
                        XCount = ThisNoBlocks
                        Exit Sub
                    End If
                    XCount = XCount + 1
                Loop
            Else
                For i = 1 To 10
                    If Not PrinterOptions.PrintSpans(i) = 0 Then
                        XCount = PrinterOptions.PrintSpans(i)
                        Application.DoEvents()
                        If ThisCancel = True Then
                            XCount = ThisNoBlocks
                            Exit Sub
                        End If
                        PrintingFmwkAuditForms()
                        Application.DoEvents()
                        If ThisCancel = True Then
                            XCount = ThisNoBlocks
                            Exit Sub
                        End If

                    End If
                Next
            End If
            ' XCount stays zero only in the listed-block path, when no entry was nonzero and
            ' XCount was zero on entry. In that case no document is ended.
            If Not XCount = 0 Then Printer.EndDoc()
            revivethread4.Abort()

        Else

        End If


        XCount = ThisNoBlocks
        Exit Sub
ErrorHandler:
        ' An error whose text is the cancel message returns silently. Any other error shows its
        ' message and a notice, then saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub Else MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
    ''' <summary>
    ''' This PrintPage handler is called once per page. Progress survives between calls in
    ''' ThisXCount (the block to resume), ThisNewPage and NewBlock. PrintingFmwkAuditFormsFile sets
    ''' ThisNewPage when its page is full.
    ''' </summary>
    Public Sub ChoosingFmwkAuditFormsFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim y As Single
        Dim TextFont As Font = New Drawing.Font("Times New Roman", 10, Drawing.FontStyle.Regular)
        Dim TextSizeF As SizeF
        On Error GoTo ErrorHandler
        NewBlock = False
        ' For the printer and preview actions no block content is drawn, and control goes straight
        ' to the closing banner.
        If PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Or PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview Then

        Else
            Dim ThisPrintThisBlock As Boolean = True
            If PrinterOptions.PrintSpans(0) = 1 Then

                XCount = 1
                ' ThisXCount holds the block reached on an earlier page, so a later call resumes
                ' there. If page 1 ended inside block 2, the next call starts at block 2 rather
                ' than block 1.
                If ThisXCount > XCount Then XCount = ThisXCount
                Do Until XCount > NoofBlocks

                    ' This loop body runs once. It draws the block; if the page filled, it asks
                    ' for another page, saves XCount and returns, so the same block continues on
                    ' the next call.
                    Do While ThisPrintThisBlock = True
                        Call PrintingFmwkAuditFormsFile(sender, e)
                        If ThisNewPage = True Then
                            e.HasMorePages = True
                            ThisXCount = XCount
                            ThisPrintThisBlock = True
                            Exit Sub
                        End If
                        Exit Do
                    Loop
                    y = PrinterCurrentY
                    If XCount <= NoofBlocks Then
                        PrinterCurrentX = PrinterMarginLeft
                        ' The end-of-block banner gains one asterisk on each side until its
                        ' measured width reaches 100 * Printerscalewidth, so it spans the same
                        ' width at any scale.
                        msg = "**************************************** END OF RESULTS FOR BLOCK " & XCount & " ****************************************"
                        PrintersSizeF = e.Graphics.MeasureString(msg, TextFont)
                        Do While PrintersSizeF.Width < 100 * Printerscalewidth
                            msg = "*" & msg & "*"
                            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont)
                        Loop
                        e.Graphics.DrawString(msg, TextFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        ' Every block except the last closes its page with the page-number footer.
                        ' The last block only moves down one line so the closing banner follows on
                        ' the same page.
                        If XCount < NoofBlocks Then
                            PrintingFooterPageNoFile(sender, e)
                        Else
                            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 1)
                        End If

                    End If
                    XCount = XCount + 1
                    ThisXCount = XCount
                    PrintLineFile = 2000
                    NewBlock = True
                    ' Each further block starts a new page: the handler requests one and returns,
                    ' and the next call resumes at ThisXCount. After the last block, XCount is
                    ' NoofBlocks + 1, which ends the outer loop.
                    If XCount <= NoofBlocks Then
                        ThisPrintThisBlock = True
                        e.HasMorePages = True
                        ThisNewPage = True
                        Exit Sub
                    Else
                        ThisPrintThisBlock = False
                        XCount = ThisXCount
                    End If
                Loop

            Else
                ' PrintPageFooter defers a listed block's footer until the next nonzero entry is
                ' found. The last listed block's page is closed by the footer after the closing
                ' banner.
                Dim PrintPageFooter As Boolean = False
                For i = 1 To 10

                    If Not PrinterOptions.PrintSpans(i) = 0 Then
                        If PrintPageFooter = True Then

                            y = PrinterCurrentY
                            PrintingFooterPageNoFile(sender, e)
                            PrintPageFooter = False
                        End If

                        ThisPrintThisBlock = True
                        NewBlock = True
                        XCount = PrinterOptions.PrintSpans(i)
                        ' On a resumed call, ThisXCount can be past the current entry. XCount then
                        ' jumps to it, and i moves to the entry holding that block so the For loop
                        ' carries on from there. With entries 2, 4, 7 and a break inside block 4:
                        ' i = 1 gives XCount 4, i becomes 2, and the next pass prints block 7. If
                        ' ThisXCount is in no entry, i is unchanged.
                        If ThisXCount > XCount Then
                            XCount = ThisXCount
                            For j = 1 To 10
                                If PrinterOptions.PrintSpans(j) = XCount Then
                                    i = j
                                    Exit For
                                End If
                            Next
                        End If
                        Do While ThisPrintThisBlock = True
                            Call PrintingFmwkAuditFormsFile(sender, e)
                            If ThisNewPage = True Then
                                e.HasMorePages = True
                                ThisPrintThisBlock = True
                                ThisXCount = XCount
                                Exit Sub
                            End If
                            Exit Do
                        Loop
                        PrintPageFooter = True

                    End If
                Next
            End If
        End If
        ' The closing banner is reached after all blocks in both branches, and directly for the
        ' printer and preview actions.
        NewBlock = False
        y = PrinterCurrentY
        msg = "********************"
        msg = msg & "  END OF FORMWORK MODE AUDIT TRAIL  "
        msg = msg & "********************"
        PrinterCurrentY = y
        Dim TextFont1 As Font = New Drawing.Font("Times New Roman", 10, Drawing.FontStyle.Bold)
        Dim TextSizeF1 As SizeF = e.Graphics.MeasureString(msg, TextFont1)
        ' Padding uses <= here, so the bold banner ends up wider than 100 * Printerscalewidth
        ' rather than just reaching it.
        Do While TextSizeF1.Width <= 100 * Printerscalewidth
            msg = "*" & msg & "*"
            TextSizeF1 = e.Graphics.MeasureString(msg, TextFont1)
        Loop
        PrinterCurrentX = PrinterMarginLeft
        e.Graphics.DrawString(msg, TextFont1, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY = PrinterCurrentY + TextSizeF1.Height
        PrinterCurrentX = PrinterMarginLeft
        ' This footer closes the final page. e.HasMorePages is not set on this path, so the print
        ' job ends after this page.
        PrintingFooterPageNoFile(sender, e)
        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub Else MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
    ''' <summary>
    ''' Breaks the page on the Printer path once CurrentY reaches 90 minus the text height of msg.
    ''' It prints the footer, starts a new page, prints the header, and repeats MsgStatus and the
    ''' support and span number rows for block XCount. Otherwise it only resets CurrentX to 7.5.
    ''' </summary>
    Public Sub CheckPageNewFmwk()
        Dim i As Short
        On Error GoTo ErrorHandler
        If Printer.CurrentY >= 90 - Printer.TextHeight(msg) Then
            Call PrintingFooterPageNo()
            Printer.NewPage()

            Call PrintingHeaderwithSupports()
            Printer.Print()
            Printer.Print()
            Printer.FontBold = True
            Printer.FontSize = 12
            Printer.CurrentX = 7.5
            Printer.CurrentY = Printer.CurrentY
            Printer.Write(MsgStatus)
            Printer.Print()
            Printer.FontSize = 10
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.CurrentY = Printer.CurrentY
            Printer.Write("Support number")
            ' Support i is centred at 40 + (i - 1) * 5, and span i at 42.5 + (i - 1) * 5, midway
            ' between supports i and i + 1. For 3 spans, supports 1 to 4 sit at 40, 45, 50 and 55,
            ' and spans 1 to 3 at 42.5, 47.5 and 52.5.
            For i = 1 To SpansInBlock(XCount) + 1
                msg = i
                Printer.CurrentX = ((40 + (i - 1) * 5) - (Printer.TextWidth(msg) / 2))
                Printer.CurrentY = Printer.CurrentY
                Printer.Write(msg)
            Next i
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.CurrentY = Printer.CurrentY
            Printer.Write("Span number")
            For i = 1 To SpansInBlock(XCount)
                msg = i
                Printer.CurrentX = ((42.5 + (i - 1) * 5) - (Printer.TextWidth(msg) / 2))
                Printer.CurrentY = Printer.CurrentY
                Printer.Write(msg)
            Next i
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            Printer.CurrentX = (7.5)
        Else
            Printer.CurrentX = (7.5)
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub Else MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
    ''' <summary>
    ''' Header on the Printer path. The left, centre and right texts share the line at Y = 5, with
    ''' the centre centred on 50 and the right text ending at 92.5. The title line sits at Y = 10,
    ''' and the project name, date and time share one row.
    ''' </summary>
    Public Sub PrintingHeaderwithSupports()
        On Error GoTo ErrorHandler
        Printer.CurrentX = (10 * 0.75)
        Printer.CurrentY = (5)
        Printer.FontItalic = True
        Printer.CurrentY = Printer.CurrentY
        Printer.Write(HeaderLeft) 'if left justified
        msg = HeaderCentre
        If Not msg Is Nothing Then Printer.CurrentX = (50 - (Printer.TextWidth(msg) / 2))
        Printer.CurrentY = Printer.CurrentY
        Printer.Write(HeaderCentre)
        msg = HeaderRight
        If Not msg Is Nothing Then Printer.CurrentX = (92.5 - Printer.TextWidth(msg))
        Printer.CurrentY = Printer.CurrentY
        Printer.Write(HeaderRight)

        Printer.FontItalic = False

        Printer.CurrentX = (10 * 0.75)
        Printer.CurrentY = (10)
        Printer.FontBold = True
        Printer.FontSize = 14
        Printer.Print("Obsatra JalroLia® Slab Designer™ - Ver 3.0")
        Printer.FontSize = 10
        ' The registration line appears only while PageNoAudit is 0 or 1, which keeps it on the
        ' first page.
        If PageNoAudit = 0 Or PageNoAudit = 1 Then
            Printer.CurrentX = 7.5
            msg = "Software registered to: " & UserName & " of " & tCompanyName
            Printer.Write(msg)
            Printer.Print()
        End If
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.Write("Project Name: ", ProjectName)

        msg = "Date: " & Today
        Printer.CurrentX = (50 - (Printer.TextWidth(msg) / 2))
        Printer.Write(msg)
        msg = "Time: " & TimeOfDay & "  "
        ' 100 * 0.925 puts the right edge of the time at 92.5, matching the right header.
        Printer.CurrentX = ((100) * 0.925 - Printer.TextWidth(msg))
        Printer.Write(msg)

        Printer.CurrentX = 7.5
        Printer.FontBold = False
        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub Else MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Header for the Graphics path. X positions are PrinterMarginLeft plus units scaled by
    ''' Printerscalewidth: 50 units centres a text, and 100 units is the right edge.
    ''' </summary>
    Public Sub PrintingHeaderwithSupportsFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        On Error GoTo ErrorHandler
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterMarginTop
        Dim TextFont As Font = New Drawing.Font("Times New Roman", 10, Drawing.FontStyle.Italic)
        Dim TextFontHeading As Font = New Drawing.Font("Times New Roman", 14, Drawing.FontStyle.Bold)
        ' thisboldheight first holds the 14-point bold line height, used to step past the title.
        PrintersSizeF = e.Graphics.MeasureString("11", TextFontHeading)
        thisboldheight = PrintersSizeF.Height
        ' Whichever headers exist, PrintersSizeF ends up holding an italic measurement, so the
        ' header band below advances by two italic line heights.
        PrintersSizeF = e.Graphics.MeasureString("11", TextFont)
        msg = HeaderLeft
        If Not msg Is Nothing Then e.Graphics.DrawString(msg, TextFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        msg = HeaderCentre
        If Not msg Is Nothing Then
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont)
            PrinterCurrentX = PrinterMarginLeft + (50 * Printerscalewidth) - (PrintersSizeF.Width / 2)
            e.Graphics.DrawString(msg, TextFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        End If
        msg = HeaderRight
        If Not msg Is Nothing Then
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFont)
            ' The right header is right-aligned to the 100-unit point.
            PrinterCurrentX = PrinterMarginLeft + (100 * Printerscalewidth) - PrintersSizeF.Width
            e.Graphics.DrawString(msg, TextFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        End If

        ' When all three headers are Nothing, the header band is skipped and the title sits at the
        ' top margin.
        If Not (HeaderLeft Is Nothing And HeaderRight Is Nothing And HeaderCentre Is Nothing) Then

            PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height * 2)
        End If

        PrinterCurrentX = PrinterMarginLeft
        msg = "Obsatra JalroLia® Slab Designer™ - Ver 3.0"
        e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentY = PrinterCurrentY + (thisboldheight)

        TextFont = New Drawing.Font("Times New Roman", 10, Drawing.FontStyle.Regular)
        TextFontHeading = New Drawing.Font("Times New Roman", 12, Drawing.FontStyle.Bold)
        ' As on the Printer path, the registration line is drawn only while PageNoAudit is 0 or 1.
        If PageNoAudit = 0 Or PageNoAudit = 1 Then
            PrinterCurrentX = PrinterMarginLeft
            msg = "Software registered to: " & UserName & " of " & tCompanyName
            PrintersSizeF = e.Graphics.MeasureString(msg, TextFontHeading)
            e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height


        End If
        PrinterCurrentX = PrinterMarginLeft

        ' From here on, thisboldheight is the 10-point bold line height, and every later row steps
        ' by it.
        TextFontHeading = New Drawing.Font("Times New Roman", 10, Drawing.FontStyle.Bold)
        PrintersSizeF = e.Graphics.MeasureString("11", TextFontHeading)
        thisboldheight = PrintersSizeF.Height
        msg = "Project Name: " & ProjectName
        e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        msg = "Date: " & Today
        PrintersSizeF = e.Graphics.MeasureString(msg, TextFont)
        PrinterCurrentX = PrinterMarginLeft + (50 * Printerscalewidth) - (PrintersSizeF.Width / 2)
        e.Graphics.DrawString(msg, TextFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)


        msg = "Time: " & TimeOfDay & "  "
        PrintersSizeF = e.Graphics.MeasureString(msg, TextFont)
        PrinterCurrentX = PrinterMarginLeft + (100 * Printerscalewidth) - PrintersSizeF.Width
        e.Graphics.DrawString(msg, TextFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        ' Y advances once for the shared project, date and time row, then by one more bold line as
        ' a gap.
        PrinterCurrentY = PrinterCurrentY + (PrintersSizeF.Height)
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterCurrentY + (thisboldheight)
        ' On later formwork audit pages that continue a block, MsgStatus and the support and span
        ' rows for block XCount are repeated. NewBlock is True at the start of a block, which
        ' suppresses them there.
        If FmwkAuditPrint = True And PageNoAudit > 1 And NewBlock = False Then
            msg = MsgStatus
            e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (thisboldheight)
            msg = "Support number"
            e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For i = 1 To SpansInBlock(XCount) + 1
                msg = i
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFontHeading)
                ' Support i is centred at 40 + (i - 1) * 5 units and span i at 42.5 + (i - 1) * 5.
                ' With Printerscalewidth 2, support 1 is centred 80 past the margin and span 1 at
                ' 85.
                PrinterCurrentX = PrinterMarginLeft + ((40 + (i - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            Next i

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (thisboldheight)
            msg = "Span number"
            e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            For i = 1 To SpansInBlock(XCount)
                msg = i
                PrintersSizeF = e.Graphics.MeasureString(msg, TextFontHeading)
                PrinterCurrentX = PrinterMarginLeft + ((42.5 + (i - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

            Next i

            PrinterCurrentX = PrinterMarginLeft
            PrinterCurrentY = PrinterCurrentY + (thisboldheight)

        Else
            ' Component audit pages number supports and spans over NoofSpans instead of a single
            ' block's SpansInBlock. They also leave a two-line gap after the rows.
            If CompAuditPrint = True And PageNoAudit > 1 Then
                msg = MsgStatus
                e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (thisboldheight)
                msg = "Support number"
                e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans + 1
                    msg = i
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFontHeading)
                    PrinterCurrentX = PrinterMarginLeft + ((40 + (i - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                Next i

                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (thisboldheight)
                msg = "Span number"
                e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans
                    msg = i
                    PrintersSizeF = e.Graphics.MeasureString(msg, TextFontHeading)
                    PrinterCurrentX = PrinterMarginLeft + ((42.5 + (i - 1) * 5) * Printerscalewidth) - (PrintersSizeF.Width / 2)
                    e.Graphics.DrawString(msg, TextFontHeading, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

                Next i

                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + (thisboldheight * 2)
            End If
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub Else MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

End Module
