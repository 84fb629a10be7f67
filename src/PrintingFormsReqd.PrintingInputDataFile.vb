' Prints the span and support input data for a job onto one or more pages by drawing text with
' GDI+ inside a PrintPage handler. Everything is kept in SpanInputCheck: the pen position, the
' line height, the status-step counter, and PrintLineFile, which records the next section to draw.
' Each section draws its row, moves down, stores the next section's label in PrintLineFile and
' then calls CheckPageNewFile. If that call sets ThisNewPage, the handler returns and the next
' PrintPage event jumps straight to the stored label. Formwork and composite-slab input are handed
' to other routines, and the run ends with a starred banner, after which PrintLineFile is set past
' 1060 so later calls do nothing.
Imports System.Drawing.Printing
Partial Module PrintingFormsReqd

    ''' <summary>
    ''' Runs once per page event and resumes at whatever point PrintLineFile holds, so it relies on
    ''' SpanInputCheck staying unchanged between calls.
    ''' </summary>
    Public Sub PrintingInputDataFile(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        'this routine outputs the Espans input data to the printer

        Dim fnt As Font = New Font("Times New Roman", 10, FontStyle.Regular)
        Dim ftbold As Font = New Font("Times New Roman", 10, FontStyle.Bold)
        Dim sglLineSpace As Single
        ' Any runtime error below jumps to DbError, which may save the project instead of letting
        ' the exception reach the print framework.
        On Error GoTo DbError

        ' PrintLineFile = 100 with data still incomplete marks the start of a run, so page
        ' numbering is reset to 1 here.
        If Not SpanInputCheck.InputDataComplete And SpanInputCheck.PrintLineFile = 100 Then
            PageNoAudit = 1
        End If

        ' Once InputDataComplete is true, the whole body is skipped and the event does nothing.
        If Not SpanInputCheck.InputDataComplete Then


            System.Windows.Forms.Application.DoEvents()            'User may have clicked cancel in the status form.
            ' A cancel request found here returns before anything is drawn on this page.
            If SpanInputCheck.ThisCancel Then
                Exit Sub
            End If

            ' The status form is updated only while thisstep is 2 or less, and each update
            ' advances thisstep, so the span-data message shows on at most the first couple of
            ' calls.
            If SpanInputCheck.thisstep > 2 Then
                'everything ok so 
            Else
                If Not MessageformForm Is Nothing Then
                    MessageformForm.lblSubMessage.Text = "Generating span data ...."
                    MessageformForm.lblSubMessage2.Text = "Step " & SpanInputCheck.thisstep & " of " & SpanInputCheck.MaxSteps
                    SpanInputCheck.thisstep = SpanInputCheck.thisstep + 1
                    MessageformForm.Refresh()
                End If
            End If
            ' Dispatches to the resume point. Any value that matches no case, such as one below
            ' 100 or from 1051 to 1059, drops out of the Select and starts again at the header.
            Select Case SpanInputCheck.PrintLineFile

                Case 100

                Case 110
                    GoTo 110
                Case 120
                    GoTo 120
                Case 130
                    GoTo 130
                Case 140
                    GoTo 140
                Case 150
                    GoTo 150
                Case 160
                    GoTo 160
                Case 170
                    GoTo 170
                Case 180
                    GoTo 180
                Case 190
                    GoTo 190
                Case 200
                    GoTo 200
                Case 210
                    GoTo 210
                Case 220
                    GoTo 220
                Case 230
                    GoTo 230
                Case 240
                    GoTo 240
                Case 250
                    GoTo 250
                Case 260
                    GoTo 260
                ' The whole band 270 to 400 resumes at the formwork section, so intermediate
                ' values within that band all land there.
                Case 270 To 400
                    GoTo 270
                ' Values 401 to 1050 all resume at the composite-slab section.
                Case 401 To 1050
                    GoTo 410
                Case 1060
                    GoTo 1060
                ' 1070, set after the closing banner, lands here, so extra page events after
                ' completion draw nothing.
                Case Is > 1060
                    Exit Sub

            End Select

100:
            ' Header information
            ' ******************
            PrintingHeaderFile(sender, e)
            'Check for new page
            CheckPageNewFile(sender, e)
            ' PrintLineFile is still 100 at this point, so a page break right after the header
            ' makes the next page start again from the header.
            If SpanInputCheck.ThisNewPage Then Exit Sub

            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY
            fnt = New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)
            ' Measuring "11" in the regular font gives the single line height used to advance Y
            ' for the plain text lines that follow.
            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString("11", fnt)
            'store the criteria
            SpanInputCheck.msg = "Design Standard = "
            ' Only the "AS" standard adds descriptive text; any other value prints the bare label.
            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.msg = SpanInputCheck.msg & "Australian AS3610 and AS3600:2009 inc Amendments 1 and 2"
            End If
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            ' The next label is stored before the page check, so that a page break resumes after
            ' this line rather than printing it again.
            SpanInputCheck.PrintLineFile = 110

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

