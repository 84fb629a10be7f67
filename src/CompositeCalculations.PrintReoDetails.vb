' Prints the reinforcement summary of a composite deck design to the Printer object as a table of
' labelled rows, with one value column per span or support. Each row writes a label, moves
' CurrentX to a computed column centre for each value, and ends the line with Print.
' CheckPageNewComposite is then called before the next row starts. Rows come in a fixed order:
' negative reinforcement, top mesh, top deflection reinforcement, fire emergency reinforcement,
' additional bottom reinforcement and bottom mesh, and each group prints only when its gating
' values are set. Module-level arrays and settings are only read here; any runtime error other
' than a cancel shows its text and then calls SaveProject.
Partial Module CompositeCalculations
    '**********************************************************
    'Subroutine to print the reinforcement summary
    '**********************************************************
    Private Sub PrintReoDetails()

        ' Every Printer call below runs under this handler, so a failure at any row jumps straight
        ' to ErrorHandler and the rest of the summary is not printed.
        On Error GoTo ErrorHandler

        'Reinforcement details
        Printer.FontBold = True
        Dim texttoprint As String = "Reinforcement details"
        Printer.Write(texttoprint)
        ' Bold is switched off before the line is ended, so the values and rows that follow print
        ' in normal weight.
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewComposite()

        '**********************************************************
        'Negative Reinforcement Details
        '**********************************************************
        If NegReoStrength(2) > 0 Then

            ' All negative rows sit inside the NegReoStrength(2) check, and the area-based rows
            ' also need NegReoArea(2) above zero; only index 2 is tested, so a value set only at a
            ' later index prints nothing.
            If NegReoArea(2) > 0.0! Then

                ' Area of neg reinf
                Printer.Write("Area of negative reinforcement (mm2/m)")

                ' Negative values are indexed from 2 to NoofSpans, so index 1 is never printed and
                ' a single-span deck gives a label with no values.
                For n = 2 To NoofSpans
                    texttoprint = CStr(NegReoArea(n))
                    ' Centres each value on 40 + (n - 1) * 5; for n = 2 that is 45, halfway
                    ' between the span columns at 42.5 and 47.5 used further down, so these values
                    ' sit between span columns.
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()
            End If

            ' Strength of neg reinf
            If NegReoStrength(2) > 0 Then

                Printer.Write("Strength of negative reinforcement (MPa)")

                For n = 2 To NoofSpans
                    ' CInt rounds the strength to a whole number with banker's rounding, so 500.5
                    ' prints as 500 and 501.5 as 502.
                    texttoprint = CStr(CInt(NegReoStrength(n)))
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()

            End If


            ' ductility class
            If DesignStandard = "AS" Then
                ' Ductility is printed from NegReoDuctility only when DesignStandard is exactly
                ' "AS"; for any other standard this row is skipped.
                Printer.Write("Ductility Class")

                For n = 2 To NoofSpans
                    texttoprint = NegReoDuctility(n)
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()
            End If

            ' depth to centroid of neg reinf from top fibre
            If NegReoCentre(2) > 0.0! Then

                ' This row has its own gate on NegReoCentre(2), so it can be skipped even when the
                ' area and strength rows are printed.
                Printer.Write("Depth of centroid from top (mm)")

                For n = 2 To NoofSpans
                    texttoprint = CStr(NegReoCentre(n))
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()

            End If

            ' Both ineffective-distance rows share the area gate of the first row, so with zero
            ' area at index 2 neither prints, though the strength and centroid rows still may.
            If NegReoArea(2) > 0.0! Then
                ' Dist from support where reo ineffective LHS
                Printer.Write("Dist from support where reo ineffective - LHS (mm)")

                For n = 2 To NoofSpans
                    texttoprint = CStr(NegReoEffLHS(n))
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()

            End If

            If NegReoArea(2) > 0.0! Then
                ' Dist from support where reo ineffective RHS
                Printer.Write("Dist from support where reo ineffective - RHS (mm)")

                For n = 2 To NoofSpans
                    texttoprint = CStr(NegReoEffRHS(n))
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()

            End If

        End If

        ' Blank line separating the negative group from what follows, printed even when the whole
        ' group was skipped.
        Printer.Print()
        CheckPageNewComposite()

        '**********************************************************
        'Shrinkage and temperature reinf area at top
        '********************************************************** 
        Dim CrackControlReoNeeded As Boolean

        ' Only the exact value "Top" prints the mesh row here and only "Bottom" prints it near the
        ' end, so any other value prints no mesh row at all.
        If CrackControlReoPos = "Top" Then

            ' The row prints when a global size exists or span 1 has its own size; sizes set only
            ' on later spans do not trigger it.
            If ChosenMeshSize <> "" Or SpanMeshSize(1) <> "" Then

                'Shrinkage and temp mesh size at the top
                texttoprint = "Shrinkage and temp mesh size at top"
                Printer.Write(texttoprint)

                For n As Integer = 1 To NoofSpans
                    ' A span's own size overrides the global one. If both are empty, the column
                    ' is left blank.
                    texttoprint = ""
                    If ChosenMeshSize <> "" Then texttoprint = ChosenMeshSize
                    If SpanMeshSize(n) <> "" Then texttoprint = SpanMeshSize(n)
                    ' Span columns centre on 42.5 + (n - 1) * 5, giving 42.5, 47.5 and 52.5 for
                    ' three spans.
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                ' The second Print leaves a blank line after the top mesh row.
                Printer.Print()
                CheckPageNewComposite()

            End If
        End If

        '**********************************************************
        'Top reinforcement for deflection design 
        '**********************************************************    
        CrackControlReoNeeded = False

        ' Scans for any span with a positive deflection area and stops at the first; areas 0, 150,
        ' 0 set the flag at span 2.
        For n As Integer = 1 To NoofSpans
            If TopDefReoArea(n) > 0.0! Then
                CrackControlReoNeeded = True
                Exit For
            End If
        Next

        If CrackControlReoNeeded = True Then

            texttoprint = "Top reo in span for deflection design - area (mm2/m)"
            Printer.Write(texttoprint)

            For n As Integer = 1 To NoofSpans
                ' Zero areas print as 0, so once any span needs this reinforcement every span
                ' keeps a value in its column.
                texttoprint = CStr(TopDefReoArea(n))
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                Printer.Write(texttoprint)
            Next
            Printer.Print()

            CheckPageNewComposite()

            texttoprint = "Depth to top deflection reo (mm)"
            Printer.Write(texttoprint)

            For n As Integer = 1 To NoofSpans
                texttoprint = CStr(TopDefReoCentre(n))
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                Printer.Write(texttoprint)
            Next
            Printer.Print()
            Printer.Print()

            CheckPageNewComposite()

        End If

        '**********************************************************
        'Fire emergency reinforcement
        '**********************************************************
        If FERStrength(1) > 0 And FireResPeriod > 0 Then

            ' Fire rows need both FERStrength(1) and FireResPeriod above zero; the area row is
            ' also skipped when FERArea(1) is zero, leaving only the strength and ductility rows.
            If FERArea(1) > 0.0! Then

                ' Area of fire emergency reinf
                Printer.Write("Area of fire emergency reinf (mm2/m)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(FERArea(n))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

            ' Strength of fire emergency reinf
            If FERStrength(1) > 0 Then

                Printer.Write("Strength of fire emergency reinf (MPa)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(CInt(FERStrength(n)))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

            ' ductility class for fire emergency reinf
            If DesignStandard = "AS" Then

                Printer.Write("Ductility Class")

                For n = 1 To NoofSpans
                    ' Every span shows the fixed text "Normal" under AS rather than a per-span
                    ' value.
                    texttoprint = "Normal"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

        End If

        '*********************************************************************
        'Additional Bottom reinforcement (or in 1 or 2 span decks positive moment
        '**********************************************************************
        Printer.Print()
        CheckPageNewComposite()
        ' Set to 1 if any span has a positive bottom area; the loop does not stop early, and areas
        ' 0, 0, 200 give 1, after which all six bottom rows print for every span.
        Dim HasPosReo As Short = 0
        For n = 1 To NoofSpans
            If PosReoArea(n) > 0 Then HasPosReo = 1
        Next

        If HasPosReo > 0 Then

            If HasPosReo > 0 Then
                Printer.Write("Area of additional bottom reinf (mm2/m)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(PosReoArea(n))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

            ' Strength of pos reinf
            If HasPosReo > 0 Then

                Printer.Write("Strength of additional bottom reinf (MPa)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(CInt(PosReoStrength(n)))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

            ' Ductility class positive reo
            If HasPosReo > 0 Then

                Printer.Write("Ductility class of additional bottom reinf")

                For n = 1 To NoofSpans
                    texttoprint = PosReoDuctility(n)
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

            ' Depth to centroid of bottom reinf
            If HasPosReo > 0 Then

                Printer.Write("Depth to centroid of bottom reinf (mm)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(PosReoEffDepth(n))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()


            End If

            If HasPosReo > 0 Then

                ' Dist from support where reo ineffective LHS
                Printer.Write("Dist from support where reo ineffective - LHS (mm)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(PosReoEffLHS(n))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

            If HasPosReo > 0 Then

                ' Dist from support where reo ineffective RHS
                Printer.Write("Dist from support where reo ineffective - RHS (mm)")

                For n = 1 To NoofSpans
                    texttoprint = CStr(PosReoEffRHS(n))
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()

                CheckPageNewComposite()

            End If

        End If

        '**********************************************************
        'Shrinkage and temperature reinf area at bottom
        '**********************************************************
        If CrackControlReoPos = "Bottom" Then

            ' Same gate and per-span size override as the top mesh row, but only one Print follows
            ' here; the blank line comes from the closing Print below.
            If ChosenMeshSize <> "" Or SpanMeshSize(1) <> "" Then

                'Shrinkage and temp mesh size at the bottom
                texttoprint = "Shrinkage and temp mesh size at bottom"
                Printer.Write(texttoprint)

                For n As Integer = 1 To NoofSpans
                    texttoprint = ""
                    If ChosenMeshSize <> "" Then texttoprint = ChosenMeshSize
                    If SpanMeshSize(n) <> "" Then texttoprint = SpanMeshSize(n)
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(texttoprint) / 2
                    Printer.Write(texttoprint)
                Next
                Printer.Print()
                CheckPageNewComposite()


            End If
        End If
        ' Final blank line closes the summary before control returns to the caller.
        Printer.Print()
        CheckPageNewComposite()

        ' Exit Sub keeps normal completion from falling into the handler below.
        Exit Sub

ErrorHandler:
        ' A cancel is recognised by comparing the error message text and is ignored; the handler
        ' ends the Sub without Resume, so the summary stays part-printed.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'do nothing
        Else
            ' Any other error shows its text, then a second message, and SaveProject is called so
            ' the project data is saved before the Sub returns.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub


End Module
