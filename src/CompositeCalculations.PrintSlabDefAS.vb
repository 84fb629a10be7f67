' Prints the serviceability limit state section of a composite slab report as a table with one
' column per span. It reads result arrays indexed from 1 to NoofSpans, and from 1 to NoofSpans + 1
' for beams, and prints each value rounded to two decimals and centred on a column position. Rows
' cover stiffness (I) values at midspan and at each support, the deck slip check and the
' deflection check, with optional shrinkage and band beam rows. CheckPageNewComposite is called
' after almost every finished row. Any runtime error jumps to a handler that either quits quietly
' or reports the error and saves the project.
Imports System.Math
Partial Module CompositeCalculations
    Private Sub PrintSlabDefAS()
        ' Every error in the routine lands at ErrorHandler, so a failure part way through leaves a
        ' partly printed section.
        On Error GoTo ErrorHandler
        ' Bold stays on for both headings and is turned off only after the "Long term Deflection
        ' Design" line.
        Printer.FontBold = True
        Printer.FontUnderline = True
        Dim strarray As String = "Design for Serviceability Limit State"
        Printer.Write(strarray)
        Printer.FontUnderline = False
        ' Write leaves the print position on the current line; each Print ends that line, so two
        ' Prints in a row leave one blank line.
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Long term Deflection Design")
        Printer.Print()
        Printer.Print()
        Printer.FontBold = False
        CheckPageNewComposite()
        If DesignStandard = "AS" And Standard = "Amended" Then
            Printer.Write("Assumed hypothetical thickness for shrinkage (mm)")
            For n = 1 To NoofSpans
                strarray = SaveHypThickness(n)
                ' strarray is a String, so the number is converted back from text, rounded half up
                ' to two decimals, and stored as text again, e.g. 3.14159 gives Int(314.659) =
                ' 314, printed as 3.14.
                strarray = Int(strarray * 100 + 0.5) / 100
                ' Subtracting half the text width centres each value on x = 42.5 + (n - 1) * 5, so
                ' span 3 is centred at 52.5 printer units whatever its digit count.
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
                Printer.Write(strarray)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Shrinkage strain (10^-6)")
            For n = 1 To NoofSpans
                strarray = SaveShrnkgStrain(n)
                strarray = Int(strarray * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
                Printer.Write(strarray)
            Next
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.Write("Slab I gross - midspan (x 10^8 mm4/m)")
        For n = 1 To NoofSpans
            ' Second moments of area are divided by 10^8 to match the row label, e.g. 1.234E8 mm4
            ' prints as 1.23.
            strarray = IgrPos(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I cracked - midspan (x 10^8 mm4/m)")
        For n = 1 To NoofSpans
            strarray = IcrPos(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Mcr - midspan (kNm/m)")
        For n = 1 To NoofSpans
            strarray = SaveMcrPos(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Ms - midspan (kNm/m)")
        For n = 1 To NoofSpans
            strarray = SaveMserPos(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I effective - midspan (x 10^8 mm4)")
        For n = 1 To NoofSpans
            strarray = IeffPos(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I gross - LHS support (x 10^8 mm4/m)")
        For n = 1 To NoofSpans
            strarray = IgrNeg(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            ' Left support values are centred 2.5 units left of the midspan column (40 instead of
            ' 42.5), so the row sits under the left end of each span.
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I cracked - LHS support (x 10^8 mm4/m)")
        For n = 1 To NoofSpans
            strarray = IcrNegLHS(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Mcr - LHS support (kNm/m)")
        For n = 1 To NoofSpans
            strarray = SaveMcrNegLHS(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Ms - LHS support (kNm/m)")
        For n = 1 To NoofSpans
            strarray = SaveMserNegLHS(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I effective - LHS support (x 10^8 mm4)")
        For n = 1 To NoofSpans
            strarray = IeffNegLHS(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I gross - RHS support (x 10^8 mm4/m)")
        For n = 1 To NoofSpans
            ' The same IgrNeg array serves both supports, so the gross RHS row repeats the LHS
            ' values, shifted 2.5 units right of the midspan column.
            strarray = IgrNeg(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            ' At 45 + (n - 1) * 5, span n's right support lands at the same x as span n + 1's left
            ' support, e.g. span 1 RHS and span 2 LHS both centre on 45.
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I cracked - RHS support (x 10^8 mm4/m)")
        For n = 1 To NoofSpans
            strarray = IcrNegRHS(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Mcr - RHS support (kNm/m)")
        For n = 1 To NoofSpans
            strarray = SaveMcrNegRHS(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Ms - RHS support (kNm/m)")
        For n = 1 To NoofSpans
            strarray = SaveMserNegRHS(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I effective - RHS support (x 10^8 mm4)")
        For n = 1 To NoofSpans
            strarray = IeffNegRHS(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab I effective for span (x 10^8 mm4)")
        For n = 1 To NoofSpans
            strarray = IeffSlab(n) / 10 ^ 8
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        ' Band beam rows have NoofSpans + 1 entries, one per support, starting at 40 so that beam
        ' n lines up with the LHS support column of span n.
        If BandBeam = 1 Then
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam I gross (x 10^8 mm4)")
            For n = 1 To NoofSpans + 1
                ' The two end supports print IBeam for both gross and cracked I; only interior
                ' supports use the separate IGrBeam and ICrBeam arrays.
                If n = 1 Or n = (NoofSpans + 1) Then
                    strarray = IBeam(n) / 10 ^ 8
                Else
                    strarray = IGrBeam(n) / 10 ^ 8
                End If
                strarray = Int(strarray * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
                Printer.Write(strarray)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam I cracked (x 10^8 mm4)")
            For n = 1 To NoofSpans + 1
                If n = 1 Or n = (NoofSpans + 1) Then
                    strarray = IBeam(n) / 10 ^ 8
                Else
                    strarray = ICrBeam(n) / 10 ^ 8
                End If
                strarray = Int(strarray * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
                Printer.Write(strarray)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam I effective (x 10^8 mm4)")
            For n = 1 To NoofSpans + 1
                ' Supports 1 to NoofSpans take ISlab1 of the span to their right; the last support
                ' has no such span and takes ISlab3 of the final span instead.
                If n < (NoofSpans + 1) Then
                    strarray = ISlab1(n) / 10 ^ 8
                Else
                    strarray = ISlab3(n - 1) / 10 ^ 8
                End If
                strarray = Int(strarray * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
                Printer.Write(strarray)
            Next
        End If
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontUnderline = True
        Printer.Write("Check for deck slip under service loads")
        Printer.Print()
        Printer.FontUnderline = False
        CheckPageNewComposite()
        Printer.Write("Critical pos mom capacity at service condition (kNm/m)")
        For n = 1 To NoofSpans
            ' These two rows round the array value directly without the intermediate string step,
            ' with the same half-up two-decimal result.
            strarray = Int(PosMomDefCapCCS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Critical pos moment due to service loads (kNm/m)")
        For n = 1 To NoofSpans
            strarray = Int(PosMomDefCCS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("OK?")
        For n = 1 To NoofSpans
            ' A service moment equal to the capacity still counts as OK here, unlike the
            ' deflection check below, which needs strict inequality.
            If PosMomDefCCS(n) <= PosMomDefCapCCS(n) Then
                strarray = "OK"
            Else
                strarray = "NOT OK"
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Maximum slab deflection (mm)")
        For n = 1 To NoofSpans
            strarray = MaxSlabDef(n)
            ' Int rounds toward negative infinity, so negative deflections also round half up,
            ' e.g. -1.236 becomes Int(-123.1) = -124, printed as -1.24.
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Minimum slab deflection (mm)")
        For n = 1 To NoofSpans
            strarray = MinSlabDef(n)
            strarray = Int(strarray * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab deflection - total/incremental")
        For n = 1 To NoofSpans
            strarray = SlabDefCriterion(n)
            ' Cutting the label to five characters keeps it within a 5-unit column; "Incremental"
            ' would become "Incre", so it is replaced with "Incrm" instead.
            strarray = Left(strarray, 5)
            If SlabDefCriterion(n) = "Incremental" Then strarray = "Incrm"
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Deflection limit = Span/?")
        For n = 1 To NoofSpans
            ' The divisor is printed as stored, without rounding.
            strarray = SlabDefLimit(n)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Deflection limit (mm)")
        For n = 1 To NoofSpans
            ' The limit is span divided by the divisor, e.g. a 4000 span with a limit of 250 gives
            ' 16.00; this is in mm only if SpanLength is in mm.
            strarray = Int((SpanLength(n) / SlabDefLimit(n)) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("OK?")
        For n = 1 To NoofSpans
            ' Both the largest and the smallest deflection are compared by magnitude, so a large
            ' upward value can also fail; a deflection exactly equal to the limit gives NOT OK.
            If (SpanLength(n) / SlabDefLimit(n)) > (Abs(MinSlabDef(n))) And (SpanLength(n) / SlabDefLimit(n) > Abs(MaxSlabDef(n))) Then
                strarray = "OK"
            Else
                strarray = "NOT OK"
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(strarray) / 2
            Printer.Write(strarray)
        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Exit Sub
ErrorHandler:
        ' An error whose message text matches the cancel message ends the routine silently, with
        ' no message box and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' The project is saved after the two message boxes are closed, and the routine then ends
        ' without printing the rest of the section.
        FileManagement.SaveProject()
    End Sub
End Module
