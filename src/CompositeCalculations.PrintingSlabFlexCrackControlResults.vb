' Prints the flexural crack control section of the composite report as a table with one column per
' support and one per span. It reads result arrays indexed from 1 to NoofSpans, writes through the
' shared Printer object and uses the shared msg variable for each value. Each row writes a label,
' sets CurrentX to centre each value on its column, ends the line with Print and then calls
' CheckPageNewComposite. Band beam rows appear only when BandBeam is 1, and a single span stops
' after the notes. A runtime error jumps to a handler that reports it and saves the project.
Partial Module CompositeCalculations

#Region "Printing Results"

    Private Sub PrintingSlabFlexCrackControlResults()
        ' A runtime error anywhere below jumps to ExitSub; the Exit Sub just before that label
        ' keeps a normal run from falling into the handler.
        On Error GoTo ExitSub
        ' Bold is switched on before the blank separator line and off again right after the
        ' heading text, so only the gap and the heading are bold.
        Printer.FontBold = True
        Printer.Print()
        ' Every Printer.Print in this routine is followed by CheckPageNewComposite, so each
        ' finished line is checked before the next is written; new rows should keep that pairing.
        CheckPageNewComposite()
        msg = "Flexural crack control reinforcement requirement in addition to shrinkage and temperature mesh"
        Printer.Write(msg)
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("This reinforcement is in addition to shrinkage and temperature mesh.")
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("This reinforcement is not in addition to negative reinforcement required.")
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("All moments and reinforcement refer to negative moment areas only.")
        Printer.Print()
        CheckPageNewComposite()
        ' A single span gets only a one-line statement and returns here, so the tables below are
        ' printed only when NoofSpans is greater than 1.
        If NoofSpans = 1 Then
            Printer.Write("No additional reinforcement is required for flexural crack control other than the decking.")
            Printer.Print()
            CheckPageNewComposite()
            Exit Sub
        End If

        ' The LHS value of span n is centred at 40 + (n-1)*5, the column of its left support;
        ' subtracting half of TextWidth centres the text on that point, so 3 spans give LHS
        ' columns 40, 45 and 50.
        Printer.Write("Slab neg service moment - LHS (kNm/m)")
        For n = 1 To NoofSpans
            ' Int(x*100 + 0.5)/100 rounds to two decimals with halves going up: 12.345 becomes
            ' Int(1235)/100 = 12.35. Because Int floors, -3.456 becomes Int(-345.1)/100 = -3.46.
            msg = Int(MaxSlabDesNegMomShortTermLHS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab neg service moment - RHS (kNm/m)")
        ' The loop runs n from 2 to NoofSpans+1 and reads index n-1, so span k's right-hand value
        ' lands at 40 + k*5, its right support column, which is also where span k+1's LHS value
        ' sits; 3 spans give 45, 50 and 55.
        For n = 2 To NoofSpans + 1
            msg = Int(MaxSlabDesNegMomShortTermRHS(n - 1) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ' The (g+q) rows repeat the layout and rounding above, using the arrays whose names end in
        ' 1.
        Printer.Write("Slab neg ser mom (g+q) - LHS (kNm/m)")
        For n = 1 To NoofSpans
            msg = Int(MaxSlabDesNegMomShortTerm1LHS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab neg ser mom (g+q) - RHS (kNm/m)")
        For n = 2 To NoofSpans + 1
            msg = Int(MaxSlabDesNegMomShortTerm1RHS(n - 1) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ' Only BandBeam = 1 adds the beam rows, which read the MaxSlabNegMom arrays; any other
        ' value prints slab rows only.
        If BandBeam = 1 Then
            Printer.Write("Beam neg service moment - LHS (kNm/m)")
            For n = 1 To NoofSpans
                msg = Int(MaxSlabNegMomShortTermLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam neg service moment - RHS (kNm/m)")
            For n = 2 To NoofSpans + 1
                msg = Int(MaxSlabNegMomShortTermRHS(n - 1) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            Printer.Write("Beam neg ser mom (g+q) - LHS (kNm/m)")
            For n = 1 To NoofSpans
                msg = Int(MaxSlabNegMomShortTerm1LHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam neg ser mom (g+q) - RHS (kNm/m)")
            For n = 2 To NoofSpans + 1
                msg = Int(MaxSlabNegMomShortTerm1RHS(n - 1) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
        End If
        ' Span values are centred at 42.5 + (n-1)*5, halfway between the two support columns of
        ' span n, e.g. 42.5 for span 1 between 40 and 45.
        Printer.Write("Slab min neg service mom - Span (kNm/m)")
        For n = 1 To NoofSpans
            ' Only a negative value is printed, rounded to two decimals; zero or a positive value
            ' prints "-", so a span with no negative moment shows a dash.
            msg = If(MinSlabPosMomShortTerm(n) < 0, Int(MinSlabPosMomShortTerm(n) * 100 + 0.5) / 100, "-")
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab min neg ser mom (g+q) - Span (kNm/m)")
        For n = 1 To NoofSpans
            msg = If(MinSlabPosMomShortTerm1(n) < 0, Int(MinSlabPosMomShortTerm1(n) * 100 + 0.5) / 100, "-")
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        ' The Mcrit rows reuse the same support and span column positions as the moment rows, so
        ' each value lines up with the moment printed for that support or span.
        Printer.Write("Slab Mcrit - LHS (kNm/m)")
        For n = 1 To NoofSpans
            msg = Int(McritLHS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab Mcrit - RHS (kNm/m)")
        For n = 2 To NoofSpans + 1
            msg = Int(McritRHS(n - 1) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        If BandBeam = 1 Then
            Printer.Write("Beam Mcrit - LHS (kNm/m)")
            For n = 1 To NoofSpans
                msg = Int(McritBandBeamLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam Mcrit - RHS (kNm/m)")
            For n = 2 To NoofSpans + 1
                msg = Int(McritBandBeamRHS(n - 1) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.Write("Slab Mcrit - span (kNm/m)")
        For n = 1 To NoofSpans
            msg = Int(McritSpan(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Min slab neg reo LHS(mm2/m)")
        For n = 1 To NoofSpans
            ' A non-zero area is printed as a whole number by adding 1 before Int, so 312.2 gives
            ' 313; zero is kept as 0 and not lifted to 1.
            msg = If(FlexNegReoLHS(n) = 0, Int(FlexNegReoLHS(n)), Int(FlexNegReoLHS(n) + 1))
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Min slab neg reo RHS(mm2/m)")
        For n = 1 To NoofSpans
            msg = If(FlexNegReoRHS(n) = 0, Int(FlexNegReoRHS(n)), Int(FlexNegReoRHS(n) + 1))
            ' Here n runs from 1 and the column is 45 + (n-1)*5, which equals 40 + n*5, the same
            ' right-support column the moment rows reach with their shifted loop.
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ' The band beam reinforcement rows use the same rounding up and the same LHS and RHS
        ' columns as the slab rows above.
        If BandBeam = 1 Then
            Printer.Write("Min beam neg reo LHS(mm2/m)")
            For n = 1 To NoofSpans
                msg = If(FlexNegReoBandBeamLHS(n) = 0, Int(FlexNegReoBandBeamLHS(n)), Int(FlexNegReoBandBeamLHS(n) + 1))
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Min beam neg reo RHS(mm2/m)")
            For n = 1 To NoofSpans
                msg = If(FlexNegReoBandBeamRHS(n) = 0, Int(FlexNegReoBandBeamRHS(n)), Int(FlexNegReoBandBeamRHS(n) + 1))
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.Write("Min neg reo in span (mm2/m)")
        For n = 1 To NoofSpans
            ' The span area is rounded to two decimals, unlike the support areas, which are
            ' rounded up to whole numbers.
            msg = Int(FlexNegReoSpan(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab bar diameter LHS (mm)")
        For n = 1 To NoofSpans
            ' A zero diameter prints "N/A"; any other value goes through CInt, which rounds to the
            ' nearest whole number and sends exact halves to the even neighbour.
            msg = If(FlexBarDiaLHS(n) = 0, "N/A", CStr(CInt(FlexBarDiaLHS(n))))
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab bar spacing LHS(mm)")
        For n = 1 To NoofSpans
            ' Spacing is rounded down to a multiple of 5 mm, e.g. 187 gives Int(37.4)*5 = 185;
            ' zero prints "N/A".
            msg = If(FlexBarSpacingLHS(n) = 0, "N/A", Int(FlexBarSpacingLHS(n) / 5) * 5)
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab bar diameter RHS (mm)")
        For n = 1 To NoofSpans
            msg = If(FlexBarDiaRHS(n) = 0, "N/A", CStr(CInt(FlexBarDiaRHS(n))))
            ' The RHS bar rows use the 45 + (n-1)*5 form, so their values fall under the right
            ' support column like the other RHS rows.
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab bar spacing RHS(mm)")
        For n = 1 To NoofSpans
            msg = If(FlexBarSpacingRHS(n) = 0, "N/A", Int(FlexBarSpacingRHS(n) / 5) * 5)
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ' The band beam bar rows appear only with BandBeam = 1 and use the same "N/A", diameter
        ' rounding and 5 mm spacing rules as the slab bar rows.
        If BandBeam = 1 Then
            Printer.Write("Beam bar diameter LHS (mm)")
            For n = 1 To NoofSpans
                msg = If(FlexBarDiaBandBeamLHS(n) = 0, "N/A", CStr(CInt(FlexBarDiaBandBeamLHS(n))))
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam bar spacing LHS(mm)")
            For n = 1 To NoofSpans
                msg = If(FlexBarSpacingBandBeamLHS(n) = 0, "N/A", Int(FlexBarSpacingBandBeamLHS(n) / 5) * 5)
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam bar diameter RHS (mm)")
            For n = 1 To NoofSpans
                msg = If(FlexBarDiaBandBeamRHS(n) = 0, "N/A", CStr(CInt(FlexBarDiaBandBeamRHS(n))))
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Beam bar spacing RHS(mm)")
            For n = 1 To NoofSpans
                msg = If(FlexBarSpacingBandBeamRHS(n) = 0, "N/A", Int(FlexBarSpacingBandBeamRHS(n) / 5) * 5)
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
        End If
        ' Span bar values are centred at the midspan positions used by the other span rows.
        Printer.Write("Slab bar diameter - span (mm)")
        For n = 1 To NoofSpans
            msg = If(FlexBarDiaSpan(n) = 0, "N/A", CStr(CInt(FlexBarDiaSpan(n))))
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Slab min bar spacing - span(mm)")
        For n = 1 To NoofSpans
            msg = If(FlexBarSpacingSpan(n) = 0, "N/A", Int(FlexBarSpacingSpan(n) / 5) * 5)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ' This return keeps a run that ends without error from entering the handler below.
        Exit Sub
ExitSub:
        ' The match is made on the message text from ErrorToString, and a match leaves quietly,
        ' without a message box or a save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Any other error shows its message, then a second notice, then calls SaveProject;
        ' printing does not resume, so the output ends at the line that was being written.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

#End Region

End Module
