' Prints a page header and checks for page overflow along two paths. The first uses the legacy
' Printer object, with positions given directly (10 left, 50 centre, 90 right). The second draws
' through a PrintPageEventArgs graphics surface, with positions measured from
' PrinterMarginLeft/PrinterMarginTop in multiples of Printerscalewidth/Printerscaleheight. Both
' header routines lay out the same block: three optional header strings, the title, a
' registered-to line only when PageNoAudit is 0 or 1, then project name, date and time. They
' finish with the pen back at the left edge. The graphics path keeps its position in the shared
' PrinterCurrentX/PrinterCurrentY and its line step in thisboldheight, which PrintingHeaderFile
' sets and CheckPageNewFile reads, so the header must be drawn before the page check is used. Each
' page check sets ThisNewPage, and on overflow it prints the footer; all four public routines
' report non-cancel errors with message boxes and then call SaveProject.
Partial Module PrintingFormsReqd

    Public Sub PrintingHeader()
        ' Any runtime error below jumps to ErrorHandler, which ends quietly on a cancel and
        ' otherwise reports the error and saves the project.
        On Error GoTo ErrorHandler
        '    '--- Define headers
        Printer.CurrentX = 10
        Printer.CurrentY = 5
        '***Print company details in header
        Printer.FontItalic = True
        ' msg holds each header string so its width can be measured; HeaderLeft is written at X =
        ' 10 even when it is Nothing.
        msg = HeaderLeft
        Printer.Write(HeaderLeft)
        msg = HeaderCentre
        If msg IsNot Nothing Then
            ' Centres the text on X = 50: a text 20 units wide starts at 50 - 10 = 40.
            Printer.CurrentX = 50 - Printer.TextWidth(msg) / 2
        End If
        Printer.Write(HeaderCentre)
        msg = HeaderRight
        If msg IsNot Nothing Then
            ' Right-aligns so the text ends at X = 90: a text 15 units wide starts at 75.
            Printer.CurrentX = 90 - Printer.TextWidth(msg)
        End If
        Printer.Write(HeaderRight)
        ' The first Print ends the header line and the second leaves a blank line before the
        ' title.
        Printer.Print()
        Printer.Print()

        '***Print program title and version
        Printer.FontItalic = False
        Printer.CurrentX = 10
        Printer.FontBold = True
        Printer.FontSize = 14
        ' Title in 14 point bold; the size returns to 10 straight after, but bold stays on until
        ' the end of the project line.
        Printer.Write("Obsatra JalroLia® Slab Designer™ - Ver 3.0")
        Printer.Print()
        Printer.FontSize = 10

        '   '***Print name of program user and date/time of use
        If PageNoAudit = 0 Or PageNoAudit = 1 Then
            Printer.CurrentX = 10
            msg = "Software registered to: " & UserName & " of " & tCompanyName
            Printer.Write(msg)
            Printer.Print()
        End If
        Printer.Print()
        Printer.CurrentX = 10
        Printer.Write("Project Name: " & ProjectName)
        ' Date centred on 50 and time right-aligned on 90 share the project-name line; the two
        ' trailing spaces in the time text pull its visible end slightly in from 90.
        msg = "Date: " & Today
        Printer.CurrentX = 50 - Printer.TextWidth(msg) / 2
        Printer.Write(msg)
        msg = "Time: " & TimeOfDay & "  "
        Printer.CurrentX = 90 - Printer.TextWidth(msg)
        Printer.Write(msg)
        Printer.Print()
        Printer.Print()

        Printer.CurrentX = 10
        Printer.FontBold = False

        Exit Sub
