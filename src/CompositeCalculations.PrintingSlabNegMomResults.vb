Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks

Partial Module CompositeCalculations
	
    ''' <summary>
    ''' Prints the negative-moment design section of the composite slab report on the PowerPacks
    ''' Printer as a table. Each row has a label at the left and values centred in one column per
    ''' internal support or per span. Every value comes from module-level arrays and flags filled
    ''' elsewhere, such as the span count, design standard, redistribution and band-beam flags, and
    ''' the reinforcement inputs. Only rounding, the 0.8 factor on temporary area and the OK
    ''' comparisons happen here. Each finished row is followed by CheckPageNewComposite, and errors
    ''' go to the handler at the end.
    ''' </summary>
    Private Sub PrintingSlabNegMomResults()
        ' Cancel from the print job raises an error whose text is "Cancel was selected."; that
        ' case exits quietly, while any other error is shown to the user and the project is then
        ' saved.
        On Error GoTo errorhandler

        ' Bold is switched on only for the heading and cleared before the line is ended, so every
        ' table row below starts in normal weight.
        Printer.FontBold = True
        msg = "Design for Negative Moment Capacity"
        Printer.Write(msg)
        Printer.FontBold = False
        ' The first Print ends the heading line and the second leaves one empty line before the
        ' first table row.
        Printer.Print()
        Printer.Print()
        ' Every row in this method ends with Printer.Print followed by CheckPageNewComposite, and
        ' any row added here should keep that pair in the same order.
        CheckPageNewComposite()

        ' A single span has no internal support, so every support loop below (2 To NoofSpans, 1 To
        ' NoofSpans - 1) would print nothing; a one-line note is printed instead.
        If NoofSpans = 1 Then
            Printer.Write("Design not required for single span")
            Printer.Print()
            CheckPageNewComposite()
        Else
            ' DuctileNeg is a 0/1 flag reused for four separate tests: the low-ductility note,
            ' whether any support has an entered negative area, the ductility of temporary
            ' reinforcement, and whether any span moment is negative. Each test sets it to 0
            ' first. The value from the entered-area test must survive until the choice between
            ' capacity checks and required areas, so no new reset may be placed between those two
            ' points.
            Dim DuctileNeg As Short
            Dim msg2 As String

            ' Under BS with the single design method only the nominal area is printed, one value
            ' per internal support.
            If DesignStandard = "BS" And CompDesMtd = "Single" Then
                Printer.Write("Only nominal reinforcement provided at internal supports")
                Printer.Print()
                CheckPageNewComposite()

                ' The label is written at the left margin and each value is then placed by setting
                ' CurrentX, so values do not depend on the label's length.
                Printer.Write("Area of negative reinf (mm2/m)")
                For n = 2 To NoofSpans
                    ' Support n lies between span n-1 (its right-hand end) and span n (its
                    ' left-hand end), so the larger of the two required areas is printed for that
                    ' support.
                    msg = AstnegRHS(n - 1)
                    ' When both ends need the same area, the value from the right-hand end of span
                    ' n-1 is kept. The area is printed as stored, with no rounding.
                    If AstnegLHS(n) > AstnegRHS(n - 1) Then
                        msg = AstnegLHS(n)
                    End If
                    ' Columns are centred at 40 + (n - 1) * 5, so support 2 sits at 45, support 3
                    ' at 50. RHS rows use 45 + (n - 1) * 5, putting RHS(n) in the same column as
                    ' LHS(n + 1), both ends of the same support.
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                ' This Print ends the row after the last support column. The same pattern closes
                ' every row below.
                Printer.Print()
                CheckPageNewComposite()
            Else
                ' The 20% reduction note is printed if any support uses low-ductility bars, or if
                ' temporary reinforcement exists (only ASecNeg(2) is tested) and the mesh is low
                ' ductility.
                If Standard = "Amended" Then
                    ' The flag becomes 1 if any internal support from 2 to NoofSpans is marked
                    ' "Low", and nothing in this loop sets it back to 0.
                    DuctileNeg = 0
                    For n = 2 To NoofSpans
                        If NegReoDuctility(n) = "Low" Then DuctileNeg = 1
                    Next
                    ' ASecNeg(2) is the only temporary area tested. DuctileMesh is checked only
                    ' when that area is positive.
                    If ASecNeg(2) > 0 And DuctileMesh = "Low" Then
                        DuctileNeg = 1
                    End If
                    If DuctileNeg = 1 Then
                        Printer.Write("Moment capacity reduced by 20% where low ductility reinforcement is used.")
                        Printer.Print()
                        CheckPageNewComposite()
                    End If
                End If

                ' The flag is reset here and becomes 1 if any internal support has a positive
                ' entered NegReoArea. The ineffective-length rows read this value further down,
                ' and so does the choice between printing capacities with OK checks and printing
                ' required areas.
                DuctileNeg = 0
                For n = 2 To NoofSpans
                    If NegReoArea(n) > 0 Then DuctileNeg = 1
                Next
                If DuctileNeg = 1 Then
                    ' AS labels say "reo" and all other standards say "reinf". The same two-way
                    ' label choice repeats for most rows below.
                    If DesignStandard = "AS" Then
                        Printer.Write("Area of negative reo (mm2/m)")
                    Else
                        Printer.Write("Area of negative reinf (mm2/m)")
                    End If

                    For n = 2 To NoofSpans
                        ' Entered areas are printed as stored, with no rounding, in the same
                        ' support columns as the row above.
                        msg = NegReoArea(n)
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                End If

                ' The yield strength row is printed in this branch whether or not any area was
                ' entered, so a support with no area still shows its strength value.
                If DesignStandard = "AS" Then
                    Printer.Write("Yield strength of negative reo (MPa)")
                Else
                    Printer.Write("Yield strength of negative reinf (MPa)")
                End If
                For n = 2 To NoofSpans
                    msg = NegReoStrength(n)
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()


                ' The ductility class row is printed for AS only.
                If DesignStandard = "AS" Then
                    Printer.Write("Ductility class of negative reo (Normal/Low)")
                    For n = 2 To NoofSpans
                        ' The stored ductility text, such as "Normal" or "Low", is printed as it
                        ' stands and centred on the support column.
                        msg = NegReoDuctility(n)
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                End If

                If DesignStandard = "AS" Then
                    Printer.Write("Depth to centroid of negative reo (mm)")
                Else
                    Printer.Write("Depth to centroid of negative reinf (mm)")
                End If
                For n = 2 To NoofSpans
                    ' The centroid depth is printed as stored, one value per internal support.
                    msg = NegReoCentre(n)
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()

                ' The ineffective-length rows are printed only when some support has an entered
                ' area.
                If DuctileNeg = 1 Then
                    If DesignStandard = "AS" Then
                        Printer.Write("Dist on LHS from support centre where reo ineffective (mm)")
                    Else
                        Printer.Write("Dist on LHS from support centre where reinf ineffective (mm)")
                    End If
                    For n = 2 To NoofSpans
                        ' LHS and RHS distances are both indexed by support number 2 to NoofSpans,
                        ' so both rows use the LHS column positions.
                        msg = NegReoEffLHS(n)
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    If DesignStandard = "AS" Then
                        Printer.Write("Distance on RHS from support centre where reo ineffective (mm)")
                    Else
                        Printer.Write("Distance on RHS from support centre where reinf ineffective (mm)")
                    End If

                    For n = 2 To NoofSpans
                        msg = NegReoEffRHS(n)
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                End If

                ' Temporary reinforcement details are printed for AS only, and only when
                ' ASecNeg(2) is positive.
                If DesignStandard = "AS" And ASecNeg(2) > 0 Then
                    ' PrintAsecNeg is called between the ineffective-length rows and the moment
                    ' rows, so its output appears at that point in the table.
                    PrintAsecNeg()
                End If

                ' The "-before redistribution" suffix is added only when MomRedist = 1, because
                ' the matching after-redistribution rows are printed further down only in that
                ' case.
                msg = "Slab design neg mom at LHS (kNm/m)"
                If MomRedist = 1 Then
                    msg = msg & " -before redistribution"
                End If
                Printer.Write(msg)
                For n = 2 To NoofSpans
                    ' This rounds to two decimals with Int, which floors. For example 12.346 gives
                    ' 1234.6 + 0.5 = 1235.1, floored to 1235, printed as 12.35. A negative -12.345
                    ' gives -1234 and prints -12.34, because halves go toward +infinity.
                    msg = Int(MaxSlabDesNegMomLHS(n) * 100 + 0.5) / 100
                    ' For NoofSpans = 3, the LHS moments of supports 2 and 3 are centred at 45 and
                    ' 50.
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()


                msg = "Slab design neg mom at RHS(kNm/m)"
                If MomRedist = 1 Then
                    msg = msg & " -before redistribution"
                End If
                Printer.Write(msg)
                ' RHS values are indexed by span 1 to NoofSpans - 1, and LHS values by span 2 to
                ' NoofSpans. Both loops cover the same internal supports.
                For n = 1 To NoofSpans - 1
                    ' The RHS moment of span 1 belongs to support 2 and is centred at 45 + 0 = 45,
                    ' the same column as the LHS moment of span 2.
                    msg = Int(MaxSlabDesNegMomRHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()

                ' Beam rows appear only when BandBeam = 1, and each slab row is matched by a beam
                ' row with the same indexing and columns.
                If BandBeam = 1 Then
                    msg = "Beam design neg mom at LHS (kNm/m)"
                    If MomRedist = 1 Then
                        msg = msg & " -before redistribution"
                    End If
                    Printer.Write(msg)
                    For n = 2 To NoofSpans
                        ' Beam moments use the same two-decimal rounding and the same columns as
                        ' the slab rows above.
                        msg = Int(MaxBeamDesNegMomLHS(n) * 100 + 0.5) / 100
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    msg = "Beam design neg mom at RHS(kNm/m)"
                    If MomRedist = 1 Then
                        msg = msg & " -before redistribution"
                    End If
                    Printer.Write(msg)
                    For n = 1 To NoofSpans - 1
                        msg = Int(MaxBeamDesNegMomRHS(n) * 100 + 0.5) / 100
                        Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                End If


                ' The after-redistribution rows read the Redist arrays with the same indexing and
                ' columns as the before rows, so the two sets line up support by support.
                If MomRedist = 1 Then
                    msg = "Slab design neg mom at LHS (kNm/m) - after redistribution"
                    Printer.Write(msg)
                    For n = 2 To NoofSpans
                        msg = Int(MaxSlabDesNegMomRedistLHS(n) * 100 + 0.5) / 100
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()


                    msg = "Slab design neg mom at RHS(kNm/m) - after redistribution"
                    Printer.Write(msg)
                    For n = 1 To NoofSpans - 1
                        msg = Int(MaxSlabDesNegMomRedistRHS(n) * 100 + 0.5) / 100
                        Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    ' The beam rows after redistribution need both MomRedist = 1 and BandBeam = 1.
                    If BandBeam = 1 Then
                        msg = "Beam design neg mom at LHS (kNm/m) - after redistribution"
                        Printer.Write(msg)
                        For n = 2 To NoofSpans
                            msg = Int(MaxBeamDesNegMomRedistLHS(n) * 100 + 0.5) / 100
                            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()

                        msg = "Beam design neg mom at RHS(kNm/m) - after redistribution"
                        Printer.Write(msg)
                        For n = 1 To NoofSpans - 1
                            msg = Int(MaxBeamDesNegMomRedistRHS(n) * 100 + 0.5) / 100
                            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()
                    End If
                End If

                ' AS prints the ratio ku with no unit, while BS prints the neutral-axis depth in
                ' mm. Both come from the same SaveKuNeg arrays.
                If DesignStandard = "AS" Then
                    msg = "Slab ku at LHS support"
                Else
                    msg = "Slab NA depth at LHS support (mm)"
                End If
                Printer.Write(msg)
                For n = 2 To NoofSpans
                    ' The value uses the same two-decimal rounding. For example, 0.2349 gives
                    ' 23.49 + 0.5 = 23.99, which floors to 23 and prints 0.23.
                    msg = Int(SaveKuNegLHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()

                If DesignStandard = "AS" Then
                    msg = "Slab ku at RHS support"
                Else
                    msg = "Slab NA depth at RHS support (mm)"
                End If
                Printer.Write(msg)
                For n = 1 To NoofSpans - 1
                    msg = Int(SaveKuNegRHS(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()

                'print slab,beam & band beam areas found
                If DuctileNeg = 1 Then
                    msg = "Slab negative moment capacity at LHS support(kNm/m)"
                    Printer.Write(msg)
                    For n = 2 To NoofSpans
                        ' The capacity is rounded to two decimals and centred in the LHS column of
                        ' each support.
                        msg = Int(MNegLHS(n) * 100 + 0.5) / 100
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    If DesignStandard = "AS" Then
                        msg = "Area of negative reo at LHS support OK?"
                    Else
                        msg = "Area of negative reinf at LHS support OK?"
                    End If
                    Printer.Write(msg)
                    For n = 2 To NoofSpans
                        If MomRedist = 1 Then
                            ' The LHS design moment is negated before it is compared with the
                            ' capacity. For example, a stored -45 becomes 45, which prints OK
                            ' against a capacity of 50 and NOT OK against 40. The redistributed
                            ' moment is used when MomRedist = 1.
                            msg = -MaxSlabDesNegMomRedistLHS(n)
                        Else
                            msg = -MaxSlabDesNegMomLHS(n)
                        End If
                        msg2 = MNegLHS(n)
                        ' Equality passes, so a moment exactly equal to the capacity prints OK.
                        If msg <= MNegLHS(n) Then
                            msg = "OK"
                        Else
                            msg = "NOT OK"
                            ' Bold is set before TextWidth is called, so centring uses the bold
                            ' width. It is cleared after each cell so the next cell and the
                            ' following row label print normal weight.
                            Printer.FontBold = True
                        End If
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        Printer.FontBold = False
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    msg = "Slab negative moment capacity at RHS support(kNm/m)"
                    Printer.Write(msg)
                    For n = 1 To NoofSpans - 1
                        msg = Int(MNegRHS(n) * 100 + 0.5) / 100
                        Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    If DesignStandard = "AS" Then
                        msg = "Area of negative reo at RHS support OK?"
                    Else
                        msg = "Area of negative reinf at RHS support OK?"
                    End If
                    Printer.Write(msg)
                    For n = 1 To NoofSpans - 1
                        If MomRedist = 1 Then
                            ' The RHS design moment is taken as stored, with no sign change, and
                            ' compared with MNegRHS. The redistributed value is used when
                            ' MomRedist = 1.
                            msg = MaxSlabDesNegMomRedistRHS(n)
                        Else
                            msg = MaxSlabDesNegMomRHS(n)
                        End If
                        msg2 = MNegRHS(n)
                        If msg <= MNegRHS(n) Then
                            msg = "OK"
                        Else
                            msg = "NOT OK"
                            Printer.FontBold = True
                        End If
                        ' The OK cell uses the RHS column formula, so it sits under the RHS
                        ' capacity value for the same support.
                        Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        Printer.FontBold = False
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    ' The band-beam capacity and OK rows follow the slab rows, using the
                    ' MNegBandBeam arrays and the beam design moments.
                    If BandBeam = 1 Then
                        msg = "Beam negative moment capacity at LHS support(kNm/m)"
                        Printer.Write(msg)
                        For n = 2 To NoofSpans
                            msg = Int(MNegBandBeamLHS(n) * 100 + 0.5) / 100
                            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()

                        If DesignStandard = "AS" Then
                            msg = "Area of negative reo at LHS support OK?"
                        Else
                            msg = "Area of negative reinf at LHS support OK?"
                        End If
                        Printer.Write(msg)
                        For n = 2 To NoofSpans
                            If MomRedist = 1 Then
                                ' As in the slab LHS check, the beam LHS moment is negated before
                                ' it is compared with MNegBandBeamLHS.
                                msg = -MaxBeamDesNegMomRedistLHS(n)
                            Else
                                msg = -MaxBeamDesNegMomLHS(n)
                            End If
                            msg2 = MNegBandBeamLHS(n)
                            If msg <= MNegBandBeamLHS(n) Then
                                msg = "OK"
                            Else
                                msg = "NOT OK"
                                Printer.FontBold = True
                            End If
                            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                            Printer.FontBold = False
                        Next
                        Printer.Print()
                        CheckPageNewComposite()

                        msg = "Beam negative moment capacity at RHS support(kNm/m)"
                        Printer.Write(msg)
                        For n = 1 To NoofSpans - 1
                            msg = Int(MNegBandBeamRHS(n) * 100 + 0.5) / 100
                            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()

                        If DesignStandard = "AS" Then
                            msg = "Area of negative reo at RHS support OK?"
                        Else
                            msg = "Area of negative reinf at RHS support OK?"
                        End If
                        Printer.Write(msg)
                        For n = 1 To NoofSpans - 1
                            If MomRedist = 1 Then
                                ' The beam RHS moment is taken as stored and compared with
                                ' MNegBandBeamRHS.
                                msg = MaxBeamDesNegMomRedistRHS(n)
                            Else
                                msg = MaxBeamDesNegMomRHS(n)
                            End If
                            msg2 = MNegBandBeamRHS(n)
                            If msg <= MNegBandBeamRHS(n) Then
                                msg = "OK"
                            Else
                                msg = "NOT OK"
                                Printer.FontBold = True
                            End If
                            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                            Printer.FontBold = False
                        Next
                        Printer.Print()
                        CheckPageNewComposite()
                    End If
                Else
                    ' This branch runs when no support has an entered area. It prints the areas
                    ' the design requires, using the rounding-up rule shown below.
                    If DesignStandard = "AS" Then
                        msg = "Area of slab neg reo required at LHS support(mm2/m)"
                    Else
                        msg = "Area of slab neg reinf required at LHS support(mm2/m)"
                    End If
                    Printer.Write(msg)
                    For n = 2 To NoofSpans
                        ' A nonzero area is raised by one and truncated, so 251.2 prints 252 and
                        ' 251 also prints 252. Zero stays 0.
                        If AstnegLHS(n) = 0 Then
                            msg = Int(AstnegLHS(n))
                        Else
                            msg = Int(AstnegLHS(n) + 1)
                        End If
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    If DesignStandard = "AS" Then
                        msg = "Area of slab neg reo required at RHS support(mm2/m)"
                    Else
                        msg = "Area of slab neg reinf required at RHS support(mm2/m)"
                    End If
                    Printer.Write(msg)
                    For n = 1 To NoofSpans - 1
                        ' RHS areas follow the same rule as the LHS row. Zero prints 0 and any
                        ' other value is raised by one and truncated.
                        If AstnegRHS(n) = 0 Then
                            msg = Int(AstnegRHS(n))
                        Else
                            msg = Int(AstnegRHS(n) + 1)
                        End If
                        Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    If BandBeam = 1 Then
                        If DesignStandard = "AS" Then
                            msg = "Area of beam neg reo required at LHS support(mm2/m)"
                        Else
                            msg = "Area of beam neg reinf required at LHS support(mm2/m)"
                        End If
                        Printer.Write(msg)
                        For n = 2 To NoofSpans
                            ' Beam areas use the same rounding-up rule. They are printed only when
                            ' BandBeam = 1.
                            If AstNegBandBeamLHS(n) = 0 Then
                                msg = Int(AstNegBandBeamLHS(n))
                            Else
                                msg = Int(AstNegBandBeamLHS(n) + 1)
                            End If
                            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()

                        If DesignStandard = "AS" Then
                            msg = "Area of beam neg reo required at RHS support(mm2/m)"
                        Else
                            msg = "Area of beam neg reinf required at RHS support(mm2/m)"
                        End If
                        Printer.Write(msg)
                        For n = 1 To NoofSpans - 1
                            If AstNegBandBeamRHS(n) = 0 Then
                                msg = Int(AstNegBandBeamRHS(n))
                            Else
                                msg = Int(AstNegBandBeamRHS(n) + 1)
                            End If
                            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()
                    End If
                End If


                ' This block needs AS, a positive ASecNeg(2) and the Amended standard. The
                ' ductility flag is worked out again here because DuctileNeg last held the
                ' entered-area result.
                If DesignStandard = "AS" And ASecNeg(2) > 0 And Standard = "Amended" Then
                    msg = "Area of neg reo provided by temp reo(mm2/m)"
                    DuctileNeg = 0
                    ' This is the same test as the reduction note near the top. The flag is 1 if
                    ' any support is "Low", or if the mesh is "Low" while temporary reinforcement
                    ' exists.
                    For n = 2 To NoofSpans
                        If NegReoDuctility(n) = "Low" Then DuctileNeg = 1
                    Next
                    ' ASecNeg(2) > 0 already holds inside this block, so only the mesh ductility
                    ' decides this test.
                    If ASecNeg(2) > 0 And DuctileMesh = "Low" Then
                        DuctileNeg = 1
                    End If
                    Printer.Write(msg)
                    If DuctileNeg = 0 Then
                        For n = 2 To NoofSpans
                            ' With normal ductility the full temporary area is printed to two
                            ' decimals. For example, 141.372 gives 14137.2 + 0.5, which floors to
                            ' 14137 and prints 141.37.
                            msg = Int(ASecNeg(n) * 100 + 0.5) / 100
                            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()
                    Else
                        If DuctileNeg = 1 Then
                            For n = 2 To NoofSpans
                                ' Low ductility counts only 80% of the temporary area, so ASecNeg
                                ' = 200 prints 160.
                                msg = Int(0.8 * ASecNeg(n) * 100 + 0.5) / 100
                                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                Printer.Write(msg)
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                        End If
                    End If

                    ' The additional area is the required LHS area less the counted temporary
                    ' area, rounded to the nearest mm2. For example 350 - 0.8 * 200 = 190. No
                    ' floor at zero is applied, so the value can print negative.
                    msg = "Additional area of neg reo reqd(mm2/m)"
                    Printer.Write(msg)
                    For n = 2 To NoofSpans
                        ' The same flag chooses whether the full temporary area or 80% of it is
                        ' taken off the required LHS area.
                        If DuctileNeg = 0 Then
                            msg = AstnegLHS(n) - ASecNeg(n)
                        ElseIf DuctileNeg = 1 Then
                            msg = AstnegLHS(n) - 0.8 * ASecNeg(n)
                        End If
                        ' Int of the value plus 0.5 rounds to the nearest whole mm2. For example,
                        ' 189.6 gives 190.1, which floors to 190.
                        msg = Int(msg + 0.5)
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                End If

                'Calculate midspan areas
                DuctileNeg = 0
                ' The flag was reset to 0 just above. This loop runs over every span from 1 to
                ' NoofSpans, end spans included, unlike the support loops, which skip the outer
                ' ends.
                For n = 1 To NoofSpans
                    ' The span rows are printed when any span has a negative minimum span moment.
                    ' The redistributed value is used for this test when MomRedist = 1, and the
                    ' rows then print every span.
                    If (MomRedist = 0 And MinSlabPosMom(n) < 0) Or (MomRedist = 1 And MinSlabPosMomRedist(n) < 0) Then
                        DuctileNeg = 1
                    End If
                Next
                If DuctileNeg = 1 Then
                    msg = "Design neg mom in span (kNm/m)"
                    If MomRedist = 1 Then
                        msg = msg & " - before redistribution"
                    End If
                    Printer.Write(msg)
                    For n = 1 To NoofSpans
                        ' The span moment before redistribution uses the same two-decimal rounding
                        ' as the support rows.
                        msg = Int(MinSlabPosMom(n) * 100 + 0.5) / 100
                        ' Span values are centred at 42.5 + (n - 1) * 5, midway between the
                        ' columns of the two supports bounding span n.
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()

                    If MomRedist = 1 Then
                        msg = "Design neg mom in span (kNm/m) - after redistribution"
                        Printer.Write(msg)
                        For n = 1 To NoofSpans
                            msg = Int(MinSlabPosMomRedist(n) * 100 + 0.5) / 100
                            ' Spans 1 to 3 are centred at 42.5, 47.5 and 52.5, between the support
                            ' columns at 40, 45, 50 and 55.
                            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        Next
                        Printer.Print()
                        CheckPageNewComposite()
                    End If

                    msg = "Area of neg reo required in span (mm2/m)"
                    Printer.Write(msg)
                    For n = 1 To NoofSpans
                        ' Multiplying and dividing by 1 rounds to the nearest whole mm2. For
                        ' example 187.5 prints 188.
                        msg = Int(AstNegMidspan(n) * 1 + 0.5) / 1
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                End If
            End If
        End If
        ' Exit Sub stops normal completion from running into the error handler below it.
        Exit Sub

errorhandler:
        ' The error text is compared exactly with the cancel message. On a match the method leaves
        ' with no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        ' Any other error shows its text, then a second box telling the user the project will be
        ' saved, then SaveProject runs. The method then ends, so the rest of this section is not
        ' printed.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Module
