' Solves the piecewise bending equations for a member whose stiffness changes at P1C and P2C,
' loaded by the end reaction R1C, the end moment M1C and a distributed load WC, to get its
' integration constants and its end slopes. FindSlopes reads these module-level inputs and the
' stiffness arrays I1C, I2C and I3C at index n, so they must be set before it is called. It writes
' AC to DC, Ec, CC1 to CC6, SlopeLHS and SlopeRHS back to module state, and it may shift P1C and
' P2C. When the load has a length B, the four breakpoints are put in order, and the constants are
' chained left to right for deflection, then right to left for slope.
Partial Module FormworkCalculations
#Region "Public Declarations"
#End Region
#Region "Slope and Deflection Calculation"
    ''' <summary>
    ''' A and B are in millimetres and are divided by 1000 to compare with P1C, P2C and LC, so the
    ''' load runs from A/1000 to (A+B)/1000.
    ''' </summary>
    Private Sub FindSlopes()
        '!---------------------------------------------------------------------------------------------------
        '!   Calculates deflections and slopes
        '!---------------------------------------------------------------------------------------------------

        Dim B1 As Double
        ' ff is the jump in the deflection constant at the load start; ffc and ffd are the slope
        ' and deflection jumps at the load end.
        Dim ff, ffc, ffd As Double
        ' These hold the breakpoints once ordered: fLC is the leftmost, then fP1, then fP2, and
        ' fP2C is the rightmost.
        Dim fLC, fP1, fP2, fP2C As Double
        Dim A1, C1, D1 As Double
        ' X holds the slope and deflection jumps at each ordered breakpoint, in pairs 1-2, 3-4,
        ' 5-6 and 7-8, and C holds the stiffness on each side of it.
        Dim X(0 To 10), C(0 To 10) As Double

        On Error GoTo ErrHand

        ' With B = 0 the WC terms act from x = 0 over the whole length, and with WC = 0 they
        ' vanish, so the fixed order 0, P1C, P2C, LC is used in closed form.
        If B = 0 Or WC = 0 Then
            ' AC is the change in the slope constant at P1C: the integrated moment over I2 minus
            ' the same over I1, which keeps E·I·dy/dx continuous across the stiffness step.
            AC = R1C * P1C ^ 2 / 2 / I2C(n) - WC * P1C ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) - _
                (R1C * P1C ^ 2 / 2 / I1C(n) - WC * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
            ' BC is the matching change in the deflection constant, one integration higher.
            BC = R1C * P1C ^ 3 / 6 / I2C(n) - WC * P1C ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - _
                (R1C * P1C ^ 3 / 6 / I1C(n) - WC * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
            ' CC and DC are the same pair at P2C, between stiffness I2 and I3.
            CC = R1C * P2C ^ 2 / 2 / I3C(n) - WC * P2C ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) - _
                (R1C * P2C ^ 2 / 2 / I2C(n) - WC * P2C ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
            DC = R1C * P2C ^ 3 / 6 / I3C(n) - WC * P2C ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - _
                (R1C * P2C ^ 3 / 6 / I2C(n) - WC * P2C ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
            ' Ec is the negative of the twice-integrated moment at x = LC, and it is used to make
            ' the deflection zero at the right end.
            Ec = (WC * LC ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2)
            ' A zero deflection constant at x = 0 pins the left end.
            CC2 = 0
            ' CC5 is solved from zero deflection at LC; CC1 and CC3 then follow by carrying the
            ' slope jumps back to the left.
            CC5 = (I3C(n) / LC) * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
            CC4 = ((AC * P1C - BC) * I2C(n))
            CC1 = AC * I1C(n) + CC * (I1C(n)) + CC5 * I1C(n) / I3C(n)
            CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
            CC6 = (Ec - CC5 * LC)
        Else

            'Ensure point load is not calculated at an abutment
            'Not the slick way to do it, but it works
            If (P1C < (A / 1000 + 0.000001)) And (P1C > (A / 1000 - 0.000001)) Then
                ' For example, with A = 500 and P1C = 0.5, P1C becomes 0.499999, which falls in
                ' the before-load case below.
                P1C = P1C - 0.000001
            ElseIf (P1C < ((A + B) / 1000 + 0.000001)) And (P1C > ((A + B) / 1000 - 0.000001)) Then
                P1C = P1C - 0.000001
            End If

            ' P2C gets the same nudge, so neither point sits exactly on a load edge.
            If (P2C < (A / 1000 + 0.000001)) And (P2C > (A / 1000 - 0.000001)) Then
                P2C = P2C - 0.000001
            ElseIf (P2C < ((A + B) / 1000 + 0.000001)) And (P2C > ((A + B) / 1000 - 0.000001)) Then
                P2C = P2C - 0.000001
            End If

            'Find the design slopes at the abutments, knowing the constants
            'Section 1
            If P1C <= A / 1000 Then
                ' Before the load starts, only R1C and M1C bend the member.
                AC = R1C * P1C ^ 2 / 2 / I2C(n) + M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) + M1C * P1C / I1C(n))
                BC = R1C * P1C ^ 3 / 6 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - (R1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
            ElseIf P1C <= (A + B) / 1000 Then
                'In this section
                AC = R1C * P1C ^ 2 / 2 / I2C(n) - WC * (P1C - A / 1000) ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) - _
                    (R1C * P1C ^ 2 / 2 / I1C(n) - WC * (P1C - A / 1000) ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
                ' Inside the load, only the length from A/1000 up to P1C acts, which gives the
                ' powers of (P1C - A/1000).
                BC = R1C * P1C ^ 3 / 6 / I2C(n) - WC * (P1C - A / 1000) ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - _
                    (R1C * P1C ^ 3 / 6 / I1C(n) - WC * (P1C - A / 1000) ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
            Else
                'In span
                AC = R1C * P1C ^ 2 / 2 / I2C(n) - WC * B / 1000 * (P1C - A / 1000 - B / 1000 / 2) ^ 2 / 2 / I2C(n) + _
                    M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) - WC * B / 1000 * (P1C - A / 1000 - B / 1000 / 2) ^ 2 / 2 / I1C(n) + _
                    M1C * P1C / I1C(n))
                ' Past the load, the whole load WC·B/1000 acts as a point force at its centre,
                ' A/1000 + B/2000.
                BC = R1C * P1C ^ 3 / 6 / I2C(n) - WC * B / 1000 * (P1C - A / 1000 - B / 1000 / 2) ^ 3 / 6 / I2C(n) + _
                    M1C * P1C ^ 2 / 2 / I2C(n) - (R1C * P1C ^ 3 / 6 / I1C(n) - WC * B / 1000 * (P1C - A / 1000 - B / 1000 / 2) ^ 3 / 6 / I1C(n) + _
                    M1C * P1C ^ 2 / 2 / I1C(n))
            End If

            'Section 2
            If P2C <= A / 1000 Then
                ' The same three cases apply at P2C, with I2 to its left and I3 to its right.
                CC = R1C * P2C ^ 2 / 2 / I3C(n) + M1C * P2C / I3C(n) - (R1C * P2C ^ 2 / 2 / I2C(n) + M1C * P2C / I2C(n))
                DC = R1C * P2C ^ 3 / 6 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - (R1C * P2C ^ 3 / 6 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
            ElseIf P2C <= (A + B) / 1000 Then
                'In this section
                CC = R1C * P2C ^ 2 / 2 / I3C(n) - WC * (P2C - A / 1000) ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) - _
                    (R1C * P2C ^ 2 / 2 / I2C(n) - WC * (P2C - A / 1000) ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
                DC = R1C * P2C ^ 3 / 6 / I3C(n) - WC * (P2C - A / 1000) ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - _
                    (R1C * P2C ^ 3 / 6 / I2C(n) - WC * (P2C - A / 1000) ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
            Else
                'In span
                CC = R1C * P2C ^ 2 / 2 / I3C(n) - WC * B / 1000 * (P2C - A / 1000 - B / 1000 / 2) ^ 2 / 2 / I3C(n) + _
                    M1C * P2C / I3C(n) - _
                    (R1C * P2C ^ 2 / 2 / I2C(n) - WC * B / 1000 * (P2C - A / 1000 - B / 1000 / 2) ^ 2 / 2 / I2C(n) + _
                    M1C * P2C / I2C(n))
                DC = R1C * P2C ^ 3 / 6 / I3C(n) - WC * B / 1000 * (P2C - A / 1000 - B / 1000 / 2) ^ 3 / 6 / I3C(n) + _
                    M1C * P2C ^ 2 / 2 / I3C(n) - (R1C * P2C ^ 3 / 6 / I2C(n) - WC * B / 1000 * _
                    (P2C - A / 1000 - B / 1000 / 2) ^ 3 / 6 / I2C(n) + _
                    M1C * P2C ^ 2 / 2 / I2C(n))
            End If

            If LC < (A + B) / 1000 Then
                ' If LC ends inside the load, only the length from A/1000 to LC loads the member.
                Ec = ((WC * (LC - A / 1000) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2))
            Else
                Ec = ((WC * B / 1000 * (LC - A / 1000 - B / 1000 / 2) ^ 3 / 6 - R1C * LC ^ 3 / 6 - _
                    M1C * LC ^ 2 / 2))
            End If

            'Find EIdy/dx through the first abutment
            Dim I1A As Double, I2A As Double
            ' The stiffness at the load start is chosen by where A/1000 lies against P1C and P2C;
            ' each branch gives I1A and I2A the same value, so fc and ff below come out as zero.
            If A / 1000 < P1C Then
                I1A = I1C(n)
                I2A = I1C(n)
            ElseIf A / 1000 = P1C Then
                I1A = I2C(n)
                I2A = I2C(n)
            ElseIf A / 1000 < P2C Then
                I1A = I2C(n)
                I2A = I2C(n)
            ElseIf A / 1000 = P2C Then
                I1A = I3C(n)
                I2A = I3C(n)
            Else
                I1A = I3C(n)
                I2A = I3C(n)
            End If

            'Find EIdy/dx through the second abutment
            Dim i1b As Double, I2b As Double
            ' The stiffness at the load end is chosen in the same way.
            If (A + B) / 1000 < P1C Then
                i1b = I1C(n)
                I2b = I1C(n)
            ElseIf (A + B) / 1000 = P1C Then
                i1b = I2C(n)
                I2b = I2C(n)
            ElseIf (A + B) / 1000 < P2C Then
                i1b = I2C(n)
                I2b = I2C(n)
            ElseIf (A + B) / 1000 = P2C Then
                i1b = I3C(n)
                I2b = I3C(n)
            Else
                i1b = I3C(n)
                I2b = I3C(n)
            End If

            fc = R1C * (A / 1000) ^ 2 / 2 / I2A + M1C * A / 1000 / I2A - (R1C * (A / 1000) ^ 2 / 2 / I1A + M1C * (A / 1000) / I1A)
            ff = R1C * (A / 1000) ^ 3 / 6 / I2A + M1C * (A / 1000) ^ 2 / 2 / I2A - (R1C * (A / 1000) ^ 3 / 6 / I1A + M1C * (A / 1000) ^ 2 / 2 / I1A)
            ' Here the I2b terms treat the load as a resultant at its centre, while the i1b terms
            ' use the polynomial for a load of length B, so ffc and ffd are not zero even when i1b
            ' equals I2b.
            ffc = R1C * ((A + B) / 1000) ^ 2 / 2 / I2b - WC * (B / 1000) * (B / 1000 / 2) ^ 2 / 2 / I2b + M1C * ((A + B) / 1000) / I2b - _
                (R1C * ((A + B) / 1000) ^ 2 / 2 / i1b - WC * (B / 1000) ^ 3 / 6 / i1b + M1C * (A + B) / 1000 / i1b)
            ffd = R1C * ((A + B) / 1000) ^ 3 / 6 / I2b - WC * B / 1000 * (B / 1000 / 2) ^ 3 / 6 / I2b + M1C * ((A + B) / 1000) ^ 2 / 2 / I2b - _
                (R1C * ((A + B) / 1000) ^ 3 / 6 / i1b - WC * (B / 1000) ^ 4 / 24 / i1b + M1C * ((A + B) / 1000) ^ 2 / 2 / i1b)

            'Assume start point is at the first abutment
            fLC = A / 1000
            ' This starts with the load start as the leftmost point and replaces it with any
            ' smaller position, carrying that point's jumps and stiffnesses with it.
            X(1) = fc : X(2) = ff : C(1) = I1A : C(2) = I2A
            If P1C < fLC Then fLC = P1C : X(1) = AC : X(2) = BC : C(1) = I1C(n) : C(2) = I2C(n)
            If P2C < fLC Then fLC = P2C : X(1) = CC : X(2) = DC : C(1) = I2C(n) : C(2) = I3C(n)
            If (A + B) / 1000 < fLC Then fLC = (A + B) / 1000 : X(1) = ffc : X(2) = ffd : C(1) = i1b : C(2) = I2b

            'Assume end point is at the second abutment
            fP2C = A / 1000
            X(7) = fc : X(8) = ff : C(7) = I1A : C(8) = I2A
            If P1C > fP2C Then fP2C = P1C : X(7) = AC : X(8) = BC : C(7) = I1C(n) : C(8) = I2C(n)
            If P2C > fP2C Then fP2C = P2C : X(7) = CC : X(8) = DC : C(7) = I2C(n) : C(8) = I3C(n)
            ' With >=, a tie for rightmost goes to the load end.
            If (A + B) / 1000 >= fP2C Then fP2C = (A + B) / 1000 : X(7) = ffc : X(8) = ffd : C(7) = i1b : C(8) = I2b

            'Assume start point is at the first point load
            fP1 = P1C
            X(3) = AC : X(4) = BC : C(3) = I1C(n) : C(4) = I2C(n)
            'In any previous sections
            If fLC = fP1 Then 'The start point was not the abuttment
                fP1 = A / 1000
                X(3) = fc : X(4) = ff : C(3) = I1A : C(4) = I2A
            End If
            If (A + B) / 1000 < fP1 Then fP1 = (A + B) / 1000 : X(3) = ffc : X(4) = ffd : C(3) = i1b : C(4) = I2b
            If P2C < fP1 Then fP1 = P2C : X(3) = CC : X(4) = DC : C(3) = I2C(n) : C(4) = I3C(n)

            'Find the remaining point between the start and end points
            If (P1C = fLC Or P1C = fP1 Or P1C = fP2C) Then
                ' Whichever of P1C, P2C or the load start is not yet placed becomes the third
                ' point. For example, with A = 500, B = 1000, P1C = 1.0 and P2C = 2.0, the order
                ' is 0.5, 1.0, 2.0 and then the load end 1.5 as fP2.
                If (P2C = fLC Or P2C = fP1 Or P2C = fP2C) Then
                    'This situation does not work, however, the point loads are the same, so it's not too much of a problem
                    If (A / 1000 = fLC Or A / 1000 = fP1 Or A / 1000 = fP2C) Then
                        'Either this section of beam is just a concentrated load,
                        'Or something went wrong (this section will be too small to fit the abutment, I think)
                        fP2 = (A + B) / 1000
                        X(5) = ffc : X(6) = ffd : C(5) = i1b : C(6) = I2b
                    Else
                        fP2 = A / 1000
                        X(5) = fc : X(6) = ff : C(5) = I1A : C(6) = I2A
                    End If
                Else
                    fP2 = P2C
                    X(5) = CC : X(6) = DC : C(5) = I2C(n) : C(6) = I3C(n)
                End If
            Else
                fP2 = P1C
                X(5) = AC : X(6) = BC : C(5) = I1C(n) : C(6) = I2C(n)
            End If

            CC2 = 0
            ' The deflection constants are chained left to right, each jump being scaled by the
            ' stiffness on either side of its breakpoint.
            CC4 = X(1) * fLC * C(2) - X(2) * C(2)
            CC6 = (X(3) * fP1 + CC4 / C(3) - X(4)) * C(4)
            A1 = (X(5) * fP2 + CC6 / C(5) - X(6)) * C(6)
            C1 = (X(7) * fP2C + A1 / C(7) - X(8)) * C(8)
            ' B1 is chosen so that the deflection is zero at x = LC, which closes the forward
            ' chain.
            B1 = (Ec - C1) / LC 'initial condition
            ' The slope constants are then carried back from right to left to reach CC1 for the
            ' first section.
            D1 = (X(7) + B1 / C(8)) * C(7)
            CC5 = (X(5) + D1 / C(6)) * C(5)
            CC3 = (X(3) + CC5 / C(4)) * C(3)
            CC1 = (X(1) + CC3 / C(2)) * C(1)

            'End if for calculating P1C, P2C, A etc.
        End If

        ' At x = 0 every load term is zero, so this reduces to -CC1/I1C(n).
        SlopeLHS = (R1C * 0 ^ 2 / 2 - WC * 0 ^ 3 / 6 + M1C * 0 + CC1) / -I1C(n)

        If B = 0 Or WC = 0 Then
            ' The slope at LC uses CC5 as the constant of the last section.
            SlopeRHS = (R1C * LC ^ 2 / 2 - WC * LC ^ 3 / 6 + M1C * LC + CC5) / -I3C(n)
        Else
            ' This uses the resultant form of the load, which matches LC lying beyond the load
            ' end.
            SlopeRHS = ((R1C * LC ^ 2 / 2 - WC * B / 1000 * ((LC - A / 1000 - B / 1000 / 2) ^ 2) / 2 + M1C * LC + B1) / -I3C(n))
        End If

        ' Leaving here keeps a normal run out of the error handler.
        Exit Sub

ErrHand:
        ' A cancel returns quietly, without any message or save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' Any other error saves the project data after showing the messages.
        SaveProject()
    End Sub
#End Region
End Module