ErrorHandler:
        ' A cancel is recognised by comparing the error description text and exits with no message
        ' or save; every other error shows its description, then a notice, then saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' Draws the same header through GDI+ during a PrintPage event, advancing the shared
    ''' PrinterCurrentY line by line; horizontal positions are 0–100 multiples of Printerscalewidth
    ''' added to PrinterMarginLeft.
    ''' </summary>
    Public Sub PrintingHeaderFile(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' All fonts are local and are disposed both at the end and in the error handler; any not
        ' yet assigned are still Nothing, which DisposeFonts skips.
        Dim SmallPrintingFont, BiggerPrintingFont, NormalPrintingFont, AtAGlanceFont, underlinefont As Font
        On Error GoTo ErrorHandler
        '***Start at top LHS of the page
        PrinterCurrentX = PrinterMarginLeft
        PrinterCurrentY = PrinterMarginTop

        '***Set up fonts
        SmallPrintingFont = New Font("Times New Roman", 10, FontStyle.Italic)
        BiggerPrintingFont = New Font("Times New Roman", 14, FontStyle.Bold)
        NormalPrintingFont = New Font("Times New Roman", 10, FontStyle.Regular)
        AtAGlanceFont = New Font("Times New Roman", 10, FontStyle.Bold)
        underlinefont = New Font("Times New Roman", 10, FontStyle.Underline)

        '***Get size of text in own font to ensure correct indenting.
        PrintersSizeF = e.Graphics.MeasureString("11", BiggerPrintingFont)
        thisboldheight = PrintersSizeF.Height
        '***Get size of text in own font to ensure correct indenting.
        PrintersSizeF = e.Graphics.MeasureString("11", SmallPrintingFont)

        '***In the LHS of the header...
        msg = HeaderLeft
        ' PrintersSizeF now holds a small-font line height; the centre and right headers remeasure
        ' it in the same font, so the two-line step below is always two small-font lines.
        If msg IsNot Nothing Then e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        '***In the centre of the header...
        '   ... create a centre point, and shift the drawing point to the left by half of the text width
        msg = HeaderCentre
        If msg IsNot Nothing Then
            PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
            ' Example: with Printerscalewidth = 8 and a text 60 wide, X = margin + 400 - 30,
            ' placing the text's middle on the 50 mark.
            PrinterCurrentX = PrinterMarginLeft + (50) * Printerscalewidth - PrintersSizeF.Width / 2
            e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        End If
        '***In the RHS of the header...
        '   ... create a Right edge point, and shift the drawing point to the left by the width of the text.
        msg = HeaderRight
        If msg IsNot Nothing Then
            PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
            ' Subtracting the full measured width makes the text end exactly on the 100 mark.
            PrinterCurrentX = PrinterMarginLeft + (100) * Printerscalewidth - PrintersSizeF.Width
            e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        End If

        ' The empty Then branch means the two-line gap is added only when at least one header
        ' string exists; with none, the title starts at the top margin.
        If HeaderLeft Is Nothing And HeaderRight Is Nothing And HeaderCentre Is Nothing Then
        Else
            '***Move down two lines
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
        End If
        '***Start at top LHS of the page
        PrinterCurrentX = PrinterMarginLeft
        '***Set title font
        msg = "Obsatra JalroLia® Slab Designer™ - Ver 3.0"
        e.Graphics.DrawString(msg, BiggerPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        '***Move down one line
        PrinterCurrentY = PrinterCurrentY + thisboldheight

        '***Set up fonts
        DisposeFonts(SmallPrintingFont, BiggerPrintingFont)
        SmallPrintingFont = New Font("Times New Roman", 10, FontStyle.Regular)
        BiggerPrintingFont = New Font("Times New Roman", 12, FontStyle.Bold)

        '***Print software registered to: *** of ***
        If PageNoAudit = 0 Or PageNoAudit = 1 Then
            PrinterCurrentX = PrinterMarginLeft
            msg = "Software registered to: " & UserName & " of " & tCompanyName
            '***Move down one line
            PrintersSizeF = e.Graphics.MeasureString(msg, BiggerPrintingFont)
            e.Graphics.DrawString(msg, BiggerPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
        End If

        PrinterCurrentX = PrinterMarginLeft
        ' Project name is drawn in 10 point bold, while date and time use 10 point regular.
        DisposeFonts(BiggerPrintingFont)
        BiggerPrintingFont = New Font("Times New Roman", 10, FontStyle.Bold)
        msg = "Project Name: " & ProjectName
        e.Graphics.DrawString(msg, BiggerPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        msg = "Date: " & Today
        PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
        PrinterCurrentX = PrinterMarginLeft + (50) * Printerscalewidth - PrintersSizeF.Width / 2
        e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)

        ' Time ends on the 100 mark; the step afterwards uses the time text's height, and one
        ' further thisboldheight gap follows before the status area.
        msg = "Time: " & TimeOfDay & "  "
        PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
        PrinterCurrentX = PrinterMarginLeft + (100) * Printerscalewidth - PrintersSizeF.Width
        e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        '***Move down one line
        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height


        PrinterCurrentX = PrinterMarginLeft
        '***Move down one line
        PrinterCurrentY = PrinterCurrentY + thisboldheight

        '***Set up fonts
        Dim PrintingFontBoldLarger As Font
        PrintingFontBoldLarger = New Font("Times New Roman", 12, FontStyle.Bold)

        '***If have a error message -> print this out
        PrinterCurrentX = PrinterMarginLeft
        ' A status message is drawn in 12 point bold, followed by a row of column numbers chosen
        ' by its text; when MsgStatus is Nothing the whole block, including its line steps, is
        ' skipped.
        If MsgStatus IsNot Nothing Then
            ' A status that begins with REI and ends in 1 is drawn without its final character;
            ' that trailing 1 is what selects the support-number row below.
            If Left(MsgStatus, 3) = "REI" And Right(MsgStatus, 1) = "1" Then
                e.Graphics.DrawString(Left(MsgStatus, Len(MsgStatus) - 1), PrintingFontBoldLarger, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            Else
                e.Graphics.DrawString(MsgStatus, PrintingFontBoldLarger, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
            End If
            '***Move down one line
            PrinterCurrentY = PrinterCurrentY + thisboldheight

            PrinterCurrentX = PrinterMarginLeft

            DisposeFonts(SmallPrintingFont)
            SmallPrintingFont = New Font("Times New Roman", 10, FontStyle.Regular)
            ' Point-load columns: number n is centred on 42.5 + (n - 1) * 5, so loads 1, 2 and 3
            ' sit at 42.5, 47.5 and 52.5, with the label at the margin.
            If Left$(MsgStatus, 5) = "POINT" Then
                msg = "Point load number"
                e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For LoadNo As Integer = 1 To NoofPointloads
                    msg = CStr(LoadNo)
                    PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (LoadNo - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
            Else
                ' When SpanSummary is True no number row is drawn under the status, though the
                ' line step after the block still runs.
                If SpanSummary = False Then
                    If Left(MsgStatus, 3) = "REI" And Right(MsgStatus, 1) = "1" Then
                        If Right(MsgStatus, 1) = "1" Then
                            msg = "Support number"
                            e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                            ' Support n is centred on 40 + (n - 1) * 5 (45, 50, …), halfway
                            ' between the span columns on either side; with a single span the loop
                            ' does not run and only the label appears.
                            For SupportNo As Integer = 2 To NoofSpans
                                msg = CStr(SupportNo)
                                PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
                                PrinterCurrentX = PrinterMarginLeft + (40 + (SupportNo - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                                e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                            Next
                        End If
                    Else
                        ' DontShowSpan suppresses both the label and the span numbers, but not the
                        ' line step that follows.
                        If DontShowSpan = False Then
                            msg = "Span number"
                            e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                            For SpanNo As Integer = 1 To NoofSpans
                                msg = CStr(SpanNo)
                                PrintersSizeF = e.Graphics.MeasureString(msg, SmallPrintingFont)
                                PrinterCurrentX = PrinterMarginLeft + (42.5 + (SpanNo - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                                e.Graphics.DrawString(msg, SmallPrintingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                            Next
                        End If
                    End If
                End If
            End If

            ' Every path here last measured a string in 10 point regular, so the step down is
            ' always one small-font line.
            PrinterCurrentX = PrinterMarginLeft
            '***Move down one line
            PrinterCurrentY = PrinterCurrentY + (1 * PrintersSizeF.Height)
        End If

        ' These rows appear only for a summary print whose input is complete and whose comp
        ' summary is not, whether or not a status message was drawn above.
        If SummaryPrint = True And CompSummaryComplete = False And InputDataComplete = True Then
            If SpanSummary = False Then
                PrinterCurrentX = PrinterMarginLeft
                msg = "Support number"
                e.Graphics.DrawString(msg, AtAGlanceFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Supports 1 to NoofSpans + 1 sit at 40, 45, … and spans 1 to NoofSpans at 42.5,
                ' 47.5, …; with NoofSpans = 2, supports land at 40, 45 and 50 and spans at 42.5
                ' and 47.5, each span between its two supports.
                For XCount = 1 To NoofSpans + 1
                    msg = CStr(XCount)
                    PrintersSizeF = e.Graphics.MeasureString(msg, AtAGlanceFont)
                    PrinterCurrentX = PrinterMarginLeft + (40 + (XCount - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, AtAGlanceFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next

                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                msg = "Span number"
                e.Graphics.DrawString(msg, AtAGlanceFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For XCount = 1 To NoofSpans
                    msg = CStr(XCount)
                    PrintersSizeF = e.Graphics.MeasureString(msg, AtAGlanceFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (XCount - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, AtAGlanceFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
            End If
            ' Span-summary mode draws underlined headings centred on 45, 65 and 85 for several
            ' spans, Midspan alone for one span, and nothing for zero spans; the step down still
            ' runs using the last measured height.
            If SpanSummary = True Then
                If NoofSpans > 1 Then
                    msg = "LHS"
                    PrintersSizeF = e.Graphics.MeasureString(msg, underlinefont)
                    PrinterCurrentX = PrinterMarginLeft + (45) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, underlinefont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    msg = "Midspan"
                    PrintersSizeF = e.Graphics.MeasureString(msg, underlinefont)
                    PrinterCurrentX = PrinterMarginLeft + (65) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, underlinefont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    msg = "RHS"
                    PrintersSizeF = e.Graphics.MeasureString(msg, underlinefont)
                    PrinterCurrentX = PrinterMarginLeft + (85) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, underlinefont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Else
                    If NoofSpans = 1 Then
                        msg = "Midspan"
                        PrintersSizeF = e.Graphics.MeasureString(msg, underlinefont)
                        PrinterCurrentX = PrinterMarginLeft + (65) * Printerscalewidth - PrintersSizeF.Width / 2
                        e.Graphics.DrawString(msg, underlinefont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    End If
                End If
                PrinterCurrentX = PrinterMarginLeft
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
            End If
        End If
        ' Disposes the instance each variable holds now; earlier instances were disposed when they
        ' were replaced.
        DisposeFonts(SmallPrintingFont, BiggerPrintingFont, NormalPrintingFont, AtAGlanceFont, underlinefont, PrintingFontBoldLarger)
        Exit Sub
ErrorHandler:
        ' The error path disposes the fonts before anything else, cancel included, then applies
        ' the same cancel, report and save rule as the other routines.
        DisposeFonts(SmallPrintingFont, BiggerPrintingFont, NormalPrintingFont, AtAGlanceFont, underlinefont, PrintingFontBoldLarger)
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' Accepts any number of fonts and disposes each one that is not Nothing, so callers may pass
    ''' variables that were never assigned.
    ''' </summary>
    Private Sub DisposeFonts(ParamArray fonts() As Font)
        For Each f As Font In fonts
            If f IsNot Nothing Then f.Dispose()
        Next
    End Sub


    ''' <summary>
    ''' Legacy overflow check. Near the bottom it prints the footer, starts a new page and reprints
    ''' the header, then repeats the status line and its number row so a continued table keeps its
    ''' headings.
    ''' </summary>
    Public Sub CheckPageNew()

        '   '******************************************************************************
        '   '*
        '   '*   TITLE: Checks for the end of a page
        '   '*
        '   '*   Description: Checks to see if at the end of a page - if so, starts a new page
        '   '*   and prints heading
        '   '*
        '   '******************************************************************************
        Dim XCount As Short
        On Error GoTo ErrorHandler

        ' The bottom limit is 90 minus the height of whatever text msg currently holds;
        ' ThisNewPage records whether a break happened.
        If Printer.CurrentY >= (90 - Printer.TextHeight(msg)) Then
            ThisNewPage = True
            PrintingFooterPageNo()
            Printer.NewPage()
            PrintingHeader()
            Printer.Print()
            Printer.Print()
            Printer.FontBold = True
            Printer.FontSize = 12
            Printer.CurrentX = 10
            ' A REI…1 status is written without its last character and without ending the line, so
            ' the Print below ends it; other statuses end their line here, which leaves one extra
            ' blank line before the number row.
            If Left$(MsgStatus, 3) = "REI" And Right$(MsgStatus, 1) = "1" Then
                Printer.Write(Left$(MsgStatus, Len(MsgStatus) - 1))
            Else
                Printer.Write(MsgStatus)
                Printer.Print()
            End If
            Printer.FontSize = 10
            Printer.Print()
            Printer.CurrentX = 10
            ' Same column grids as PrintingHeaderFile, but SpanSummary and DontShowSpan are not
            ' consulted here, so every status other than POINT or REI…1 gets the span row.
            If Left$(MsgStatus, 5) = "POINT" Then
                Printer.Write("Point load number")
                For XCount = 1 To NoofPointloads
                    msg = CStr(XCount)
                    Printer.CurrentX = 42.5 + (XCount - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next XCount
            Else
                If Left$(MsgStatus, 3) = "REI" And Right$(MsgStatus, 1) = "1" Then
                    If (Right$(MsgStatus, 1)) = "1" Then
                        Printer.Write("Support number")
                        For XCount = 2 To NoofSpans
                            msg = CStr(XCount)
                            Printer.CurrentX = 40 + (XCount - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next XCount
                    End If
                Else
                    Printer.Write("Span number")
                    For XCount = 1 To NoofSpans
                        msg = CStr(XCount)
                        Printer.CurrentX = 42.5 + (XCount - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next XCount
                End If
            End If
            Printer.FontBold = False
            Printer.Print()
            Printer.CurrentX = 10
        Else
            ' No break is needed, so only the pen returns to the left edge.
            Printer.CurrentX = 10
            ThisNewPage = False
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub


    ''' <summary>
    ''' GDI+ overflow check: on a break it only draws the footer through PrintingFooterPageNoFile;
    ''' it neither redraws the header nor resets PrinterCurrentX.
    ''' </summary>
    Public Sub CheckPageNewFile(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs)


        '   '******************************************************************************
        '   '*
        '   '*   TITLE: Checks for the end of a page
        '   '*
        '   '*   Description: Checks to see if at the end of a page - if so, starts a new page
        '   '*   and prints heading
        '   '*
        '   '******************************************************************************
        On Error GoTo ErrorHandler
        ' Breaks when less than one bold line remains above the 100 mark: with PrinterMarginTop =
        ' 50, Printerscaleheight = 10 and thisboldheight = 20, any Y of 1030 or more triggers it.
        If PrinterCurrentY >= (PrinterMarginTop + (100 * Printerscaleheight) - thisboldheight) Then
            ThisNewPage = True
            PrintingFooterPageNoFile(sender, e)
        Else
            PrinterCurrentX = PrinterMarginLeft
            ThisNewPage = False
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Module