110:
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.msg = "Building frame type = " & SpanInputCheck.FrameType
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrintLineFile = 120

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

120:
            SpanInputCheck.msg = "Fire resistance period = " & SpanInputCheck.FireResPeriod & " minutes"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrintLineFile = 130

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
130:
            SpanInputCheck.msg = "Obsatra JalroLia® Deck base metal thickness = " & SpanInputCheck.BMT & " mm"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrintLineFile = 140

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
140:

            'Construct the MESSAGE here
            SpanInputCheck.msg = "Obsatra JalroLia Plus™ "
            ' With RibAttach = 1 and HPPlusEnds outside 0 and 1, neither suffix applies and only
            ' the prefix is printed.
            If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 Then
                SpanInputCheck.msg = SpanInputCheck.msg & "in end spans OR cantilevers and first internal spans only"
            End If
            If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0 Then
                SpanInputCheck.msg = SpanInputCheck.msg & "in all spans"
            End If
            If SpanInputCheck.RibAttach = 0 Then
                SpanInputCheck.msg = SpanInputCheck.msg & "not included in spans."
            End If

            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            ' Advances two lines, leaving a blank line before the span count.
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 2
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrintLineFile = 150

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
150:
            SpanInputCheck.msg = "Number of spans = " & SpanInputCheck.NoofSpans
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 2
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrintLineFile = 160

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

