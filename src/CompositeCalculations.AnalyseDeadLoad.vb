Partial Module CompositeCalculations

    '
    ' Composite BEAM Calculations
    '

    Private Sub AnalyseDeadLoad()
        Dim l As Short
        ' Indexed from 0 to 11. Rows up to St1(NoofSpans) are written, so more than 11 spans
        ' throws an index error, which goes to FileError.
        Dim St1(11) As Double, ST2(11) As Double, st3(11) As Double, st4(11) As Double
        ' Any runtime error jumps to FileError. Double divisions return Infinity or NaN rather
        ' than raising one, so a zero span length or pivot does not reach the handler.
        On Error GoTo FileError
        For n = 1 To NoofSpans
            ' Lengths are held in mm and converted to metres here, for example 3600 to 3.6.
            LC = SpanLength(n) / 1000
            P1C = ChangeDist1(n) / 1000
            P2C = ChangeDist2(n) / 1000
            I1C(n) = ISlab1(n) * ESlab(n)
            I2C(n) = ISlab2(n) * ESlab(n)
            I3C(n) = ISlab3(n) * ESlab(n)

            If DesignStandard = "BS" Then
                ' Under BS the stiffness uses BSEsteel instead of the per-span ESlab.
                I1C(n) = ISlab1(n) * BSEsteel
                I2C(n) = ISlab2(n) * BSEsteel
                I3C(n) = ISlab3(n) * BSEsteel
            End If

            W1C = SlabDeadLoad1(n)
            W2C = SlabDeadLoad2(n)
            W3C = SlabDeadLoad3(n)

            ' A zero support width at an outer end marks that end as simply supported.
            If (n = 1 And SupportWidth(1) = 0) Or (n = NoofSpans And SupportWidth(n + 1) = 0) Then

                ' Calculate the LHS Slope Deflection Coefficients

                WC = W1C
                B = P2C - P1C
                M1C = 0
                M2C = 0
                If n = 1 Then
                    R1C = 0.0
                Else
                    ' At the last span with a free right end, R1C is the whole zone load less the
                    ' end-moment terms.
                    R1C = W1C * P1C + W2C * (P2C - P1C) + W3C * (LC - P2C) - M1C / LC - M2C / LC
                End If
                ' FindSlabSlopes is run three times per span: under the real load, under a unit
                ' moment at the left end, and under a unit moment at the right end. Only the load
                ' run's CC1–CC6 are kept.
                FindSlabSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS
                C1SlabDefDeadLd(n) = CC1
                C2SlabDefDeadLd(n) = CC2
                C3SlabDefDeadLd(n) = CC3
                C4SlabDefDeadLd(n) = CC4
                C5SlabDefDeadLd(n) = CC5
                C6SlabDefDeadLd(n) = CC6

                ' Loads are zeroed so that only the unit moment acts. These public fields are left
                ' at zero after the loop.
                WC = 0
                W1C = 0
                W2C = 0
                W3C = 0
                M1C = 1
                M2C = 0
                If n = 1 Then
                    R1C = 0.0
                Else
                    R1C = W1C * P1C + W2C * (P2C - P1C) + W3C * (LC - P2C) - M1C / LC - M2C / LC
                End If
                FindSlabSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                W1C = 0
                W2C = 0
                W3C = 0
                M1C = 0
                M2C = 1
                If n = 1 Then
                    R1C = 0.0
                Else
                    R1C = W1C * P1C + W2C * (P2C - P1C) + W3C * (LC - P2C) - M1C / LC - M2C / LC
                End If
                FindSlabSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS

            Else
                ' Calculate the LHS Slope Deflection Coefficients

                WC = W1C
                B = P2C - P1C
                M1C = 0
                M2C = 0
                ' Simple-span left reaction: each zone's load times its centroid's distance from
                ' the right end, divided by LC. With a uniform load of 2, LC = 4, P1C = 1 and P2C
                ' = 3: 1.75 + 2 + 0.25 = 4, which is w·L/2.
                R1C = W1C * P1C * (LC - P1C / 2) / LC + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) / LC + W3C * (LC - P2C) * (LC - P2C) / 2 / LC - M1C / LC - M2C / LC

                FindSlabSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS
                C1SlabDefDeadLd(n) = CC1
                C2SlabDefDeadLd(n) = CC2
                C3SlabDefDeadLd(n) = CC3
                C4SlabDefDeadLd(n) = CC4
                C5SlabDefDeadLd(n) = CC5
                C6SlabDefDeadLd(n) = CC6

                WC = 0
                W1C = 0
                W2C = 0
                W3C = 0
                M1C = 1
                M2C = 0

                R1C = W1C * P1C * (LC - P1C / 2) / LC + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) / LC + W3C * (LC - P2C) * (LC - P2C) / 2 / LC - M1C / LC - M2C / LC

                FindSlabSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                W1C = 0
                W2C = 0
                W3C = 0
                M1C = 0
                M2C = 1

                R1C = W1C * P1C * (LC - P1C / 2) / LC + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) / LC + W3C * (LC - P2C) * (LC - P2C) / 2 / LC - M1C / LC - M2C / LC

                FindSlabSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS
            End If
        Next n

        ' Calculate the FEM at all spans (all analysis required when deck
        ' is simply supported)
        '
        For l = 1 To NoofSpans
            ' The outer end moments start at zero on every pass.
            FEMLHS(1) = 0
            FEMRHS(NoofSpans) = 0

            If NoofSpans = 1 Then
                ' A single span keeps both end moments at zero, so its shears are simple-span
                ' reactions.
                SpanLoad(l) = 1
            End If

            If NoofSpans > 1 Then
                ' Each pass loads only span l. Results go into the (l, n) arrays so each span's
                ' load case stays separate.
                For n = 1 To NoofSpans
                    If n = l Then
                        SpanLoad(n) = 1
                    Else
                        SpanLoad(n) = 0
                    End If
                Next n


                ' Calculate the LHS FEM for both fixed at LHS and simply supported
                ' at LHS conditions
                '
                If SupportWidth(1) > 0 And SupportWidth(1 + NoofSpans) > 0 Then
                    '
                    ' Following is the procedure if the first support
                    ' and last support is SLAB end- i.e. not simply supported
                    '
                    ' Calculate the total LHS FEM for all cases
                    '
                    For n = 1 To NoofSpans - 1

                        ' Each interior support n+1 gives one row of a tridiagonal system from
                        ' slope compatibility. St1 is the sub-diagonal, ST2 the diagonal, st3 the
                        ' super-diagonal and st4 the load term.
                        If n = 1 Then
                            St1(n + 1) = 0
                        Else
                            St1(n + 1) = -SlopeRHSMomLHS(n)
                        End If

                        ST2(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)

                        st3(n + 1) = -SlopeLHSMomRHS(n + 1)

                        If n = NoofSpans - 1 Then st3(n + 1) = 0

                        st4(n + 1) = SlopeLHSLoad(n + 1) * SpanLoad(n + 1) - SlopeRHSLoad(n) * SpanLoad(n)
                    Next n

                    For n = 2 To NoofSpans - 1
                        ' Rows are eliminated by cross-multiplying with the previous pivot instead
                        ' of dividing. Coefficients therefore grow with the number of spans, but
                        ' no division happens until back-substitution.
                        ST2(n + 1) = ST2(n + 1) * ST2(n) - st3(n) * St1(n + 1)
                        st3(n + 1) = st3(n + 1) * ST2(n)
                        st4(n + 1) = st4(n + 1) * ST2(n) - st4(n) * St1(n + 1)
                        St1(n + 1) = 0
                    Next n

                    FEMRHS(NoofSpans) = 0
                    FEMLHS(NoofSpans) = -st4(NoofSpans) / ST2(NoofSpans)

                    For n = NoofSpans - 1 To 1 Step -1
                        ' The moment at a shared support is stored on both spans with opposite
                        ' signs.
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n > 1 Then
                            FEMLHS(n) = -(st4(n) - st3(n) * FEMRHS(n)) / ST2(n)
                        Else
                            ' The first support's moment is not solved for and is held at zero.
                            FEMLHS(n) = 0.0
                        End If
                    Next n

                Else

                    '
                    ' If the end support is simply supported then treat
                    ' the span as free instead of clamped
                    '
                    For n = 1 To NoofSpans - 1

                        If n = 1 And SupportWidth(1) = 0 Then

                            ' This is a special case for when the left hand
                            ' span is simply supported.  The load on only this
                            ' span is calculated by assuming that the LHS support
                            ' is clamped to give a more conservative result.


                            FEMRHS(1) = (SlabDeadLoad1(1) * ChangeDist1(1) _
                            * (SpanLength(1) - ChangeDist1(1) / 2) + SlabDeadLoad2(1) _
                            * (ChangeDist2(1) - ChangeDist1(1)) * (SpanLength(1) - _
                            ChangeDist1(1) - (ChangeDist2(1) - ChangeDist1(1)) / 2) _
                            + SlabDeadLoad3(1) * (SpanLength(1) - ChangeDist2(1)) ^ 2 _
                            / 2) * SpanLoad(1) / 1000000

                            FEMLHS(2) = -FEMRHS(1)

                            ' Changing the For variable skips the row for support 2, whose moment
                            ' is already fixed by FEMRHS(1). The body then carries on filling the
                            ' row for support 3.
                            n = n + 1

                        End If

                        If n = NoofSpans - 1 And SupportWidth(n + 2) = 0 Then

                            ' If the adjacent span (and end span) is simply supported then
                            ' the FEM is calculated assuming the end span
                            ' is clamped to give a conservative FEM.

                            FEMLHS(NoofSpans) = -(SlabDeadLoad1(NoofSpans) * ChangeDist1(NoofSpans) _
                            * (ChangeDist1(NoofSpans) / 2) + SlabDeadLoad2(NoofSpans) _
                            * (ChangeDist2(NoofSpans) - ChangeDist1(NoofSpans)) _
                            * (ChangeDist1(NoofSpans) + (ChangeDist2(NoofSpans) - ChangeDist1(NoofSpans)) / 2) _
                            + SlabDeadLoad3(NoofSpans) * (SpanLength(NoofSpans) - ChangeDist2(NoofSpans)) _
                            * (SpanLength(NoofSpans) - (SpanLength(NoofSpans) - ChangeDist2(NoofSpans)) / 2)) _
                            * SpanLoad(NoofSpans) / 1000000

                            FEMRHS(NoofSpans - 1) = -FEMLHS(NoofSpans)


                            ' The now-known moment at the last interior support is folded into
                            ' that row. Then the row assembly stops, so the final row is never
                            ' built.
                            st4(n) = st4(n) - st3(n) * FEMRHS(n)
                            st3(n) = 0

                            Exit For

                        End If


                        If n = 1 Then
                            St1(n + 1) = 0
                        Else
                            St1(n + 1) = -SlopeRHSMomLHS(n)
                        End If

                        ST2(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)

                        st3(n + 1) = -SlopeLHSMomRHS(n + 1)

                        If n = NoofSpans - 1 Then st3(n + 1) = 0

                        st4(n + 1) = SlopeLHSLoad(n + 1) * SpanLoad(n + 1) - SlopeRHSLoad(n) * SpanLoad(n)

                        If n = 2 And SupportWidth(1) = 0 Then
                            ' The known moment at support 2 (FEMLHS(2) = -FEMRHS(1)) is moved to
                            ' the right-hand side, so that row has no sub-diagonal term left.
                            st4(n + 1) = st4(n + 1) - St1(n + 1) * FEMRHS(1)
                            St1(n + 1) = 0
                        End If

                    Next n
                    n = 2
                    ' Forward elimination skips the rows whose moments were fixed directly at a
                    ' simply supported end.
                    Do Until n > NoofSpans - 1
                        If n = 2 And SupportWidth(1) = 0 Then
                            n = n + 1
                        End If
                        ST2(n + 1) = ST2(n + 1) * ST2(n) - st3(n) * St1(n + 1)
                        st3(n + 1) = st3(n + 1) * ST2(n)
                        st4(n + 1) = st4(n + 1) * ST2(n) - st4(n) * St1(n + 1)
                        St1(n + 1) = 0
                        n = n + 1
                        If n = NoofSpans - 1 And SupportWidth(NoofSpans + 1) = 0 Then
                            n = n + 1
                        End If
                    Loop

                    FEMRHS(NoofSpans) = 0

                    If SupportWidth(NoofSpans + 1) <> 0 Then
                        ' Calculate FEMLHS of last span
                        '

                        If SupportWidth(NoofSpans - 1) <> 0 Then
                            FEMLHS(NoofSpans) = -st4(NoofSpans) / ST2(NoofSpans)
                        End If

                    Else
                        ' When SupportWidth of RHS last span = 0 then
                        ' when it is simply supported.
                        '
                        ' When the last span is simply supported then
                        ' the second last span FEM RHS also equals zero.
                        '
                        ' If the LHS of the last span is simply supported
                        ' then the second last span is also treated as
                        ' simply supported.
                        '
                        ' Calculate FEMLHS of last span - 1 (FEMRHS of last span - 1 = 0).
                        '
                        ' If NoofSpans -1 is simply supported then Femlh(NoofSpans - 1) = 0
                        ' since last support is also simply supported

                        If NoofSpans > 2 Then
                            ' At least three spans (therefore second from last
                            ' span is not first span)
                            If SupportWidth(NoofSpans - 2) <> 0 Then
                                FEMLHS(NoofSpans - 1) = -st4(NoofSpans - 1) / ST2(NoofSpans - 1)
                            End If

                        ElseIf NoofSpans = 2 Then
                            ' There are only two spans. Therefore the LHS FEM
                            ' of the last span is equal to zero. This has to be the case
                            ' since the first support and the last support
                            ' are simply supported (shown by lines above). Therefore
                            ' no rotation moment is present at the first support.
                            FEMLHS(NoofSpans - 1) = 0

                        End If

                    End If

                    For n = NoofSpans - 1 To 1 Step -1
                        If n = NoofSpans - 1 And SupportWidth(NoofSpans + 1) = 0 Then
                            n = n - 1
                        End If
                        If n = 0 Then Exit For
                        FEMRHS(n) = -FEMLHS(n + 1)
                        If n > 1 Then
                            If n > 2 Or (n = 2 And SupportWidth(1)) > 0 Then
                                FEMLHS(n) = -(st4(n) - st3(n) * FEMRHS(n)) / ST2(n)
                            End If
                        Else
                            FEMLHS(n) = 0.0
                        End If
                    Next n

                End If

            End If

            For n = 1 To NoofSpans
                NegativeMomentDeadLoadLHS(l, n) = FEMLHS(n)
                NegativeMomentDeadLoadRHS(l, n) = FEMRHS(n)
            Next n

            For n = 1 To NoofSpans
                ' Left shear is the end-moment imbalance over the span (×1000 because spans are in
                ' mm) plus the simple-span left reaction of the loaded span.
                ShearForceDeadLoadLHS(l, n) = (-NegativeMomentDeadLoadLHS(l, n) _
                - NegativeMomentDeadLoadRHS(l, n)) / SpanLength(n) * 1000 + (SlabDeadLoad1(n) * ChangeDist1(n) _
                / 1000 * (SpanLength(n) - ChangeDist1(n) / 2) / SpanLength(n) + SlabDeadLoad2(n) * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (SpanLength(n) _
                - ChangeDist1(n) - (ChangeDist2(n) - ChangeDist1(n)) / 2) / SpanLength(n) _
                + SlabDeadLoad3(n) * (SpanLength(n) - ChangeDist2(n)) / 1000 * (SpanLength(n) - ChangeDist2(n)) / 2 / SpanLength(n)) * SpanLoad(n)

                ' Right shear is the span's total load minus the left shear, which keeps vertical
                ' equilibrium.
                ShearForceDeadLoadRHS(l, n) = (SlabDeadLoad1(n) * ChangeDist1(n) + SlabDeadLoad2(n) _
                * (ChangeDist2(n) - ChangeDist1(n)) + SlabDeadLoad3(n) _
                * (SpanLength(n) - ChangeDist2(n))) * SpanLoad(n) / 1000 - ShearForceDeadLoadLHS(l, n)

                ' At a simply supported end, residues between -1e-10 and 1e-10 are forced to
                ' exactly zero.
                If SupportWidth(n) = 0 Then
                    ' DIVISION BY ZERO PROTECTION
                    If ShearForceDeadLoadLHS(l, n) < 0.0000000001 And ShearForceDeadLoadLHS(l, n) > -0.0000000001 Then
                        ShearForceDeadLoadLHS(l, n) = 0
                    End If
                End If

                If SupportWidth(n + 1) = 0 Then
                    If ShearForceDeadLoadRHS(l, n) < 0.0000000001 And ShearForceDeadLoadRHS(l, n) > -0.0000000001 Then
                        ShearForceDeadLoadRHS(l, n) = 0
                    End If
                End If

            Next n


        Next l

        Exit Sub
FileError:
        ' A user cancel is recognised by its message text and ends the routine without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' Any other error saves the project after the messages are shown.
            SaveProject()
        End If

    End Sub
End Module
