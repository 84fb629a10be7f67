Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Module CompositeCalculations

    Private Sub PrintSlabDefBS()
        'Prints out serviceability design details for natural frequency,
        'dead load deflections and total load deflections
        On Error GoTo ErrorHandler

        ' Has two uses: first as the imposed-load deflection limit in mm, and later, in the
        ' span/depth section, as the reinforcement modification factor.
        Dim AllowableDefLimit2 As Single
        ' Holds both labels and numbers. With Option Strict Off, each number assigned here becomes
        ' a string, and the rounding step converts it back to a number when it multiplies by 100.
        Dim heading2 As String
        ' LimitSDRatio takes indices 0 to 10 and only 1..NoofSpans are used, so at most ten spans
        ' fit. LeverArm2 and CRatio are also Single.
        Dim LimitSDRatio(10), LeverArm2, CRatio As Single
        Printer.FontBold = True
        Printer.FontUnderline = True
        heading2 = "Design for Serviceability Limit State"
        Printer.Write(heading2)
        Printer.FontUnderline = False
        Printer.Print()
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        Printer.FontBold = False
        'I gross
        Printer.Write("I gross (x 10^8 mm4/m)")

        For n = 1 To NoofSpans
            heading2 = 1000 / 12 * ((SlabDepth(n)) ^ 3) / 1.0E+08
            ' Rounds to two decimals by adding half a unit and truncating with Int, so 2.8125
            ' becomes Int(281.75)/100 = 2.81. Int floors, so -1.234 gives Int(-122.9) = -123,
            ' which is -1.23.
            heading2 = Int(heading2 * 100 + 0.5) / 100
            ' Centres the text on the span's column: span 1 at 42.5, span 2 at 47.5, span 3 at
            ' 52.5, in the printer's current scale units.
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        'Econcrete

        Printer.Write("Econcrete - short term (MPa)")
        For n = 1 To NoofSpans
            ' These exact matches are always overwritten by the If/ElseIf chain below, and the
            ' chain gives the same values at 20, 25, 30, 40, 50 and 60.
            If ConcStrength(n) = 20 Then Ec = 24000
            If ConcStrength(n) = 25 Then Ec = 25000
            If ConcStrength(n) = 30 Then Ec = 26000
            If ConcStrength(n) = 40 Then Ec = 28000
            If ConcStrength(n) = 50 Then Ec = 30000
            If ConcStrength(n) = 60 Then Ec = 32000
            ' Interpolates linearly at 200 MPa per MPa of strength inside each band. For example,
            ' strength 32 falls in the 30–40 band and gives 200*2 + 26000 = 26400.
            If ConcStrength(n) >= 20 And ConcStrength(n) <= 25 Then
                Ec = 200 * (ConcStrength(n) - 20) + 24000
            ElseIf ConcStrength(n) > 25 And ConcStrength(n) <= 30 Then
                Ec = 200 * (ConcStrength(n) - 25) + 25000
            ElseIf ConcStrength(n) > 30 And ConcStrength(n) <= 40 Then
                Ec = 200 * (ConcStrength(n) - 30) + 26000
            ElseIf ConcStrength(n) > 40 And ConcStrength(n) <= 50 Then
                Ec = 200 * (ConcStrength(n) - 40) + 28000
            ElseIf ConcStrength(n) > 50 And ConcStrength(n) <= 60 Then
                Ec = 200 * (ConcStrength(n) - 50) + 30000
            Else
                ' Outside 20–60, Ec is not reassigned here, so the value printed is whatever Ec
                ' already held.
                MsgBox("Concrete strength not ok")
            End If

            heading2 = Ec
            heading2 = Int(heading2 * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        ' Only when the flag is 4 is a creep-reduced long-term modulus printed. Otherwise the row
        ' shows the modular ratio Alpha.
        If FlexCrackControl = 4 Then
            Printer.Write("Econcrete - long term (MPa)")
            For n = 1 To NoofSpans
                If ConcStrength(n) = 20 Then Ec = 24000
                If ConcStrength(n) = 25 Then Ec = 25000
                If ConcStrength(n) = 30 Then Ec = 26000
                If ConcStrength(n) = 40 Then Ec = 28000
                If ConcStrength(n) = 50 Then Ec = 30000
                If ConcStrength(n) = 60 Then Ec = 32000
                If ConcStrength(n) >= 20 And ConcStrength(n) <= 25 Then
                    Ec = 200 * (ConcStrength(n) - 20) + 24000
                ElseIf ConcStrength(n) > 25 And ConcStrength(n) <= 30 Then
                    Ec = 200 * (ConcStrength(n) - 25) + 25000
                ElseIf ConcStrength(n) > 30 And ConcStrength(n) <= 40 Then
                    Ec = 200 * (ConcStrength(n) - 30) + 26000
                ElseIf ConcStrength(n) > 40 And ConcStrength(n) <= 50 Then
                    Ec = 200 * (ConcStrength(n) - 40) + 28000
                ElseIf ConcStrength(n) > 50 And ConcStrength(n) <= 60 Then
                    Ec = 200 * (ConcStrength(n) - 50) + 30000
                Else
                    MsgBox("Concrete strength not ok")
                End If

                ' Divides the short-term modulus by 1 + creep coefficient. For example, 26000 with
                ' PhiCreep 2 prints 8666.67.
                heading2 = Ec / (1 + PhiCreep(n))
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
        Else
            Printer.Write("Combined modular ratio")
            For n = 1 To NoofSpans
                ' Alpha is printed exactly as another routine stored it. Nothing here derives it.
                heading2 = Alpha(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()
            'Sets print position
            CheckPageNewComposite()
        End If

        ' The same flag selects the curvature breakdown. The Else branch prints steel-based second
        ' moments of area instead.
        If FlexCrackControl = 4 Then

            'Curvature due to total imposed load
            Printer.FontUnderline = True
            Printer.Write("Curvature due to total load")
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()

            'Moment
            Printer.Write("Moment in span (kNm/m)")
            For n = 1 To NoofSpans
                ' Each load case prints three rows in the same order: span moment, reinforcement
                ' area, then curvature. All three are taken from the stored per-span results.
                heading2 = MTotalImm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Area of reinforcement
            Printer.Write("Area of reinf in span (mm2/m)")
            For n = 1 To NoofSpans
                heading2 = AstTotalImm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to total imposed load
            Printer.Write("Curvature (x 10^-6 mm-1/m)")
            For n = 1 To NoofSpans
                ' The stored curvature is in mm^-1. Multiplying by 1e6 matches the heading's 10^-6
                ' units, so 3.2e-6 prints as 3.2.
                heading2 = SaveCurvTotalImm(n) * 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to dead load
            Printer.FontUnderline = True
            Printer.Write("Curvature due to dead load")
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()

            'Moment
            Printer.Write("Moment in span (kNm/m)")
            For n = 1 To NoofSpans
                heading2 = MDeadImm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Area of reinforcement
            Printer.Write("Area of reinf in span (mm2/m)")
            For n = 1 To NoofSpans
                heading2 = AstDeadImm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to dead load
            Printer.Write("Curvature (x 10^-6 mm-1/m)")
            For n = 1 To NoofSpans
                ' Dead-load curvature uses the same scaling. Its rounding keeps two decimals of
                ' the 10^-6 value.
                heading2 = SaveCurvDeadImm(n) * 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to permanent imposed loads
            Printer.FontUnderline = True
            Printer.Write("Curvature due to permanent loads")
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()

            'Moment
            Printer.Write("Moment in span (kNm/m)")
            For n = 1 To NoofSpans
                heading2 = MPermImm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Area of reinforcement
            Printer.Write("Area of reinf in span (mm2/m)")
            For n = 1 To NoofSpans
                heading2 = AstPermImm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to permanent loads
            Printer.Write("Curvature (x 10^-6 mm-1/m)")
            For n = 1 To NoofSpans
                ' Permanent-load curvature follows the short-term pattern above. The long-term
                ' block that follows repeats it using the LongTerm arrays.
                heading2 = SaveCurvPermImm(n) * 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to long term permanent loads
            Printer.FontUnderline = True
            Printer.Write("Long term curvature due to permanent load")
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()

            'Moment long term
            Printer.Write("Moment in span (kNm/m)")
            For n = 1 To NoofSpans
                heading2 = MPermLongTerm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Area of reinforcement
            Printer.Write("Area of reinf in span (mm2/m)")
            For n = 1 To NoofSpans
                heading2 = AstPermLongTerm(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to permanent loads
            Printer.Write("Curvature (x 10^-6 mm-1/m)")
            For n = 1 To NoofSpans
                ' Long-term permanent curvature, scaled by 1e6 like the short-term rows.
                heading2 = SaveCurvPermLongTerm(n) * 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Curvature due to shrinkage
            Printer.FontUnderline = True
            Printer.Write("Curvature due to shrinkage")
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()

            'Curvature due to shrinkage
            Printer.Write("Curvature (x 10^-6 mm-1/m)")
            For n = 1 To NoofSpans
                ' Shrinkage gets only a curvature row, with no moment or reinforcement rows.
                heading2 = SaveCurvShrinkage(n) * 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Factor to multiply Mo to find deflection
            Printer.Write("K for finding deflection")
            For n = 1 To NoofSpans
                ' KLoad is printed as stored, rounded to two decimals.
                heading2 = KLoad(n)
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

        Else

            'Gross I value based on steel
            Printer.Write("Gross I value based on steel (x 10^6 mm4/m)")
            For n = 1 To NoofSpans
                heading2 = IgrPos(n) / 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Cracked I value based on steel
            Printer.Write("Cracked I value based on steel (x 10^6 mm4/m)")
            For n = 1 To NoofSpans
                heading2 = IcrPos(n) / 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

            'Average I value based on steel
            Printer.Write("Average I value based on steel (x 10^6 mm4/m)")
            For n = 1 To NoofSpans
                ' IeffSlab is labelled as the average of the gross and cracked values. It is read
                ' from storage, not averaged here.
                heading2 = IeffSlab(n) / 1000000
                heading2 = Int(heading2 * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                Printer.Write(heading2)
            Next n
            Printer.Print()
            Printer.Print()

            'Sets print position
            CheckPageNewComposite()

        End If

        'Deflection Total Imposed Load
        Printer.Write("Slab deflection due to total load (mm)")
        For n = 1 To NoofSpans
            ' The deflection is printed with its sign. The check further down compares its
            ' absolute value.
            heading2 = DeflectionTotal(n)
            heading2 = Int(heading2 * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        Printer.Write("Deflection limit = Span/?")
        For n = 1 To NoofSpans
            ' Printed without rounding because it is the denominator of Span/limit as stored.
            heading2 = SlabDefLimit(n)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        'Allowable deflection
        Printer.Write("Deflection limit (mm)")
        For n = 1 To NoofSpans
            ' Allowable total-load deflection is span divided by the ratio. For example, 3000/250
            ' = 12 mm.
            heading2 = Int(SpanLength(n) / SlabDefLimit(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        Printer.Write("OK?")
        For n = 1 To NoofSpans
            ' The comparison is strict, so a deflection exactly equal to the limit is marked NOT
            ' OK. Failing cells are printed in bold.
            If SpanLength(n) / SlabDefLimit(n) > Math.Abs(DeflectionTotal(n)) = True Then
                heading2 = "OK"
            Else
                heading2 = "NOT OK"
                Printer.FontBold = True
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
            ' Bold is cleared after every cell, so only NOT OK cells come out bold.
            Printer.FontBold = False
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        'Deflection Total Imposed Load
        Printer.Write("Slab deflection due to imposed load (mm)")
        For n = 1 To NoofSpans
            ' The imposed-load deflection is likewise printed signed and checked by absolute
            ' value.
            heading2 = DeflectionImm(n)
            heading2 = Int(heading2 * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        Printer.Write("Deflection limit = Span/?")
        For n = 1 To NoofSpans
            heading2 = ImpLoadDefLimit(n)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        'Allowable deflection
        Printer.Write("Max allowed deflection (mm)")
        For n = 1 To NoofSpans
            ' This second, absolute limit in mm is printed as stored, without rounding.
            heading2 = ImpLdDefLimit2(n)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        'Allowable deflection
        Printer.Write("Deflection limit (mm)")
        For n = 1 To NoofSpans
            ' The governing limit is the smaller of span/ratio and the absolute limit. For
            ' example, 3000/350 = 8.57 against 20 gives 8.57.
            AllowableDefLimit2 = SpanLength(n) / ImpLoadDefLimit(n)
            If ImpLdDefLimit2(n) < AllowableDefLimit2 Then
                AllowableDefLimit2 = ImpLdDefLimit2(n)
            End If
            heading2 = Int(AllowableDefLimit2 * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        Printer.Write("OK?")
        For n = 1 To NoofSpans
            ' Repeats the same minimum as the row above, so the printed limit and the OK test
            ' always use the same number.
            AllowableDefLimit2 = SpanLength(n) / ImpLoadDefLimit(n)
            If ImpLdDefLimit2(n) < AllowableDefLimit2 Then
                AllowableDefLimit2 = ImpLdDefLimit2(n)
            End If
            ' Strict comparison again: equality fails, and failing cells are bold.
            If AllowableDefLimit2 > Math.Abs(DeflectionImm(n)) = True Then
                heading2 = "OK"
            Else
                heading2 = "NOT OK"
                Printer.FontBold = True
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
            Printer.FontBold = False
        Next n
        Printer.Print()
        Printer.Print()

        'Sets print position
        CheckPageNewComposite()

        'Sets out span to depth ratio check

        Printer.FontBold = True
        Printer.Write("Span to depth ratio method")
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewComposite()

        'Effective span
        Printer.Write("Effective span (mm)")
        For n = 1 To NoofSpans
            heading2 = Int(FmwkEffSpan(n) * 100 + 0.5) / 100
            ' A stored effective span of zero makes the row fall back to the clear span length.
            If FmwkEffSpan(n) = 0 Then heading2 = Int(SpanLength(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        CheckPageNewComposite()

        Printer.Write("Effective span/total depth")
        For n = 1 To NoofSpans
            ' Uses the same fallback. For example, 3000 mm over a 150 mm slab gives 20.
            heading2 = Int(If(FmwkEffSpan(n) = 0, SpanLength(n), FmwkEffSpan(n)) / SlabDepth(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        CheckPageNewComposite()

        Printer.Write("Basic span/depth ratio")
        For n = 1 To NoofSpans
            ' Basic ratios are 30 for a single span, 35 for the end spans of a multi-span slab and
            ' 38 for interior spans.
            If NoofSpans = 1 Then LimitSDRatio(n) = 30
            If NoofSpans > 1 And (n = 1 Or n = NoofSpans) Then LimitSDRatio(n) = 35
            If n > 1 And n < NoofSpans Then LimitSDRatio(n) = 38
            ' Continuous design replaces those values with 20 for a single span or 26 for several
            ' spans.
            If CompDesMtd = "Continuous" Then
                If NoofSpans = 1 Then LimitSDRatio(n) = 20
                If NoofSpans > 1 Then LimitSDRatio(n) = 26
            End If
            ' And binds tighter than Or, so this reads (first span with zero width at support 1)
            ' Or (last span with zero width at support n+1). Either case sets the ratio to 7.
            If (n = 1) And (SupportWidth(1) = 0) Or (n = NoofSpans) And (SupportWidth(n + 1) = 0) Then LimitSDRatio(n) = 7
            heading2 = Int(LimitSDRatio(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n

        Printer.Print()

        CheckPageNewComposite()

        ' Only continuous design changes the basic ratio here. For other methods, the max ratio
        ' row prints the basic values unchanged.
        If CompDesMtd = "Continuous" Then
            Printer.Write("Factor for reinf")
            'Calculate M* allowing for reinforcement in slab over span
            For n = 1 To NoofSpans
                ' Rebuilds the basic ratio for this span before multiplying. The non-continuous
                ' values set here are always replaced inside the Continuous block, since the
                ' method test is always true at this point.
                If NoofSpans = 1 Then LimitSDRatio(n) = 30
                If n = 1 Or n = NoofSpans Then LimitSDRatio(n) = 35
                If n > 1 And n < NoofSpans Then LimitSDRatio(n) = 38
                heading2 = LimitSDRatio(n)
                If CompDesMtd = "Continuous" Then
                    If NoofSpans = 1 Then LimitSDRatio(n) = 20
                    If NoofSpans > 1 Then LimitSDRatio(n) = 26
                    Dim Mx, LeverArmPos, xPos, BfNegEnd As Single
                    Dim slDum1, slDum2 As Single
                    Mx = PosMomCCS(n)
                    ' BMT selects three constants for the positive-moment case. Other BMT values
                    ' leave these variables unset by this block.
                    If BMT = 0.6 Then
                        slDum1 = 968.8
                        LeverArmPos = 15.2
                        slDum2 = 412.5
                    ElseIf BMT = 0.75 Then
                        slDum1 = 1211
                        LeverArmPos = 15.29
                        slDum2 = 412.5
                    ElseIf BMT = 0.9 Then
                        slDum1 = 1456
                        LeverArmPos = 15.36
                        slDum2 = 511.5
                    ElseIf BMT = 1.0 Then
                        slDum1 = 1620
                        LeverArmPos = 15.41
                        slDum2 = 511.5
                    End If

                    If Mx >= 0 Then
                        ' Effective depth for sagging is slab depth minus the offset chosen by
                        ' BMT.
                        LeverArm2 = SlabDepth(n) - LeverArmPos
                        ' The square root is taken only when 0.25 - M/(b d^2 fc) is not negative.
                        ' Otherwise a message is shown and xPos is not assigned on this path.
                        If 0.25 - Mx * 1000000.0 / 1000 / LeverArm2 ^ 2 / ConcStrength(n) >= 0 Then
                            ' The larger root of the quadratic gives a depth-like value. M in
                            ' kNm/m is scaled by 1e6 to Nmm, then divided by b = 1000 mm.
                            xPos = LeverArm2 * (0.5 + Math.Sqrt(0.25 - Mx * 1000000.0 / 1000 / LeverArm2 ^ 2 / ConcStrength(n)))
                        Else
                            heading2 = MsgBox("Error in deflection calculations. Check input parameters.", , "Obsatra JalroLia® Slab Designer™")
                        End If
                        ' Clamps xPos to between 0.775d and 0.95d, so results above or below that
                        ' range are pinned to the bounds.
                        If xPos > 0.95 * LeverArm2 Then xPos = 0.95 * LeverArm2
                        If xPos < 0.775 * LeverArm2 Then xPos = 0.775 * LeverArm2
                        CRatio = Mx * 1000000.0 / (slDum2 * xPos)
                        BfNegEnd = 366.66666666666663 * CRatio / slDum1
                        ' Example: depth 150 with BMT 0.9 gives d = 134.64. Mx = 10 gives M/bd^2 =
                        ' 0.552 and xPos = 132.1, clamped to 127.9. That gives CRatio = 152.8,
                        ' BfNegEnd = 38.5, and a factor of 0.55 + 438.5/174.2 = 3.07.
                        AllowableDefLimit2 = 0.55 + (477 - BfNegEnd) / (120 * (0.9 + Mx * 1000000.0 / 1000 / LeverArm2 ^ 2))
                        ' Caps the factor at 2, so the example's 3.07 becomes 2 and the ratio 26
                        ' becomes 52.
                        If AllowableDefLimit2 > 2 Then AllowableDefLimit2 = 2
                        LimitSDRatio(n) = LimitSDRatio(n) * AllowableDefLimit2
                    ElseIf Mx < 0 Then
                        ' Uses the smaller of the two effective depths, measured from the hogging
                        ' reinforcement at the span's left and right supports.
                        LeverArm2 = SlabDepth(n) - NegReoCentre(n + 1)
                        If LeverArm2 > SlabDepth(n) - NegReoCentre(n) Then LeverArm2 = SlabDepth(n) - NegReoCentre(n)
                        If 0.25 - Mx * 1000000.0 / 1000 / LeverArm2 ^ 2 / ConcStrength(n) >= 0 Then

                            ' With Mx negative, the subtracted term is negative, so the root
                            ' exceeds 0.5 and xPos exceeds d. The clamp then pins it to 0.95d.
                            xPos = LeverArm2 * (0.5 + Math.Sqrt(0.25 - Mx * 1000000.0 / 1000 / LeverArm2 ^ 2 / ConcStrength(n)))
                        Else
                            heading2 = MsgBox("Error in deflection calculations. Check input parameters.", , "Obsatra JalroLia® Slab Designer™")
                        End If
                        If xPos > 0.95 * LeverArm2 Then xPos = 0.95 * LeverArm2
                        If xPos < 0.775 * LeverArm2 Then xPos = 0.775 * LeverArm2
                        ' The hogging case divides by 0.95 times NegReoStrength and uses
                        ' AstNegMidspan, in place of the BMT constants.
                        CRatio = Mx * 1000000.0 / (0.95 * NegReoStrength(n) * xPos)
                        BfNegEnd = 2 / 3 * NegReoStrength(n) * CRatio / AstNegMidspan(n)
                        AllowableDefLimit2 = 0.55 + (477 - BfNegEnd) / (120 * (0.9 + Mx * 1000000.0 / 1000 / LeverArm2 ^ 2))

                        If AllowableDefLimit2 > 2 Then AllowableDefLimit2 = 2
                        LimitSDRatio(n) = LimitSDRatio(n) * AllowableDefLimit2
                    End If

                    ' An end span with zero support width is treated apart from the rest. Its
                    ' ratio is reset to 7, and the factor uses the moment and reinforcement at its
                    ' one inner support.
                    If (n = 1) And (SupportWidth(1) = 0) Or (n = NoofSpans) And (SupportWidth(n + 1) = 0) Then
                        'get values from beam end section
                        LimitSDRatio(n) = 7
                        ' For a single span, both tests are true, so the LHS moment, depth and
                        ' area assigned afterwards win.
                        If n = 1 Then Mx = MaxSlabDesNegMomRHS(n)
                        If n = NoofSpans Then Mx = MaxSlabDesNegMomLHS(n)
                        If n = 1 Then LeverArm2 = SlabDepth(n) - NegReoCentre(n + 1)
                        If n = NoofSpans Then LeverArm2 = SlabDepth(n) - NegReoCentre(n)
                        If (0.25 - Mx * 1000000.0 / 1000 / LeverArm2 ^ 2 / ConcStrength(n)) >= 0 Then
                            xPos = LeverArm2 * (0.5 + Math.Sqrt(0.25 - Mx * 1000000.0 / 1000 / LeverArm2 ^ 2 / ConcStrength(n)))
                        Else
                            heading2 = MsgBox("Error in calculations. Check input parameters", , "Obsatra JalroLia® Slab Designer™")

                        End If
                        If xPos > 0.95 * LeverArm2 Then xPos = 0.95 * LeverArm2
                        If xPos < 0.775 * LeverArm2 Then xPos = 0.775 * LeverArm2
                        CRatio = Mx * 1000000.0 / (0.95 * NegReoStrength(n) * xPos)
                        If n = 1 Then
                            BfNegEnd = 2 / 3 * NegReoStrength(n) * CRatio / AstnegRHS(n)
                        End If
                        If n = NoofSpans Then
                            BfNegEnd = 2 / 3 * NegReoStrength(n) * CRatio / AstnegLHS(n)
                        End If

                        AllowableDefLimit2 = 0.55 + (477 - BfNegEnd) / (120 * (0.9 + Mx * 1000000.0 / 1000 / LeverArm2 ^ 2))

                        If AllowableDefLimit2 > 2 Then AllowableDefLimit2 = 2
                        LimitSDRatio(n) = LimitSDRatio(n) * AllowableDefLimit2
                    End If
                    ' The factor itself is what this row prints. The multiplied ratio appears in
                    ' the next row.
                    heading2 = Int(AllowableDefLimit2 * 100 + 0.5) / 100
                End If
                If CompDesMtd = "Continuous" Then
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
                    Printer.Write(heading2)
                End If
            Next n

            Printer.Print()

            CheckPageNewComposite()
        End If

        Printer.Write("Max span/depth ratio")
        For n = 1 To NoofSpans
            ' Prints the final ratios: the basic values, or the basic values times the factor for
            ' continuous design.
            heading2 = Int(LimitSDRatio(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
        Next n
        Printer.Print()

        CheckPageNewComposite()

        Printer.Write("Design OK?")
        For n = 1 To NoofSpans
            ' Unlike the deflection checks, this comparison is inclusive, so a ratio equal to the
            ' limit passes.
            If If(FmwkEffSpan(n) = 0, SpanLength(n), FmwkEffSpan(n)) / SlabDepth(n) <= LimitSDRatio(n) = True Then
                heading2 = "OK"
            Else
                heading2 = "NOT OK"
                Printer.FontBold = True
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(heading2) / 2
            Printer.Write(heading2)
            Printer.FontBold = False
        Next n
        Printer.Print()
        CheckPageNewComposite()

        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()

        Exit Sub

ErrorHandler:
        ' An error whose message text is the cancel message ends printing silently.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            ' Every other error is shown to the user, then the project is saved before the routine
            ' exits.
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Module
