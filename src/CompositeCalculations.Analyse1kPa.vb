Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module CompositeCalculations
    'Code to analyse the structure supporting 1kPa over the entire slab
    'This is used to determine the slope and deflection coefficients
    'And also the support reactions due to 1 kPa applied load.
    '----------------------------------------------------------------
    'Main variables used in this procedure:
    '   C1MomDef - Deflection coefficient in form C1PL^2/EI
    '                  due to apply 1kPa over each span for a uniformly distributed load each row, or 1kPa over each span individually for a negative moment loading in each row
    '   C2MomDef - Deflection coefficient in form C2PL^2/EI
    '                  due to apply 1kPa over each span for a uniformly distributed load each row, or 1kPa over each span individually for a negative moment loading in each row
    '   C3MomDef - Deflection coefficient in form C3PL^2/EI
    '                  due to apply 1kPa over each span for a uniformly distributed load each row, or 1kPa over each span individually for a negative moment loading in each row
    '   C4MomDef - Deflection coefficient in form C4PL^2/EI
    '                  due to apply 1kPa over each span for a uniformly distributed load each row, or 1kPa over each span individually for a negative moment loading in each row
    '   C5MomDef - Deflection coefficient in form C5PL^2/EI
    '                  due to apply 1kPa over each span for a uniformly distributed load each row, or 1kPa over each span individually for a negative moment loading in each row
    '   C6MomDef - Deflection coefficient in form C6PL^2/EI
    '                  due to apply 1kPa over each span for a uniformly distributed load each row, or 1kPa over each span individually for a negative moment loading in each row
    '   C1SlabDefImpLd - Deflection coefficient in form C1PL^2/EI
    '                  due to apply udl of 1 kPa over each span
    '   C2SlabDefImpLd - Deflection coefficient in form C2PL^2/EI
    '                  due to apply udl of 1 kPa over each span
    '   C3SlabDefImpLd - Deflection coefficient in form C3PL^2/EI
    '                  due to apply udl of 1 kPa over each span
    '   C4SlabDefImpLd - Deflection coefficient in form C4PL^2/EI
    '                  due to apply udl of 1 kPa over each span
    '   C5SlabDefImpLd - Deflection coefficient in form C5PL^2/EI
    '                  due to apply udl of 1 kPa over each span
    '   C6SlabDefImpLd - Deflection coefficient in form C6PL^2/EI
    '                  due to apply udl of 1 kPa over each span
    '----------------------------------------------------------------

    'Deflection constants


    'Variables for deflection due to negative moments

    'Variables for shear force in composite slab
    ''' <summary>
    ''' Runs two passes. First each span is solved three times through FindSlabSlopes: a 1 kPa udl,
    ''' a unit moment at the left end and a unit moment at the right end, storing end slopes and
    ''' deflection coefficients for each case. Then, for each span k in turn, live load is placed on
    ''' that span alone, and support moments and end shears are solved from slope compatibility at
    ''' the internal supports. Results go to module-level arrays.
    ''' </summary>
    Private Sub Analyse1kPa()
        'Purpose:  Analyse formwork for slope and deflection coefficients and end reactions
        '----------------------------------------------------------------
        Dim k As Short
        ' These arrays stop at index 11 and are indexed by support number up to NoofSpans, so
        ' NoofSpans must not exceed 11 here.
        Dim Ja(11), Jb(11), Jc(11), Load(11) As Double

        ' Any runtime error in either pass jumps to ErrHandler, leaving the arrays only as far as
        ' they were filled.
        On Error GoTo ErrHandler
        'Calculate slabs statics for the applied loads

        For n = 1 To NoofSpans
            ' SpanLength and the change distances are in mm; FindSlabSlopes is given metres, e.g.
            ' 4200 mm becomes 4.2.
            FormworkCalculations.LC = SpanLength(n) / 1000
            FormworkCalculations.P1C = ChangeDist1(n) / 1000
            FormworkCalculations.P2C = ChangeDist2(n) / 1000
            ' Stiffness EI for each of the three section properties of the span.
            FormworkCalculations.I1C(n) = ISlab1(n) * ESlab(n)
            FormworkCalculations.I2C(n) = ISlab2(n) * ESlab(n)
            FormworkCalculations.I3C(n) = ISlab3(n) * ESlab(n)
            ' Must follow the ESlab lines: under BS every span uses the single modulus BSEsteel in
            ' place of ESlab(n).
            If DesignStandard = "BS" Then
                FormworkCalculations.I1C(n) = ISlab1(n) * BSEsteel
                FormworkCalculations.I2C(n) = ISlab2(n) * BSEsteel
                FormworkCalculations.I3C(n) = ISlab3(n) * BSEsteel
            End If
            ' And binds tighter than Or, so this holds for the first span with a zero-width left
            ' support or the last span with a zero-width right support. A zero SupportWidth marks
            ' a pinned end.
            If n = 1 And SupportWidth(1) = 0 Or n = NoofSpans And SupportWidth(n + 1) = 0 Then
                'if end span has a pin support (i.e. masonry wall not concrete) then calculate deflections for
                'kN per linear metre of support. (Output in metres)
                FormworkCalculations.WC = 1
                ' B is set only here; the two unit-moment cases below keep B = 0.
                FormworkCalculations.B = 0
                FormworkCalculations.M1C = 0
                FormworkCalculations.M2C = 0
                If n = 1 Then
                    ' The first span with a pinned left end takes R1C = 0 in all three cases. A
                    ' pinned last span takes the full WC*LC less the moment terms, e.g. LC = 4 m
                    ' gives 4 for the udl and -0.25 for a unit moment.
                    FormworkCalculations.R1C = 0
                Else
                    FormworkCalculations.R1C = FormworkCalculations.WC * FormworkCalculations.LC - FormworkCalculations.M1C / FormworkCalculations.LC - FormworkCalculations.M2C / FormworkCalculations.LC
                End If
                'if end span has a pin support (i.e. masonry wall not concrete) then calculate deflections for
                'kN per linear metre of support. (Output in metres)
                FindSlabSlopes()
                FormworkCalculations.SlopeLHSLoad(n) = FormworkCalculations.SlopeLHS
                FormworkCalculations.SlopeRHSLoad(n) = FormworkCalculations.SlopeRHS
                C1SlabDefImpLd(n) = FormworkCalculations.CC1
                C2SlabDefImpLd(n) = FormworkCalculations.CC2
                C3SlabDefImpLd(n) = FormworkCalculations.CC3
                C4SlabDefImpLd(n) = FormworkCalculations.CC4
                C5SlabDefImpLd(n) = FormworkCalculations.CC5
                C6SlabDefImpLd(n) = FormworkCalculations.CC6
                ' WC must go back to 0 so the unit-moment cases carry no udl.
                FormworkCalculations.WC = 0
                FormworkCalculations.M1C = 1
                FormworkCalculations.M2C = 0
                If n = 1 Then
                    FormworkCalculations.R1C = 0
                Else
                    FormworkCalculations.R1C = FormworkCalculations.WC * FormworkCalculations.LC - FormworkCalculations.M1C / FormworkCalculations.LC - FormworkCalculations.M2C / FormworkCalculations.LC
                End If
                'if end span has a pin support (i.e. masonry wall not concrete) then calculate deflections for
                'kN per linear metre of support. (Output in metres)
                FindSlabSlopes()
                FormworkCalculations.SlopeLHSMomLHS(n) = FormworkCalculations.SlopeLHS
                FormworkCalculations.SlopeRHSMomLHS(n) = FormworkCalculations.SlopeRHS
                ' Column 1 of the MomDef arrays holds the unit left-end moment case, column 2 the
                ' unit right-end moment case.
                C1MomDef(n, 1) = FormworkCalculations.CC1
                C2MomDef(n, 1) = FormworkCalculations.CC2
                C3MomDef(n, 1) = FormworkCalculations.CC3
                C4MomDef(n, 1) = FormworkCalculations.CC4
                C5MomDef(n, 1) = FormworkCalculations.CC5
                C6MomDef(n, 1) = FormworkCalculations.CC6
                FormworkCalculations.WC = 0
                FormworkCalculations.M1C = 0
                FormworkCalculations.M2C = 1
                If n = 1 Then
                    FormworkCalculations.R1C = 0
                Else
                    FormworkCalculations.R1C = FormworkCalculations.WC * FormworkCalculations.LC - FormworkCalculations.M1C / FormworkCalculations.LC - FormworkCalculations.M2C / FormworkCalculations.LC
                End If
                'if end span has a pin support (i.e. masonry wall not concrete) then calculate deflections for
                'kN per linear metre of support. (Output in metres)
                FindSlabSlopes()
                FormworkCalculations.SlopeLHSMomRHS(n) = FormworkCalculations.SlopeLHS
                FormworkCalculations.SlopeRHSMomRHS(n) = FormworkCalculations.SlopeRHS
                C1MomDef(n, 2) = FormworkCalculations.CC1
                C2MomDef(n, 2) = FormworkCalculations.CC2
                C3MomDef(n, 2) = FormworkCalculations.CC3
                C4MomDef(n, 2) = FormworkCalculations.CC4
                C5MomDef(n, 2) = FormworkCalculations.CC5
                C6MomDef(n, 2) = FormworkCalculations.CC6
            Else
                'if internal span or end span has a fixed support (i.e. existing concrete slab) then calculate deflections for
                'kN only, not kN per concrete slab width (which should only be applied to slabs with  a masonry support)
                FormworkCalculations.WC = 1
                FormworkCalculations.B = 0
                FormworkCalculations.M1C = 0
                FormworkCalculations.M2C = 0

                ' R1C is half the udl less the moment terms, e.g. LC = 4 m, WC = 1 gives 2; a unit
                ' end moment gives -0.25.
                FormworkCalculations.R1C = FormworkCalculations.WC * FormworkCalculations.LC / 2 - FormworkCalculations.M1C / FormworkCalculations.LC - FormworkCalculations.M2C / FormworkCalculations.LC
                'if internal span (i.e. concrete support) then calculate deflections for
                FindSlabSlopes()
                FormworkCalculations.SlopeLHSLoad(n) = FormworkCalculations.SlopeLHS
                FormworkCalculations.SlopeRHSLoad(n) = FormworkCalculations.SlopeRHS
                C1SlabDefImpLd(n) = FormworkCalculations.CC1
                C2SlabDefImpLd(n) = FormworkCalculations.CC2
                C3SlabDefImpLd(n) = FormworkCalculations.CC3
                C4SlabDefImpLd(n) = FormworkCalculations.CC4
                C5SlabDefImpLd(n) = FormworkCalculations.CC5
                C6SlabDefImpLd(n) = FormworkCalculations.CC6
                FormworkCalculations.WC = 0
                FormworkCalculations.M1C = 1
                FormworkCalculations.M2C = 0

                FormworkCalculations.R1C = FormworkCalculations.WC * FormworkCalculations.LC / 2 - FormworkCalculations.M1C / FormworkCalculations.LC - FormworkCalculations.M2C / FormworkCalculations.LC
                'if internal span (i.e. concrete support) then calculate deflections for
                FindSlabSlopes()
                FormworkCalculations.SlopeLHSMomLHS(n) = FormworkCalculations.SlopeLHS
                FormworkCalculations.SlopeRHSMomLHS(n) = FormworkCalculations.SlopeRHS
                C1MomDef(n, 1) = FormworkCalculations.CC1
                C2MomDef(n, 1) = FormworkCalculations.CC2
                C3MomDef(n, 1) = FormworkCalculations.CC3
                C4MomDef(n, 1) = FormworkCalculations.CC4
                C5MomDef(n, 1) = FormworkCalculations.CC5
                C6MomDef(n, 1) = FormworkCalculations.CC6
                FormworkCalculations.WC = 0
                FormworkCalculations.M1C = 0
                FormworkCalculations.M2C = 1

                FormworkCalculations.R1C = FormworkCalculations.WC * FormworkCalculations.LC / 2 - FormworkCalculations.M1C / FormworkCalculations.LC - FormworkCalculations.M2C / FormworkCalculations.LC
                'if internal span (i.e. concrete support) then calculate deflections for
                FindSlabSlopes()
                FormworkCalculations.SlopeLHSMomRHS(n) = FormworkCalculations.SlopeLHS
                FormworkCalculations.SlopeRHSMomRHS(n) = FormworkCalculations.SlopeRHS
                C1MomDef(n, 2) = FormworkCalculations.CC1
                C2MomDef(n, 2) = FormworkCalculations.CC2
                C3MomDef(n, 2) = FormworkCalculations.CC3
                C4MomDef(n, 2) = FormworkCalculations.CC4
                C5MomDef(n, 2) = FormworkCalculations.CC5
                C6MomDef(n, 2) = FormworkCalculations.CC6
            End If

        Next n
        'Find the worst case negative moment at each support, use the Fixed end moment method to determine this
        '--------------------------------------------------------------------------------------------------------------------------
        For k = 1 To NoofSpans
            ' The outer ends carry zero moment in every load case.
            FormworkCalculations.FEMLHS(1) = 0
            FormworkCalculations.FEMRHS(NoofSpans) = 0

            ' With one span no system is solved, so both end moments stay 0 and each end shear is
            ' half the span load.
            If NoofSpans = 1 Then
                'If there is only one span then the default is to place the live load in that span
                FormworkCalculations.SpanLoad(k) = 1
            End If

            If NoofSpans > 1 Then
                'loop to define load placement
                For n = 1 To NoofSpans
                    If n = k Then
                        FormworkCalculations.SpanLoad(n) = 1
                    Else
                        FormworkCalculations.SpanLoad(n) = 0
                    End If
                Next n
                'end of loop to define load placement

                If SupportWidth(1) > 0 And SupportWidth(NoofSpans + 1) > 0 Then
                    For n = 1 To NoofSpans - 1
                        If n = 1 Then
                            ' Support 2 has no internal support to its left and the last internal
                            ' support none to its right, so those terms are zeroed.
                            Ja(n + 1) = 0
                        Else
                            Ja(n + 1) = -FormworkCalculations.SlopeRHSMomLHS(n)
                        End If
                        Jb(n + 1) = FormworkCalculations.SlopeRHSMomRHS(n) + FormworkCalculations.SlopeLHSMomLHS(n + 1)
                        Jc(n + 1) = -FormworkCalculations.SlopeLHSMomRHS(n + 1)

                        If n = NoofSpans - 1 Then
                            Jc(n + 1) = 0
                        End If

                        ' Only the loaded span contributes, as SpanLoad is 1 for span k and 0
                        ' elsewhere.
                        Load(n + 1) = FormworkCalculations.SlopeLHSLoad(n + 1) * FormworkCalculations.SpanLoad(n + 1) - FormworkCalculations.SlopeRHSLoad(n) * FormworkCalculations.SpanLoad(n)
                    Next

                    ' Forward elimination of the tridiagonal system. Each row is scaled by the
                    ' previous diagonal instead of divided by it, so Jb values only need to be
                    ' nonzero at back substitution.
                    For n = 2 To NoofSpans - 1
                        Jb(n + 1) = Jb(n + 1) * Jb(n) - Jc(n) * Ja(n + 1)
                        Jc(n + 1) = Jc(n + 1) * Jb(n)
                        Load(n + 1) = Load(n + 1) * Jb(n) - Load(n) * Ja(n + 1)
                        Ja(n + 1) = 0
                    Next

                    FormworkCalculations.FEMRHS(NoofSpans) = 0
                    FormworkCalculations.FEMLHS(NoofSpans) = -Load(NoofSpans) / Jb(NoofSpans)

                    For n = NoofSpans - 1 To 1 Step -1
                        ' Moments either side of a support are equal and opposite: the right-end
                        ' moment of span n is minus the left-end moment of span n+1.
                        FormworkCalculations.FEMRHS(n) = -FormworkCalculations.FEMLHS(n + 1)
                        If n > 1 Then
                            FormworkCalculations.FEMLHS(n) = -(Load(n) - Jc(n) * FormworkCalculations.FEMRHS(n)) / Jb(n)
                        Else
                            FormworkCalculations.FEMLHS(n) = 0
                        End If
                    Next

                Else
                    ' At least one end is pinned. The inner support moment of a pinned end span is
                    ' set directly from its load, its equation is not built, and the known moment
                    ' is moved into the neighbouring row.
                    For n = 1 To NoofSpans - 1
                        'If the first span is simply supported, then calculate the loading on the first span and apply that to the next support
                        'The "Load(n) and Jc(n) will only be used to calculate the fem next support over
                        'the "Jc(n)" variable is only used in the calculation of the RHS fem
                        If (n = 1 And SupportWidth(1) = 0) Then
                            ' Example: a loaded 3000 mm first span gives 1 × 3² / 2 = 4.5; an
                            ' unloaded one gives 0.
                            FormworkCalculations.FEMRHS(1) = FormworkCalculations.SpanLoad(1) * (SpanLength(1) / 1000) ^ 2 / 2
                            FormworkCalculations.FEMLHS(2) = -FormworkCalculations.FEMRHS(1)
                            ' Changing n inside the For skips the row for support 2; the body goes
                            ' on with n = 2 and builds the row for support 3.
                            n = n + 1
                        End If
                        'If the last span is simply supported, then calculate the loading on the last span from the applied loading and layout
                        'The "Load(n) and Jc(n) will only be used to calculate the fem in the distribution of the applied loading live load
                        'the "Jb(n)" variable is used in the calculation of the LHS fem

                        If (n = NoofSpans - 1 Or n = NoofSpans) And SupportWidth(NoofSpans + 1) = 0 Then
                            ' E.g. a loaded 2500 mm last span gives -3.125. Its Jc term is folded
                            ' into Load(n), and Exit For leaves the row for support NoofSpans
                            ' unbuilt.
                            FormworkCalculations.FEMLHS(NoofSpans) = -FormworkCalculations.SpanLoad(NoofSpans) * (SpanLength(NoofSpans) / 1000) ^ 2 / 2
                            If n = NoofSpans Then FormworkCalculations.FEMLHS(NoofSpans) = FormworkCalculations.FEMLHS(NoofSpans) - FormworkCalculations.FEMRHS(1)
                            FormworkCalculations.FEMRHS(NoofSpans - 1) = -FormworkCalculations.FEMLHS(NoofSpans)
                            Load(n) = Load(n) - Jc(n) * FormworkCalculations.FEMRHS(n)
                            Jc(n) = 0
                            Exit For
                        End If

                        If n = 1 Then
                            Ja(n + 1) = 0
                        Else
                            Ja(n + 1) = -FormworkCalculations.SlopeRHSMomLHS(n)
                        End If
                        Jb(n + 1) = FormworkCalculations.SlopeRHSMomRHS(n) + FormworkCalculations.SlopeLHSMomLHS(n + 1)
                        Jc(n + 1) = -FormworkCalculations.SlopeLHSMomRHS(n + 1)

                        If n = NoofSpans - 1 Then
                            Jc(n + 1) = 0
                        End If

                        Load(n + 1) = FormworkCalculations.SlopeLHSLoad(n + 1) * FormworkCalculations.SpanLoad(n + 1) - FormworkCalculations.SlopeRHSLoad(n) * FormworkCalculations.SpanLoad(n)

                        If n = 2 And SupportWidth(1) = 0 Then
                            ' The support 2 moment is already known from the pinned first span, so
                            ' its term moves into Load(3).
                            Load(n + 1) = Load(n + 1) - Ja(n + 1) * FormworkCalculations.FEMRHS(1)
                            Ja(n + 1) = 0
                        End If

                    Next

                    ' Same elimination as the continuous case, starting a row later when the first
                    ' span is pinned and stopping before the last row when the last span is
                    ' pinned.
                    n = 2
                    Do Until n > NoofSpans - 1

                        If n = 2 And SupportWidth(1) = 0 Then
                            n = n + 1
                        End If

                        Jb(n + 1) = Jb(n + 1) * Jb(n) - Jc(n) * Ja(n + 1)
                        Jc(n + 1) = Jc(n + 1) * Jb(n)
                        Load(n + 1) = Load(n + 1) * Jb(n) - Load(n) * Ja(n + 1)
                        Ja(n + 1) = 0
                        n = n + 1

                        'If the last span is simply supported, then calculate the loading on the last span from the applied loading and layout
                        'The "Load(n) and Jc(n) will only be used to calculate the fem in the distribution of the applied loading live load
                        'the "Jb(n)" variable is used in the calculation of the LHS fem

                        If n = NoofSpans - 1 And SupportWidth(NoofSpans + 1) = 0 Then
                            n = n + 1
                        End If

                    Loop

                    FormworkCalculations.FEMRHS(NoofSpans) = 0

                    ' The last row solved directly is NoofSpans for a continuous right end, or
                    ' NoofSpans-1 when the right end is pinned.
                    If SupportWidth(NoofSpans + 1) <> 0 Then
                        If SupportWidth(NoofSpans - 1) <> 0 Then
                            'If the RHS support has an end span length then carry out the FEM analysis based on a continuous slab in the
                            'calculations.
                            FormworkCalculations.FEMLHS(NoofSpans) = -Load(NoofSpans) / Jb(NoofSpans)
                        End If

                    ElseIf NoofSpans = 2 Then
                        'RHS support is simply supported then the corresponding FEM in the last support is 0.0
                        FormworkCalculations.FEMLHS(NoofSpans - 1) = 0
                    ElseIf NoofSpans > 2 Then

                        If SupportWidth(NoofSpans - 2) <> 0 Then

                            'If the RHS support has an end span length then carry out the FEM analysis based on a continuous slab in the
                            'calculations.
                            FormworkCalculations.FEMLHS(NoofSpans - 1) = -Load(NoofSpans - 1) / Jb(NoofSpans - 1)
                        End If
                    End If

                    For n = NoofSpans - 1 To 1 Step -1
                        ' FEMRHS(NoofSpans-1) is already set from the pinned last span, so that
                        ' row is passed over; with two spans this reaches n = 0 and ends the loop.
                        If (n = NoofSpans - 1 And SupportWidth(NoofSpans + 1) = 0) Then
                            'If the last span is simply supported then move onto the next span which is not simply supported.
                            n = n - 1
                        End If

                        If n = 0 Then Exit For

                        FormworkCalculations.FEMRHS(n) = -FormworkCalculations.FEMLHS(n + 1)
                        If n > 1 Then
                            If n > 2 Or (n = 2 And SupportWidth(1)) > 0 Then

                                FormworkCalculations.FEMLHS(n) = -(Load(n) - Jc(n) * FormworkCalculations.FEMRHS(n)) / Jb(n)
                            End If
                        Else
                            ' Support 1 is an outer end and keeps zero moment.
                            FormworkCalculations.FEMLHS(n) = 0
                        End If
                    Next
                End If
            End If
            '-----------------------------------------------------------
            ' End of Fixed End Moment Distribution
            '-----------------------------------------------------------
            For n = 1 To NoofSpans
                NegativeMomentLiveLoadLHS(k, n) = FormworkCalculations.FEMLHS(n)
                NegativeMomentLiveLoadRHS(k, n) = FormworkCalculations.FEMRHS(n)
            Next

            For n = 1 To NoofSpans
                ' Left shear is the end-moment difference over the span plus half the span load,
                ' with mm turned to metres. Example: 4000 mm loaded, FEMLHS 0, FEMRHS -2 gives 0.5
                ' + 2 = 2.5 and a right shear of 4 - 2.5 = 1.5. The two always sum to the span
                ' load.
                ShearForceLiveLoadLHS(k, n) = (-NegativeMomentLiveLoadLHS(k, n) - NegativeMomentLiveLoadRHS(k, n)) / SpanLength(n) * 1000 + FormworkCalculations.SpanLoad(n) * SpanLength(n) / 2 / 1000
                ShearForceLiveLoadRHS(k, n) = FormworkCalculations.SpanLoad(n) * SpanLength(n) / 1000 - ShearForceLiveLoadLHS(k, n)
                ' At a pinned support, rounding residues within ±1e-10 are set to exactly 0.
                If SupportWidth(n) = 0 And ShearForceLiveLoadLHS(k, n) < 0.0000000001 And ShearForceLiveLoadLHS(k, n) > -0.0000000001 Then ShearForceLiveLoadLHS(k, n) = 0
                If SupportWidth(n + 1) = 0 And ShearForceLiveLoadRHS(k, n) < 0.0000000001 And ShearForceLiveLoadRHS(k, n) > -0.0000000001 Then ShearForceLiveLoadRHS(k, n) = 0
            Next

        Next
        Exit Sub
ErrHandler:
        ' A cancel leaves quietly, with no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Any other error is shown and the project is then saved.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Module
