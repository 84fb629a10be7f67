' Prints the shear-design part of the composite slab report to the Printer object. It first lists
' the design shear for each span, then the capacities and an OK/NOT OK verdict at the end
' supports, then the same at internal supports. When DesignStandard is "AS" and point loads exist,
' it ends with a punching-shear table. All values come from result arrays shared across the
' module. DesignStandard, MomRedist and BandBeam choose which rows appear. Each row is a label
' followed by values centred in one column per support, and each completed row is followed by
' Printer.Print and CheckPageNewComposite.
Imports System.Math

Partial Module CompositeCalculations


    ''' <summary>
    ''' Span arrays are indexed from 1. Report columns stand for supports 1 to NoofSpans+1: support
    ''' n is the left end of span n and the right end of span n-1. So a span's LHS value sits in
    ''' column n and its RHS value in column n+1.
    ''' </summary>
    Private Sub PrintingSlabShearResults()

        ' Any run-time error anywhere in the routine, including a failed CDbl on a secondary-reo
        ' entry, jumps to label 10. That handler either quits quietly on a cancel or reports the
        ' error and saves the project.
        On Error GoTo 10

        ' Bottom-thickness allowance subtracted from slab depth in the BS vertical-shear rows. It
        ' is only set from BMT inside that block, and as a local Single it starts at 0 each call.
        Dim BT As Single
        Dim k As Short
        ' BsDesShearStr holds whichever design shear the current verdict cell is checked against,
        ' under either standard. h3 holds the beta1 factor under AS or the concrete shear stress
        ' otherwise. BeamEffectDepth holds the effective depth at an internal support.
        Dim h3, BsDesShearStr, BeamEffectDepth, EurocodeDesignShearLHS, EurocodeDesignShearRHS As Single

        Printer.FontBold = True
        Printer.Print()
        ' Rows are written with Printer.Write and ended with Printer.Print. CheckPageNewComposite
        ' is called after every finished row, so a new row never starts before that check runs.
        CheckPageNewComposite()

        Printer.FontBold = True
        msg = "Design for Vertical Shear"
        Printer.Write(msg)
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        'Determine if all the+ve reo in the bays is  0 (for simp method - see AS3600 cl 9.2 )
        k = 0
        ' k becomes 1 as soon as any span has positive reinforcement and stays 1. With no spans or
        ' all areas at zero it stays 0. It only changes the heading text printed for the AS
        ' end-support block.
        For n = 1 To NoofSpans
            If PosReoArea(n) > 0 Then k = 1
        Next n
        'End of determining if the accurate method can be applied

        'MaxSlabDesShearLHS(n)

        msg = "Slab des shear at LHS sup (kN/m)"
        ' When moments are redistributed, these first rows show the values before redistribution.
        ' The matching rows after redistribution follow further down, and those are the values
        ' used in the verdicts.
        If MomRedist = 1 Then msg = msg + " - before redistrbn"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            ' Rounds to two decimals with half going up. For example, 12.345 becomes Int(1234.5 +
            ' 0.5) / 100 = 12.35. The same pattern is used for every numeric cell in this routine.
            msg = Int(MaxSlabDesShearLHS(n) * 100 + 0.5) / 100
            ' Centres the text on x = 40 + (n-1)*5, which is the column for support n, by moving
            ' left by half its printed width. For n = 3 the centre is 50.
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        'MaxSlabDesShearRHS(n)

        msg = "Slab des shear at RHS sup (kN/m)"
        If MomRedist = 1 Then msg = msg + " - before redistrbn"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = Int(MaxSlabDesShearRHS(n) * 100 + 0.5) / 100
            ' RHS rows start at 45 instead of 40, which moves each value one column right. Span
            ' n's right-hand shear then lands under support n+1; for span 2 the centre is 50, the
            ' same column as support 3.
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ' The band-beam rows print the MaxSlabShear arrays, not the MaxSlabDes arrays. The
        ' band-beam verdicts at internal supports check against these same arrays.
        If BandBeam = 1 Then
            'MaxSlabShearLHS(n)
            msg = "Beam des shear at LHS sup (kN/m)"
            If MomRedist = 1 Then msg = msg + " - before redistrbn"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(MaxSlabShearLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'MaxSlabShearRHS(n)

            msg = "Beam des shear at RHS sup (kN/m)"
            If MomRedist = 1 Then msg = msg + " - before redistrbn"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(MaxSlabShearRHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
        End If

        ' Printed only with moment redistribution. Every verdict below uses these Redist arrays in
        ' place of the plain ones whenever MomRedist is 1.
        If MomRedist = 1 Then 'Print redistributed results
            'MaxSlabDesShearRedistLHS(n)

            msg = "Slab des shear at LHS sup (kN/m)"
            msg = msg + " - after redistrbn"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(MaxSlabDesShearRedistLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'MaxSlabDesShearRedistRHS(n)

            msg = "Slab des shear at RHS sup (kN/m)"
            msg = msg + " - after redistrbn"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(MaxSlabDesShearRedistRHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            If BandBeam = 1 Then 'Band-beam option
                'MaxSlabShearRedistLHS(n)
                msg = "Beam des shear at LHS sup (kN/m)"
                msg = msg + " - after redistrbn"
                Printer.Write(msg)
                For n = 1 To NoofSpans
                    msg = Int(MaxSlabShearRedistLHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'MaxSlabShearRedistRHS(n)

                msg = "Beam des shear at RHS sup (kN/m)"
                msg = msg + " - after redistrbn"
                Printer.Write(msg)
                For n = 1 To NoofSpans
                    msg = Int(MaxSlabShearRedistRHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()
            End If
        End If

        Printer.FontUnderline = True

        ' Under AS the heading names the method from k: "Accurate" if any span has positive
        ' reinforcement, otherwise "Simplified". Any other standard gets a single shear-bond
        ' heading.
        If DesignStandard = "AS" Then
            msg = "Slab design shear capacity at end supports - "
            If k = 1 Then
                msg = msg + "Accurate method"
            Else
                msg = msg + "Simplified method"
            End If
        Else
            msg = "Design shear capacity at end supports based on shear-bond and vertical shear"
        End If

        Printer.Write(msg)
        Printer.Print()
        Printer.FontUnderline = False
        CheckPageNewComposite()

        If DesignStandard = "AS" Then
            msg = "Slab shear capacity (kN/m)"
            Printer.Write(msg)
            ' Only the two end-support columns get a value: VucLHS of span 1 and VucRHS of the
            ' last span. Internal columns get an empty string, which keeps the column positions in
            ' step.
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = Int(VucLHS(n) * 100 + 0.5) / 100
                ElseIf n = NoofSpans + 1 Then
                    msg = Int(VucRHS(n - 1) * 100 + 0.5) / 100
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            If BandBeam = 1 Then 'Band-beam option
                Printer.Print()
                CheckPageNewComposite()
                msg = "Beam shear capacity (kN/m)"
                Printer.Write(msg)
                For n = 1 To NoofSpans + 1
                    If n = 1 Then
                        ' Under AS no band-beam capacity is printed at end supports. "(?)" marks
                        ' the two end columns, and the same marker is added to the end-support
                        ' verdicts.
                        msg = "(?)"
                    ElseIf n = NoofSpans + 1 Then
                        msg = "(?)"
                    Else
                        msg = ""
                    End If
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
            End If
        Else
            ' The mr, kr and trough-width rows print fixed constants. Each fills a column only
            ' where the shear-bond rows fill one.
            msg = "mr (N/mm2)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = 217
                ElseIf n = NoofSpans + 1 Then
                    msg = 217
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = 217
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            msg = "kr (N/mm)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = 0.02
                ElseIf n = NoofSpans + 1 Then
                    msg = 0.02
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = 0.02
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            msg = "Shear span (mm)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    ' The shear span printed is a quarter of the span length. For example, a 3000
                    ' mm span gives 750 mm.
                    msg = Int(SpanLength(n) / 4 * 100 + 0.5) / 100
                ElseIf n = NoofSpans + 1 Then
                    msg = Int(SpanLength(n - 1) / 4 * 100 + 0.5) / 100
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = Int(SpanLength(n) / 4 * 100 + 0.5) / 100
                    ' At an internal deck-end column the row starts from span n. It switches to
                    ' span n-1 when that span's shear-bond capacity is lower. With VBondCap(1) =
                    ' 20 and VBondCap(2) = 25, column 2 shows span 1's length over 4, so the span
                    ' matches the governing capacity printed in the next row.
                    If VBondCap(n - 1) < VBondCap(n) Then msg = Int(SpanLength(n - 1) / 4 * 100 + 0.5) / 100
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            msg = "Shear-bond capacity (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = Int(VBondCap(n) * 100 + 0.5) / 100
                ElseIf n = NoofSpans + 1 Then
                    msg = Int(VBondCap(n - 1) * 100 + 0.5) / 100
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = Int(VBondCap(n) * 100 + 0.5) / 100
                    ' Prints the lower of the two adjacent shear-bond capacities. For example, 20
                    ' and 25 give 20.
                    If VBondCap(n - 1) < VBondCap(n) Then msg = Int(VBondCap(n - 1) * 100 + 0.5) / 100
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
        End If
        Printer.Print()
        CheckPageNewComposite()

        msg = "Design OK/NOT OK"
        Printer.Write(msg)

        ' Under AS each end verdict compares Vuc with the design shear. Under other standards it
        ' compares the shear-bond capacity VBondCap. A capacity equal to the design shear passes.
        For n = 1 To NoofSpans + 1
            If n = 1 Then		'LHS end support
                BsDesShearStr = MaxSlabDesShearLHS(n)
                ' With redistribution the redistributed shear replaces the plain one, so the check
                ' uses the values printed in the rows after redistribution.
                If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistLHS(n)
                If DesignStandard = "AS" Then
                    If VucLHS(n) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        ' Bold is switched on only for a failing cell and switched off again after
                        ' that cell is written, so only the NOT OK text stands out.
                        Printer.FontBold = True
                    End If
                    If BandBeam = 1 Then
                        ' With a band beam under AS the verdict becomes "OK(?)" or "NOT OK(?)".
                        ' The band-beam capacity at end supports is not evaluated here.
                        msg = msg + "(?)"
                    End If
                Else
                    If VBondCap(n) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                End If
            ElseIf n = NoofSpans + 1 Then	'RHS end support
                BsDesShearStr = MaxSlabDesShearRHS(n - 1)
                If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistRHS(n - 1)
                If DesignStandard = "AS" Then
                    If VucRHS(n - 1) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                    If BandBeam = 1 Then
                        msg = msg + "(?)"
                    End If
                Else
                    If VBondCap(n - 1) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                End If
            Else
                ' Under AS the internal columns of this row stay blank, because AS
                ' internal-support verdicts are printed in the internal supports block from 489.
                ' Under BS an internal deck-end column reads OK only if VBondCap(n) meets the LHS
                ' design shear of span n and VBondCap(n-1) meets the RHS design shear of span n-1.
                ' The inner test replaces the first OK, so
                ' failing either prints NOT OK.
                If DesignStandard = "BS" Then
                    If RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                        BsDesShearStr = MaxSlabDesShearLHS(n)
                        If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistLHS(n)
                        If VBondCap(n) >= BsDesShearStr Then
                            msg = "OK"
                            BsDesShearStr = MaxSlabDesShearRHS(n - 1)
                            If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistRHS(n - 1)
                            If VBondCap(n - 1) >= BsDesShearStr Then
                                msg = "OK"
                            Else
                                msg = "NOT OK"
                                Printer.FontBold = True
                            End If
                        Else
                            msg = "NOT OK"
                            Printer.FontBold = True
                        End If
                    Else
                        msg = ""
                    End If
                Else
                    msg = ""
                End If
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
            ' Resetting bold after every cell stops a failed cell from turning the following cells
            ' and rows bold.
            Printer.FontBold = False
        Next n

        ' The BS vertical-shear block repeats the end-support and deck-end columns, this time
        ' using Vuc instead of the shear-bond capacity. It has its own verdict row.
        If DesignStandard = "BS" Then
            Printer.Print()
            CheckPageNewComposite()

            'Write out trough width

            msg = "Trough width (mm)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = 300
                ElseIf n = NoofSpans + 1 Then
                    msg = 300
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = 300
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()

            'Write out Eff. Dep

            msg = "Effective depth (mm)"
            Printer.Write(msg)
            ' BT is looked up from BMT. Only the four listed BMT values set it. Any other BMT
            ' leaves BT at 0, so the effective depth printed equals the slab depth.
            If BMT = 0.6 Then
                BT = 15.2
            ElseIf BMT = 0.75 Then
                BT = 15.29
            ElseIf BMT = 0.9 Then
                BT = 15.36
            ElseIf BMT = 1 Then
                BT = 15.41
            End If
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = Int((SlabDepth(n) - BT) * 100 + 0.5) / 100
                ElseIf n = NoofSpans + 1 Then
                    msg = Int((SlabDepth(n - 1) - BT) * 100 + 0.5) / 100
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = Int((SlabDepth(n) - BT) * 100 + 0.5) / 100
                    ' At an internal deck-end column the depth of span n-1 is shown when that
                    ' side's vertical shear capacity is lower. This keeps the depth, stress and
                    ' capacity cells in the column all taken from the governing side.
                    If VucRHS(n - 1) < VucLHS(n) Then msg = Int((SlabDepth(n - 1) - BT) * 100 + 0.5) / 100
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'Write out Design Stress

            msg = "Design conc shear stress (MPa)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    ' Capacity in kN/m divided by depth in mm gives N/mm², which is MPa, with no
                    ' conversion needed. For example, 150 kN/m over 125 mm gives 1.2 MPa. A depth
                    ' equal to BT would divide by zero.
                    msg = Int(VucLHS(n) / (SlabDepth(n) - BT) * 100 + 0.5) / 100
                ElseIf n = NoofSpans + 1 Then
                    msg = Int(VucRHS(n - 1) / (SlabDepth(n - 1) - BT) * 100 + 0.5) / 100
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    ' Starts from span n's LHS values, then switches to span n-1's RHS values when
                    ' VucRHS(n-1) is smaller. This is the same choice the capacity row makes next.
                    msg = Int(VucLHS(n) / (SlabDepth(n) - BT) * 100 + 0.5) / 100
                    If VucRHS(n - 1) < VucLHS(n) Then msg = Int(VucRHS(n - 1) / (SlabDepth(n - 1) - BT) * 100 + 0.5) / 100
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'Write out Vert Shear Cap

            msg = "Vertical shear capacity (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then
                    msg = Int(VucLHS(n) * 100 + 0.5) / 100
                ElseIf n = NoofSpans + 1 Then
                    msg = Int(VucRHS(n - 1) * 100 + 0.5) / 100
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    msg = Int(VucLHS(n) * 100 + 0.5) / 100
                    If VucRHS(n - 1) < VucLHS(n) Then msg = Int(VucRHS(n - 1) * 100 + 0.5) / 100
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            ' This verdict row uses the vertical shear capacity Vuc, while the row above it used
            ' shear-bond capacity. Under BS the two rows can disagree for the same column.
            msg = "Design OK/NOT OK"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n = 1 Then		'LHS end support
                    BsDesShearStr = MaxSlabDesShearLHS(n)
                    If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistLHS(n)
                    If VucLHS(n) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                ElseIf n = NoofSpans + 1 Then	'RHS end support
                    BsDesShearStr = MaxSlabDesShearRHS(n - 1)
                    If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistRHS(n - 1)
                    If VucRHS(n - 1) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                ElseIf RHSDeckEnd(n) = 1 Or RHSDeckEnd(n - 1) = 1 Or RHSDeckEnd(n - 2) = 1 Then
                    ' An internal deck-end column passes only if span n's LHS capacity covers its
                    ' design shear and span n-1's RHS capacity covers its own. The second test
                    ' overwrites the first "OK", so a failure on either side prints NOT OK.
                    EurocodeDesignShearLHS = MaxSlabDesShearLHS(n)
                    If MomRedist = 1 Then EurocodeDesignShearLHS = MaxSlabDesShearRedistLHS(n)
                    If VucLHS(n) >= EurocodeDesignShearLHS Then
                        msg = "OK"
                        EurocodeDesignShearRHS = MaxSlabDesShearRHS(n - 1)
                        If MomRedist = 1 Then EurocodeDesignShearRHS = MaxSlabDesShearRedistRHS(n - 1)
                        If VucRHS(n - 1) >= EurocodeDesignShearRHS Then
                            msg = "OK"
                        Else
                            msg = "NOT OK"
                            Printer.FontBold = True
                        End If
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                Else
                    msg = ""
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.FontBold = False
            Next n

        End If

        ' A single span has no internal supports, so this whole block, including the band-beam
        ' part, is skipped.
        If NoofSpans > 1 Then
            Printer.Print()
            CheckPageNewComposite()

            'Design shear capacity at internal supports
            Printer.FontUnderline = True
            msg = "Design shear capacity at internal supports"
            Printer.Write(msg)
            Printer.Print()
            Printer.FontUnderline = False
            CheckPageNewComposite()

            'LHS Support

            'Write out internal slab dep
            If DesignStandard = "AS" Then
                msg = "Slab do - LHS support(mm)"
            Else
                msg = "dneg - LHS support (mm)"
            End If
            Printer.Write(msg)
            ' Internal supports in the LHS rows are 2 to NoofSpans. The left end of span n sits on
            ' support n, and its cell is centred in column n.
            For n = 2 To NoofSpans
                ' Effective depth for hogging is the slab depth minus the depth to the centre of
                ' the negative reinforcement over support n. For example, 150 - 30 gives 120 mm.
                BeamEffectDepth = SlabDepth(n) - NegReoCentre(n)
                msg = Int(BeamEffectDepth * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            If DesignStandard = "AS" Then
                msg = "Slab beta1 - LHS support"
            Else
                msg = "Design conc shear stress - LHS support (MPa)"
            End If
            Printer.Write(msg)

            'Write out internal conc shear ss
            For n = 2 To NoofSpans
                BeamEffectDepth = SlabDepth(n) - NegReoCentre(n)
                If DesignStandard = "AS" Then
                    ' beta1 falls as depth grows and is held at a minimum of 0.8. For d = 150 mm,
                    ' 1.1 × (1.6 - 0.15) = 1.595, printed as 1.6. For d = 1000 mm the formula
                    ' gives 0.66, which is raised to 0.8.
                    h3 = 1.1 * (1.6 - BeamEffectDepth / 1000)
                    If h3 < 0.8 Then h3 = 0.8
                Else
                    ' For standards other than AS this row shows capacity over effective depth, in
                    ' MPa as in the end-support stress row. A zero effective depth would divide by
                    ' zero.
                    h3 = VucLHS(n) / BeamEffectDepth
                End If
                msg = Int(h3 * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'Write out internal vert shear cap

            msg = "Slab shear capacity - LHS support (kN/m)"
            Printer.Write(msg)
            For n = 2 To NoofSpans
                msg = Int(VucLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'Write out design is OK/NOT OK
            msg = "Design OK/NOT OK"
            Printer.Write(msg)
            For n = 2 To NoofSpans
                BsDesShearStr = MaxSlabDesShearLHS(n)
                If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistLHS(n)
                ' A capacity equal to the design shear passes. Bold is applied only to a failing
                ' cell and cleared after each cell.
                If VucLHS(n) >= BsDesShearStr Then
                    msg = "OK"
                Else
                    msg = "NOT OK"
                    Printer.FontBold = True
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.FontBold = False
            Next n

            Printer.Print()
            CheckPageNewComposite()

            'RHS Support

            'Write out internal slab dep
            If DesignStandard = "AS" Then
                msg = "Slab do - RHS support(mm)"
            Else
                msg = "dneg - RHS support (mm)"
            End If
            Printer.Write(msg)
            ' The RHS rows loop over spans 1 to NoofSpans-1. The right end of span n sits on
            ' support n+1, so with the 45 offset the cell lands in column n+1.
            For n = 1 To NoofSpans - 1
                ' The depth uses span n's slab depth with the negative reinforcement centre stored
                ' for support n+1, which is the support this RHS end rests on.
                BeamEffectDepth = SlabDepth(n) - NegReoCentre(n + 1)
                msg = Int(BeamEffectDepth * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            If DesignStandard = "AS" Then
                msg = "Slab beta1 - RHS support"
            Else
                msg = "Design conc shear stress - RHS support (MPa)"
            End If
            Printer.Write(msg)

            'Write out internal conc shear ss
            For n = 1 To NoofSpans - 1
                BeamEffectDepth = SlabDepth(n) - NegReoCentre(n + 1)
                If DesignStandard = "AS" Then
                    h3 = 1.1 * (1.6 - BeamEffectDepth / 1000)
                    If h3 < 0.8 Then h3 = 0.8
                Else
                    h3 = VucRHS(n) / BeamEffectDepth
                End If
                msg = Int(h3 * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'Write out internal vert shear cap

            msg = "Slab shear capacity - RHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans - 1
                msg = Int(VucRHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            'Write out design is OK/NOT OK
            msg = "Design OK/NOT OK"
            Printer.Write(msg)
            For n = 1 To NoofSpans - 1
                ' Each span's RHS design shear is checked against its own RHS capacity. With
                ' redistribution the redistributed value is used, as on the LHS side.
                BsDesShearStr = MaxSlabDesShearRHS(n)
                If MomRedist = 1 Then BsDesShearStr = MaxSlabDesShearRedistRHS(n)
                If VucRHS(n) >= BsDesShearStr Then
                    msg = "OK"
                Else
                    msg = "NOT OK"
                    Printer.FontBold = True
                End If
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
                Printer.FontBold = False
            Next n

            ' The band-beam block repeats the four internal-support rows for each side using
            ' BandBeamDepth and the VucBandBeam capacities. Under AS the stress row shows beta1
            ' computed from the band-beam depth.
            If BandBeam = 1 Then
                Printer.Print()
                CheckPageNewComposite()

                'LHS Support

                'Write out internal slab dep
                If DesignStandard = "AS" Then
                    msg = "Beam do - LHS support(mm)"
                Else
                    msg = "dneg - LHS support (mm)"
                End If
                Printer.Write(msg)
                For n = 2 To NoofSpans
                    ' The LHS band-beam depth uses span n's band-beam depth and the reinforcement
                    ' centre over support n.
                    BeamEffectDepth = BandBeamDepth(n) - NegReoCentre(n)
                    msg = Int(BeamEffectDepth * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'Write out internal conc shear ss
                If DesignStandard = "AS" Then
                    msg = "Beam beta1 - LHS support"
                Else
                    msg = "Design conc shear stress - LHS support (MPa)"
                End If
                Printer.Write(msg)
                For n = 2 To NoofSpans
                    BeamEffectDepth = BandBeamDepth(n) - NegReoCentre(n)
                    If DesignStandard = "AS" Then
                        h3 = 1.1 * (1.6 - BeamEffectDepth / 1000)
                        If h3 < 0.8 Then h3 = 0.8
                    Else
                        ' Outside AS the stress shown is the slab capacity VucLHS divided by the
                        ' band-beam effective depth, not VucBandBeamLHS.
                        h3 = VucLHS(n) / BeamEffectDepth
                    End If
                    msg = Int(h3 * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'Write out internal vert shear cap

                msg = "Beam shear capacity - LHS support (kN/m)"
                Printer.Write(msg)
                For n = 2 To NoofSpans
                    msg = Int(VucBandBeamLHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'Write out design is OK/NOT OK
                msg = "Design OK/NOT OK"
                Printer.Write(msg)
                For n = 2 To NoofSpans
                    ' The band-beam verdict compares VucBandBeamLHS with the MaxSlabShear arrays
                    ' printed in the "Beam des shear" rows, not with the slab design shear arrays.
                    BsDesShearStr = MaxSlabShearLHS(n)
                    If MomRedist = 1 Then BsDesShearStr = MaxSlabShearRedistLHS(n)
                    If VucBandBeamLHS(n) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                Next n

                Printer.Print()
                CheckPageNewComposite()

                'RHS Support

                'Write out internal slab dep
                If DesignStandard = "AS" Then
                    msg = "Beam do - RHS support(mm)"
                Else
                    msg = "dneg - RHS support (mm)"
                End If
                Printer.Write(msg)
                For n = 1 To NoofSpans - 1
                    ' On the RHS the band-beam depth is taken from BandBeamDepth(n+1) together
                    ' with NegReoCentre(n+1). Both are indexed by the support at the right end of
                    ' span n.
                    BeamEffectDepth = BandBeamDepth(n + 1) - NegReoCentre(n + 1)
                    msg = Int(BeamEffectDepth * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'Write out internal conc shear ss
                If DesignStandard = "AS" Then
                    msg = "Beam beta1 - RHS support"
                Else
                    msg = "Design conc shear stress - RHS support (MPa)"
                End If
                Printer.Write(msg)
                For n = 1 To NoofSpans - 1
                    BeamEffectDepth = BandBeamDepth(n + 1) - NegReoCentre(n + 1)
                    If DesignStandard = "AS" Then
                        h3 = 1.1 * (1.6 - BeamEffectDepth / 1000)
                        If h3 < 0.8 Then h3 = 0.8
                    Else
                        h3 = VucRHS(n) / BeamEffectDepth
                    End If
                    msg = Int(h3 * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'Write out internal vert shear cap

                msg = "Beam shear capacity - RHS support (kN/m)"
                Printer.Write(msg)
                For n = 1 To NoofSpans - 1
                    msg = Int(VucBandBeamRHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                'Write out design is OK/NOT OK
                msg = "Design OK/NOT OK"
                Printer.Write(msg)
                For n = 1 To NoofSpans - 1
                    BsDesShearStr = MaxSlabShearRHS(n)
                    If MomRedist = 1 Then BsDesShearStr = MaxSlabShearRedistRHS(n)
                    ' A capacity equal to the demand passes here too. Only a NOT OK cell is bold.
                    If VucBandBeamRHS(n) >= BsDesShearStr Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                        Printer.FontBold = True
                    End If
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                Next n

            End If
        End If

        ' Two blank lines separate the vertical shear section from the punching shear section that
        ' may follow.
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        'Write out punching shear design 
        If DesignStandard = "AS" And NoofPointloads > 0 Then

            ' The punching section is printed only under AS and only when at least one point load
            ' exists. Its columns are numbered by load, Ln, instead of by support, but use the
            ' same 40-plus-5 layout.
            Printer.FontBold = True

            msg = "Design for Punching Shear"
            Printer.Write(msg)
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()

            'Design punching shear force from AS3600-2001 cl. 11.4.8 

            msg = "Design punching shear force(kN/m)"
            Printer.Write(msg)

            'Count the point loads, adding one for each wheel load

            Dim C As Short
            ' Counts one column per point load plus one extra per wheel load. For example, 3 point
            ' loads with one wheel give 4 columns. Every punching row uses this count C, so the
            ' per-load arrays are read up to index C.
            C = NoofPointloads
            For Ln = 1 To NoofPointloads
                If Wheel(Ln) = True Then C = C + 1
            Next Ln

            For Ln = 1 To C
                ' MaxPunchShear, MaxCorrMomPunchShear, MaxEffDepMomPunchShear, MaxPerPunchShear
                ' and VuPunchShear are all read for columns 1 to C, in the same order.
                msg = Int(MaxPunchShear(Ln) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'Corresponding moment during load position -AS3600-2001 cl6.2.5 (?)

            msg = "Corresponding moment(kNm/m)"
            Printer.Write(msg)
            For Ln = 1 To C
                msg = Int(MaxCorrMomPunchShear(Ln) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'load width 
            msg = "Load width (mm)"
            Printer.Write(msg)
            For Ln = 1 To C
                ' Wheel loads and the load numbered LinkedLoad(2) use LoadWidth. Line loads use
                ' LineLoadWidth. Every other load also uses LoadWidth.
                If Wheel(Ln) = True Or Ln = LinkedLoad(2) Then
                    msg = Int(LoadWidth(Ln) * 100 + 0.5) / 100
                ElseIf LineLoad(Ln) = True Then
                    msg = Int(LineLoadWidth(Ln) * 100 + 0.5) / 100
                Else
                    msg = Int(LoadWidth(Ln) * 100 + 0.5) / 100
                End If
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'load length
            msg = "Load length (mm)"
            Printer.Write(msg)
            For Ln = 1 To C
                If Wheel(Ln) = True Or Ln = LinkedLoad(2) Then
                    msg = Int(LoadLength(Ln) * 100 + 0.5) / 100
                ElseIf LineLoad(Ln) = True Then
                    ' A line load always shows a fixed length of 1000. Wheel loads, the linked
                    ' load and all other loads show their own LoadLength.
                    msg = "1000"
                Else
                    msg = Int(LoadLength(Ln) * 100 + 0.5) / 100
                End If
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'Write out average effective depth

            msg = "Average effective depth (mm)"
            Printer.Write(msg)
            For Ln = 1 To C
                msg = Int(MaxEffDepMomPunchShear(Ln) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'Perimeter 

            msg = "Perimeter (mm)"
            Printer.Write(msg)
            For Ln = 1 To C
                msg = Int(MaxPerPunchShear(Ln) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'Punching shear capacity

            msg = "Punching shear capacity(kN/m)"
            Printer.Write(msg)
            For Ln = 1 To C
                msg = Int(VuPunchShear(Ln) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'secondary reo

            msg = "Secondary reo req'd within slab width (mm2/m)"
            Printer.Write(msg)
            For Ln = 1 To C
                ' SecReoPtLd holds either the text "Reqd", which is printed as it is, or a number
                ' stored as text, which is converted with CDbl and rounded. Any other text makes
                ' CDbl fail and sends control to the error handler.
                If SecReoPtLd(Ln) = "Reqd" Then
                    msg = SecReoPtLd(Ln)
                Else
                    msg = Int(CDbl(SecReoPtLd(Ln)) * 100 + 0.5) / 100
                End If
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            'ductility class
            msg = "Ductility class of secondary reo req'd"
            Printer.Write(msg)
            For Ln = 1 To C
                ' The ductility class is the fixed text "Normal" in every column. It does not
                ' depend on any load data.
                msg = "Normal"
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()
            CheckPageNewComposite()

            msg = "Design OK/NOT OK"
            Printer.Write(msg)
            For Ln = 1 To C
                msg = "OK"
                ' Each load starts as OK and becomes NOT OK only when capacity is strictly below
                ' the design punching force, so equal values pass.
                If VuPunchShear(Ln) < MaxPunchShear(Ln) Then msg = "NOT OK"
                Printer.CurrentX = 40 + (Ln - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Ln
            Printer.Print()

            Printer.Print()
            CheckPageNewComposite()

        End If

        ' Leaving here stops the normal path from running into the error handler below.
        Exit Sub

10:

        ' An error whose message reads "Cancel was selected." ends the routine without any message
        ' or save. This lets a cancelled print stop quietly.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        ' Any other error is shown to the user. The next message then announces the save, and
        ' SaveProject is called.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Module