160:
            ftbold = New Font("Times New Roman", 10, FontStyle.Bold)
            ' The bold line height is taken here and kept in sglLineSpace, because PrintersSizeF
            ' is overwritten by the per-column measurements in the loop below.
            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ftbold)
            sglLineSpace = SpanInputCheck.PrintersSizeF.Height

            SpanInputCheck.msg = "Span number"
            e.Graphics.DrawString(SpanInputCheck.msg, ftbold, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))

            Dim i As Integer
            For i = 1 To SpanInputCheck.NoofSpans
                SpanInputCheck.msg = CStr(i)
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                ' Span columns are centred at 42.5, 47.5, 52.5… scale units, halfway between the
                ' support columns at 40, 45, 50… used further down. For example, span 1 sits
                ' between supports 1 and 2. Subtracting half the text width centres each value on
                ' its column.
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (42.5 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i


            ' The bold header row advances by sglLineSpace instead of the height of the last
            ' measured span number.
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sglLineSpace
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrintLineFile = 170

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
170:
            SpanInputCheck.msg = "Centre to centre span length (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            For i = 1 To SpanInputCheck.NoofSpans
                SpanInputCheck.msg = SpanInputCheck.SpanLength(i)
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (42.5 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            ' Y advances by the height of the last value measured in the loop. With NoofSpans = 0
            ' the loop does not run and the previous measurement is used.
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrintLineFile = 180

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
180:
            SpanInputCheck.msg = "Slab depth (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            For i = 1 To SpanInputCheck.NoofSpans
                SpanInputCheck.msg = SpanInputCheck.SlabDepth(i)
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (42.5 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrintLineFile = 190

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
190:
            SpanInputCheck.msg = "Is span a cantilever?"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Dim strYesNo As String
            For i = 1 To SpanInputCheck.NoofSpans
                ' A span prints "No" only when the supports at both of its ends have a width above
                ' zero. For example, widths 200 and 0 at supports 1 and 2 make span 1 "YES".
                ' Reading SupportWidth(i + 1) means the array must hold NoofSpans + 1 entries,
                ' which the support rows below also print.
                If SpanInputCheck.SupportWidth(i) > 0 And SpanInputCheck.SupportWidth(i + 1) > 0 Then
                    strYesNo = "No"
                Else
                    strYesNo = "YES"
                End If
                SpanInputCheck.msg = strYesNo
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (42.5 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 2
            SpanInputCheck.PrintLineFile = 200

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

200:
            Printer.FontBold = True
            SpanInputCheck.msg = "Support number"
            e.Graphics.DrawString(SpanInputCheck.msg, ftbold, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            ' There is one more support than spans, and support i is centred at 40 + (i - 1) * 5
            ' scale units.
            For i = 1 To SpanInputCheck.NoofSpans + 1
                SpanInputCheck.msg = CStr(i)
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ftbold)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, ftbold, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + sglLineSpace
            SpanInputCheck.PrintLineFile = 210

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
210:
            SpanInputCheck.msg = "Support width (mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            For i = 1 To SpanInputCheck.NoofSpans + 1
                SpanInputCheck.msg = SpanInputCheck.SupportWidth(i)
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrintLineFile = 220

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

220:
            ' The band beam row is drawn only when BandBeam = 1. Otherwise PrintLineFile is left
            ' at 220 and no new page check is made here.
            If SpanInputCheck.BandBeam = 1 Then
                SpanInputCheck.msg = "Band beam depth (mm)"
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
                For i = 1 To SpanInputCheck.NoofSpans + 1
                    SpanInputCheck.msg = SpanInputCheck.BandBeamDepth(i)
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
                Next i

                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
                SpanInputCheck.PrintLineFile = 230
                'Check for new page
                CheckPageNewFile(sender, e)
            End If
            ' When BandBeam is not 1, this tests the flag left by the check before label 220,
            ' which was already false because that check would otherwise have returned.
            If SpanInputCheck.ThisNewPage Then Exit Sub

230:
            SpanInputCheck.msg = "Deck terminated at support?"

            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            For i = 1 To SpanInputCheck.NoofSpans + 1
                ' RHSDeckEnd is read at i - 1, so support i uses index i - 1 and support 1 uses
                ' index 0. The array is therefore indexed from 0 to NoofSpans.
                If SpanInputCheck.RHSDeckEnd(i - 1) = 1 Then strYesNo = "YES" Else strYesNo = "No"
                SpanInputCheck.msg = strYesNo
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrintLineFile = 240

            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

240:
            SpanInputCheck.msg = "Deck overhang - LHS(mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            For i = 1 To SpanInputCheck.NoofSpans
                ' A span's left overhang is shown only when the deck ends at its left support,
                ' RHSDeckEnd(i - 1). It is drawn in that support's column, 40 + (i - 1) * 5.
                If SpanInputCheck.RHSDeckEnd(i - 1) = 1 Then
                    SpanInputCheck.msg = SpanInputCheck.LHSDeckOverhang(i)
                Else
                    SpanInputCheck.msg = "-"
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrintLineFile = 250

            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

250:
            SpanInputCheck.msg = "Deck overhang - RHS(mm)"
            e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            For i = 1 To SpanInputCheck.NoofSpans
                ' A span's right overhang uses RHSDeckEnd(i), the flag for its right support. It
                ' is drawn in the right support's column, 40 + i * 5. For example, span 1 goes at
                ' 45.
                If SpanInputCheck.RHSDeckEnd(i) = 1 Then
                    SpanInputCheck.msg = SpanInputCheck.RHSDeckOverhang(i)
                Else
                    SpanInputCheck.msg = "-"
                End If
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            Next i
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
            SpanInputCheck.PrintLineFile = 260
            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

260:
            ' The semi-continuity row appears only for a steel frame with both HPPlusExtra and
            ' IntEndContinuity equal to 1, and it is preceded by an extra blank line.
            If SpanInputCheck.FrameType = "Steel" And SpanInputCheck.HPPlusExtra = 1 And SpanInputCheck.IntEndContinuity = 1 Then
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height
                'Check for new page
                CheckPageNewFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub

                SpanInputCheck.msg = ("Semi-continuity at support with HPPlus across?")
                e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
                For i = 1 To SpanInputCheck.NoofSpans + 1
                    ' The first and last supports always print "-". An interior support also
                    ' prints "-" where the deck does not end there, and otherwise shows Yes or No
                    ' from IntEndSup.
                    If i = 1 Or i = (SpanInputCheck.NoofSpans + 1) Then
                        SpanInputCheck.msg = "-"
                    Else
                        If SpanInputCheck.RHSDeckEnd(i - 1) = 0 Then
                            SpanInputCheck.msg = "-"
                        Else
                            If SpanInputCheck.IntEndSup(i) = 1 Then
                                SpanInputCheck.msg = "Yes"
                            Else
                                SpanInputCheck.msg = "No"
                            End If
                        End If

                    End If
                    SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, fnt)
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + (40 + (i - 1) * 5) * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
                    e.Graphics.DrawString(SpanInputCheck.msg, fnt, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
                Next i
                SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1
                ' A page break at this point resumes at 270, which skips the spacing and second
                ' check that follow.
                SpanInputCheck.PrintLineFile = 270
                'Check for new page
                CheckPageNewFile(sender, e)
                If SpanInputCheck.ThisNewPage Then Exit Sub
            Else
                ' Without the semi-continuity row, an extra blank line is added only when
                ' composite input will not be printed. Both paths then advance one further line
                ' just below.
                If SpanInputCheck.PrintInputComp = False Then SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height

            End If
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
            SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 1
            SpanInputCheck.PrintLineFile = 270

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub

270:
            ' Formwork input is printed only when the first concrete density is positive and
            ' PrintInputFmwk is set.
            If SpanInputCheck.ConcDens(1) > 0 Then
                If SpanInputCheck.PrintInputFmwk Then 'print the formwork input
                    System.Windows.Forms.Application.DoEvents()            'User may have clicked cancel in the status form.
                    If SpanInputCheck.ThisCancel Then
                        Exit Sub
                    End If

                    ' Resuming with any value from 271 to 400 also reaches this code, so the
                    ' status message is updated only when the section is first entered with
                    ' exactly 270.
                    If SpanInputCheck.PrintLineFile = 270 Then
                        If Not MessageformForm Is Nothing Then
                            MessageformForm.lblSubMessage.Text = "Generating formwork input data ...."
                            MessageformForm.lblSubMessage2.Text = "Step " & SpanInputCheck.thisstep & " of " & SpanInputCheck.MaxSteps
                            SpanInputCheck.thisstep = SpanInputCheck.thisstep + 1
                            MessageformForm.Refresh()
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    fmwkinputdataprintfile(sender, e)
                    ' If the formwork routine asks for a new page, this returns without touching
                    ' PrintLineFile. Where the next page resumes then depends on the value that
                    ' routine left.
                    If SpanInputCheck.ThisNewPage Then Exit Sub
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                    SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 2
                End If
            End If

            ' Setting 400 marks the formwork part as done. It also lets the composite section
            ' below recognise a first entry.
            SpanInputCheck.PrintLineFile = 400

410:
            ' Composite-slab input is printed only when the first concrete strength is positive
            ' and PrintInputComp is set.
            If SpanInputCheck.ConcStrength(1) > 0 Then
                If SpanInputCheck.PrintInputComp Then 'print the composite slab input
                    System.Windows.Forms.Application.DoEvents()            'User may have clicked cancel in the status form.
                    If SpanInputCheck.ThisCancel Then
                        Exit Sub
                    End If
                    ' Only a first entry coming straight from the formwork part, with
                    ' PrintLineFile = 400, updates the status text. A resume with 401 to 1050
                    ' skips it.
                    If SpanInputCheck.PrintLineFile = 400 Then
                        If Not MessageformForm Is Nothing Then
                            MessageformForm.lblSubMessage.Text = "Generating composite slab input data ...."
                            MessageformForm.lblSubMessage2.Text = "Step " & SpanInputCheck.thisstep & " of " & SpanInputCheck.MaxSteps
                            SpanInputCheck.thisstep = SpanInputCheck.thisstep + 1
                            MessageformForm.Refresh()
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    compinputdataprintfile(sender, e)
                    ' As with formwork, a page request from the composite routine returns here and
                    ' leaves the resume point as that routine set it.
                    If SpanInputCheck.ThisNewPage Then Exit Sub
                    SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft
                    SpanInputCheck.PrinterCurrentY = SpanInputCheck.PrinterCurrentY + SpanInputCheck.PrintersSizeF.Height * 2
                End If
            End If

            ' 1060 is stored before the page check, so a break here makes the next page print only
            ' the closing banner.
            SpanInputCheck.PrintLineFile = 1060

            'Check for new page
            CheckPageNewFile(sender, e)
            If SpanInputCheck.ThisNewPage Then Exit Sub
            ' ******************

1060:       'End of the table
            ftbold = New Font("Times New Roman", 10, FontStyle.Bold)

            SpanInputCheck.msg = "  END OF INPUT DATA  "
            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ftbold)

            ' One asterisk is added to each side until the banner is at least 100 scale units
            ' wide. This makes the banner span the same width as the table at any printer scale.
            While SpanInputCheck.PrintersSizeF.Width < 100 * SpanInputCheck.Printerscalewidth
                SpanInputCheck.msg = "*" & SpanInputCheck.msg & "*"
                SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ftbold)

            End While
            SpanInputCheck.PrintersSizeF = e.Graphics.MeasureString(SpanInputCheck.msg, ftbold)

            ' The banner is centred at 50 scale units from the left margin, the midpoint of that
            ' 100-unit width.
            SpanInputCheck.PrinterCurrentX = SpanInputCheck.PrinterMarginLeft + 50 * SpanInputCheck.Printerscalewidth - SpanInputCheck.PrintersSizeF.Width / 2
            e.Graphics.DrawString(SpanInputCheck.msg, ftbold, Brushes.Black, (SpanInputCheck.PrinterCurrentX), (SpanInputCheck.PrinterCurrentY))
            ' 1070 is above 1060, so any further page event exits through the Select without
            ' drawing.
            SpanInputCheck.PrintLineFile = 1070

            ' The footer and page number are drawn here only when input alone is being printed.
            If SpanInputCheck.InputOnly Then
                PrintingFooterPageNoFile(sender, e)
            End If

        End If

        Exit Sub


DbError:   ' Error-handling routine.
        ' The error text is compared with the cancel message so that a user cancellation ends
        ' quietly, without the dialogs.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'User may have clicked cancel
            Exit Sub
        Else
            ' Any other error shows its text and then a second notice before the project is saved.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")


            ' Saving comes after the messages, and the handler then returns without drawing more
            ' on this page.
            SaveProject()


            Exit Sub
        End If

    End Sub

End Module
