' Draws the formwork mode data section of a printed report onto a print page, and can resume
' partway through it on a later page. The module-level PrintLineFile value records which line
' comes next: on entry the Select Case jumps to the matching label, and any other value starts the
' section from its heading. After each line is drawn, the code moves down, stores the next label's
' number in PrintLineFile and calls CheckPageNewFile. If that sets ThisNewPage, the handler
' returns, and the next PrintPage call continues from the stored label. Values for each span are
' drawn as centred columns to the right of each row label.
Option Explicit On

Imports System.Drawing.Printing

Partial Module PrintingFormsReqd

    ''' <summary>
    ''' Each resume number matches a label below: 280 is the span header row and 400 is the end of
    ''' the section. A line that was already drawn before a page break is not drawn again on the
    ''' next page.
    ''' </summary>
    Public Sub fmwkinputdataprintfile(sender As Object, e As PrintPageEventArgs)

        ' Prints the formwork mode data

        Dim ChrSizeF As SizeF
        Dim i As Integer
        ' The fonts are created on every call and released in the Finally block. This also happens
        ' on the early Exit Sub paths, because Exit Sub inside Try still runs Finally.
        Dim HeadingFont As New System.Drawing.Font("Times New Roman", 12, FontStyle.Bold)
        Dim VagaBoldFont As New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
        Dim VagaNormalFont As New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)
        Dim BoldSizeF As SizeF
        ' Works as a flag set to "0" or "1" in the stacking check below, not as printable text.
        Dim prtA As String

        Try
        ' The GoTo targets all sit inside the Case Else block. Resuming at any label therefore
        ' runs every later line in order, just as the first pass does.
        Select Case PrintLineFile

            Case 280
                GoTo Print280

            Case 290
                GoTo Print290

            Case 300
                GoTo Print300

            Case 310
                GoTo Print310

            Case 320
                GoTo Print320

            Case 330
                GoTo Print330

            Case 340
                GoTo Print340

            Case 350
                GoTo Print350

            Case 360
                GoTo Print360

            Case 370
                GoTo Print370

            Case 380
                GoTo Print380

            Case 390
                GoTo Print390

            Case 400
                GoTo Print400

            ' Reached on the first call for this section: any PrintLineFile value outside 280 to
            ' 400 in steps of ten lands here.
            Case Else
                PrinterCurrentX = PrinterMarginLeft
                msg = "FORMWORK MODE DATA"
                e.Graphics.DrawString(msg, HeadingFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ChrSizeF = e.Graphics.MeasureString(msg, HeadingFont)
                BoldSizeF = e.Graphics.MeasureString(msg, VagaBoldFont)
                ' Set only on this first pass. A resumed call jumps past this line and leaves
                ' MsgStatus as it was.
                MsgStatus = "FORMWORK MODE DATA (CONTINUED)"
                ' Recorded before the page check, so that if a break occurs here the next page
                ' starts at the span header row.
                PrintLineFile = 280
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print280:
                ' On a resumed call that enters at Print280, ChrSizeF was never measured and is
                ' zero, so no gap is added above the span row.
                PrinterCurrentY = PrinterCurrentY + ChrSizeF.Height * 2
                PrinterCurrentX = PrinterMarginLeft
                msg = "Span number"
                e.Graphics.DrawString(msg, VagaBoldFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans
                    msg = CStr(i)
                    PrintersSizeF = e.Graphics.MeasureString(msg, VagaBoldFont)
                    ' Each span's column is centred 5 scale units after the previous one, starting
                    ' at 42.5. For example, span 3 is centred at PrinterMarginLeft + 52.5 *
                    ' Printerscalewidth, shifted left by half the text width.
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (i - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, VagaBoldFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                ' PrintersSizeF is not local, so the row height is whatever it last measured. Here
                ' that is the last span number. If NoofSpans is below 1 the loop does not run and
                ' the earlier measurement is used.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 290
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print290:
                msg = "Rib deflection limit = span/?"
                e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans
                    ' Only the divisor of the span/? deflection limit is printed for each span.
                    msg = CStr(FmwkDefLimit(i))
                    PrintersSizeF = e.Graphics.MeasureString(msg, VagaNormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (i - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 300
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print300:
                msg = "Concrete density (kg/m3)"
                e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans
                    msg = CStr(ConcDens(i))
                    PrintersSizeF = e.Graphics.MeasureString(msg, VagaNormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (i - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 310
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print310:
                ' An "AS" design standard gets the shorter wording, and every other standard gets
                ' the longer one. The values printed below are the same either way.
                If DesignStandard = "AS" Then
                    msg = "Reo weight allowance (kg/m3)"
                Else
                    msg = "Reinforcement weight allowance (kg/m3)"
                End If
                e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans
                    msg = CStr(ReoAllow(i))
                    PrintersSizeF = e.Graphics.MeasureString(msg, VagaNormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (i - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 320
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print320:
                If DesignStandard = "AS" Then
                    msg = "Stackd material loads (kPa)"
                Else
                    msg = "Storage material loads (kPa)"
                End If
                e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                For i = 1 To NoofSpans
                    msg = CStr(StackdMat(i))
                    PrintersSizeF = e.Graphics.MeasureString(msg, VagaNormalFont)
                    PrinterCurrentX = PrinterMarginLeft + (42.5 + (i - 1) * 5) * Printerscalewidth - PrintersSizeF.Width / 2
                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                Next
                ' Doubled so that a blank line separates the per-span table from the option
                ' sentences that follow.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height * 2
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 330
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print330:
                ' Only a ProvPonding value of 1 counts as included. Any other value prints the
                ' ignored message.
                If ProvPonding = 1 Then
                    msg = "Ponded concrete included in calculations."
                Else
                    msg = "Ponded concrete ignored."
                End If
                e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                ' Single-line sentences reuse the last measured PrintersSizeF height instead of
                ' measuring their own text.
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 340
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

Print340:
                ' Scans every span. For example, stacked loads of 0, 0 and 2.5 set the flag, so
                ' the stacking line is printed. If all loads are zero the line is skipped and the
                ' code falls through to Print350.
                prtA = "0"
                For i = 1 To NoofSpans
                    If StackdMat(i) > 0 Then prtA = "1"
                Next i
                If prtA = "1" Then
                    If StackdMatPos = 1 Then
                        msg = "Materials to be stacked in pans."
                    Else
                        msg = "Materials to be stacked on the ribs."
                    End If
                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 350
                    Call CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then Exit Sub
                End If

' From here, many branches only set msg and leave the drawing to the shared DrawString after the
' If blocks. The text drawn there is whatever msg was set to last.
Print350:
                If ProvProp = 0 Then
                    msg = "Props not added automatically."
                    ' With a frame type other than "Steel", this message is not drawn here. It
                    ' stays in msg and is drawn once by the shared DrawString further down.
                    If FrameType = "Steel" Then
                        e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                        PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                        PrinterCurrentX = PrinterMarginLeft
                        PrintLineFile = 360
                        Call CheckPageNewFile(sender, e)
                        If ThisNewPage = True Then Exit Sub

Print360:
                        ' A PropSpacing of 3 prints the fixed-pans line and then the wet concrete
                        ' line. A value of 4 prints only the not-all-fixed line. Any other value
                        ' skips to the end of the section without drawing anything more.
                        If PropSpacing = 3 Then
                            msg = "All decking pans fixed to supports below."
                            e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                            PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                            PrinterCurrentX = PrinterMarginLeft
                            PrintLineFile = 370
                            Call CheckPageNewFile(sender, e)
                            If ThisNewPage = True Then Exit Sub

Print370:
                            ' When the increase applies, the sentence is left in msg for the
                            ' shared DrawString. The ignored sentence is drawn here only if the
                            ' continuity line has to follow it. Otherwise it too is left in msg.
                            If WetConcRes = 1 Then
                                msg = "Capacity of decking increased based on wet concrete test results."
                            Else
                                msg = "Increased capacity of decking based on wet concrete test results ignored."
                                If IntEndContinuity = 1 Then
                                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                                    PrinterCurrentX = PrinterMarginLeft
                                    PrintLineFile = 380
                                    Call CheckPageNewFile(sender, e)
                                    If ThisNewPage = True Then Exit Sub

Print380:
                                    ' Left in msg and drawn by the shared DrawString. A page break
                                    ' just before it resumes at Print380 and still reaches that
                                    ' draw.
                                    msg = "600mm long HPPlus pieces connected to decking to give semi-continuity where decking terminated at internal supports."
                                End If
                            End If
                        Else
                            If PropSpacing = 4 Then
                                msg = "Not all decking pans fixed to supports below."
                            Else
                                ' Jumps past the shared DrawString, so no further line is drawn
                                ' for this branch.
                                PrintLineFile = 400
                                GoTo Print400
                            End If
                        End If
                    End If
                Else
                    ' When props are provided, the bearer width line comes first and the propping
                    ' description follows it.
                    msg = "Width of bearers " & CStr(PropWidth) & "mm"
                    e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                    PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                    PrinterCurrentX = PrinterMarginLeft
                    PrintLineFile = 390
                    Call CheckPageNewFile(sender, e)
                    If ThisNewPage = True Then Exit Sub

Print390:
                    ' Type 1 describes individual props. Type 2 builds a single-frame sentence
                    ' from a frame width code of 1 to 4. Type 3 builds a double-frame sentence
                    ' from code 7 or 8. In each case a PropSpacing of 1 means equal spacing, and
                    ' any other value means internal spans 20% longer.
                    If PropType = 1 Then
                        If PropSpacing = 1 Then
                            msg = "Equally spaced individual props added automatically when required."
                        Else
                            msg = "Individual props with internal spans 20% longer than end spans added automatically when required."
                        End If
                    ElseIf PropType = 2 Then
                        ' For example, type 2 with width code 2 and PropSpacing 1 gives "1500mm
                        ' wide equally spaced propping frames added automatically when required."
                        If PropFrameWidth = 1 Then
                            msg = "1200"
                        ElseIf PropFrameWidth = 2 Then
                            msg = "1500"
                        ElseIf PropFrameWidth = 3 Then
                            msg = "1800"
                        ElseIf PropFrameWidth = 4 Then
                            msg = "2400"
                        End If
                        If PropSpacing = 1 Then
                            msg = msg & "mm wide equally spaced propping frames added automatically when required."
                        Else
                            msg = msg & "mm wide propping frames with internal spans 20% longer added automatically when required."
                        End If
                    ElseIf PropType = 3 Then
                        If PropFrameWidth = 7 Then
                            msg = "2/1200"
                        ElseIf PropFrameWidth = 8 Then
                            msg = "2/1500"
                        End If
                        If PropSpacing = 1 Then
                            msg = msg & "mm wide equally spaced double propping frames added automatically when required."
                        Else
                            msg = msg & "mm wide double propping frames with internal spans 20% longer added automatically when required."
                        End If
                    End If
                End If
                ' This single draw serves every branch above that only set msg. That covers the
                ' non-Steel props message, the wet concrete and continuity sentences, the
                ' not-all-fixed line and the propping description.
                e.Graphics.DrawString(msg, VagaNormalFont, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
                PrinterCurrentY = PrinterCurrentY + PrintersSizeF.Height
                PrinterCurrentX = PrinterMarginLeft
                PrintLineFile = 400
                Call CheckPageNewFile(sender, e)
                If ThisNewPage = True Then Exit Sub

' The last resume point. It is reached after the final line, or directly from the branch that has
' nothing more to print.
Print400:
                If DesignStandard = "BS" Then

                End If

        End Select
        Finally
            ' Runs on every exit from the Try block, whether the section finished or the handler
            ' returned early for a new page.
            HeadingFont.Dispose()
            VagaBoldFont.Dispose()
            VagaNormalFont.Dispose()
        End Try

    End Sub

End Module
