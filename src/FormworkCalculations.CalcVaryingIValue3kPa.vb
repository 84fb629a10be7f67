' Finds the support moments for a run of spans carrying a 3 kPa strip load 1600 long that starts
' at LoadStart. For every span it fills the shared module fields WC, LC, P1C, P2C, M1C, M2C and
' R1C, then calls FindSlopes three times. After each call it keeps SlopeLHS and SlopeRHS, for the
' applied load, a unit moment at the left end and a unit moment at the right end. Slope continuity
' at each interior support gives a tridiagonal system, which is eliminated forward and solved
' backward for FEMLHS and FEMRHS. An outer support of zero width makes that end span a cantilever,
' whose support moment comes from statics and is moved into the right-hand side.
Partial Module FormworkCalculations

    Private Sub CalcVaryingIValue3kPa()
        Dim L As Short
        Dim M2() As Double = New Double(11) {}
        Dim S() As Double = New Double(11) {}
        Dim M() As Double = New Double(11) {}
        Dim R() As Double = New Double(11) {}

        On Error GoTo ErrorHandler

        ' Both deck values are chosen once per call, before any FindSlopes call, from whether the
        ' block has one span or several.
        If SpansInBlock(XCount) = 1 Then
            Ideck = IdeckSingle
        Else
            Ideck = IdeckCont
        End If
        If SpansInBlock(XCount) = 1 Then
            IdeckPlus = IdeckPlusSingle
        Else
            IdeckPlus = IdeckPlusCont
        End If

        For n = 1 To SpansInBlock(XCount)
            Dim DistanceToSpan As Single = 0
            For L = 1 To n - 1
                DistanceToSpan += BlockSpan(XCount, L)
            Next L
            ' The span is unloaded when the load starts at or past its far end, or ends at or
            ' before its near end.
            If LoadStart >= DistanceToSpan + BlockSpan(XCount, n) Or LoadEnd <= DistanceToSpan Then
                A = 0
                B = 0
                C = 0
            Else
                A = LoadStart - DistanceToSpan
                B = 1600
                C = BlockSpan(XCount, n) - A - B
                ' A load that begins on an earlier span is clipped to this span. Example: span
                ' 3000 starting at 2000 with LoadStart 1500 gives A = -500, then B = 1100, A = 0
                ' and C = 1900.
                If A < 0 Then
                    B = B + A
                    A = 0
                    C = BlockSpan(XCount, n) - B
                End If
                If C < 0 Then
                    B = B + C
                    C = 0
                End If
            End If
            WC = 3
            LC = BlockSpan(XCount, n)
            M1C = 0
            M2C = 0
            P1C = BlockSpan(XCount, n) / 10
            If P1C < 300 Then
                P1C = 300
            End If
            P2C = LC - P1C
            If BlockSpan(XCount, n) <= 600 Then
                ' Short spans of 600 or less use third points in metres, so a 600 span gives P1C =
                ' 0.2 and P2C = 0.4.
                P1C = BlockSpan(XCount, n) / 1000 / 3
                P2C = 2 * P1C
            End If

            ' And binds tighter than Or, so this is a first span with a zero-width outer support,
            ' or a last span with one: a cantilever end span.
            If n = 1 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) And BlockSupportWidth(XCount, n + 1) = 0 Then
                If B > 0 Then
                    WC = 3
                Else
                    WC = 0
                End If
                LC = BlockSpan(XCount, n) / 1000
                P1C = LC / 10
                If P1C < 0.3 Then
                    P1C = 0.3
                End If
                P2C = LC - P1C
                If BlockSpan(XCount, n) <= 600 Then
                    P1C = BlockSpan(XCount, n) / 1000 / 3
                    P2C = 2 * P1C
                End If
                M1C = 0
                M2C = 0
                ' A free left end has no reaction. A free right end sends the whole load, WC * B,
                ' to the left support.
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = WC * B / 1000
                End If

                FindSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS

                WC = 0
                M1C = 1
                M2C = 0
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = -M1C / LC
                End If

                FindSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                M1C = 0
                M2C = 1
                If n = 1 Then
                    R1C = 0
                Else
                    R1C = -M2C / LC
                End If

                FindSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS

            Else

                If B > 0 Then
                    WC = 3
                Else
                    WC = 0
                End If
                LC = BlockSpan(XCount, n) / 1000
                P1C = LC / 10
                If P1C < 0.3 Then
                    P1C = 0.3
                End If
                P2C = LC - P1C
                If BlockSpan(XCount, n) <= 600 Then
                    P1C = BlockSpan(XCount, n) / 1000 / 3
                    P2C = 2 * P1C
                End If

                M1C = 0
                M2C = 0
                ' This is the left reaction by statics, in metres. Example: LC = 3, B = 1600, C =
                ' 1400 and WC = 3 give 1.6 / 3 * 3 * 2.2 = 3.52.
                R1C = WC * B / 1000 / LC * (B / 1000 / 2 + C / 1000) - M1C / LC - M2C / LC

                FindSlopes()
                SlopeLHSLoad(n) = SlopeLHS
                SlopeRHSLoad(n) = SlopeRHS

                WC = 0
                M1C = 1
                M2C = 0
                ' WC is zero here, so only the unit end moment contributes, giving -1 / LC.
                R1C = WC * B / LC * (B / 2 + C) - M1C / LC - M2C / LC

                FindSlopes()
                SlopeLHSMomLHS(n) = SlopeLHS
                SlopeRHSMomLHS(n) = SlopeRHS

                WC = 0
                M1C = 0
                M2C = 1
                R1C = WC * B / LC * (B / 2 + C) - M1C / LC - M2C / LC

                FindSlopes()
                SlopeLHSMomRHS(n) = SlopeLHS
                SlopeRHSMomRHS(n) = SlopeRHS
            End If
        Next n

        ' The outermost end moments are zero, and a single span keeps both of them.
        FEMLHS(1) = 0
        FEMRHS(SpansInBlock(XCount)) = 0
        If SpansInBlock(XCount) > 1 Then
            ' Both outer ends are supported. Row k states slope continuity at support k. S is the
            ' diagonal, M2 multiplies the moment at support k-1 and M multiplies the moment at
            ' support k+1.
            If BlockSupportWidth(XCount, 1) > 0 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) > 0 Then
                For n = 1 To SpansInBlock(XCount) - 1
                    ' M2(2) and M(N) are zeroed because supports 1 and N+1 carry no moment.
                    If n = 1 Then
                        M2(n + 1) = 0
                    Else
                        M2(n + 1) = -SlopeRHSMomLHS(n)
                    End If
                    S(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                    M(n + 1) = -SlopeLHSMomRHS(n + 1)
                    If n = SpansInBlock(XCount) - 1 Then
                        M(n + 1) = 0
                    End If
                    R(n + 1) = SlopeLHSLoad(n + 1) - SlopeRHSLoad(n)
                Next n
                ' Each row is scaled by the previous pivot S(n), and M2 times the previous row is
                ' subtracted. This clears the subdiagonal without dividing.
                For n = 2 To SpansInBlock(XCount) - 1
                    S(n + 1) = S(n + 1) * S(n) - M(n) * M2(n + 1)
                    M(n + 1) = M(n + 1) * S(n)
                    R(n + 1) = R(n + 1) * S(n) - R(n) * M2(n + 1)
                    M2(n + 1) = 0
                Next n
                FEMRHS(SpansInBlock(XCount)) = 0
                ' Example with two spans: no elimination passes run, FEMLHS(2) = -R(2) / S(2) and
                ' FEMRHS(1) = -FEMLHS(2).
                FEMLHS(SpansInBlock(XCount)) = -R(SpansInBlock(XCount)) / S(SpansInBlock(XCount))

                For n = SpansInBlock(XCount) - 1 To 1 Step -1
                    ' A support moment is shared, so the right end of span n is the negative of
                    ' the left end of span n+1.
                    FEMRHS(n) = -FEMLHS(n + 1)
                    If n > 1 Then
                        FEMLHS(n) = -(R(n) - M(n) * FEMRHS(n)) / S(n)
                    Else
                        FEMLHS(n) = 0
                    End If
                Next n
            Else
                For n = 1 To SpansInBlock(XCount) - 1
                    ' The first span is a cantilever. Example: span 1000 and LoadStart 200 give C
                    ' = -800, so B = 800 and FEMRHS(1) = 2.4 * 0.4 = 0.96.
                    If n = 1 And BlockSupportWidth(XCount, 1) = 0 Then
                        If LoadStart > BlockSpan(XCount, 1) Then
                            FEMRHS(1) = 0
                        Else
                            A = LoadStart
                            B = 1600
                            C = BlockSpan(XCount, 1) - A - B
                            If C < 0 Then
                                C = 0
                                B = BlockSpan(XCount, 1) - A
                            End If
                            FEMRHS(1) = 3 * B / 1000 * (BlockSpan(XCount, 1) - A - B / 2) / 1000
                        End If
                        FEMLHS(2) = -FEMRHS(1)
                        ' The cantilever span has no continuity row, so its index is stepped past.
                        n += 1
                    End If
                    ' The last span is a cantilever. DistanceToSpan sums every span before it,
                    ' giving the start of that span. FEMLHS(N) is the load's moment about the last
                    ' support.
                    If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, n + 2) = 0 Then
                        Dim DistanceToSpan As Single = 0
                        For L = 1 To SpansInBlock(XCount) - 1
                            DistanceToSpan += BlockSpan(XCount, L)
                        Next L
                        If LoadStart + 1600 <= DistanceToSpan Then
                            FEMLHS(SpansInBlock(XCount)) = 0
                        Else
                            A = LoadStart - DistanceToSpan
                            B = 1600
                            C = BlockSpan(XCount, SpansInBlock(XCount)) - A - B
                            If A < 0 Then
                                A = 0
                                B = LoadStart + 1600 - DistanceToSpan
                                C = BlockSpan(XCount, SpansInBlock(XCount)) - A - B
                            End If
                            FEMLHS(SpansInBlock(XCount)) = -3 * B / 1000 * (A + B / 2) / 1000
                        End If
                        FEMRHS(SpansInBlock(XCount) - 1) = -FEMLHS(SpansInBlock(XCount))
                        ' The known moment at support N is folded into row N-1 and its coefficient
                        ' is cleared. No further rows are built, so the loop exits.
                        R(n) = R(n) - M(n) * FEMRHS(n)
                        M(n) = 0
                        Exit For
                    End If
                    If n = 1 Then
                        M2(n + 1) = 0
                    Else
                        M2(n + 1) = -SlopeRHSMomLHS(n)
                    End If
                    S(n + 1) = SlopeRHSMomRHS(n) + SlopeLHSMomLHS(n + 1)
                    M(n + 1) = -SlopeLHSMomRHS(n + 1)
                    If n = SpansInBlock(XCount) - 1 Then
                        M(n + 1) = 0
                    End If
                    R(n + 1) = SlopeLHSLoad(n + 1) - SlopeRHSLoad(n)
                    ' With a cantilever first span, the known support-2 term of row 3 is moved
                    ' into its right-hand side.
                    If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then
                        R(n + 1) = R(n + 1) - M2(n + 1) * FEMRHS(1)
                        M2(n + 1) = 0
                    End If
                Next n
                n = 2
                ' Forward elimination skips row 2 when the left end is free, and stops before the
                ' last row when the right end is free.
                Do Until n > SpansInBlock(XCount) - 1
                    If n = 2 And BlockSupportWidth(XCount, 1) = 0 Then
                        n += 1
                    End If
                    S(n + 1) = S(n + 1) * S(n) - M(n) * M2(n + 1)
                    M(n + 1) = M(n + 1) * S(n)
                    R(n + 1) = R(n + 1) * S(n) - R(n) * M2(n + 1)
                    M2(n + 1) = 0
                    n += 1
                    If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                        n += 1
                    End If
                Loop
                FEMRHS(SpansInBlock(XCount)) = 0
                ' With a free right end, FEMLHS(N) is already fixed, so back substitution starts
                ' from row N-1.
                If BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) <> 0 Then
                    FEMLHS(SpansInBlock(XCount)) = -R(SpansInBlock(XCount)) / S(SpansInBlock(XCount))
                Else
                    FEMLHS(SpansInBlock(XCount) - 1) = -R(SpansInBlock(XCount) - 1) / S(SpansInBlock(XCount) - 1)
                End If
                For n = SpansInBlock(XCount) - 1 To 1 Step -1
                    ' FEMRHS(N-1) was set from the cantilever, so that index is skipped.
                    If n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                        n -= 1
                    End If
                    FEMRHS(n) = -FEMLHS(n + 1)
                    If n > 1 Then
                        ' When the first span is a cantilever, FEMLHS(2) keeps the value it got
                        ' from FEMRHS(1).
                        If n > 2 Or (n = 2 And BlockSupportWidth(XCount, 1)) > 0 Then
                            FEMLHS(n) = -(R(n) - M(n) * FEMRHS(n)) / S(n)
                        End If
                    Else
                        FEMLHS(n) = 0
                    End If
                Next n
            End If
        End If

        For n = 1 To SpansInBlock(XCount)
            NegativeMoment3kPaLHS(n) = FEMLHS(n)
            NegativeMoment3kPaRHS(n) = FEMRHS(n)
        Next n

ExitHere:
        Exit Sub

ErrorHandler:
        ' A cancel error ends the routine quietly. Any other error is shown to the user and the
        ' project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
        Exit Sub

    End Sub

End Module
