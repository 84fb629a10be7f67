' Computes integration constants and end slopes for a member of length LC with left-end shear R1C
' and moment M1C, whose stiffness steps from I1C to I2C at P1C and to I3C at P2C. It handles
' either one point load PL or segment-wise distributed loads. Each routine integrates moment over
' stiffness twice per segment, sets the first deflection constant to zero, chains slope and
' deflection continuity across each break, and closes with zero deflection at LC. Both read and
' write module-level state indexed by n, so n, P1C, P2C, LC, R1C and M1C must be set before either
' call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Module CompositeCalculations

    ''' <summary>
    ''' Point-load version: the load at AA/1000 becomes a third break point, giving four segments
    ''' and eight constants.
    ''' </summary>
    Public Sub FindSlabSlopes_Point()
        '***********************
        'SLOPE OF THE SLAB AT SUPPORT 1 DUE TO LOAD FROM ADJACENT SPANS
        Dim AA0, BB0, CC0, DD0, EE0, EE11, EE33 As Double
        Dim Point1, Point2, Point3 As Single
        Dim Z6, Z7 As Double
        Dim IIN(10) As Double
        Dim IIE(10) As Double

        On Error GoTo ErrorHandler

        ' A stiffness break within 0.000001 of the load is moved 0.0001 away (P1C left, P2C right)
        ' so the three points stay distinct; for example AA = 2500 and P1C = 2.5 gives P1C =
        ' 2.4999, and the shared P1C keeps that value.
        If P1C < AA / 1000 + 0.000001 And P1C > AA / 1000 - 0.000001 Then P1C = P1C - 0.0001
        If P2C < AA / 1000 + 0.000001 And P2C > AA / 1000 - 0.000001 Then P2C = P2C + 0.0001

        Dim PointLoadSide As Short
        ' Sorts the load among P1C and P2C into Point1 < Point2 < Point3, with IIE(2k-1) and
        ' IIE(2k) the stiffness just left and right of point k. Example: AA = 1500, P1C = 2, P2C =
        ' 4 gives points 1.5, 2, 4, PointLoadSide = 1 and IIE = I1, I1, I1, I2, I2, I3, so the
        ' load point has no stiffness step.
        If AA / 1000 < P1C Then
            Point1 = AA / 1000
            PointLoadSide = 1
            IIE(1) = I1C(n)
            IIE(2) = I1C(n)
            Point2 = P1C
            IIE(3) = I1C(n)
            IIE(4) = I2C(n)
            Point3 = P2C
            IIE(5) = I2C(n)
            IIE(6) = I3C(n)
        ElseIf AA / 1000 < P2C Then
            Point1 = P1C
            IIE(1) = I1C(n)
            IIE(2) = I2C(n)
            Point2 = AA / 1000
            PointLoadSide = 2
            IIE(3) = I2C(n)
            IIE(4) = I2C(n)
            Point3 = P2C
            IIE(5) = I2C(n)
            IIE(6) = I3C(n)
        Else
            Point1 = P1C
            IIE(1) = I1C(n)
            IIE(2) = I2C(n)
            Point2 = P2C
            IIE(3) = I2C(n)
            IIE(4) = I3C(n)
            Point3 = AA / 1000
            PointLoadSide = 3
            IIE(5) = I3C(n)
            IIE(6) = I3C(n)
        End If

        ' Each pair is the jump in slope terms (AA0, CC0, EE0) and deflection terms (BB0, DD0,
        ' EE11) from R1C and M1C as stiffness changes across a point; EE33 is the load side of
        ' zero deflection at LC.
        AA0 = R1C * Point1 ^ 2 / 2 / IIE(2) + M1C * Point1 / IIE(2) - (R1C * Point1 ^ 2 / 2 / IIE(1) + M1C * Point1 / IIE(1))
        BB0 = R1C * Point1 ^ 3 / 6 / IIE(2) + M1C * Point1 ^ 2 / 2 / IIE(2) - (R1C * Point1 ^ 3 / 6 / IIE(1) + M1C * Point1 ^ 2 / 2 / IIE(1))
        CC0 = R1C * Point2 ^ 2 / 2 / IIE(4) + M1C * Point2 / IIE(4) - (R1C * Point2 ^ 2 / 2 / IIE(3) + M1C * Point2 / IIE(3))
        DD0 = R1C * Point2 ^ 3 / 6 / IIE(4) + M1C * Point2 ^ 2 / 2 / IIE(4) - (R1C * Point2 ^ 3 / 6 / IIE(3) + M1C * Point2 ^ 2 / 2 / IIE(3))
        EE0 = R1C * Point3 ^ 2 / 2 / IIE(6) + M1C * Point3 / IIE(6) - (R1C * Point3 ^ 2 / 2 / IIE(5) + M1C * Point3 / IIE(5))
        EE11 = R1C * Point3 ^ 3 / 6 / IIE(6) + M1C * Point3 ^ 2 / 2 / IIE(6) - (R1C * Point3 ^ 3 / 6 / IIE(5) + M1C * Point3 ^ 2 / 2 / IIE(5))
        EE33 = PL * (LC ^ 3 / 6 - AA / 1000 * LC ^ 2 / 2) - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

        ' Adds the point-load term at every point at or right of the load: at the load point only
        ' on its right side, at later points on both sides so only the stiffness difference
        ' remains.
        If PointLoadSide = 1 Then
            AA0 = AA0 - (PL * (Point1 ^ 2 / 2 - AA / 1000 * Point1) / IIE(2))
            BB0 = BB0 - (PL * (Point1 ^ 3 / 6 - AA / 1000 * Point1 ^ 2 / 2) / IIE(2))
            CC0 = CC0 - PL * (Point2 ^ 2 / 2 - AA / 1000 * Point2) / IIE(4) + PL * (Point2 ^ 2 / 2 - AA / 1000 * Point2) / IIE(3)
            DD0 = DD0 - PL * (Point2 ^ 3 / 6 - AA / 1000 * Point2 ^ 2 / 2) / IIE(4) + PL * (Point2 ^ 3 / 6 - AA / 1000 * Point2 ^ 2 / 2) / IIE(3)
            EE0 = EE0 - PL * (Point3 ^ 2 / 2 - AA / 1000 * Point3) / IIE(6) + PL * (Point3 ^ 2 / 2 - AA / 1000 * Point3) / IIE(5)
            EE11 = EE11 - PL * (Point3 ^ 3 / 6 - AA / 1000 * Point3 ^ 2 / 2) / IIE(6) + PL * (Point3 ^ 3 / 6 - AA / 1000 * Point3 ^ 2 / 2) / IIE(5)
        ElseIf PointLoadSide = 2 Then
            CC0 = CC0 - PL * (Point2 ^ 2 / 2 - AA / 1000 * Point2) / IIE(4)
            DD0 = DD0 - PL * (Point2 ^ 3 / 6 - AA / 1000 * Point2 ^ 2 / 2) / IIE(4)
            EE0 = EE0 - PL * (Point3 ^ 2 / 2 - AA / 1000 * Point3) / IIE(6) + PL * (Point3 ^ 2 / 2 - AA / 1000 * Point3) / IIE(5)
            EE11 = EE11 - PL * (Point3 ^ 3 / 6 - AA / 1000 * Point3 ^ 2 / 2) / IIE(6) + PL * (Point3 ^ 3 / 6 - AA / 1000 * Point3 ^ 2 / 2) / IIE(5)
        ElseIf PointLoadSide = 3 Then
            EE0 = EE0 - PL * (Point3 ^ 2 / 2 - AA / 1000 * Point3) / IIE(6)
            EE11 = EE11 - PL * (Point3 ^ 3 / 6 - AA / 1000 * Point3 ^ 2 / 2) / IIE(6)
        End If

        ' Forward pass: CC2 = 0 gives zero deflection at the left end, then deflection continuity
        ' at each point yields the next segment's deflection constant (CC4, CC6, Z7).
        CC2 = 0
        CC4 = (AA0 * Point1 - BB0) * IIE(2)
        CC6 = (CC0 * Point2 + CC4 / IIE(3) - DD0) * IIE(4)

        Z7 = (EE0 * Point3 + CC6 / IIE(5) - EE11) * IIE(6)
        ' Zero deflection at LC gives the last segment's slope constant Z6; slope continuity then
        ' runs backward to CC5, CC3 and CC1.
        Z6 = (EE33 - Z7) / LC
        CC5 = (EE0 + Z6 / IIE(6)) * IIE(5)
        CC3 = (CC0 + CC5 / IIE(4)) * IIE(3)
        CC1 = (AA0 + CC3 / IIE(2)) * IIE(1)

        ' At x = 0 only CC1 remains, so the left slope is -CC1/IIE(1); dividing by negative
        ' stiffness sets the sign of both end slopes.
        SlopeLHS_Point = (R1C * 0 ^ 2 / 2 + M1C * 0 + CC1) / -IIE(1)

        SlopeRHS_Point = (R1C * LC ^ 2 / 2 - PL * (LC ^ 2 / 2 - AA / 1000 * LC) + M1C * LC + Z6) / -IIE(6)

        ' Constants are indexed by span n and ThisPointLoadNumber, with Z6 and Z7 as the seventh
        ' and eighth.
        CC1PointDef(n, ThisPointLoadNumber) = CC1
        CC2PointDef(n, ThisPointLoadNumber) = CC2
        CC3PointDef(n, ThisPointLoadNumber) = CC3
        CC4PointDef(n, ThisPointLoadNumber) = CC4
        CC5PointDef(n, ThisPointLoadNumber) = CC5
        CC6PointDef(n, ThisPointLoadNumber) = CC6
        CC7PointDef(n, ThisPointLoadNumber) = Z6
        CC8PointDef(n, ThisPointLoadNumber) = Z7
        Exit Sub
