' Computes the impact-load deflection of slab span n by splitting the span into three load
' regions: [0,P1C] with line load W1C, [P1C,P2C] with W2C and [P2C,LC] with W3C. For each region
' it sets the slope coefficients A to D and calls CalcSlabDefRegion. It then keeps only the
' candidate positions x1 to x3 that lie inside that region. At those positions it evaluates the
' double-integrated deflection, using the left-end shear and moment of the span and that region's
' integration constants from CC1 to CC6. Each region's result is merged into SlabDeflectionImpLd,
' MaxSlabDefImpLd and MinSlabDefImpLd at index n. Every input and output is shared module state,
' so n, the loads, the region limits and CC1 to CC6 must be set before the call.
Partial Module CompositeCalculations

#Region "Variables"
#End Region

#Region "Deflection Impact Loading Using Double Integration"

    Private Sub SlabDefSubImpLd()
        ' Any runtime error jumps to label 1 at the end, which reports it and saves the project
        ' instead of letting the error escape.
        On Error GoTo 1
        'Beginning of first loaded span of non beaming sheeting 
        A = -W1C / 6
        ' A to D are the coefficients of the slope, the derivative of the bracketed deflection
        ' expression used below. Differentiating V x^3/6 - W1C x^4/24 + M x^2/2 + C1 x gives
        ' -W1C/6 x^3 + V/2 x^2 + M x + C1, so points of zero slope are roots of A x^3 + B x^2 + C
        ' x + D.
        B = ShearSlabLHS(3 + NoofSpans + 1, n) / 2
        C = NegMomSlabLHS(3 + NoofSpans + 1, n)
        D = CC1
        ' CalcSlabDefRegion works from A to D and leaves candidate positions in x1, x2 and x3,
        ' which are read next.
        CalcSlabDefRegion()
        ' A candidate outside this region is replaced by the sentinel -1000, and each later step
        ' skips any position holding that sentinel.
        If x1 >= 0 And x1 <= P1C Then x1 = x1 Else x1 = -1000
        If x2 >= 0 And x2 <= P1C Then x2 = x2 Else x2 = -1000
        If x3 >= 0 And x3 <= P1C Then x3 = x3 Else x3 = -1000
        C1 = CC1
        C2 = CC2
        ' On a cantilever first span with no candidate in this region, position 0 is checked so
        ' the free end is still evaluated.
        If IsCantilever = 1 And n = 1 And x1 = -1000 Then x1 = 0
        ' Deflection is the negated moment integral plus C1 x + C2, divided by this region's
        ' stiffness I1C(n) and scaled by 10^12.
        If x1 <> -1000 Then Deflection1 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x1 ^ 3 / 6 - W1C * x1 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x1 ^ 2 / 2) + C1 * x1 + C2) / I1C(n) * 10 ^ 12
        If x2 <> -1000 Then Deflection2 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x2 ^ 3 / 6 - W1C * x2 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x2 ^ 2 / 2) + C1 * x2 + C2) / I1C(n) * 10 ^ 12
        If x3 <> -1000 Then Deflection3 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x3 ^ 3 / 6 - W1C * x3 ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x3 ^ 2 / 2) + C1 * x3 + C2) / I1C(n) * 10 ^ 12 : Deflection4 = Deflection3
        ' The pick starts from the first in-region deflection, or 0 if there is none, and is then
        ' raised to the largest in-region value.
        If x1 <> -1000 Then SlabDeflectionImpLd(n) = Deflection1 Else If x2 <> -1000 Then SlabDeflectionImpLd(n) = Deflection2 Else If x3 <> -1000 Then SlabDeflectionImpLd(n) = Deflection3 Else SlabDeflectionImpLd(n) = 0
        If Deflection1 > SlabDeflectionImpLd(n) And x1 <> -1000 Then SlabDeflectionImpLd(n) = Deflection1
        If Deflection2 > SlabDeflectionImpLd(n) And x2 <> -1000 Then SlabDeflectionImpLd(n) = Deflection2
        If Deflection3 > SlabDeflectionImpLd(n) And x3 <> -1000 Then SlabDeflectionImpLd(n) = Deflection3
        ' When all three deflections are negative, the pick becomes the one of largest magnitude
        ' instead. For example, -1, -4 and -2 give -4, where the largest-value rule would give -1.
        If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
            SlabDeflectionImpLd(n) = Deflection1
            If Math.Abs(Deflection2) > Math.Abs(SlabDeflectionImpLd(n)) Then SlabDeflectionImpLd(n) = Deflection2
            If Math.Abs(Deflection3) > Math.Abs(SlabDeflectionImpLd(n)) Then SlabDeflectionImpLd(n) = Deflection3
        End If
        'Determine max/min slab deflection
        MaxSlabDefImpLd(n) = SlabDeflectionImpLd(n)
        ' MaxSlabDefImpLd keeps the value of largest magnitude with its sign, so candidates 3 and
        ' -5 give -5.
        If x1 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection1) Then MaxSlabDefImpLd(n) = Deflection1
        If x2 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection2) Then MaxSlabDefImpLd(n) = Deflection2
        If x3 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection3) Then MaxSlabDefImpLd(n) = Deflection3
        If x3 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection4) Then MaxSlabDefImpLd(n) = Deflection4
        MinSlabDefImpLd(n) = SlabDeflectionImpLd(n)
        ' MinSlabDefImpLd keeps the most negative value seen.
        If x1 <> -1000 And MinSlabDefImpLd(n) > Deflection1 Then MinSlabDefImpLd(n) = Deflection1
        If x2 <> -1000 And MinSlabDefImpLd(n) > Deflection2 Then MinSlabDefImpLd(n) = Deflection2
        If x3 <> -1000 And MinSlabDefImpLd(n) > Deflection3 Then MinSlabDefImpLd(n) = Deflection3
        If x3 <> -1000 And MinSlabDefImpLd(n) > Deflection4 Then MinSlabDefImpLd(n) = Deflection4
        ' Values within ±1e-10 are set to exactly 0, so rounding noise does not appear as a tiny
        ' minimum.
        If MinSlabDefImpLd(n) < 0.0000000001 And MinSlabDefImpLd(n) > -0.0000000001 Then MinSlabDefImpLd(n) = 0
        ' These store the load and integration constants that belong to the first region.
        wSlabDefImpLd(n) = W1C : C1SlabDefImpLd(n) = C1 : C2SlabDefImpLd(n) = C2
        'End of first loaded span of non beaming sheeting

        'Beginning of second loaded span of non beaming sheeting 
        A = -W2C / 6
        ' In the second region the first block of load acts as its resultant W1C·P1C at P1C/2, and
        ' W2C starts at P1C. Expanding the slope of the deflection expression below gives these B,
        ' C and D. With W1C=2 and P1C=3, the resultant is 6 at 1.5, which gives the term
        ' -6(x-1.5)^3/6.
        B = ShearSlabLHS(3 + NoofSpans + 1, n) / 2 - W1C * P1C / 2 + W2C * P1C / 2
        C = NegMomSlabLHS(3 + NoofSpans + 1, n) + W1C * P1C ^ 2 / 2 - W2C * P1C ^ 2 / 2
        D = CC3 - W1C * P1C ^ 3 / 8 + W2C * P1C ^ 3 / 6
        CalcSlabDefRegion()
        If x1 >= P1C And x1 <= P2C Then x1 = x1 Else x1 = -1000
        If x2 >= P1C And x2 <= P2C Then x2 = x2 Else x2 = -1000
        If x3 >= P1C And x3 <= P2C Then x3 = x3 Else x3 = -1000
        ' This region uses its own constants, CC3 and CC4.
        C1 = CC3 : C2 = CC4
        If x1 <> -1000 Then Deflection1 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x1 ^ 3 / 6 - W1C * P1C * (x1 - P1C / 2) ^ 3 / 6 - W2C * (x1 - P1C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x1 ^ 2 / 2) + C1 * x1 + C2) / I2C(n) * 10 ^ 12
        If x2 <> -1000 Then Deflection2 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x2 ^ 3 / 6 - W1C * P1C * (x2 - P1C / 2) ^ 3 / 6 - W2C * (x2 - P1C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x2 ^ 2 / 2) + C1 * x2 + C2) / I2C(n) * 10 ^ 12
        If x3 <> -1000 Then Deflection3 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x3 ^ 3 / 6 - W1C * P1C * (x3 - P1C / 2) ^ 3 / 6 - W2C * (x3 - P1C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x3 ^ 2 / 2) + C1 * x3 + C2) / I2C(n) * 10 ^ 12 : Deflection4 = Deflection3
        ' Deflection4 becomes this region's pick. It starts as the first valid value and is raised
        ' to the largest one. If the result is still negative, it is replaced by any valid value
        ' of larger magnitude.
        If x1 <> -1000 Then Deflection4 = Deflection1 Else If x2 <> -1000 Then Deflection4 = Deflection2 Else If x3 <> -1000 Then Deflection4 = Deflection3 Else Deflection4 = 0
        If Deflection1 > Deflection4 And x1 <> -1000 Then Deflection4 = Deflection1
        If Deflection2 > Deflection4 And x2 <> -1000 Then Deflection4 = Deflection2
        If Deflection3 > Deflection4 And x3 <> -1000 Then Deflection4 = Deflection3
        If Deflection4 < 0 Then
            If x1 <> -1000 And Math.Abs(Deflection1) > Math.Abs(Deflection4) Then Deflection4 = Deflection1
            If x2 <> -1000 And Math.Abs(Deflection2) > Math.Abs(Deflection4) Then Deflection4 = Deflection2
            If x3 <> -1000 And Math.Abs(Deflection3) > Math.Abs(Deflection4) Then Deflection4 = Deflection3
        End If
        'Determine max/min slab deflection
        If (x1 <> -1000 Or x2 <> -1000 Or x3 <> -1000) And Deflection4 > SlabDeflectionImpLd(n) And Not (Deflection4 < 0 And SlabDeflectionImpLd(n) < 0) Then
            SlabDeflectionImpLd(n) = Deflection4 : C1SlabDefImpLd(n) = CC3 : C2SlabDefImpLd(n) = CC4
        Else : If Deflection4 < 0 And SlabDeflectionImpLd(n) < 0 Then If Math.Abs(Deflection4) > Math.Abs(SlabDeflectionImpLd(n)) Then SlabDeflectionImpLd(n) = Deflection4 : C1SlabDefImpLd(n) = CC3 : C2SlabDefImpLd(n) = CC4
        End If
        ' The running extremes carry on across regions and are never reset between them.
        If x1 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection1) Then MaxSlabDefImpLd(n) = Deflection1
        If x2 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection2) Then MaxSlabDefImpLd(n) = Deflection2
        If x3 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection3) Then MaxSlabDefImpLd(n) = Deflection3
        If x3 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection4) Then MaxSlabDefImpLd(n) = Deflection4
        If x1 <> -1000 And MinSlabDefImpLd(n) > Deflection1 Then MinSlabDefImpLd(n) = Deflection1
        If x2 <> -1000 And MinSlabDefImpLd(n) > Deflection2 Then MinSlabDefImpLd(n) = Deflection2
        If x3 <> -1000 And MinSlabDefImpLd(n) > Deflection3 Then MinSlabDefImpLd(n) = Deflection3
        If x3 <> -1000 And MinSlabDefImpLd(n) > Deflection4 Then MinSlabDefImpLd(n) = Deflection4
        'End of second loaded span of non beaming sheeting

        'Beginning of third loaded span of non beaming sheeting  
        A = -W3C / 6
        ' In the third region the W2C block between P1C and P2C acts as its resultant W2C(P2C-P1C)
        ' at its midpoint (P1C+P2C)/2, and W3C starts at P2C. With P1C=2, P2C=6 and W2C=1, the
        ' resultant is 4 acting at 4.
        B = ShearSlabLHS(3 + NoofSpans + 1, n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2
        C = NegMomSlabLHS(3 + NoofSpans + 1, n) + W1C * P1C ^ 2 / 2 + W2C * (P2C - P1C) / 2 * (P1C + P2C) - W3C * P2C ^ 2 / 2
        D = CC5 - W1C * P1C ^ 3 / 8 - W2C * (P2C - P1C) / 2 * (P1C + P2C) ^ 2 / 4 + W3C * P2C ^ 3 / 6
        CalcSlabDefRegion()
        If x1 >= P2C And x1 <= LC Then x1 = x1 Else x1 = -1000
        If x2 >= P2C And x2 <= LC Then x2 = x2 Else x2 = -1000
        If x3 >= P2C And x3 <= LC Then x3 = x3 Else x3 = -1000
        C1 = CC5 : C2 = CC6
        ' On a cantilever last span with no third candidate, x3 is set to SpanLength(n)/1000 so
        ' the free end is evaluated.
        If IsCantilever = 1 And n = NoofSpans And x3 = -1000 Then x3 = SpanLength(n) / 1000
        If x1 <> -1000 Then Deflection1 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x1 ^ 3 / 6 - W1C * P1C * (x1 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) / 6 * (x1 - (P1C + P2C) / 2) ^ 3 - W3C * (x1 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x1 ^ 2 / 2) + C1 * x1 + C2) / I3C(n) * 10 ^ 12
        If x2 <> -1000 Then Deflection2 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x2 ^ 3 / 6 - W1C * P1C * (x2 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) / 6 * (x2 - (P1C + P2C) / 2) ^ 3 - W3C * (x2 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x2 ^ 2 / 2) + C1 * x2 + C2) / I3C(n) * 10 ^ 12
        If x3 <> -1000 Then Deflection3 = -((ShearSlabLHS(3 + NoofSpans + 1, n) * x3 ^ 3 / 6 - W1C * P1C * (x3 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) / 6 * (x3 - (P1C + P2C) / 2) ^ 3 - W3C * (x3 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans + 1, n) * x3 ^ 2 / 2) + C1 * x3 + C2) / I3C(n) * 10 ^ 12 : Deflection4 = Deflection3
        If x1 <> -1000 Then Deflection4 = Deflection1 Else If x2 <> -1000 Then Deflection4 = Deflection2 Else If x3 <> -1000 Then Deflection4 = Deflection3 Else Deflection4 = 0
        If Deflection1 > Deflection4 And x1 <> -1000 Then Deflection4 = Deflection1
        If Deflection2 > Deflection4 And x2 <> -1000 Then Deflection4 = Deflection2
        If Deflection3 > Deflection4 And x3 <> -1000 Then Deflection4 = Deflection3
        If Deflection4 < 0 Then
            If x1 <> -1000 And Math.Abs(Deflection1) > Math.Abs(Deflection4) Then Deflection4 = Deflection1
            If x2 <> -1000 And Math.Abs(Deflection2) > Math.Abs(Deflection4) Then Deflection4 = Deflection2
            If x3 <> -1000 And Math.Abs(Deflection3) > Math.Abs(Deflection4) Then Deflection4 = Deflection3
        End If
        'Determine max/min slab deflection
        If (x1 <> -1000 Or x2 <> -1000 Or x3 <> -1000) And Deflection4 > SlabDeflectionImpLd(n) And Not (Deflection4 < 0 And SlabDeflectionImpLd(n) < 0) Then
            SlabDeflectionImpLd(n) = Deflection4 : C1SlabDefImpLd(n) = CC5 : C2SlabDefImpLd(n) = CC6
        Else : If Deflection4 < 0 And SlabDeflectionImpLd(n) < 0 Then If Math.Abs(Deflection4) > Math.Abs(SlabDeflectionImpLd(n)) Then SlabDeflectionImpLd(n) = Deflection4 : C1SlabDefImpLd(n) = CC5 : C2SlabDefImpLd(n) = CC6
        End If

        ' These steps fold the third region into the span's running extremes.
        If x1 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection1) Then MaxSlabDefImpLd(n) = Deflection1
        If x2 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection2) Then MaxSlabDefImpLd(n) = Deflection2
        If x3 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection3) Then MaxSlabDefImpLd(n) = Deflection3
        If x3 <> -1000 And Math.Abs(MaxSlabDefImpLd(n)) < Math.Abs(Deflection4) Then MaxSlabDefImpLd(n) = Deflection4
        If x1 <> -1000 And MinSlabDefImpLd(n) > Deflection1 Then MinSlabDefImpLd(n) = Deflection1
        If x2 <> -1000 And MinSlabDefImpLd(n) > Deflection2 Then MinSlabDefImpLd(n) = Deflection2
        If x3 <> -1000 And MinSlabDefImpLd(n) > Deflection3 Then MinSlabDefImpLd(n) = Deflection3
        If x3 <> -1000 And MinSlabDefImpLd(n) > Deflection4 Then MinSlabDefImpLd(n) = Deflection4
        'End of third loaded span of non beaming sheeting
        C1SlabDefImpLd(n) = CC1 : C2SlabDefImpLd(n) = CC2 : C3SlabDefImpLd(n) = CC3 : C4SlabDefImpLd(n) = CC4 : C5SlabDefImpLd(n) = CC5 : C6SlabDefImpLd(n) = CC6
        ' Exit Sub keeps normal completion from falling through into the error handler.
        Exit Sub
1:
        ' An error whose message text is "Cancel was selected." ends the routine silently. Any
        ' other error is shown to the user, followed by a second message, and the project is then
        ' saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Contoso Decking for advice. The project data will now be saved.")
        SaveProject()
    End Sub

#End Region

End Module
