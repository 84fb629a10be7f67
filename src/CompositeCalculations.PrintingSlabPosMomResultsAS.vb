' Prints the positive-moment section of a composite slab report, one column per span, working from
' module-level arrays that earlier design steps have filled. It first prints per-span input rows:
' decking capacity, mechanical resistance, support friction, where each deck end sits, and any
' additional bottom or temperature reinforcement. Then, for each span, it prints a table of
' results at six evenly spaced sections. The span's critical section CCSPosMom(n) is slotted into
' that table in bold. Every row ends with Printer.Print and CheckPageNewComposite, so rows are
' emitted strictly top to bottom. Any runtime error goes to one handler, which either quits
' quietly or reports the error and saves the project.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module CompositeCalculations
    ''' <summary>
    ''' Reads shared module state and returns nothing; the counters n, msg, x1, TRY_Renamed, A and B
    ''' are module-level and are overwritten here.
    ''' </summary>
    Private Sub PrintingSlabPosMomResultsAS()
        'Positive moment
        On Error GoTo LineError
        Dim x As Single
        Dim DeckLen As Single
        ' x and DeckLen carry values from one span to the next in the two deck-position loops, so
        ' they must keep their values across iterations of n.
        Dim RHSDist As Single
        Printer.Write("Nominal moment capacity of decking (kNm/m)")
        For n = 1 To NoofSpans
            ' This is the same value for every span: BMT scaled by the fixed factor 11.6 and
            ' rounded to one decimal place with the Int(v*10+0.5)/10 idiom.
            msg = VB.Int(11.6 * BMT * 10 + 0.5) / 10
            ' Column n is centred on 42.5 + (n-1)*5 by moving back half the text width, so span 1
            ' is centred at 42.5, span 2 at 47.5, and so on.
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Mechanical Resistance (Hr) (kPa)")
        For n = 1 To NoofSpans
            ' Hr is a single scalar, so every span column shows the same unrounded value.
            msg = CStr(Hr)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Coefficent of friction at LHS support")
        For n = 1 To NoofSpans
            msg = VB.Int(MewLeft(n) * 10 + 0.5) / 10
            ' The LHS friction values are centred 2.5 left of the normal column centre, and the
            ' RHS values at the loop below sit 2.5 right of it, so the two rows stagger under each
            ' span.
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Coefficent of friction at RHS support")
        For n = 1 To NoofSpans
            msg = VB.Int(MewRight(n) * 10 + 0.5) / 10
            ' Same one-decimal rounding as the LHS row, but centred at 45 rather than 40.
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()

        'distance of lhs end of deck from lhs support
        Printer.Write("Distance of LHS end of deck from LHS support (mm)")
        ' The distance accumulates along a continuous sheet, so the spans must be visited in order
        ' 1 to NoofSpans.
        For n = 1 To NoofSpans
            If n = 1 Then
                ' The first span always starts a sheet, so its distance is just its own left
                ' overhang.
                x = LHSDeckOverhang(1)
            Else
                ' A value of 1 in RHSDeckEnd for the previous span means a sheet ended there, so
                ' this span starts a new sheet with its own overhang.
                If RHSDeckEnd(n - 1) = 1 Then
                    x = LHSDeckOverhang(n)
                Else
                    ' The sheet continues over the previous support, so its left end lies one more
                    ' previous span further back; for example, an overhang of 40 on span 1 and a
                    ' span 1 of 3000 gives 3040 for span 2.
                    x = x + SpanLength(n - 1)
                End If
            End If
            ' Rounds to one decimal by adding 0.5 before Int, so 12.34 becomes Int(123.9)/10 =
            ' 12.3 and 12.35 becomes 12.4 for positive values.
            msg = VB.Int(x * 10 + 0.5) / 10
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()

        'distance of the rhs end of deck from rhs support
        Printer.Write("Distance of RHS end of deck from RHS support (mm)")
        ' DeckLen is the length of the current sheet measured from this span's left support to the
        ' sheet's right end, so subtracting this span's length gives the right-end distance.
        For n = 1 To NoofSpans
            If n = 1 Then 'first sheeting span
                DeckLen = 0
                ' The sheet runs from span n until the first span flagged in RHSDeckEnd, or the
                ' last span, whichever comes first; that end span also adds its RHS overhang.
                For TRY_Renamed = n To NoofSpans
                    ' Or is not short-circuiting in VB, but both operands are plain reads, so
                    ' evaluating both has no side effect.
                    If RHSDeckEnd(TRY_Renamed) = 1 Or TRY_Renamed = NoofSpans Then
                        DeckLen = DeckLen + SpanLength(TRY_Renamed) + RHSDeckOverhang(TRY_Renamed)
                        Exit For
                    Else
                        DeckLen = DeckLen + SpanLength(TRY_Renamed)
                    End If
                Next
            Else
                ' A new sheet starts here only if the previous span ended one; the sum is then
                ' rebuilt exactly as for span 1.
                If RHSDeckEnd(n - 1) = 1 Then
                    DeckLen = 0
                    For TRY_Renamed = n To NoofSpans
                        If RHSDeckEnd(TRY_Renamed) = 1 Or TRY_Renamed = NoofSpans Then
                            DeckLen = DeckLen + SpanLength(TRY_Renamed) + RHSDeckOverhang(TRY_Renamed)
                            Exit For
                        Else
                            DeckLen = DeckLen + SpanLength(TRY_Renamed)
                        End If
                    Next
                Else
                    ' On a continuing sheet, the previous span no longer lies to the right of this
                    ' span's left support. For spans of 3000 and 3000 with a final overhang of 50,
                    ' span 1 has DeckLen 6050 and distance 3050; span 2 has DeckLen 3050 and
                    ' distance 50.
                    DeckLen = DeckLen - SpanLength(n - 1)
                End If
            End If
            RHSDist = DeckLen - SpanLength(n)
            msg = VB.Int(RHSDist * 10 + 0.5) / 10
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        ' BottomReo becomes 1 if any span has additional bottom reinforcement; it then gates both
        ' these input rows and the per-span tension row further down.
        Dim BottomReo As Short
        BottomReo = 0
        For n = 1 To NoofSpans
            ' A single span with positive area turns on the rows for all spans, so spans without
            ' reinforcement still print their zero values.
            If PosReoArea(n) > 0 Then BottomReo = 1
        Next
        If BottomReo = 1 Then
            Printer.Write("Area of additional bottom reo (mm2/m)")
            For n = 1 To NoofSpans
                ' Reinforcement values are rounded to two decimals using the same add-half idiom
                ' with a factor of 100.
                msg = VB.Int(PosReoArea(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Yield strength of additional bottom reo (MPa)")
            For n = 1 To NoofSpans
                msg = CStr(PosReoStrength(n))
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Depth to centroid of additional bottom reo (mm)")
            For n = 1 To NoofSpans
                msg = VB.Int(PosReoEffDepth(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Distance from LHS support where effective (mm)")
            For n = 1 To NoofSpans
                msg = VB.Int(PosReoEffLHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Distance from RHS support where effective (mm)")
            For n = 1 To NoofSpans
                msg = VB.Int(PosReoEffRHS(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
        End If
        ' Both conditions must hold. ASecPos is tested only at index 1, so span 1 decides whether
        ' these rows print for every span.
        If ASecPos(1) > 0 And DesignStandard = "AS" Then
            Printer.Write("Area of bottom temperature reo (mm2/m)")
            For n = 1 To NoofSpans
                ' Rounded to a whole number, unlike the other reinforcement rows.
                msg = VB.Int(ASecPos(n) + 0.5)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Yield strength of bottom temperature reo (MPa)")
            For n = 1 To NoofSpans
                ' The yield strength printed here is the fixed value 500 for every span rather
                ' than a value read from an array.
                msg = CStr(500)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Depth to centroid of bottom temperature reo (mm)")
            For n = 1 To NoofSpans
                ' The depth shown is each span's SlabDepth less a fixed 50, rounded to two
                ' decimals.
                msg = VB.Int((SlabDepth(n) - 50) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Distance from LHS support where effective (mm)")
            For n = 1 To NoofSpans
                ' Both effective distances are printed as a constant 0 for every span.
                msg = CStr(0)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Distance from RHS support where effective (mm)")
            For n = 1 To NoofSpans
                msg = CStr(0)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.Print()
        CheckPageNewComposite()
        ' Each span gets its own table. The columns are the sections at 0, L/5, 2L/5, ..., L, plus
        ' the bold critical section where it falls between two of them.
        For n = 1 To NoofSpans
            ' Underline is switched on only for the heading and switched off again before the data
            ' rows.
            Printer.FontUnderline = True
            Printer.Write("Positive moment design at cross sections in span " & CStr(n))
            Printer.Print()
            Printer.FontUnderline = False
            CheckPageNewComposite()
            Printer.Write("Distance of section from LHS support (mm)")
            ' x1 steps by SpanLength(n)/5, so the Do While loop normally visits six sections;
            ' because of floating-point summation, the last one can fall just above SpanLength and
            ' be skipped.
            x1 = 0
            ' TRY_Renamed is the printed column counter. It can run one ahead of the section count
            ' when the critical section needs an extra column.
            TRY_Renamed = 0
            ' A = 7 means the critical section has not yet coincided with a grid section in this
            ' row; it drops to 6 only on an exact match.
            A = 7
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                msg = CStr(x1)
                ' Whole-number positions print as they are; fractional ones are rounded to one
                ' decimal.
                If VB.Int(x1) <> x1 Then
                    msg = VB.Int(x1 * 10 + 0.5) / 10
                End If
                ' The critical section belongs in the gap (x1 - L/5, x1], with a 0.001 tolerance
                ' on the lower bound. For L = 3000 and CCSPosMom = 1000, it matches at x1 = 1200
                ' because 600.001 < 1000 <= 1200, so 1000 prints in bold before 1200.
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(CCSPosMom(n) * 10 + 0.5) / 10
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    ' An exact match means the bold value replaces the grid section, so that row
                    ' has six columns instead of seven.
                    If CCSPosMom(n) = x1 Then
                        A = 6
                    End If
                    ' Otherwise the grid section that was displaced still prints, one column
                    ' further right.
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = CStr(x1)
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                End If
                ' The step is recomputed from SpanLength(n) on each pass, so it stays the same
                ' across the loop.
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Tensile force in sheeting (kN/m)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            ' B indexes the result arrays. Indices 1 to 6 hold the grid sections in order, and
            ' index 7 holds the critical section.
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' The grid value at index B is read before the critical-section test; it prints
                ' only on the Else path.
                msg = VB.Int(SaveTsh(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    ' The bold entry always reads index 7, the stored result at the critical
                    ' section.
                    msg = VB.Int(SaveTsh(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    ' On an exact match, the grid value at B is dropped, so B skips over it to
                    ' keep later columns aligned with their sections.
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    ' When the critical section lies between two grid sections, the grid value at
                    ' B prints next and B moves on, giving 7 columns from 6 grid values.
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SaveTsh(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    ' B advances once per grid section printed, so it ends at 7 after a full row
                    ' without an exact match.
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max tensile force in sheeting (kN/m)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' The column layout and B stepping repeat the tensile force row exactly, so the
                ' columns line up section for section across all rows of the table.
                msg = VB.Int(SaveTysh(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(SaveTysh(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SaveTysh(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()

            ' This row prints only if any span has additional bottom reinforcement, matching the
            ' input rows above.
            If BottomReo = 1 Then
                Printer.Write("Tensile force in bottom reo (kN/m)")
                x1 = 0
                TRY_Renamed = 0
                A = 7
                B = 1
                Do While x1 <= SpanLength(n)
                    TRY_Renamed = TRY_Renamed + 1
                    ' SaveTyst uses the same 1 to 6 grid and index 7 critical-section layout as
                    ' the other result arrays.
                    msg = VB.Int(SaveTyst(n, B) * 100 + 0.5) / 100
                    If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                        Printer.FontBold = True
                        msg = VB.Int(SaveTyst(n, 7) * 100 + 0.5) / 100
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        Printer.FontBold = False
                        If CCSPosMom(n) = x1 Then
                            A = 6
                            B = B + 1
                        End If
                        If A = 7 Then
                            TRY_Renamed = TRY_Renamed + 1
                            msg = VB.Int(SaveTyst(n, B) * 100 + 0.5) / 100
                            B = B + 1
                            Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        End If
                    Else
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        B = B + 1
                    End If
                    x1 = x1 + SpanLength(n) / 5
                Loop
                Printer.Print()
                CheckPageNewComposite()

            End If
            ' This row depends on ASecPos(1) alone, not on DesignStandard, so it can appear even
            ' when the temperature-reinforcement input rows did not.
            If ASecPos(1) > 0 Then
                Printer.Write("Tensile force in temperature reo (kN/m)")
                x1 = 0
                TRY_Renamed = 0
                A = 7
                B = 1
                Do While x1 <= SpanLength(n)
                    TRY_Renamed = TRY_Renamed + 1
                    msg = VB.Int(SaveTysec(n, B) * 100 + 0.5) / 100
                    If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                        Printer.FontBold = True
                        msg = VB.Int(SaveTysec(n, 7) * 100 + 0.5) / 100
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        Printer.FontBold = False
                        If CCSPosMom(n) = x1 Then
                            A = 6
                            B = B + 1
                        End If
                        If A = 7 Then
                            TRY_Renamed = TRY_Renamed + 1
                            msg = VB.Int(SaveTysec(n, B) * 100 + 0.5) / 100
                            B = B + 1
                            Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                            Printer.Write(msg)
                        End If
                    Else
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                        B = B + 1
                    End If
                    x1 = x1 + SpanLength(n) / 5
                Loop
                Printer.Print()
                CheckPageNewComposite()

            End If
            ' All the rows from here to the end of the table are printed for every span, whatever
            ' reinforcement is present.
            Printer.Write("Total tensile force (kN/m)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' Every value in these result rows is rounded to two decimals before printing.
                msg = VB.Int(SaveT(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(SaveT(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SaveT(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            ' Beta1 values come straight from SaveBeta1, rounded to two decimals like the other
            ' results.
            Printer.Write("Ratio of tension in deck to yield force in deck (Beta1)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                msg = VB.Int(SaveBeta1(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(SaveBeta1(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SaveBeta1(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Decking bending factor (K)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' SaveK supplies both the grid values and, at index 7, the bold critical value.
                msg = VB.Int(SaveK(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(SaveK(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SaveK(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Height of decking tensile force (mm)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' Saveysh is read with the same B stepping, so the skip on an exact match applies
                ' here too.
                msg = VB.Int(Saveysh(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(Saveysh(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(Saveysh(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Height of total tensile force (mm)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' Saveycst follows the same column layout as the sheeting-height row above.
                msg = VB.Int(Saveycst(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(Saveycst(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(Saveycst(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()

            Printer.Write("Positive moment capacity (kNm/m)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' This capacity row is compared against the load-moment row below when the OK? row
                ' is printed.
                msg = VB.Int(SavePhimuo(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(SavePhimuo(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SavePhimuo(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Positive moment due to loads (kNm/m)")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' These moments are the left-hand side of the check in the OK? row.
                msg = VB.Int(SaveMposSlab(n, B) * 100 + 0.5) / 100
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    msg = VB.Int(SaveMposSlab(n, 7) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        msg = VB.Int(SaveMposSlab(n, B) * 100 + 0.5) / 100
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            Printer.Print()
            CheckPageNewComposite()
            ' The verdict row re-reads both arrays rather than reusing printed text, so it is
            ' judged on unrounded values.
            Printer.Write("OK?")
            x1 = 0
            TRY_Renamed = 0
            A = 7
            B = 1
            Do While x1 <= SpanLength(n)
                TRY_Renamed = TRY_Renamed + 1
                ' A section passes when the load moment is at most the capacity; equality counts
                ' as OK.
                If SaveMposSlab(n, B) <= SavePhimuo(n, B) Then
                    msg = "OK"
                Else
                    msg = "NOT OK"
                End If
                ' The critical-section verdict compares index 7 of both arrays, and it prints in
                ' bold like the values above it.
                If CCSPosMom(n) <= x1 And CCSPosMom(n) > x1 - SpanLength(n) / 5 + 0.001 Then
                    Printer.FontBold = True
                    If SaveMposSlab(n, 7) <= SavePhimuo(n, 7) Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                    End If
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.FontBold = False
                    If CCSPosMom(n) = x1 Then
                        A = 6
                        B = B + 1
                    End If
                    If A = 7 Then
                        TRY_Renamed = TRY_Renamed + 1
                        ' The displaced grid section gets its own verdict, using the same B index
                        ' that the value rows used.
                        If SaveMposSlab(n, B) <= SavePhimuo(n, B) Then
                            msg = "OK"
                        Else
                            msg = "NOT OK"
                        End If
                        B = B + 1
                        Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    End If
                Else
                    Printer.CurrentX = 42.5 + (TRY_Renamed - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    B = B + 1
                End If
                x1 = x1 + SpanLength(n) / 5
            Loop
            ' Two Print calls end the row and leave a blank line before the next span's heading.
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
        Next n
        ' Exit Sub keeps normal completion from falling into the error handler below.
        Exit Sub
LineError:
        ' The error is matched on its message text. A cancelled dialog ends the routine without
        ' any prompt or save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub 'used in common dialogue box to cancel
        Else
            ' Any other error shows its message and a second notice, then SaveProject runs, so the
            ' report stops partway through but the project data is written.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub


End Module
