' Prints the positive-moment part of a composite slab report as labelled rows, with one centred
' column for each span. Constants chosen from the decking thickness SpanInputCheck.BMT feed the
' effective-depth and lever-arm rows. The capacity, demand and pass/fail rows read the
' PosMomCapCCS and PosMomCCS arrays. Every row ends with Printer.Print and then
' CheckPageNewComposite. Any runtime error other than a cancel shows the error and saves the
' project.
Partial Module CompositeCalculations

    Private Sub PrintingSlabPosMomResultsBS()
        On Error GoTo error_handler
        Dim fy, dc, nn, ns, temp As Single

        ' Only four thicknesses are matched, by exact equality; any other BMT leaves fy, dc and ns
        ' at zero, so the effective depth equals the slab depth and x1 becomes zero.
        If SpanInputCheck.BMT = 0.6 Then
            fy = 968.8
            dc = 15.2
            ns = 412.5
            Ideck = 390399.99999999994
        ElseIf SpanInputCheck.BMT = 0.75 Then
            fy = 1211
            dc = 15.29
            ns = 412.5
            Ideck = 488000
        ElseIf SpanInputCheck.BMT = 0.9 Then
            fy = 1456
            dc = 15.36
            ns = 511.5
            Ideck = 583000
        ElseIf SpanInputCheck.BMT = 1 Then
            fy = 1620
            dc = 15.41
            ns = 511.5
            Ideck = 647000
        End If

        Printer.Write("Factored yield strength of decking (MPa)")
        For n = 1 To SpanInputCheck.NoofSpans
            ' Rounds to two decimals: 12.345 gives Int(1235.0)/100 = 12.35.
            SpanInputCheck.msg = Int(ns * 100 + 0.5) / 100
            ' Centres each value on 42.5 plus 5 per extra span, so span 3 is centred at 52.5 in
            ' printer units.
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(SpanInputCheck.msg) / 2
            Printer.Write(SpanInputCheck.msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        Printer.Write("Effective depth of decking (mm)")
        For n = 1 To SpanInputCheck.NoofSpans
            temp = SpanInputCheck.SlabDepth(n) - dc
            SpanInputCheck.msg = Int(temp * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(SpanInputCheck.msg) / 2
            Printer.Write(SpanInputCheck.msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        Printer.Write("Lever arm for pos moment (mm)")
        For n = 1 To SpanInputCheck.NoofSpans
            x1 = fy * ns / 0.45 / SpanInputCheck.ConcStrength(n) / 1000
            temp = SpanInputCheck.SlabDepth(n) - dc
            nn = temp - 0.5 * x1
            ' The lever arm is the depth less half of x1, held between 77.5% and 95% of the depth;
            ' for example, depth 100 and x1 60 give 70, which is raised to 77.5, and x1 is
            ' recomputed as 45 to match.
            If nn > 0.95 * temp Then
                nn = 0.95 * temp
            ElseIf nn < 0.775 * temp Then
                nn = 0.775 * temp
                x1 = (temp - nn) / 0.5
            End If
            SpanInputCheck.msg = Int(nn * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(SpanInputCheck.msg) / 2
            Printer.Write(SpanInputCheck.msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        Printer.Write("Positive moment capacity (kNm/m)")
        For n = 1 To SpanInputCheck.NoofSpans
            SpanInputCheck.msg = Int(PosMomCapCCS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(SpanInputCheck.msg) / 2
            Printer.Write(SpanInputCheck.msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        Printer.Write("Max positive moment (kNm/m)")
        For n = 1 To SpanInputCheck.NoofSpans
            SpanInputCheck.msg = Int(PosMomCCS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(SpanInputCheck.msg) / 2
            Printer.Write(SpanInputCheck.msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        Printer.Write("OK?")
        For n = 1 To SpanInputCheck.NoofSpans
            If PosMomCapCCS(n) >= PosMomCCS(n) Then
                SpanInputCheck.msg = "OK"
            Else
                SpanInputCheck.msg = "NOT OK"
                ' Bold applies only to a failing span and is cleared after each write, so later
                ' columns print normally.
                Printer.FontBold = True
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(SpanInputCheck.msg) / 2
            Printer.Write(SpanInputCheck.msg)
            Printer.FontBold = False
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Exit Sub
error_handler:
        ' A cancel ends the routine quietly; any other error is reported and the project is saved
        ' before leaving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
