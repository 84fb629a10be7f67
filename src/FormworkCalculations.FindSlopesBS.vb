' Computes the end slopes SlopeLHS and SlopeRHS of a beam span whose second moment of area changes
' along its length. It integrates the bending moment from the left reaction R1C, the end moment
' M1C and the distributed load WC twice, then picks integration constants for each segment. At
' every point where the section or the load changes, a pair of jump terms keeps slope and
' deflection continuous. Deflection constants are chained left to right from zero at x = 0, the
' last slope constant follows from zero deflection at x = LC, and slope constants are then chained
' back right to left to reach CC1. Inputs and results are shared module fields such as n, LC, A,
' B, P1C, P2C and the inertia arrays, so these must be set before the call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Module FormworkCalculations

    ''' <summary>
    ''' Slopes come out as −(moment integral + slope constant) / inertia. A and B are divided by
    ''' 1000 everywhere to match the units of LC, P1C and P2C.
    ''' </summary>
    Private Sub FindSlopesBS()

        ' fs holds, in slots 1 to 8, the slope and deflection jump pairs for four breakpoints in
        ' ascending order. xs holds the inertias to the left and right of each breakpoint. Slots
        ' 0, 9 and 10 are not used here.
        Dim fs(10) As Double
        Dim xs(10) As Double

        ' Sends any runtime error in the calculation to errTrap below.
        On Error GoTo errTrap

        Dim Ee As Double
        Dim EE1 As Double
        Dim Z As Double

        ' With no load block (B = 0) or no load (WC = 0), the span is treated as five stiffness
        ' segments IBS(n,1..5) split at xBS(n,1..4), and any load WC runs from x = 0. Otherwise
        ' three inertias I1C..I3C split at P1C and P2C are used, with a load block from A to A +
        ' B.
        If B = 0 Or WC = 0 Then
            AC = (R1C * (xBS(n, 1) ^ 2) / (2 * IBS(n, 2))) - (WC * (xBS(n, 1) ^ 3) / (6 * IBS(n, 2))) + (M1C * xBS(n, 1) / IBS(n, 2)) - ((R1C * (xBS(n, 1) ^ 2) / (2 * IBS(n, 1))) - (WC * (xBS(n, 1) ^ 3) / (6 * IBS(n, 1))) + (M1C * xBS(n, 1) / IBS(n, 1)))
            ' BC is the matching jump for the deflection integral, used to keep deflection
            ' continuous at xBS(n,1). CC, DC and EC1..HC1 repeat both jumps at the next three
            ' breakpoints.
            BC = (R1C * (xBS(n, 1) ^ 3) / (6 * IBS(n, 2))) - (WC * (xBS(n, 1) ^ 4) / (24 * IBS(n, 2))) + (M1C * (xBS(n, 1) ^ 2) / (2 * IBS(n, 2))) - ((R1C * (xBS(n, 1) ^ 3) / (6 * IBS(n, 1))) - (WC * (xBS(n, 1) ^ 4) / (24 * IBS(n, 1))) + (M1C * (xBS(n, 1) ^ 2) / (2 * IBS(n, 1))))
            CC = (R1C * (xBS(n, 2) ^ 2) / (2 * IBS(n, 3))) - (WC * (xBS(n, 2) ^ 3) / (6 * IBS(n, 3))) + (M1C * xBS(n, 2) / IBS(n, 3)) - ((R1C * (xBS(n, 2) ^ 2) / (2 * IBS(n, 2))) - (WC * (xBS(n, 2) ^ 3) / (6 * IBS(n, 2))) + (M1C * xBS(n, 2) / IBS(n, 2)))
            DC = (R1C * (xBS(n, 2) ^ 3) / (6 * IBS(n, 3))) - (WC * (xBS(n, 2) ^ 4) / (24 * IBS(n, 3))) + (M1C * (xBS(n, 2) ^ 2) / (2 * IBS(n, 3))) - ((R1C * (xBS(n, 2) ^ 3) / (6 * IBS(n, 2))) - (WC * (xBS(n, 2) ^ 4) / (24 * IBS(n, 2))) + (M1C * (xBS(n, 2) ^ 2) / (2 * IBS(n, 2))))

            Dim EC1 As Double = (R1C * (xBS(n, 3) ^ 2) / (2 * IBS(n, 4))) - (WC * (xBS(n, 3) ^ 3) / (6 * IBS(n, 4))) + (M1C * xBS(n, 3) / IBS(n, 4)) - ((R1C * (xBS(n, 3) ^ 2) / (2 * IBS(n, 3))) - (WC * (xBS(n, 3) ^ 3) / (6 * IBS(n, 3))) + (M1C * xBS(n, 3) / IBS(n, 3)))
            Dim FC1 As Double = (R1C * (xBS(n, 3) ^ 3) / (6 * IBS(n, 4))) - (WC * (xBS(n, 3) ^ 4) / (24 * IBS(n, 4))) + (M1C * (xBS(n, 3) ^ 2) / (2 * IBS(n, 4))) - ((R1C * (xBS(n, 3) ^ 3) / (6 * IBS(n, 3))) - (WC * (xBS(n, 3) ^ 4) / (24 * IBS(n, 3))) + (M1C * (xBS(n, 3) ^ 2) / (2 * IBS(n, 3))))
            Dim GC1 As Double = (R1C * (xBS(n, 4) ^ 2) / (2 * IBS(n, 5))) - (WC * (xBS(n, 4) ^ 3) / (6 * IBS(n, 5))) + (M1C * xBS(n, 4) / IBS(n, 5)) - ((R1C * (xBS(n, 4) ^ 2) / (2 * IBS(n, 4))) - (WC * (xBS(n, 4) ^ 3) / (6 * IBS(n, 4))) + (M1C * xBS(n, 4) / IBS(n, 4)))
            Dim HC1 As Double = (R1C * (xBS(n, 4) ^ 3) / (6 * IBS(n, 5))) - (WC * (xBS(n, 4) ^ 4) / (24 * IBS(n, 5))) + (M1C * (xBS(n, 4) ^ 2) / (2 * IBS(n, 5))) - ((R1C * (xBS(n, 4) ^ 3) / (6 * IBS(n, 4))) - (WC * (xBS(n, 4) ^ 4) / (24 * IBS(n, 4))) + (M1C * (xBS(n, 4) ^ 2) / (2 * IBS(n, 4))))


            ' Ec is minus the particular deflection integral at x = LC, so zero deflection at the
            ' right end reads: last slope constant × LC + last deflection constant = Ec.
            Ec = (WC * (LC ^ 4) / 24) - (R1C * (LC ^ 3) / 6) - (M1C * (LC ^ 2) / 2)

            ' CC2 = 0 is the first segment's deflection constant, which gives zero deflection at x
            ' = 0.
            CC2 = 0
            ' EE1, the slope constant of the last segment, chains every deflection jump from CC2 =
            ' 0 to the end and solves the right-end condition against Ec.
            EE1 = (IBS(n, 5) / LC) * (DC - (CC * xBS(n, 2)) - (AC * xBS(n, 1)) + BC + FC1 - (EC1 * xBS(n, 3)) + HC1 - (GC1 * xBS(n, 4)) + (Ec / IBS(n, 5)))
            ' Deflection constants are carried left to right: CC4 for segment 2, CC6 for segment 3
            ' and DD for segment 4, each from the previous one plus the local jump.
            CC4 = (AC * xBS(n, 1) - BC) * IBS(n, 2)
            CC6 = IBS(n, 3) * ((CC4 / IBS(n, 2)) - DC + (CC * xBS(n, 2)))
            Dim DD As Double = IBS(n, 4) * ((CC6 / IBS(n, 3)) - FC1 + (EC1 * xBS(n, 3)))
            ' Starting from EE1, slope constants are carried back right to left through Ee, CC5,
            ' CC3 and CC1 using the continuity relation. Of these, only CC1 and EE1 feed the
            ' slopes at the end of this routine.
            Ee = IBS(n, 4) * (GC1 + (EE1 / IBS(n, 5)))
            CC5 = IBS(n, 3) * (EC1 + (Ee / IBS(n, 4)))
            CC3 = IBS(n, 2) * (CC + (CC5 / IBS(n, 3)))
            CC1 = IBS(n, 1) * (AC + (CC3 / IBS(n, 2)))

            Dim FF As Double = Ec - (EE1 * LC)
        Else
            ' A stiffness change that lands exactly on the start or end of the load block is moved
            ' 0.000001 to the left, so it does not coincide with a load point. For example, P1C =
            ' 1.2 with A = 1200 becomes 1.199999.
            If P1C = A / 1000 Then
                P1C = P1C - 0.000001
            ElseIf P1C = (A + B) / 1000 Then
                P1C = P1C - 0.000001
            End If
            If P2C = A / 1000 Then
                P2C = P2C - 0.000001
            ElseIf P2C = (A + B) / 1000 Then
                P2C = P2C - 0.000001
            End If

            ' The jump terms at P1C (I1C to I2C) use the moment integral for a point before the
            ' load block, inside it (load term WC(x−A)³/6), or past it (block resultant WC·B
            ' acting at A + B/2).
            If P1C <= A / 1000 Then
                AC = (R1C * (P1C ^ 2) / (2 * I2C(n))) + (M1C * P1C / I2C(n)) - ((R1C * (P1C ^ 2) / (2 * I1C(n))) + (M1C * P1C / I1C(n)))
                BC = (R1C * (P1C ^ 3) / (6 * I2C(n))) + (M1C * (P1C ^ 2) / (2 * I2C(n))) - ((R1C * (P1C ^ 3) / (6 * I1C(n))) + (M1C * (P1C ^ 2) / (2 * I1C(n))))
            ElseIf P1C <= (A + B) / 1000 Then
                AC = ((R1C * (P1C ^ 2)) / (2 * I2C(n))) - ((WC * ((P1C - (A / 1000)) ^ 3)) / (6 * I2C(n))) + (M1C * P1C / I2C(n)) - (((R1C * (P1C ^ 2)) / (2 * I1C(n))) - ((WC * ((P1C - (A / 1000)) ^ 3)) / (6 * I1C(n))) + (M1C * P1C / I1C(n)))
                BC = ((R1C * (P1C ^ 3)) / (6 * I2C(n))) - ((WC * ((P1C - (A / 1000)) ^ 4)) / (24 * I2C(n))) + (M1C * (P1C ^ 2) / (2 * I2C(n))) - (((R1C * (P1C ^ 3)) / (6 * I1C(n))) - ((WC * ((P1C - (A / 1000)) ^ 4)) / (24 * I1C(n))) + (M1C * (P1C ^ 2) / (2 * I1C(n))))
            Else
                AC = ((R1C * (P1C ^ 2)) / (2 * I2C(n))) - ((WC * (B / 1000) * ((P1C - (A / 1000) - (B / 1000 / 2)) ^ 2)) / (2 * I2C(n))) + (M1C * P1C / I2C(n)) - (((R1C * (P1C ^ 2)) / (2 * I1C(n))) - ((WC * (B / 1000) * ((P1C - (A / 1000) - (B / 1000 / 2)) ^ 2)) / (2 * I1C(n))) + (M1C * P1C / I1C(n)))
                BC = ((R1C * (P1C ^ 3)) / (6 * I2C(n))) - ((WC * (B / 1000) * ((P1C - (A / 1000) - (B / 1000 / 2)) ^ 3)) / (6 * I2C(n))) + (M1C * (P1C ^ 2) / (2 * I2C(n))) - (((R1C * (P1C ^ 3)) / (6 * I1C(n))) - ((WC * (B / 1000) * ((P1C - (A / 1000) - (B / 1000 / 2)) ^ 3)) / (6 * I1C(n))) + (M1C * (P1C ^ 2) / (2 * I1C(n))))
            End If

            ' Same three cases for the jump at P2C, where the inertia changes from I2C to I3C.
            If P2C <= A / 1000 Then
                CC = (R1C * (P2C ^ 2) / (2 * I3C(n))) + (M1C * P2C / I3C(n)) - ((R1C * (P2C ^ 2) / (2 * I2C(n))) + (M1C * P2C / I2C(n)))
                DC = (R1C * (P2C ^ 3) / (6 * I3C(n))) + (M1C * (P2C ^ 2) / (2 * I3C(n))) - ((R1C * (P2C ^ 3) / (6 * I2C(n))) + (M1C * (P2C ^ 2) / (2 * I2C(n))))
            ElseIf P2C <= (A + B) / 1000 Then
                CC = (((R1C * (P2C ^ 2)) / (2 * I3C(n))) - ((WC * ((P2C - (A / 1000)) ^ 3)) / (6 * I3C(n))) + (M1C * P2C / I3C(n))) - (((R1C * (P2C ^ 2)) / (2 * I2C(n))) - ((WC * ((P2C - (A / 1000)) ^ 3)) / (6 * I2C(n))) + (M1C * P2C / I2C(n)))
                DC = (((R1C * (P2C ^ 3)) / (6 * I3C(n))) - ((WC * ((P2C - (A / 1000)) ^ 4)) / (24 * I3C(n))) + (M1C * (P2C ^ 2) / (2 * I3C(n)))) - (((R1C * (P2C ^ 3)) / (6 * I2C(n))) - ((WC * ((P2C - (A / 1000)) ^ 4)) / (24 * I2C(n))) + (M1C * (P2C ^ 2) / (2 * I2C(n))))
            Else
                CC = ((R1C * (P2C ^ 2)) / (2 * I3C(n))) - ((WC * (B / 1000) * ((P2C - (A / 1000) - (B / 1000 / 2)) ^ 2)) / (2 * I3C(n))) + (M1C * P2C / I3C(n)) - (((R1C * (P2C ^ 2)) / (2 * I2C(n))) - ((WC * (B / 1000) * ((P2C - (A / 1000) - (B / 1000 / 2)) ^ 2)) / (2 * I2C(n))) + (M1C * P2C / I2C(n)))
                DC = (((R1C * (P2C ^ 3)) / (6 * I3C(n))) - ((WC * (B / 1000) * ((P2C - (A / 1000) - (B / 1000 / 2)) ^ 3)) / (6 * I3C(n))) + (M1C * (P2C ^ 2) / (2 * I3C(n)))) - (((R1C * (P2C ^ 3)) / (6 * I2C(n))) - ((WC * (B / 1000) * ((P2C - (A / 1000) - (B / 1000 / 2)) ^ 3)) / (6 * I2C(n))) + (M1C * (P2C ^ 2) / (2 * I2C(n))))
            End If

            ' Ec uses the in-block load term when the span ends inside the block, and the
            ' block-resultant term otherwise.
            If LC < (A + B) / 1000 Then
                Ec = ((WC * ((LC - (A / 1000)) ^ 4)) / 24) - (R1C * (LC ^ 3) / 6) - (M1C * (LC ^ 2) / 2)
            Else
                Ec = ((WC * (B / 1000) * ((LC - (A / 1000) - (B / 1000 / 2)) ^ 3)) / 6) - (R1C * (LC ^ 3) / 6) - (M1C * (LC ^ 2) / 2)
            End If

            Dim I1Ca As Double
            Dim I2Ca As Double
            Dim I1Cb As Double
            Dim I2Cb As Double

            ' Finds the stiffness segment containing the load start by comparing A with P1C and
            ' P2C. Each branch gives both sides the same inertia, so fc and gc below cancel to
            ' zero: the load start takes a place in the ordering but carries no jump.
            If A / 1000 < P1C Then
                I1Ca = I1C(n)
                I2Ca = I1C(n)
            ElseIf A / 1000 = P1C Then
                I1Ca = I2C(n)
                I2Ca = I2C(n)
            ElseIf A / 1000 < P2C Then
                I1Ca = I2C(n)
                I2Ca = I2C(n)
            ElseIf A / 1000 = P2C Then
                I1Ca = I3C(n)
                I2Ca = I3C(n)
            Else
                I1Ca = I3C(n)
                I2Ca = I3C(n)
            End If

            ' Same selection for the load end, A + B.
            If (A + B) / 1000 < P1C Then
                I1Cb = I1C(n)
                I2Cb = I1C(n)
            ElseIf (A + B) / 1000 = P1C Then
                I1Cb = I2C(n)
                I2Cb = I2C(n)
            ElseIf (A + B) / 1000 < P2C Then
                I1Cb = I2C(n)
                I2Cb = I2C(n)
            ElseIf (A + B) / 1000 = P2C Then
                I1Cb = I3C(n)
                I2Cb = I3C(n)
            Else
                I1Cb = I3C(n)
                I2Cb = I3C(n)
            End If

            fc = (R1C * ((A / 1000) ^ 2) / (2 * I2Ca)) + (M1C * (A / 1000) / I2Ca) - ((R1C * ((A / 1000) ^ 2) / (2 * I1Ca)) + (M1C * (A / 1000) / I1Ca))
            Dim gc As Double = (R1C * ((A / 1000) ^ 3) / (6 * I2Ca)) + (M1C * ((A / 1000) ^ 2) / (2 * I2Ca)) - ((R1C * ((A / 1000) ^ 3) / (6 * I1Ca)) + (M1C * ((A / 1000) ^ 2) / (2 * I1Ca)))
            ' At x = A + B, the right-hand term uses the block-resultant form of the moment
            ' integral and the left-hand term uses the in-block form.
            Dim fcb As Double = (R1C * (((A + B) / 1000) ^ 2) / (2 * I2Cb)) - ((WC * (B / 1000) * ((B / 1000 / 2) ^ 2)) / (2 * I2Cb)) + (M1C * ((A + B) / 1000) / I2Cb) - ((R1C * (((A + B) / 1000) ^ 2) / (2 * I1Cb)) - ((WC * ((B / 1000) ^ 3)) / (6 * I1Cb)) + (M1C * (A + B) / 1000 / I1Cb))
            Dim gcb As Double = (R1C * (((A + B) / 1000) ^ 3) / (6 * I2Cb)) - ((WC * (B / 1000) * ((B / 1000 / 2) ^ 3)) / (6 * I2Cb)) + (M1C * (((A + B) / 1000) ^ 2) / (2 * I2Cb)) - ((R1C * (((A + B) / 1000) ^ 3) / (6 * I1Cb)) - ((WC * ((B / 1000) ^ 4)) / (24 * I1Cb)) + (M1C * (((A + B) / 1000) ^ 2) / (2 * I1Cb)))

            ' CP1 to CP4 place the four breakpoints P1C, P2C, A and A + B in ascending order, each
            ' bringing its fs/xs jump pair and inertias along.
            Dim CP1, CP2, CP3, CP4 As Double
            CP1 = A / 1000
            fs(1) = fc
            fs(2) = gc
            xs(1) = I1Ca
            xs(2) = I2Ca
            ' CP1 starts at A and is replaced by any smaller point, so it ends as the smallest of
            ' the four.
            If P1C < CP1 Then
                CP1 = P1C
                fs(1) = AC
                fs(2) = BC
                xs(1) = I1C(n)
                xs(2) = I2C(n)
            End If
            If P2C < CP1 Then
                CP1 = P2C
                fs(1) = CC
                fs(2) = DC
                xs(1) = I2C(n)
                xs(2) = I3C(n)
            End If
            If (A + B) / 1000 < CP1 Then
                CP1 = (A + B) / 1000
                fs(1) = fcb
                fs(2) = gcb
                xs(1) = I1Cb
                xs(2) = I2Cb
            End If

            ' CP4 ends as the largest point; the >= makes A + B win a tie.
            CP4 = A / 1000
            fs(7) = fc
            fs(8) = gc
            xs(7) = I1Ca
            xs(8) = I2Ca
            If P1C > CP4 Then
                CP4 = P1C
                fs(7) = AC
                fs(8) = BC
                xs(7) = I1C(n)
                xs(8) = I2C(n)
            End If
            If P2C > CP4 Then
                CP4 = P2C
                fs(7) = CC
                fs(8) = DC
                xs(7) = I2C(n)
                xs(8) = I3C(n)
            End If
            If (A + B) / 1000 >= CP4 Then
                CP4 = (A + B) / 1000
                fs(7) = fcb
                fs(8) = gcb
                xs(7) = I1Cb
                xs(8) = I2Cb
            End If

            ' CP2 starts at P1C and falls back to A if P1C was already taken as CP1. It then takes
            ' A + B or P2C if either is smaller.
            CP2 = P1C
            fs(3) = AC
            fs(4) = BC
            xs(3) = I1C(n)
            xs(4) = I2C(n)
            If CP1 = CP2 Then
                CP2 = A / 1000
                fs(3) = fc
                fs(4) = gc
                xs(3) = I1Ca
                xs(4) = I2Ca
            End If
            If (A + B) / 1000 < CP2 Then
                CP2 = (A + B) / 1000
                fs(3) = fcb
                fs(4) = gcb
                xs(3) = I1Cb
                xs(4) = I2Cb
            End If
            If P2C < CP2 Then
                CP2 = P2C
                fs(3) = CC
                fs(4) = DC
                xs(3) = I2C(n)
                xs(4) = I3C(n)
            End If

            ' CP3 is the first of P1C, P2C and A not already used as CP1, CP2 or CP4; if all three
            ' are used, it is A + B.
            If P1C = CP1 Or P1C = CP2 Or P1C = CP4 Then
                If P2C = CP1 Or P2C = CP2 Or P2C = CP4 Then
                    If (A / 1000) = CP1 Or (A / 1000) = CP2 Or (A / 1000) = CP4 Then
                        CP3 = (A + B) / 1000
                        fs(5) = fcb
                        fs(6) = gcb
                        xs(5) = I1Cb
                        xs(6) = I2Cb
                    Else
                        CP3 = A / 1000
                        fs(5) = fc
                        fs(6) = gc
                        xs(5) = I1Ca
                        xs(6) = I2Ca
                    End If
                Else
                    CP3 = P2C
                    fs(5) = CC
                    fs(6) = DC
                    xs(5) = I2C(n)
                    xs(6) = I3C(n)
                End If
            Else
                CP3 = P1C
                fs(5) = AC
                fs(6) = BC
                xs(5) = I1C(n)
                xs(6) = I2C(n)
            End If
            ' Starting from CC2 = 0, CC4, CC6, D4 and D5 carry the deflection constant across
            ' CP1..CP4 in turn. Each step turns (slope jump × position − deflection jump) into the
            ' next constant, scaled by the inertia to the right. Example: if CP1 is the load
            ' start, fs(1) = fs(2) = 0, so CC4 = 0.
            CC2 = 0
            CC4 = (fs(1) * CP1 * xs(2)) - (fs(2) * xs(2))
            CC6 = (((fs(3) * CP2) + (CC4 / xs(3))) - fs(4)) * xs(4)
            Dim D4 As Double = (((fs(5) * CP3) + (CC6 / xs(5))) - fs(6)) * xs(6)
            Dim D5 As Double = (((fs(7) * CP4) + (D4 / xs(7))) - fs(8)) * xs(8)
            ' Z, the slope constant beyond CP4, comes from zero deflection at LC: Z·LC + D5 = Ec.
            Z = (Ec - D5) / LC
            ' Slope constants are carried back right to left to CC1 using the continuity relation
            ' at each breakpoint.
            Dim D7 As Double = (fs(7) + (Z / xs(8))) * xs(7)
            CC5 = (fs(5) + (D7 / xs(6))) * xs(5)
            CC3 = (fs(3) + (CC5 / xs(4))) * xs(3)
            CC1 = (fs(1) + (CC3 / xs(2))) * xs(1)
        End If

        ' At x = 0 every load term vanishes, so SlopeLHS reduces to −CC1 / IBS(n,1).
        SlopeLHS = ((R1C * (0 ^ 2) / 2) - (WC * (0 ^ 3) / 6) + (M1C * 0) + CC1) / (-IBS(n, 1))
        If B = 0 Or WC = 0 Then
            ' The right-end slope is the moment integral at LC plus the last slope constant (EE1
            ' or Z), divided by minus the last segment's inertia. Its load form follows the same
            ' cases as Ec.
            SlopeRHS = ((R1C * (LC ^ 2) / 2) - (WC * (LC ^ 3) / 6) + (M1C * LC) + EE1) / (-IBS(n, 5))
        ElseIf LC < (A + B) / 1000 Then
            SlopeRHS = ((R1C * (LC ^ 2) / 2) - (WC * ((LC - (A / 1000)) ^ 3) / 6) + (M1C * LC) + Z) / (-I3C(n))
        Else
            SlopeRHS = ((R1C * (LC ^ 2) / 2) - (WC * (B / 1000) * ((LC - (A / 1000) - (B / 1000 / 2)) ^ 2) / 2) + (M1C * LC) + Z) / (-I3C(n))
        End If
        Exit Sub

errTrap:
        ' A cancel error exits quietly, leaving the shared results as far as they were computed.
        ' Any other error shows its text and a second message, then saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub

End Module
