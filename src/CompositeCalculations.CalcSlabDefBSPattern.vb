' Computes, for each slab span, the integration constants of a deflection curve found by double
' integration over three segments with separate stiffnesses (0 to P1C, P1C to P2C, P2C to LC),
' then calls SlabDefImpLdPatternSub. All inputs and results pass through module-level variables,
' so each span's constants must be fully assigned before that call. Interior spans take zero
' deflection at both ends and continuity of slope and deflection at P1C and P2C. A cantilever at
' the first span is solved from span 2's slope at their shared support. A cantilever at the last
' span uses the previous span's end slope, so spans must be processed in ascending order.
Partial Module CompositeCalculations

    Private Sub CalcSlabDefBSPattern()
        ' Any runtime error jumps to ErrHand. The error can come from the slab arithmetic or from
        ' SlabDefImpLdPatternSub, and it ends the loop for all remaining spans.
        On Error GoTo ErrHand
        'composite design
        'note: i use variable names from the code format which are slightly different to the SPCOND output
        'note: i dont use checking lengths, as load will act on composite beam, overriding need to check
        'note: i dont have to check individual formwork or concrete at this point, just the composite section properties
        'note: i use representative areas for the shear stud calc and composite <ctr1 vert and horz
        'note: I dont consider signs as all forces either act downwards or act as a couple to provide no net loading

        'calculated representative areas for the cast slab
        Dim spanCount As Integer = NoofSpans
        'cast representative areas

        For n = 1 To spanCount

            ' The loads and the cantilever flag are reset on each pass, so a flag set for span 1
            ' does not carry into span 2.
            W1C = 0
            W2C = 0
            W3C = 0
            IsCantilever = 0
            'see if this is a cantilever section, ie the first cast slab segment
            If n = 1 And SupportWidth(1) = 0 Then IsCantilever = 1
            'see if this is a cantilever section, ie the last cast slab segment
            If n = NoofSpans And SupportWidth(NoofSpans + 1) = 0 Then IsCantilever = 1

            ' Deflection1 to Deflection4 are module-level and are cleared per span, so no value
            ' from the previous span's call survives into this one.
            Deflection1 = 0
            Deflection2 = 0
            Deflection3 = 0
            Deflection4 = 0
            If IsCantilever = 0 Then
                ' All three segment loads are the same span load, so the load is uniform. W1C *
                ' P1C is segment 1's resultant acting at P1C / 2.
                w = SlabLoadDef(n)
                W1C = SlabLoadDef(n) 'PL
                W2C = SlabLoadDef(n)
                W3C = SlabLoadDef(n)
                ' Millimetres are converted to metres. With the sample values the segments are
                ' 0.915, 0.915 and 0.495 m long.
                L = SpanLength(n) / 1000 '2325/1000
                WC = w
                LC = L
                P1C = ChangeDist1(n) / 1000 '915/1000
                P2C = ChangeDist2(n) / 1000 '1830/1000
                M1C = NegMomSlabDefLHS(n)
                M2C = NegMomSlabDefRHS(n)
                R1C = ShearSlabDefLHS(n)
                'Obsatra changed RM20589
                I1C(n) = ISlab1(n) * ESlab(n)
                ' Each I?C is a segment stiffness, E times I. Under the "BS" standard it is
                ' recomputed with BSEsteel in place of ESlab(n).
                I2C(n) = ISlab2(n) * ESlab(n)
                I3C(n) = ISlab3(n) * ESlab(n)
                If DesignStandard = "BS" Then
                    I1C(n) = ISlab1(n) * BSEsteel
                    I2C(n) = ISlab2(n) * BSEsteel
                    I3C(n) = ISlab3(n) * BSEsteel
                End If
                ' AC is the slope expression of segment 2 minus that of segment 1, both taken at
                ' P1C. The W2C term is multiplied by (P1C - P1C), which is zero, so only the R1C,
                ' W1C and M1C terms contribute.
                AC = R1C * P1C ^ 2 / 2 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
                ' BC is the same segment 2 minus segment 1 difference taken for deflection at P1C.
                ' It uses one higher power and divides by 6 and 24 instead of 2 and 6.
                BC = R1C * P1C ^ 3 / 6 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - _
                    (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
                ' CC and DC repeat the slope and deflection differences at P2C, this time between
                ' segment 3 and segment 2.
                CC = R1C * P2C ^ 2 / 2 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) - (R1C * P2C ^ 2 / 2 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
                DC = R1C * P2C ^ 3 / 6 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - _
                    (R1C * P2C ^ 3 / 6 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
                ' Ec is the load, reaction and moment part of segment 3's deflection, times EI,
                ' evaluated at x = LC.
                Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2
                ' CC2 = 0 enforces zero deflection at the left support, x = 0.
                CC2 = 0
                ' CC5 is segment 3's slope constant. It is solved so that the continuity jumps AC
                ' to DC together with Ec give zero deflection at x = LC.
                CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
                CC4 = (AC * P1C - BC) * I2C(n)
                CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
                CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                ' CC6 = Ec - CC5 * LC makes segment 3's deflection vanish at x = LC.
                CC6 = Ec - CC5 * LC
                ' SlabDefImpLdPatternSub takes no arguments, so it can only see the constants
                ' through these module-level variables.
                Call SlabDefImpLdPatternSub()
            Else
                'cantilever
                If n = 1 Then
                    'cantilever propped so use next span constants
                    w = SlabLoadDef(n + 1)
                    ' The first span is a cantilever propped at its inner support. Span 2 is
                    ' solved first, purely to get its starting slope at that support.
                    W1C = SlabLoadDef(n + 1)
                    W2C = SlabLoadDef(n + 1)
                    W3C = SlabLoadDef(n + 1)
                    L = SpanLength(n + 1) / 1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n + 1) / 1000
                    P2C = ChangeDist2(n + 1) / 1000
                    M1C = NegMomSlabDefLHS(n + 1)
                    M2C = NegMomSlabDefRHS(n + 1)
                    R1C = ShearSlabDefLHS(n + 1)
                    ' I1C(2) to I3C(2) are filled here and are assigned again when the loop
                    ' reaches n = 2.
                    I1C(n + 1) = ISlab1(n + 1) * ESlab(n + 1)
                    I2C(n + 1) = ISlab2(n + 1) * ESlab(n + 1)
                    I3C(n + 1) = ISlab3(n + 1) * ESlab(n + 1)
                    If DesignStandard = "BS" Then
                        I1C(n + 1) = ISlab1(n + 1) * BSEsteel
                        I2C(n + 1) = ISlab2(n + 1) * BSEsteel
                        I3C(n + 1) = ISlab3(n + 1) * BSEsteel
                    End If
                    AC = R1C * P1C ^ 2 / 2 / I2C(n + 1) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n + 1) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n + 1) + M1C * P1C / I2C(n + 1) - (R1C * P1C ^ 2 / 2 / I1C(n + 1) - W1C * P1C ^ 3 / 6 / I1C(n + 1) + M1C * P1C / I1C(n + 1))
                    BC = R1C * P1C ^ 3 / 6 / I2C(n + 1) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n + 1) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n + 1) + M1C * P1C ^ 2 / 2 / I2C(n + 1) - _
                        (R1C * P1C ^ 3 / 6 / I1C(n + 1) - W1C * P1C ^ 4 / 24 / I1C(n + 1) + M1C * P1C ^ 2 / 2 / I1C(n + 1))
                    CC = R1C * P2C ^ 2 / 2 / I3C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n + 1) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n + 1) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n + 1) + M1C * P2C / I3C(n + 1) - (R1C * P2C ^ 2 / 2 / I2C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n + 1) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n + 1) + M1C * P2C / I2C(n + 1))
                    DC = R1C * P2C ^ 3 / 6 / I3C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n + 1) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n + 1) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n + 1) + M1C * P2C ^ 2 / 2 / I3C(n + 1) - _
                        (R1C * P2C ^ 3 / 6 / I2C(n + 1) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n + 1) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n + 1) + M1C * P2C ^ 2 / 2 / I2C(n + 1))
                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2
                    CC2 = 0

                    CC5 = I3C(n + 1) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n + 1))
                    CC4 = (AC * P1C - BC) * I2C(n + 1)
                    CC1 = AC * I1C(n + 1) + CC * I1C(n + 1) + CC5 * I1C(n + 1) / I3C(n + 1)
                    CC3 = CC * I2C(n + 1) + CC5 * I2C(n + 1) / I3C(n + 1)
                    CC6 = Ec - CC5 * LC

                    'now add for n =2
                    C1next = -CC1 / I1C(n + 1)
                    w = SlabLoadDef(n)
                    W1C = SlabLoadDef(n)
                    W2C = SlabLoadDef(n)
                    W3C = SlabLoadDef(n)
                    L = SpanLength(n) / 1000 '2325/1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n) / 1000 '915/1000
                    P2C = ChangeDist2(n) / 1000 '1830/1000
                    ' x = 0 is the free tip of the cantilever, so both the end moment and the end
                    ' shear are zero.
                    M1C = 0
                    M2C = NegMomSlabDefRHS(n)
                    R1C = 0
                    I1C(n) = ISlab1(n) * ESlab(n) '385000
                    I2C(n) = ISlab2(n) * ESlab(n) '475000
                    I3C(n) = ISlab3(n) * ESlab(n) '805000
                    'Obsatra changed RM20589
                    If DesignStandard = "BS" Then
                        I1C(n) = ISlab1(n) * BSEsteel
                        I2C(n) = ISlab2(n) * BSEsteel
                        I3C(n) = ISlab3(n) * BSEsteel
                    End If
                    AC = R1C * P1C ^ 2 / 2 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
                    BC = R1C * P1C ^ 3 / 6 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - _
                        (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
                    CC = R1C * P2C ^ 2 / 2 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) - (R1C * P2C ^ 2 / 2 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
                    DC = R1C * P2C ^ 3 / 6 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - _
                        (R1C * P2C ^ 3 / 6 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2
                    'use C1 from previous rated to 0,0 and not use the C2 for the current rated at L,0
                    CC5 = -I3C(n) * C1next + W1C * P1C / 2 * (L - P1C / 2) ^ 2 + W2C * (P2C - P1C) * (L - P1C - (P2C - P1C) / 2) ^ 2 / 2 + W3C * (L - P2C) ^ 3 / 6
                    ' CC6 gives zero deflection at the support x = LC. The tip at x = 0 is left
                    ' free, so CC2 is solved below rather than set to zero.
                    CC6 = Ec - CC5 * LC

                    ' Back-substitution runs in a fixed order: CC3 from CC5, then CC1 from CC3,
                    ' then CC4 from CC5 and CC6, then CC2 from CC1, CC3 and CC4. Each step needs
                    ' the one before it.
                    CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
                    CC1 = AC * I1C(n) + CC3 * I1C(n) / I2C(n)
                    CC4 = DC * I2C(n) - CC3 * P2C + CC5 * P2C / I3C(n) * I2C(n) + CC6 / I3C(n) * I2C(n)
                    CC2 = BC * I1C(n) - CC1 * P1C + CC3 * P1C / I2C(n) * I1C(n) + CC4 / I2C(n) * I1C(n)

                    Call SlabDefImpLdPatternSub()
                Else
                    'need ending C1
                    w = SlabLoadDef(n - 1)
                    ' The last span is a cantilever. The previous span's loads and geometry are
                    ' reloaded to get its slope at the shared support.
                    W1C = SlabLoadDef(n - 1)
                    W2C = SlabLoadDef(n - 1)
                    W3C = SlabLoadDef(n - 1)
                    L = SpanLength(n - 1) / 1000 '2325/1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n - 1) / 1000 '915/1000
                    P2C = ChangeDist2(n - 1) / 1000 '1830/1000
                    M1C = NegMomSlabDefLHS(n - 1)
                    M2C = NegMomSlabDefRHS(n - 1)
                    R1C = ShearSlabDefLHS(n - 1)
                    ' C1previous is span n-1's slope at x = L, divided by minus its segment 3 EI.
                    ' It reads I3C(n-1), which was assigned on the previous loop pass, and
                    ' C5SlabDef(n-1), so span n-1 must already have been processed.
                    C1previous = (R1C * L ^ 2 / 2 + M1C * L - W1C * P1C * (L - P1C / 2) ^ 2 / 2 - W2C * (P2C - P1C) / 2 * (L - P1C - (P2C - P1C) / 2) ^ 2 - W3C * (L - P2C) ^ 3 / 6 + _
                                   C5SlabDef(n - 1)) / (-I3C(n - 1))

                    w = SlabLoadDef(n)
                    W1C = SlabLoadDef(n) 'PL
                    W2C = SlabLoadDef(n)
                    W3C = SlabLoadDef(n)
                    L = SpanLength(n) / 1000 '2325/1000
                    WC = w
                    LC = L
                    P1C = ChangeDist1(n) / 1000 '915/1000
                    P2C = ChangeDist2(n) / 1000 '1830/1000
                    ' Here x = 0 is the supported end, so this span's own end moment and shear are
                    ' applied there.
                    M1C = NegMomSlabDefLHS(n)
                    M2C = NegMomSlabDefRHS(n)
                    R1C = ShearSlabDefLHS(n)
                    I1C(n) = ISlab1(n) * ESlab(n)
                    I2C(n) = ISlab2(n) * ESlab(n)
                    I3C(n) = ISlab3(n) * ESlab(n)
                    If DesignStandard = "BS" Then
                        I1C(n) = ISlab1(n) * BSEsteel
                        I2C(n) = ISlab2(n) * BSEsteel
                        I3C(n) = ISlab3(n) * BSEsteel
                    End If

                    AC = R1C * P1C ^ 2 / 2 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P1C - P1C) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
                    BC = R1C * P1C ^ 3 / 6 / I2C(n) - W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P1C - P1C) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - _
                        (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
                    CC = R1C * P2C ^ 2 / 2 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 2 / 2 / I3C(n) - W3C * (P2C - P2C) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) - (R1C * P2C ^ 2 / 2 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 / I2C(n) - W2C * (P2C - P1C) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
                    DC = R1C * P2C ^ 3 / 6 / I3C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I3C(n) - W2C * (P2C - P1C) * (P2C - P1C - (P2C - P1C) / 2) ^ 3 / 6 / I3C(n) - W3C * (P2C - P2C) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - _
                        (R1C * P2C ^ 3 / 6 / I2C(n) - W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 / I2C(n) - W2C * (P2C - P1C) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
                    Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - P1C - (P2C - P1C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2
                    ' Zero deflection at the support end, x = 0.
                    CC2 = 0

                    ' The constants are solved forward from the support toward the free tip. CC4
                    ' comes from the P1C jumps and CC6 from the P2C jumps.
                    CC4 = (AC * P1C - BC) * I2C(n)
                    CC6 = (CC * P2C + CC4 / I2C(n) - DC) * I3C(n)
                    ' CC1 makes this span's starting slope equal the previous span's end slope.
                    CC1 = -I1C(n) * C1previous
                    ' CC3 and CC5 carry that slope across P1C and then P2C using the AC and CC
                    ' slope jumps.
                    CC3 = CC1 / I1C(n) * I2C(n) - AC * I2C(n)
                    CC5 = CC3 / I2C(n) * I3C(n) - CC * I3C(n)

                    Call SlabDefImpLdPatternSub()
                End If

            End If

        Next n

        Exit Sub
ErrHand:
        ' A cancel error ends the method quietly. It skips the messages and the project save
        ' below.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        ' The project is saved after any other error has been reported.
        Call SaveProject()

    End Sub

End Module
