' Computes, for each slab span, the integration constants of its deflection curve under imposed
' load, treating the span as three segments whose rigidity changes at two change-point distances.
' A span with supports at both ends gets constants that keep the curve continuous at both change
' points and zero at both ends. An end cantilever instead takes its slope at the shared support
' from the neighbouring span. Results stay in module-level variables (CC1 to CC6, I1C to I3C, L, w
' and others), and SlabDefSubImpLd is called right after each span's set is complete. Spans run in
' ascending order because the last cantilever reads values left by the span before it.
Partial Module CompositeCalculations

    Private Sub CalcSlabDefImpLd()

        ' Any run-time error jumps to errhand. That stops the loop, so spans not yet reached keep
        ' whatever values they held from before.
        On Error GoTo errhand

        ' Each iteration overwrites the shared working variables, so the values seen by
        ' SlabDefSubImpLd always belong to the span being processed at that moment.
        For n = 1 To NoofSpans

            W1C = 0
            W2C = 0
            W3C = 0

            ' The three result arrays for this span are reset to zero before any branch runs. A
            ' span whose calculation fails part-way therefore shows zeros rather than figures from
            ' an earlier run.
            SlabDeflectionImpLd(n) = 0
            MaxSlabDefImpLd(n) = 0
            MinSlabDefImpLd(n) = 0

            ' A span counts as a cantilever only when it is the first or last span and its outer
            ' support width is zero. For example, with NoofSpans = 3 and SupportWidth(4) = 0, span
            ' 3 is a cantilever. With a single span, the n = 1 branch below is taken first.
            IsCantilever = 0
            If n = 1 And SupportWidth(1) = 0 Then IsCantilever = 1
            If n = NoofSpans And SupportWidth(NoofSpans + 1) = 0 Then IsCantilever = 1

            Deflection1 = 0
            Deflection2 = 0
            Deflection3 = 0
            Deflection4 = 0

            If IsCantilever = 0 Then

                ' The same imposed load is used for all three segments, so the load is uniform
                ' along the span.
                w = ImposedLoad(n)
                W1C = ImposedLoad(n)
                W2C = ImposedLoad(n)
                W3C = ImposedLoad(n)
                ' Span length and change distances are divided by 1000 before use, so 4500 becomes
                ' 4.5. P1C and P2C mark where rigidity switches from segment 1 to 2 and from 2 to
                ' 3.
                L = SpanLength(n) / 1000
                WC = w
                LC = L
                P1C = ChangeDist1(n) / 1000
                P2C = ChangeDist2(n) / 1000

                ' The moment and shear arrays are always read from the same row, 3 + NoofSpans +
                ' 1. The column selects the span.
                M1C = NegMomSlabLHS(3 + NoofSpans + 1, n)
                M2C = NegMomSlabRHS(3 + NoofSpans + 1, n)
                R1C = ShearSlabLHS(3 + NoofSpans + 1, n)

                ' Each rigidity is a section value times a modulus. Under "BS", BSEsteel replaces
                ' ESlab, overwriting these first assignments.
                I1C(n) = ISlab1(n) * ESlab(n)
                I2C(n) = ISlab2(n) * ESlab(n)
                I3C(n) = ISlab3(n) * ESlab(n)

                If DesignStandard = "BS" Then
                    I1C(n) = ISlab1(n) * BSEsteel
                    I2C(n) = ISlab2(n) * BSEsteel
                    I3C(n) = ISlab3(n) * BSEsteel
                End If

                'NOTE THAT THE W/LOAD OVER H ATTACHED TO EACH TERM IS OF THE SPAN AND NOT OF THE CANTI
                AC = R1C * P1C ^ 2 / 2 / I2C(n) _
                - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) _
                - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) _
                + M1C * P1C / I2C(n) _
                - (R1C * P1C ^ 2 / 2 / I1C(n) _
                - W1C * P1C ^ 3 / 6 / I1C(n) _
                + M1C * P1C / I1C(n))

                ' AC (above) and BC are the jumps in the slope and deflection expressions at P1C.
                ' Each is the segment-2 form, evaluated with I2C, minus the segment-1 form,
                ' evaluated with I1C.
                BC = R1C * P1C ^ 3 / 6 / I2C(n) _
                - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) _
                - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) _
                + M1C * P1C ^ 2 / 2 / I2C(n) _
                - (R1C * P1C ^ 3 / 6 / I1C(n) _
                - W1C * P1C ^ 4 / 24 / I1C(n) _
                + M1C * P1C ^ 2 / 2 / I1C(n))

                ' CC and DC do the same at P2C, subtracting the segment-2 form from the segment-3
                ' form. Here the load terms are split into the part up to P1C and the part between
                ' P1C and P2C.
                CC = R1C * P2C ^ 2 / 2 / I3C(n) _
                - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) _
                - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) _
                - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) _
                + M1C * P2C / I3C(n) _
                - (R1C * P2C ^ 2 / 2 / I2C(n) _
                - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) _
                - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) _
                + M1C * P2C / I2C(n))

                DC = R1C * P2C ^ 3 / 6 / I3C(n) _
                - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) _
                - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) _
                - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) _
                + M1C * P2C ^ 2 / 2 / I3C(n) _
                - (R1C * P2C ^ 3 / 6 / I2C(n) _
                - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) _
                - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) _
                + M1C * P2C ^ 2 / 2 / I2C(n))

                ' Ec collects the load, shear and moment terms of the deflection expression at the
                ' far end, x = LC. It is used to make the deflection vanish there.
                Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 _
                + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 _
                + W3C * (LC - P2C) ^ 4 / 24 _
                - R1C * LC ^ 3 / 6 _
                - M1C * LC ^ 2 / 2

                ' With CC2 = 0, the first-segment deflection is zero at x = 0, the left support.
                CC2 = 0


                ' CC5 is the third-segment slope constant. It is solved so the end condition at LC
                ' holds once the jumps at both change points are included. It must be computed
                ' before CC1, CC3 and CC6, which all use it.
                CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
                ' CC4 is the segment-2 deflection constant, taken from the P1C jumps and scaled by
                ' I2C.
                CC4 = (AC * P1C - BC) * I2C(n)
                ' CC1 and CC3 express the segment-1 and segment-2 slope constants through CC5,
                ' adding the jumps AC and CC. Each is rescaled to its own segment's rigidity.
                CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
                CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                ' With CC6 = Ec - CC5 * LC, the third-segment deflection is zero at LC. For
                ' example, Ec = 2, CC5 = 0.5 and LC = 4 give CC6 = 0.
                CC6 = Ec - CC5 * LC

                ' By this point every constant for span n has been set in module state.
                Call SlabDefSubImpLd()

            Else

                ' The first cantilever cannot be solved alone. The adjacent span n + 1 is solved
                ' first, only to obtain its slope at the shared support.
                If n = 1 Then

                    'The first cantilever is approached differently to the last, as the data stored must refer to span
                    'corresponding only to the main span and not the cantilever, however changepoint data must be collected from cantilever

                    w = ImposedLoad(n + 1)
                    W1C = ImposedLoad(n + 1)
                    W2C = ImposedLoad(n + 1)
                    W3C = ImposedLoad(n + 1)
                    L = SpanLength(n + 1) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n + 1) / 1000
                    P2C = ChangeDist2(n + 1) / 1000

                    M1C = NegMomSlabLHS(3 + NoofSpans + 1, n + 1)
                    M2C = NegMomSlabRHS(3 + NoofSpans + 1, n + 1)
                    R1C = ShearSlabLHS(3 + NoofSpans + 1, n + 1)

                    ' The rigidities of span n + 1 are also stored in the arrays here, before that
                    ' span's own iteration sets them again.
                    I1C(n + 1) = ISlab1(n + 1) * ESlab(n + 1)
                    I2C(n + 1) = ISlab2(n + 1) * ESlab(n + 1)
                    I3C(n + 1) = ISlab3(n + 1) * ESlab(n + 1)

                    If DesignStandard = "BS" Then
                        I1C(n + 1) = ISlab1(n + 1) * BSEsteel
                        I2C(n + 1) = ISlab2(n + 1) * BSEsteel
                        I3C(n + 1) = ISlab3(n + 1) * BSEsteel
                    End If

                    'NOTE THAT THE W/LOAD OVER H ATTACHED TO EACH TERM IS OF THE SPAN AND NOT OF THE CANTI
                    AC = R1C * P1C ^ 2 / 2 / I2C(n + 1) _
                    - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n + 1) _
                    - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n + 1) _
                    + M1C * P1C / I2C(n + 1) _
                    - (R1C * P1C ^ 2 / 2 / I1C(n + 1) _
                    - W1C * P1C ^ 3 / 6 / I1C(n + 1) _
                    + M1C * P1C / I1C(n + 1))

                    BC = R1C * P1C ^ 3 / 6 / I2C(n + 1) _
                    - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n + 1) _
                    - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n + 1) _
                    + M1C * P1C ^ 2 / 2 / I2C(n + 1) _
                    - (R1C * P1C ^ 3 / 6 / I1C(n + 1) _
                    - W1C * P1C ^ 4 / 24 / I1C(n + 1) _
                    + M1C * P1C ^ 2 / 2 / I1C(n + 1))

                    CC = R1C * P2C ^ 2 / 2 / I3C(n + 1) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n + 1) _
                    - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n + 1) _
                    - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n + 1) _
                    + M1C * P2C / I3C(n + 1) _
                    - (R1C * P2C ^ 2 / 2 / I2C(n + 1) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n + 1) _
                    - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n + 1) _
                    + M1C * P2C / I2C(n + 1))

                    DC = R1C * P2C ^ 3 / 6 / I3C(n + 1) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n + 1) _
                    - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n + 1) _
                    - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n + 1) _
                    + M1C * P2C ^ 2 / 2 / I3C(n + 1) _
                    - (R1C * P2C ^ 3 / 6 / I2C(n + 1) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n + 1) _
                    - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n + 1) _
                    + M1C * P2C ^ 2 / 2 / I2C(n + 1))

                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 _
                    + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 _
                    + W3C * (LC - P2C) ^ 4 / 24 _
                    - R1C * LC ^ 3 / 6 _
                    - M1C * LC ^ 2 / 2

                    CC2 = 0

                    ' This repeats the supported-span solution for span n + 1, so its constants
                    ' match what that span's own iteration will produce.
                    CC5 = I3C(n + 1) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n + 1))
                    CC4 = (AC * P1C - BC) * I2C(n + 1)
                    CC1 = AC * I1C(n + 1) + CC * I1C(n + 1) + CC5 * I1C(n + 1) / I3C(n + 1)
                    CC3 = CC * I2C(n + 1) + CC5 * I2C(n + 1) / I3C(n + 1)
                    CC6 = Ec - CC5 * LC

                    ' C1next is the slope of span n + 1 at its left end, the support it shares
                    ' with the cantilever.
                    C1next = -CC1 / I1C(n + 1)

                    ' The working variables are now switched to the cantilever itself. The values
                    ' from span n + 1 above survive only through C1next.
                    w = ImposedLoad(n)
                    W1C = ImposedLoad(n)
                    W2C = ImposedLoad(n)
                    W3C = ImposedLoad(n)
                    L = SpanLength(n) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000
                    ' Zero moment and zero shear at x = 0 make that end free.
                    M1C = 0
                    M2C = NegMomSlabRHS(3 + NoofSpans + 1, n)
                    R1C = 0

                    ' These rigidities feed the jump terms below and the constants after them.
                    I1C(n) = ISlab1(n) * ESlab(n)
                    I2C(n) = ISlab2(n) * ESlab(n)
                    I3C(n) = ISlab3(n) * ESlab(n)

                    If DesignStandard = "BS" Then
                        I1C(n) = ISlab1(n) * BSEsteel
                        I2C(n) = ISlab2(n) * BSEsteel
                        I3C(n) = ISlab3(n) * BSEsteel
                    End If

                    'NOTE THAT THE W/LOAD OVER H ATTACHED TO EACH TERM IS OF THE SPAN AND NOT OF THE CANTI
                    AC = R1C * P1C ^ 2 / 2 / I2C(n) _
                    - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) _
                    - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) _
                    + M1C * P1C / I2C(n) _
                    - (R1C * P1C ^ 2 / 2 / I1C(n) _
                    - W1C * P1C ^ 3 / 6 / I1C(n) _
                    + M1C * P1C / I1C(n))

                    BC = R1C * P1C ^ 3 / 6 / I2C(n) _
                    - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) _
                    - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) _
                    + M1C * P1C ^ 2 / 2 / I2C(n) _
                    - (R1C * P1C ^ 3 / 6 / I1C(n) _
                    - W1C * P1C ^ 4 / 24 / I1C(n) _
                    + M1C * P1C ^ 2 / 2 / I1C(n))

                    CC = R1C * P2C ^ 2 / 2 / I3C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) _
                    - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) _
                    - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) _
                    + M1C * P2C / I3C(n) _
                    - (R1C * P2C ^ 2 / 2 / I2C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) _
                    - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) _
                    + M1C * P2C / I2C(n))

                    DC = R1C * P2C ^ 3 / 6 / I3C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) _
                    - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) _
                    - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) _
                    + M1C * P2C ^ 2 / 2 / I3C(n) _
                    - (R1C * P2C ^ 3 / 6 / I2C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) _
                    - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) _
                    + M1C * P2C ^ 2 / 2 / I2C(n))

                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 _
                    + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 _
                    + W3C * (LC - P2C) ^ 4 / 24 _
                    - R1C * LC ^ 3 / 6 _
                    - M1C * LC ^ 2 / 2

                    ' CC5 is chosen so the cantilever's slope at its support end, x = L, equals
                    ' C1next from the neighbouring span. The load terms here are the first
                    ' integral of those in Ec.
                    CC5 = -I3C(n) * C1next + W1C * P1C / 2 * (L - P1C / 2) ^ 2 + W2C * (P2C - P1C) * (L - P1C - (P2C - P1C) / 2) ^ 2 / 2 + W3C * (L - P2C) ^ 3 / 6
                    ' As in the supported case, this makes the deflection zero at the support end.
                    CC6 = Ec - CC5 * LC
                    ' These constants are worked backwards from segment 3 to segment 1, so CC3
                    ' must be set before CC1.
                    CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                    CC1 = AC * I1C(n) + CC3 * I1C(n) / I2C(n)
                    ' CC4 and CC2 follow by matching deflection at P2C and then at P1C. CC2 is
                    ' therefore nonzero here, and the free end's deflection comes out of the
                    ' chain.
                    CC4 = DC * I2C(n) - CC3 * P2C + CC5 * P2C / I3C(n) * I2C(n) + CC6 / I3C(n) * I2C(n)
                    CC2 = BC * I1C(n) - CC1 * P1C + CC3 * P1C / I2C(n) * I1C(n) + CC4 / I2C(n) * I1C(n)

                    ' The working variables now hold the cantilever's own length, load and
                    ' constants, not those of span n + 1.
                    Call SlabDefSubImpLd()

                Else

                    'calculates the displacement of the very end of the cantilever using real data (Cantilever + mainspan)

                    w = ImposedLoad(n - 1)
                    ' The previous span's data is loaded only to find its slope at the support
                    ' shared with this cantilever.
                    W1C = ImposedLoad(n - 1)
                    W2C = ImposedLoad(n - 1)
                    W3C = ImposedLoad(n - 1)
                    L = SpanLength(n - 1) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n - 1) / 1000
                    P2C = ChangeDist2(n - 1) / 1000

                    M1C = NegMomSlabLHS(3 + NoofSpans + 1, n - 1)
                    M2C = NegMomSlabRHS(3 + NoofSpans + 1, n - 1)
                    R1C = ShearSlabLHS(3 + NoofSpans + 1, n - 1)

                    ' C1previous is the slope of span n - 1 at its right end, x = L. It depends on
                    ' I3C(n - 1), which was set in the previous iteration, and on C5SlabDef(n -
                    ' 1), which must already be filled before this iteration runs.
                    C1previous = (R1C * L ^ 2 / 2 + M1C * L - W1C * P1C * (L - P1C / 2) ^ 2 / 2 - W2C * (P2C - P1C) / 2 * (L - P1C - (P2C - P1C) / 2) ^ 2 - W3C * (L - P2C) ^ 3 / 6 + C5SlabDef(n - 1)) / -I3C(n - 1)

                    w = ImposedLoad(n)
                    W1C = ImposedLoad(n)
                    W2C = ImposedLoad(n)
                    W3C = ImposedLoad(n)
                    L = SpanLength(n) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n) / 1000
                    P2C = ChangeDist2(n) / 1000
                    ' Unlike the first cantilever, this one takes its own moment and shear from
                    ' the arrays, since its supported end is at x = 0.
                    M1C = NegMomSlabLHS(3 + NoofSpans + 1, n)
                    M2C = NegMomSlabRHS(3 + NoofSpans + 1, n)
                    R1C = ShearSlabLHS(3 + NoofSpans + 1, n)

                    I1C(n) = ISlab1(n) * ESlab(n)
                    I2C(n) = ISlab2(n) * ESlab(n)
                    I3C(n) = ISlab3(n) * ESlab(n)

                    ' This follows the same rule as the other branches: the BS modulus overrides
                    ' ESlab.
                    If DesignStandard = "BS" Then
                        I1C(n) = ISlab1(n) * BSEsteel
                        I2C(n) = ISlab2(n) * BSEsteel
                        I3C(n) = ISlab3(n) * BSEsteel
                    End If

                    'NOTE THAT THE W/LOAD OVER H ATTACHED TO EACH TERM IS OF THE SPAN AND NOT OF THE CANTI
                    AC = R1C * P1C ^ 2 / 2 / I2C(n) _
                    - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) _
                    - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) _
                    + M1C * P1C / I2C(n) _
                    - (R1C * P1C ^ 2 / 2 / I1C(n) _
                    - W1C * P1C ^ 3 / 6 / I1C(n) _
                    + M1C * P1C / I1C(n))

                    BC = R1C * P1C ^ 3 / 6 / I2C(n) _
                    - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) _
                    - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) _
                    + M1C * P1C ^ 2 / 2 / I2C(n) _
                    - (R1C * P1C ^ 3 / 6 / I1C(n) _
                    - W1C * P1C ^ 4 / 24 / I1C(n) _
                    + M1C * P1C ^ 2 / 2 / I1C(n))

                    CC = R1C * P2C ^ 2 / 2 / I3C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) _
                    - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) _
                    - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) _
                    + M1C * P2C / I3C(n) _
                    - (R1C * P2C ^ 2 / 2 / I2C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) _
                    - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) _
                    + M1C * P2C / I2C(n))

                    DC = R1C * P2C ^ 3 / 6 / I3C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) _
                    - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) _
                    - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) _
                    + M1C * P2C ^ 2 / 2 / I3C(n) _
                    - (R1C * P2C ^ 3 / 6 / I2C(n) _
                    - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) _
                    - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) _
                    + M1C * P2C ^ 2 / 2 / I2C(n))

                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 _
                    + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 _
                    + W3C * (LC - P2C) ^ 4 / 24 _
                    - R1C * LC ^ 3 / 6 _
                    - M1C * LC ^ 2 / 2

                    ' The supported end is at x = 0, so the deflection constant there is zero.
                    CC2 = 0

                    ' CC4 and CC6 carry the zero deflection forward through the jumps at P1C and
                    ' then at P2C.
                    CC4 = (AC * P1C - BC) * I2C(n)
                    CC6 = (CC * P2C + CC4 / I2C(n) - DC) * I3C(n)
                    ' CC1 makes the slope at x = 0 match C1previous. The opposite sign reflects
                    ' the opposite sign inside C1previous.
                    CC1 = -I1C(n) * C1previous
                    ' The slope constants are carried forward in order, CC1 to CC3 to CC5. Each
                    ' one is rescaled to the next segment's rigidity and reduced by that segment's
                    ' jump.
                    CC3 = CC1 / I1C(n) * I2C(n) - AC * I2C(n)
                    CC5 = CC3 / I2C(n) * I3C(n) - CC * I3C(n)

                    Call SlabDefSubImpLd()

                End If
            End If

        Next
        ' This Exit Sub keeps normal completion from falling into the error handler.
        Exit Sub

errhand:

        ' The error is identified by its message text. When it is "Cancel was selected.", the
        ' routine leaves without a message or a save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error shows its message text. The project is then saved, and the routine
            ' exits with the remaining spans left unprocessed.
            MsgBox(ErrorToString(Err.Number))

            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
            Exit Sub
        End If

    End Sub


End Module