ErrorHandler:
        ' An error whose text is the cancel message ends the routine silently; any other error is
        ' shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        SaveProject()
    End Sub

    ''' <summary>
    ''' Distributed-load version with three segments; CC1 to CC6 and the end slopes are left in
    ''' module-level variables.
    ''' </summary>
    Public Sub FindSlabSlopes()
        '***********************
        'SLOPE OF THE SLAB AT SUPPORT 1 DUE TO LOAD FROM ADJACENT SPANS
        Dim IIN(10) As Double
        Dim IIE(10) As Double

        On Error GoTo ErrorHandler

        W1C = SlabDeadLoad1(n)
        W2C = SlabDeadLoad2(n)
        W3C = SlabDeadLoad3(n)
        ' With B or WC zero a uniform WC over the whole span is used; AC/BC and CC/DC are the
        ' slope and deflection jumps at P1C and P2C, and Ec is the load side of zero deflection at
        ' LC.
        If B = 0 Or WC = 0 Then
            AC = R1C * P1C ^ 2 / 2 / I2C(n) - WC * P1C ^ 3 / 6 / I2C(n) + M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) - WC * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
            BC = R1C * P1C ^ 3 / 6 / I2C(n) - WC * P1C ^ 4 / 24 / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - (R1C * P1C ^ 3 / 6 / I1C(n) - WC * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
            CC = R1C * P2C ^ 2 / 2 / I3C(n) - WC * P2C ^ 3 / 6 / I3C(n) + M1C * P2C / I3C(n) - (R1C * P2C ^ 2 / 2 / I2C(n) - WC * P2C ^ 3 / 6 / I2C(n) + M1C * P2C / I2C(n))
            DC = R1C * P2C ^ 3 / 6 / I3C(n) - WC * P2C ^ 4 / 24 / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - (R1C * P2C ^ 3 / 6 / I2C(n) - WC * P2C ^ 4 / 24 / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
            Ec = WC * LC ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

            CC2 = 0
            ' CC5 solves both continuity conditions and the end condition in closed form; CC1 and
            ' CC3 follow from slope continuity, CC6 from zero deflection at LC.
            CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
            CC4 = (AC * P1C - BC) * I2C(n)
            CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
            CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
            CC6 = Ec - CC5 * LC
        Else
            ' Fully loaded segments left of a point enter as their resultant at the segment
            ' centre, e.g. W1C*P1C at P1C/2; the segment holding the point enters as a term that
            ' vanishes there, as W2C*(P1C - P1C)^3/6 = 0.
            AC = R1C * P1C ^ 2 / 2 / I2C(n) - (W1C * P1C * (P1C - P1C / 2) ^ 2 / 2 + W2C * (P1C - P1C) ^ 3 / 6) / I2C(n) + M1C * P1C / I2C(n) - (R1C * P1C ^ 2 / 2 / I1C(n) - W1C * P1C ^ 3 / 6 / I1C(n) + M1C * P1C / I1C(n))
            BC = R1C * P1C ^ 3 / 6 / I2C(n) - (W1C * P1C * (P1C - P1C / 2) ^ 3 / 6 + W2C * (P1C - P1C) ^ 4 / 24) / I2C(n) + M1C * P1C ^ 2 / 2 / I2C(n) - (R1C * P1C ^ 3 / 6 / I1C(n) - W1C * P1C ^ 4 / 24 / I1C(n) + M1C * P1C ^ 2 / 2 / I1C(n))
            CC = R1C * P2C ^ 2 / 2 / I3C(n) - (W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 + W2C * (P2C - P1C) * (P2C - (P1C + P2C) / 2) ^ 2 / 2 + W3C * (P2C - P2C) ^ 3 / 6) / I3C(n) + M1C * P2C / I3C(n) - (R1C * P2C ^ 2 / 2 / I2C(n) - (W1C * P1C * (P2C - P1C / 2) ^ 2 / 2 + W2C * (P2C - P1C) ^ 3 / 6) / I2C(n) + M1C * P2C / I2C(n))
            DC = R1C * P2C ^ 3 / 6 / I3C(n) - (W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (P2C - (P1C + P2C) / 2) ^ 3 / 6 + W3C * (P2C - P2C) ^ 4 / 24) / I3C(n) + M1C * P2C ^ 2 / 2 / I3C(n) - (R1C * P2C ^ 3 / 6 / I2C(n) - (W1C * P1C * (P2C - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) ^ 4 / 24) / I2C(n) + M1C * P2C ^ 2 / 2 / I2C(n))
            Ec = W1C * P1C * (LC - P1C / 2) ^ 3 / 6 + W2C * (P2C - P1C) * (LC - (P1C + P2C) / 2) ^ 3 / 6 + W3C * (LC - P2C) ^ 4 / 24 - R1C * LC ^ 3 / 6 - M1C * LC ^ 2 / 2

            CC2 = 0
            CC5 = I3C(n) / LC * (DC - CC * P2C - AC * P1C + BC + Ec / I3C(n))
            CC4 = (AC * P1C - BC) * I2C(n)
            CC1 = AC * I1C(n) + CC * I1C(n) + CC5 * I1C(n) / I3C(n)
            CC3 = CC * I2C(n) + CC5 * I2C(n) / I3C(n)
            CC6 = Ec - CC5 * LC
        End If

        ' Every load term is zero at x = 0, so SlopeLHS is -CC1/I1C(n) in both load cases.
        SlopeLHS = (R1C * 0 ^ 2 / 2 - WC * 0 ^ 3 / 6 + M1C * 0 + CC1) / -I1C(n)

        ' The right slope repeats the B/WC test so it uses the same load model as the constants.
        If B = 0 Or WC = 0 Then
            SlopeRHS = (R1C * LC ^ 2 / 2 - WC * LC ^ 3 / 6 + M1C * LC + CC5) / -I3C(n)
        Else
            SlopeRHS = (R1C * LC ^ 2 / 2 - W1C * P1C * (LC - P1C / 2) ^ 2 / 2 - W2C * (P2C - P1C) * (LC - (P1C + P2C) / 2) ^ 2 / 2 - W3C * (LC - P2C) ^ 3 / 6 + M1C * LC + CC5) / -I3C(n)
        End If
        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        SaveProject()
    End Sub

End Module
