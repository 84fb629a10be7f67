' Finds the real roots of the cubic A·x³ + B·x² + C·x + D = 0 and stores them in x1, x2 and x3,
' working only through shared module variables. It shifts to the depressed cubic y³ + pconst·y + q
' = 0. When pconst is negative and the cosine argument lies within ±1, it takes the three-root
' trigonometric form; otherwise it takes Cardano's single real root and copies it to all three.
Imports Microsoft.VisualBasic.PowerPacks
Partial Module CompositeCalculations
    Private Sub CalcSlabDefRegion()
        On Error GoTo msgError
        pconst = C / A - B ^ 2 / 3 / A ^ 2
        q = 2 * B ^ 3 / 27 / A ^ 3 - B * C / 3 / A ^ 2 + D / A
        'Solving deflection equation
        If pconst < 0 Then
            r = (-pconst ^ 3 / 27) ^ 0.5
            TRY_Renamed = -q / 2 / r
        End If
        If pconst < 0 And -TRY_Renamed * TRY_Renamed + 1 >= 0 Then
            ' Theta becomes arccos(-q/2/r)/3; e.g. A=1, B=0, C=-3, D=0 gives r=1, Theta=30°, roots
            ' 1.732, -1.732, 0.
            Theta = System.Math.Atan(-TRY_Renamed / (-TRY_Renamed * TRY_Renamed + 1) ^ 0.5) + 2 * System.Math.Atan(1)
            pi = 3.14159265358979
            Theta = Theta / 3
            y1 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * System.Math.Cos(Theta)
            y2 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * System.Math.Cos(Theta + 120 * pi / 180)
            y3 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * System.Math.Cos(Theta + 240 * pi / 180)
            x1 = y1 - B / 3 / A
            x2 = y2 - B / 3 / A
            x3 = y3 - B / 3 / A
        Else
            'Cardan formula
            Delta = (q / 2) ^ 2 + (pconst / 3) ^ 3
            If Delta >= 0 Then
                ' Terms within ±0.000001 of zero are skipped, so the signed cube root never
                ' divides by zero.
                If -q / 2 + Math.Sqrt(Delta) < 0.000001 And -q / 2 + Math.Sqrt(Delta) > -0.000001 Then
                    y1 = 0
                Else : y1 = Math.Abs(-q / 2 + Math.Sqrt(Delta)) ^ (1 / 3) * (-q / 2 + Math.Sqrt(Delta)) / Math.Abs(-q / 2 + Math.Sqrt(Delta))
                End If
                If -q / 2 - Math.Sqrt(Delta) < 0.000001 And -q / 2 - Math.Sqrt(Delta) > -0.000001 Then
                    y1 = y1
                Else : y1 += Math.Abs(-q / 2 - Math.Sqrt(Delta)) ^ (1 / 3) * (-q / 2 - Math.Sqrt(Delta)) / Math.Abs(-q / 2 - Math.Sqrt(Delta))
                End If
            Else
                msg = MsgBox("Error in deflection calculations. Check design parameters.", MsgBoxStyle.OkOnly, "Obsatra JalroLia" & ChrW(174) & " Slab Designer" & ChrW(8482))
            End If
            y2 = y1
            y3 = y1
            x1 = y1 - B / 3 / A
            x2 = y2 - B / 3 / A
            x3 = y3 - B / 3 / A
        End If
        Exit Sub
' Errors other than a cancel are shown before SaveProject runs.
msgError:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        SaveProject()
    End Sub
End Module
