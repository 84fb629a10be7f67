' Prints the pattern-load results for a continuous slab, optionally with band beams: factored
' udls, support and span moments, shears and critical-section distances, each shown as one column
' per span or per support. Values come from module-level arrays filled earlier by the analysis.
' Apart from recomputing the governing udls and, under the AS standard, re-running PTLocation to
' place point loads, this routine only formats those arrays. Each row is a label written at the
' left margin followed by values centred on fixed x positions, with CheckPageNewComposite called
' between rows. When MomRedist is 1, a shorter second table is printed from the redistributed
' arrays.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Module CompositeCalculations
    ''' <summary>
    ''' Writes all output through the shared Printer object and reads only module state, so it has
    ''' to run after the pattern-load analysis has filled the Max*, LoadSpan*, DeadLdFac* and
    ''' point-load arrays. TempString and secondtempstring are Strings that hold numbers. With
    ''' Option Strict Off, each assignment turns the number into text and each arithmetic use turns
    ''' it back. Under Option Explicit On, n and msg are not declared here, so they are module-level
    ''' and this routine overwrites whatever they held.
    ''' </summary>
    Private Sub PrintingPatternLoadCombos()
        Dim TempString As String
        Dim j As Short
        Dim c As Short
        Dim maxndx As Short
        Dim secondtempstring As String


        TempString = ""
        ' Bold is switched on only around the title write, so the rows that follow print in normal
        ' weight.
        Printer.FontBold = True
        msg = "Maximum moments and shears due to factored dead load and patterned live load"
        ' The "before redistribution" wording is added only when redistribution is on, because
        ' only then is the "after" block printed at the end.
        If MomRedist = 1 Then msg = msg & " - before redistribution"
        Printer.Write(msg)
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        Printer.Write("Live load patterns considered are: ")
        Printer.Print()
        CheckPageNewComposite()
        ' CurrentX 15 indents the numbered list items. Each Write starts at the current x, and
        ' Print then ends the line.
        Printer.CurrentX = 15
        Printer.Write("1. All spans loaded with factored dead and live loads")
        CheckPageNewComposite()
        Printer.Print()
        Printer.CurrentX = 15
        Printer.Write("2. Alterate spans loaded with factored live loads and all spans loaded with factored dead loads")
        CheckPageNewComposite()
        Printer.Print()
        Printer.CurrentX = 15
        Printer.Write("3. Two adjacent spans loaded with factored live loads and all spans loaded with factored dead loads")
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        ' The note is printed only for BS designs; other standards skip it and add no blank line.
        If DesignStandard = "BS" Then
            Printer.CurrentX = 15
            Printer.Write("NOTE: All spans have same partial safety factor for dead loads as per BS5959:Part4")
            Printer.Print()
            CheckPageNewComposite()
        End If

        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.FontUnderline = True
        msg = "Maximum negative moment at support"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ' Prints one value per span, each centred at 42.5 + 5(n-1), halfway between the support
        ' columns at 40 + 5(n-1) used by the support rows. For span 2 that is 47.5, between
        ' supports at 45 and 50. Subtracting half the TextWidth centres the text on that point.
        Printer.Write("Max factored udl on span (kPa)")
        For n = 1 To NoofSpans

            ' End span 1 has no interior support on its left, so its udl comes from the pattern
            ' for its right-hand support. Every later span starts from its left-hand support
            ' pattern.
            If n = 1 Then
                TempString = LoadSpanNegMomRHS(n)
            Else
                TempString = LoadSpanNegMomLHS(n)
            End If

            ' The live part is the loaded fraction of the span times the live factor and the
            ' imposed load. Example: fraction 1, LiveLoadFac 1.5 and ImposedLoad 3 give 4.5. With
            ' the max dead factor 1.2 on a SlabDeadLoad2 of 5, the total is 10.5.
            TempString = TempString * LiveLoadFac * ImposedLoad(n)

            If n = 1 Then
                ' A flag of 1 means the governing pattern used the maximum dead-load factor; any
                ' other value uses the minimum factor.
                If MaxDeadLdFacNegMomRHS(n) = 1 Then
                    TempString = TempString + DeadLoadFacMax * SlabDeadLoad2(n)
                Else
                    TempString = TempString + DeadLoadFacMin * SlabDeadLoad2(n)
                End If
            Else
                If MaxDeadLdFacNegMomLHS(n) = 1 Then
                    TempString = TempString + DeadLoadFacMax * SlabDeadLoad2(n)
                Else
                    TempString = TempString + DeadLoadFacMin * SlabDeadLoad2(n)
                End If

                ' Interior spans also check the right-hand support pattern and keep the larger
                ' udl. The last span has no interior right support, so it keeps its left-hand
                ' value.
                If n < NoofSpans Then
                    'This is only if the above three load patterns do not control biggest udl at a support 
                    msg = LoadSpanNegMomRHS(n) * LiveLoadFac * ImposedLoad(n)
                    If MaxDeadLdFacNegMomRHS(n) = 1 Then
                        msg = msg + DeadLoadFacMax * SlabDeadLoad2(n)
                    Else
                        msg = msg + DeadLoadFacMin * SlabDeadLoad2(n)
                    End If

                    ' CDbl forces a numeric comparison. Comparing the two Strings directly would
                    ' be textual, where "9" sorts above "10".
                    If CDbl(TempString) < CDbl(msg) Then TempString = msg
                End If
            End If

            ' Rounds half up to two decimals: 12.345 becomes Int(1235.0)/100 = 12.35. Int floors,
            ' so -3.456 gives Int(-345.1) = -346, printed as -3.46.
            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        ' Band-beam udls are listed per support (NoofSpans + 1 columns) at 40 + 5(n-1).
        ' SlabDeadLoad1 is used for the left end of a span and SlabDeadLoad3 for its right end.
        If BandBeam = 1 Then
            Printer.Print()
            CheckPageNewComposite()

            Printer.Write("Max factored udl on band beams (kPa)")
            Printer.Print()
            For n = 1 To NoofSpans + 1

                ' Support 1 has only span 1 to its right, so it takes span 1's left-hand pattern.
                If n = 1 Then
                    If MaxDeadLdFacNegMomLHS(n) = 1 Then
                        TempString = LoadSpanNegMomLHS(n) * LiveLoadFac * ImposedLoad(n) + DeadLoadFacMax * SlabDeadLoad1(n)
                    Else
                        TempString = LoadSpanNegMomLHS(n) * LiveLoadFac * ImposedLoad(n) + DeadLoadFacMin * SlabDeadLoad1(n)
                    End If
                    'This has been done in order to locate udl on a lhs support
                Else
                    ' An interior support compares the right-hand pattern of the span on its left
                    ' with the left-hand pattern of the span on its right, and prints the larger.
                    If n <= NoofSpans Then
                        'This is only if the above three load patterns do not control biggest udl at a support 
                        If MaxDeadLdFacNegMomRHS(n - 1) = 1 Then
                            TempString = LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1) + DeadLoadFacMax * SlabDeadLoad3(n - 1)
                        Else
                            TempString = LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1) + DeadLoadFacMin * SlabDeadLoad3(n - 1)
                        End If

                        'Now for the lhs 
                        msg = LoadSpanNegMomLHS(n) * LiveLoadFac * ImposedLoad(n)
                        If MaxDeadLdFacNegMomLHS(n) = 1 Then
                            msg = msg + DeadLoadFacMax * SlabDeadLoad1(n)
                        Else
                            msg = msg + DeadLoadFacMin * SlabDeadLoad1(n)
                        End If

                        If CDbl(TempString) < CDbl(msg) Then TempString = msg
                    Else
                        ' The final support, n = NoofSpans + 1, has only the last span to its
                        ' left, so it uses that span's right-hand pattern alone.
                        If MaxDeadLdFacNegMomRHS(n - 1) = 1 Then
                            TempString = LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1) + DeadLoadFacMax * SlabDeadLoad3(n - 1)
                        Else
                            TempString = LoadSpanNegMomRHS(n - 1) * LiveLoadFac * ImposedLoad(n - 1) + DeadLoadFacMin * SlabDeadLoad3(n - 1)
                        End If
                    End If
                End If

                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n
        End If

        Printer.Print()
        Printer.CurrentX = 15
        ' Point loads are printed only under the AS standard and only when there is at least one.
        ' Otherwise the table goes straight from the udl rows to the moment rows.
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            'Printing of the maximum point loads for moment design
            For j = 1 To NoofPointloads
                ' PA holds the position passed to PTLocation: the fixed x-coordinate, or the start
                ' point when the load is moving.
                PA(j) = xcoordinate(j)
                If MovingLoad(j) Then PA(j) = StartPoint(j)
                If Wheel(j) Then
                    ' ThisWheelSpacing and ThisWheelLength are single values overwritten by each
                    ' wheel load. After the loop they hold the values of the highest-numbered
                    ' wheel load.
                    ThisWheelSpacing = WheelWidth(j)
                    ThisWheelLength = WheelLength(j)
                End If
            Next j
            ' PTLocation runs twice, first with TryBendingShear 2 and then with 1. The rows below
            ' print the point-load arrays as they stand after the second call. TryBendingShear is
            ' still 1 when the positive-moment block calls PTLocation again.
            TryBendingShear = 2
            PTLocation()
            TryBendingShear = 1
            PTLocation()

            CheckPageNewComposite()
            ' maxndx is the largest number of point loads on any one span, with a minimum of 1.
            ' One pair of rows is printed per index c, and a span with fewer loads prints "-" in
            ' the extra rows. Example: spans holding 2, 0 and 3 loads give three row pairs.
            maxndx = 1
            For n = 1 To NoofSpans
                If NoofPtloadonSpan(n) > maxndx Then maxndx = NoofPtloadonSpan(n)
            Next n

            For c = 1 To maxndx
                ' The label is written again for each c, so every row of the pair carries its own
                ' label.
                Printer.Write("Max factored point loads - mom design (kN/m)")
                For n = 1 To NoofSpans
                    If PtLdNo(n, c) > 0 Then
                        ' Dead point loads take the maximum dead factor. Live loads, or the load
                        ' whose number is held in LinkedLoad(2), take the live factor.
                        If LoadClass(PtLdNo(n, c)) = "Dead" Then
                            msg = VB.Int(PTLOnSpan(n, c) * DeadLoadFacMax * 100 + 0.5) / 100
                        ElseIf LoadClass(PtLdNo(n, c)) = "Live" Or PtLdNo(n, c) = LinkedLoad(2) Then
                            msg = VB.Int(PTLOnSpan(n, c) * LiveLoadFac * 100 + 0.5) / 100
                        End If
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()

                Printer.Write("Max factored point loads - shear design (kN/m)")
                For n = 1 To NoofSpans
                    If PtLdNo(n, c) > 0 Then
                        If LoadClass(PtLdNo(n, c)) = "Dead" Then
                            ' The shear value scales the load by MomWidth/ShearWidth. The
                            ' ShearWidth > 0 test avoids dividing by zero, and a zero load prints
                            ' "-". Example: load 10, MomWidth 1.2, ShearWidth 0.8 and live factor
                            ' 1.5 give 10 × 1.5 × 1.5 = 22.5.
                            If PTLOnSpan(n, c) <> 0 And ShearWidth(n, c) > 0 Then
                                msg = VB.Int(PTLOnSpan(n, c) * MomWidth(n, c) / ShearWidth(n, c) * DeadLoadFacMax * 100 + 0.5) / 100
                            Else
                                msg = "-"
                            End If
                        ElseIf LoadClass(PtLdNo(n, c)) = "Live" Or PtLdNo(n, c) = LinkedLoad(2) Then
                            If PTLOnSpan(n, c) <> 0 And ShearWidth(n, c) > 0 Then
                                msg = VB.Int(PTLOnSpan(n, c) * MomWidth(n, c) / ShearWidth(n, c) * LiveLoadFac * 100 + 0.5) / 100
                            Else
                                msg = "-"
                            End If
                        End If
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()
            Next c
        End If

        Printer.Print()
        CheckPageNewComposite()
        ' Support moments use NoofSpans + 1 columns. Support n takes the left-end moment of span
        ' n, and the last support takes the right-end moment of the last span with its sign
        ' flipped.
        Printer.Write("Max neg moment at support centreline (mom) (kNm/m)")
        For n = 1 To NoofSpans + 1

            If n <= NoofSpans Then TempString = MaxSlabNegMomLHS(n)
            If n = NoofSpans + 1 Then TempString = -MaxSlabNegMomRHS(n - 1)

            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        ' Left-end shears sit in the column of each span's left support, at 40 + 5(n-1).
        msg = "Max shear force LHS support centre (shear) (kN/m)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = VB.Int(MaxSlabShearLHS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        msg = "Max shear force RHS support centre (shear) (kN/m)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = VB.Int(MaxSlabShearRHS(n) * 100 + 0.5) / 100
            ' Right-end shears use 45 + 5(n-1), the column of the support on the span's right.
            Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        ' Critical-section distances are printed only for interior supports 2 to NoofSpans, taken
        ' from Asup, so a single-span slab skips this row entirely.
        If NoofSpans > 1 Then
            Printer.Write("Dist from support centre to slab critical section (neg mom) (mm)")
            For n = 2 To NoofSpans
                If n <= NoofSpans Then TempString = Asup(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
        End If

        ' LHS design moments line up under each span's left support, and the RHS row below lines
        ' up under its right support.
        Printer.Write("Max slab des neg moment at LHS critcl sectn (kNm/m)")
        For n = 1 To NoofSpans
            TempString = MaxSlabDesNegMomLHS(n)
            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Max slab des neg moment at RHS critcl sectn (kNm/m)")
        For n = 1 To NoofSpans
            TempString = MaxSlabDesNegMomRHS(n)
            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()

        If BandBeam = 1 Then
            If NoofSpans > 1 Then
                ' For band beams the critical-section distance is printed as 0 at every interior
                ' support.
                Printer.Write("Dist from support centre to beam critcl sectn (neg mom) (mm)")
                For n = 2 To NoofSpans
                    If n <= NoofSpans Then TempString = 0
                    msg = VB.Int(TempString * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()
            End If

            ' The band-beam design moments print the centreline moments MaxSlabNegMomLHS/RHS, not
            ' the critical-section values printed for the slab.
            Printer.Write("Max beam des neg moment at LHS critcl sectn (kNm/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabNegMomLHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max beam des neg moment at RHS critcl sectn (kNm/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabNegMomRHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
        End If

        ' The shear critical distance takes the smaller of span n's left value and span n+1's
        ' right value. It is rounded to one decimal, so 123.45 becomes Int(1235.0)/10 = 123.5, and
        ' it is centred in the span column at 42.5 + 5(n-1).
        Printer.Write("Dist from support face to slab critcl sectn (shear) (mm)")
        For n = 1 To NoofSpans
            TempString = dShearLHS(n)
            ' Because one side is a Double, the comparison converts TempString to a number rather
            ' than comparing text. The last span has no next span, so it keeps its own left value.
            If n < NoofSpans Then If TempString > dShearRHS(n + 1) Then TempString = dShearRHS(n + 1)
            msg = VB.Int(TempString * 10 + 0.5) / 10
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Max slab des shear at LHS critcl sectn (shear)(kN/m)")
        For n = 1 To NoofSpans
            TempString = MaxSlabDesShearLHS(n)
            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Max slab des shear at RHS critcl sectn (shear) (kN/m)")
        For n = 1 To NoofSpans
            TempString = MaxSlabDesShearRHS(n)
            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        If BandBeam = 1 Then
            Printer.Print()
            CheckPageNewComposite()

            ' Printed as 0 for every span. TempString is set to 0, and msg shows it without
            ' rounding.
            Printer.Write("Dist from beam centre to beam critcl sectn (shear) (mm)")
            For n = 1 To NoofSpans
                TempString = 0
                msg = TempString
                Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            ' The beam design shears reuse the support-centre shears MaxSlabShearLHS/RHS.
            Printer.Write("Max beam des shear at LHS critcl sectn-shear design (kN/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabShearLHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max beam des shear at RHS critcl sectn-shear design (kN/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabShearRHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n
        End If

        ' Three blank lines separate the negative-moment table from the positive-moment table.
        Printer.Print()
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontUnderline = True
        msg = "Maximum positive moment in span"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        CheckPageNewComposite()

        ' The positive-moment udl is SlabDeadLoad2 with the dead factor picked by the
        ' DeadLdFacMaxPosMom flag, plus the factored imposed load scaled by MaxLoadSpanPosMom(n).
        Printer.Write("Max factored udl on span (kPa)")
        For n = 1 To NoofSpans
            If DeadLdFacMaxPosMom(n) = 1 Then
                TempString = SlabDeadLoad2(n) * DeadLoadFacMax + LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)
            Else
                TempString = SlabDeadLoad2(n) * DeadLoadFacMin + LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)
            End If
            msg = VB.Int(TempString * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        If BandBeam = 1 Then
            Printer.Print()
            CheckPageNewComposite()

            Printer.Write("Max factored udl on band beam (kPa)")
            For n = 1 To NoofSpans + 1

                ' Uses the same support layout as the negative-moment band-beam row: end supports
                ' take their one adjacent span, and interior supports take the larger of the two
                ' span ends that meet there.
                If n = 1 Then
                    If DeadLdFacMaxPosMom(n) = 1 Then
                        TempString = SlabDeadLoad1(n) * DeadLoadFacMax + LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)
                    Else
                        TempString = SlabDeadLoad1(n) * DeadLoadFacMin + LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)
                    End If
                    'This has been done in order to locate udl on a lhs support
                ElseIf n = NoofSpans + 1 Then
                    If DeadLdFacMaxPosMom(n - 1) = 1 Then
                        TempString = SlabDeadLoad3(n - 1) * DeadLoadFacMax + LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)
                    Else
                        TempString = SlabDeadLoad3(n - 1) * DeadLoadFacMin + LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)
                    End If
                Else
                    If DeadLdFacMaxPosMom(n - 1) = 1 Then
                        TempString = SlabDeadLoad3(n - 1) * DeadLoadFacMax + LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)
                    Else
                        TempString = SlabDeadLoad3(n - 1) * DeadLoadFacMin + LiveLoadFac * ImposedLoad(n - 1) * MaxLoadSpanPosMom(n - 1)
                    End If
                    If DeadLdFacMaxPosMom(n) = 1 Then
                        secondtempstring = SlabDeadLoad1(n) * DeadLoadFacMax + LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)
                    Else
                        secondtempstring = SlabDeadLoad1(n) * DeadLoadFacMin + LiveLoadFac * ImposedLoad(n) * MaxLoadSpanPosMom(n)
                    End If
                    ' secondtempstring holds the right-hand span's value so that the two can be
                    ' compared numerically through CDbl.
                    If CDbl(TempString) < CDbl(secondtempstring) Then TempString = secondtempstring
                End If

                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

        End If

        ' Uses the same condition as the earlier point-load block. PA and the wheel values are
        ' rebuilt, and PTLocation runs once more with TryBendingShear still set to 1.
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            'Printing of the maximum point loads
            For j = 1 To NoofPointloads
                PA(j) = xcoordinate(j)
                If MovingLoad(j) Then PA(j) = StartPoint(j)
                If Wheel(j) Then
                    ThisWheelSpacing = WheelWidth(j)
                    ThisWheelLength = WheelLength(j)
                End If
            Next j
            PTLocation()

            Printer.Print()
            CheckPageNewComposite()
            ' The label is written once. The first row of values follows it on the same line, and
            ' later rows start on new lines, placed only by CurrentX.
            Printer.Write("Max factored point loads (kN/m)")

            maxndx = 1
            For n = 1 To NoofSpans
                If NoofPtloadonSpan(n) > maxndx Then maxndx = NoofPtloadonSpan(n)
            Next n

            For c = 1 To maxndx
                For n = 1 To NoofSpans
                    If PtLdNo(n, c) > 0 Then
                        If LoadClass(PtLdNo(n, c)) = "Dead" Then
                            ' Dead point loads use the dead factor picked for the span's
                            ' positive-moment case. Live loads are scaled by MaxLoadSpanPosMom(n)
                            ' as well as by the live factor.
                            If DeadLdFacMaxPosMom(n) = 1 Then
                                msg = VB.Int(PTLOnSpan(n, c) * DeadLoadFacMax * 100 + 0.5) / 100
                            Else
                                msg = VB.Int(PTLOnSpan(n, c) * DeadLoadFacMin * 100 + 0.5) / 100
                            End If
                        ElseIf LoadClass(PtLdNo(n, c)) = "Live" Or PtLdNo(n, c) = LinkedLoad(2) Then
                            msg = VB.Int(PTLOnSpan(n, c) * LiveLoadFac * MaxLoadSpanPosMom(n) * 100 + 0.5) / 100
                        End If
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
                CheckPageNewComposite()
            Next c
        Else
            ' Without point-load rows, this branch only ends the udl row so that the next label
            ' starts on a new line.
            Printer.Print()
            CheckPageNewComposite()
        End If

        Printer.Write("Max pos moment in span (kNm/m)")
        For n = 1 To NoofSpans
            msg = VB.Int(MaxSlabPosMom(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Min pos moment in span (kNm/m)")
        For n = 1 To NoofSpans
            msg = VB.Int(MinSlabPosMom(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        ' The support moment and shear rows for the positive-moment case are printed under each
        ' span's left support column, at 40 + 5(n-1).
        msg = "Neg mom LHS support (kNm/m)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = (VB.Int(NegMomLHSPosMom(n) * 100 + 0.5) / 100)
            Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewComposite()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = VB.Int(ShearSlabLHSPosMom(n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        ' The redistributed block repeats the moment and shear rows from the *Redist arrays, but
        ' leaves out the udl, point-load and critical-distance rows.
        If MomRedist = 1 Then

            Printer.FontBold = True
            msg = "Maximum moments and shears due to factored dead load and patterned live load"
            msg = msg & " - after redistribution"
            Printer.Write(msg)
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()

            Printer.FontUnderline = True
            msg = "Maximum negative moment at support"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max neg moment at support centreline (kNm/m)")
            For n = 1 To NoofSpans + 1

                If n <= NoofSpans Then TempString = MaxSlabNegMomRedistLHS(n)
                ' As in the first table, the last support shows the right-end moment of the last
                ' span with its sign flipped.
                If n = NoofSpans + 1 Then TempString = -MaxSlabNegMomRedistRHS(n - 1)

                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()
            msg = "Max shear force LHS support centre (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = VB.Int(MaxSlabShearRedistLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            msg = "Max shear force RHS support centre (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = VB.Int(MaxSlabShearRedistRHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max slab des neg moment at LHS critcl sectn (kNm/m)")
            For n = 1 To NoofSpans
                If n <= NoofSpans Then TempString = MaxSlabDesNegMomRedistLHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max slab des neg moment at RHS critcl sectn (kNm/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabDesNegMomRedistRHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            If BandBeam = 1 Then
                ' The band-beam rows again use the centreline redistributed moments, and below
                ' them the centreline redistributed shears, not the critical-section values.
                Printer.Write("Max beam des neg moment at LHS critcl sectn (kNm/m)")
                For n = 1 To NoofSpans
                    If n <= NoofSpans Then TempString = MaxSlabNegMomRedistLHS(n)
                    msg = VB.Int(TempString * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n

                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Max beam des neg moment at RHS critcl sectn (kNm/m)")
                For n = 1 To NoofSpans
                    TempString = MaxSlabNegMomRedistRHS(n)
                    msg = VB.Int(TempString * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n

                Printer.Print()
                CheckPageNewComposite()
            End If

            Printer.Write("Max slab design shear at LHS critical section (kN/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabDesShearRedistLHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max slab design shear at RHS critical section (kN/m)")
            For n = 1 To NoofSpans
                TempString = MaxSlabDesShearRedistRHS(n)
                msg = VB.Int(TempString * 100 + 0.5) / 100
                Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            If BandBeam = 1 Then
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Max beam design shear at LHS critical section (kN/m)")
                For n = 1 To NoofSpans
                    TempString = MaxSlabShearRedistLHS(n)
                    msg = VB.Int(TempString * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n

                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Max beam design shear at RHS critical section (kN/m)")
                For n = 1 To NoofSpans
                    TempString = MaxSlabShearRedistRHS(n)
                    msg = VB.Int(TempString * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                    Printer.Write(msg)
                Next n
            End If

            ' Three blank lines separate the redistributed negative-moment rows from the
            ' positive-moment rows.
            Printer.Print()
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.FontUnderline = True
            msg = "Maximum positive moment in span"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max pos moment in span (kNm/m)")
            For n = 1 To NoofSpans
                msg = VB.Int(MaxSlabPosMomRedist(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Min pos moment in span (kNm/m)")
            For n = 1 To NoofSpans
                msg = VB.Int(MinSlabPosMomRedist(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            msg = "Neg mom LHS support (kNm/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                ' The outer parentheses do not change the value; it is rounded to two decimals
                ' like the other rows.
                msg = (VB.Int(NegMomLHSPosMomRedist(n) * 100 + 0.5) / 100)
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewComposite()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = VB.Int(ShearSlabLHSPosMomRedist(n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + ((n - 1) * 5) - (Printer.TextWidth(msg)) / 2
                Printer.Write(msg)
            Next n

            ' Two blank lines close the redistributed table, and CheckPageNewComposite runs once
            ' more before the routine returns.
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
        End If

    End Sub

End Module
