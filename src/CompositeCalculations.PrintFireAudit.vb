' Prints the fire limit state section of a composite slab report through the Printer object, as
' rows of one label followed by one value per span. It only reads module-level state: per-span
' loads, saved fire moments and reinforcement areas, and settings such as DesignStandard,
' FireResPeriod, DeckIncluded and DuctileMesh, so those must hold final values before it runs.
' Each row writes its label, centres each span's value at a column stepping 5 units per span, ends
' the line, then calls CheckPageNewComposite before the next row. Any print error jumps to
' PrintError, which quits quietly on cancel and otherwise reports the error and saves the project.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Partial Module CompositeCalculations
	
    Private Sub PrintFireAudit()

        ' PText is a String, but with Option Strict Off numeric results are stored in it and
        ' converted back when it is used in arithmetic such as Int(PText * 100 + 0.5).
        Dim PText As String
        ' Holds the decking contribution chosen from FireResPeriod and BMT. It stays empty unless
        ' DeckIncluded is nonzero.
        Dim Text4 As String = ""

        On Error GoTo PrintError

        Printer.FontBold = True
        Printer.FontUnderline = True
        PText = "Design for Fire Limit State"
        Printer.Write(PText)
        Printer.FontUnderline = False
        Printer.Print()
        Printer.Print()

        CheckPageNewComposite()

        ' First print out fire design load
        Printer.FontBold = False
        ' Only a zero period prints this note. A positive period prints the full table, and a
        ' negative one prints neither.
        If FireResPeriod = 0 Then Printer.Write("Fire design not required.")
        If FireResPeriod > 0 Then
            Printer.Write("Fire design load on span (kPa)")
            For n = 1 To NoofSpans
                ' Worked example: dead load 4.0, CombFac 0.4 and imposed load 3.0 give 4.0*1.1 +
                ' 1.2 = 5.6. The BS line below gives 4.0 + 1.2 = 5.2, without the 1.1 factor.
                PText = SlabDeadLoad2(n) * 1.1 + CombFac(n) * ImposedLoad(n)
                If DesignStandard = "BS" Then PText = SlabDeadLoad2(n) + CombFac(n) * ImposedLoad(n)
                ' Rounds to two decimals. For example, 5.678 becomes Int(567.8 + 0.5) / 100 =
                ' 5.68.
                PText = Int(PText * 100 + 0.5) / 100
                ' Centres the value on 42.5 + 5 per span. Span 3 centres on 52.5, less half the
                ' text width.
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                Printer.Write(PText)
            Next n
            Printer.Print()

            CheckPageNewComposite()

            ' The beam rows use offsets of 40 and 45, so each span's LHS and RHS values sit 2.5
            ' units either side of the span's centre column.
            If BandBeam = 1 Then
                Printer.Write("Fire design load on LHS beam (kPa)")
                For n = 1 To NoofSpans
                    PText = SlabDeadLoad1(n) * 1.1 + CombFac(n) * ImposedLoad(n)
                    If DesignStandard = "BS" Then PText = SlabDeadLoad1(n) + CombFac(n) * ImposedLoad(n)
                    PText = Int(PText * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()

                Printer.Write("Fire design load on RHS beam (kPa)")
                For n = 1 To NoofSpans
                    PText = SlabDeadLoad3(n) * 1.1 + CombFac(n) * ImposedLoad(n)
                    If DesignStandard = "BS" Then PText = SlabDeadLoad3(n) + CombFac(n) * ImposedLoad(n)
                    PText = Int(PText * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()
            End If

            ' Print capacity of slab to carry -ve moment
            Printer.Write("Slab neg mom capacity - LHS support (kNm/m)")
            For n = 1 To NoofSpans
                PText = SaveMomFireLHS(n)
                PText = Int(PText * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                Printer.Write(PText)
            Next n
            Printer.Print()

            CheckPageNewComposite()

            Printer.Write("Slab neg mom capacity - RHS support (kNm/m)")
            For n = 1 To NoofSpans
                PText = SaveMomFireRHS(n)
                PText = Int(PText * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                Printer.Write(PText)
            Next n
            Printer.Print()

            CheckPageNewComposite()

            Printer.Write("Positive moment in span (kNm/m)")
            For n = 1 To NoofSpans
                PText = SavePosMomFire(n)
                PText = Int(PText * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                Printer.Write(PText)
            Next n
            Printer.Print()

            CheckPageNewComposite()

            ' Set to 1 when any span has positive reinforcement of Normal ductility. BS resets it
            ' to 0, so for BS this row prints only through the AS mesh branch, which cannot apply.
            Dim NormalPosOnly As Short
            NormalPosOnly = 0
            For n = 1 To NoofSpans
                If PosReoArea(n) > 0 And PosReoDuctility(n) = "Normal" Then NormalPosOnly = 1
            Next n
            If DesignStandard = "BS" Then NormalPosOnly = 0
            ' The row also prints for AS when span 1 has mesh area of Normal ductility, even if no
            ' span has Normal bars.
            If NormalPosOnly > 0 Or (DesignStandard = "AS" And ASecPos(1) > 0 And DuctileMesh = "Normal") Then
                Printer.Write("Pos reo in span contributing to fire design (mm2/m)")
                For n = 1 To NoofSpans
                    ' Bars count toward fire design only when they are of Normal ductility. Any
                    ' other ductility contributes 0 before the mesh is added.
                    If PosReoDuctility(n) = "Normal" Then
                        PText = PosReoArea(n)
                    Else
                        PText = 0
                    End If
                    ' For AS the mesh area ASecPos is added to the value from the ductility test
                    ' when the mesh is not Low ductility.
                    If DesignStandard = "AS" And DuctileMesh <> "Low" Then PText = CDbl(PText) + ASecPos(n)
                    PText = Int(PText * 100 + 0.5) / 100
                    ' Blanks the cell when the span has neither usable bars nor usable mesh, so a
                    ' computed 0 is not printed.
                    If (PosReoArea(n) = 0 Or PosReoDuctility(n) = "Low") And (ASecPos(n) = 0 Or (DesignStandard = "AS" And DuctileMesh = "Low" And ASecPos(n) > 0)) Then PText = ""
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()
            End If

            ' Without deck contribution
            If DeckIncluded = 0 Then
                If DesignStandard = "AS" Then
                    ' The heading says "Additional" when existing Normal bars or non-Low mesh
                    ' already count. The test looks only at span 1's mesh area.
                    If NormalPosOnly = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        Printer.Write("Bottom reo req'd in span (mm2/m)")
                    Else
                        Printer.Write("Additional bottom reo req'd in span (mm2/m)")
                    End If
                Else
                    Printer.Write("Bottom reinf req'd in span (mm2/m)")
                End If
                For n = 1 To NoofSpans
                    PText = SaveAstPosFire(n)
                    PText = Int(PText * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()
            Else
                ' Print required reinforcement for bottom of slab without deck contribution
                If FireResPeriod = 60 Then
                    ' The contribution depends on the fire period and BMT, with separate values
                    ' for BS. A BMT other than 0.75, 0.9 or 1 leaves Text4 unchanged.
                    If BMT = 0.75 Then
                        Text4 = 266
                        If DesignStandard = "BS" Then Text4 = 261
                    ElseIf BMT = 0.9 Then
                        Text4 = 319
                        If DesignStandard = "BS" Then Text4 = 313
                    ElseIf BMT = 1 Then
                        Text4 = 354
                        If DesignStandard = "BS" Then Text4 = 348
                    End If
                ElseIf FireResPeriod = 90 Then
                    If BMT = 0.75 Then
                        Text4 = 179
                        If DesignStandard = "BS" Then Text4 = 163
                    ElseIf BMT = 0.9 Then
                        Text4 = 215
                        If DesignStandard = "BS" Then Text4 = 196
                    ElseIf BMT = 1 Then
                        Text4 = 239
                        If DesignStandard = "BS" Then Text4 = 217
                    End If
                ElseIf FireResPeriod = 120 Then
                    If BMT = 0.75 Then
                        Text4 = 183
                        If DesignStandard = "BS" Then Text4 = 154
                    ElseIf BMT = 0.9 Then
                        Text4 = 220
                        If DesignStandard = "BS" Then Text4 = 185
                    ElseIf BMT = 1 Then
                        Text4 = 244
                        If DesignStandard = "BS" Then Text4 = 205
                    End If
                Else
                    ' Any period other than 60, 90 or 120 prints a contribution of 0.
                    Text4 = 0
                End If
                If DesignStandard = "AS" Then
                    If NormalPosOnly = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        Printer.Write("Bottom reo req'd in span (mm2/m)")
                    Else
                        Printer.Write("Additional bottom reo req'd in span (mm2/m)")
                    End If
                Else
                    Printer.Write("Bottom reinf req'd in span (mm2/m)")
                End If
                For n = 1 To NoofSpans
                    PText = SaveAstPosFire(n)
                    ' Rounds to a whole number instead of two decimals. For example, 312.5 becomes
                    ' 313.
                    PText = Int(PText * 1 + 0.5) / 1
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()

                Printer.Write("Decking contribution (mm2/m)")
                For n = 1 To NoofSpans
                    ' The same deck value is printed for every span.
                    PText = Text4
                    PText = Int(PText * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()

                If DesignStandard = "AS" Then
                    ' The headings move one step along compared with the row above, because the
                    ' deck contribution now sits between them.
                    If NormalPosOnly = 0 And (ASecPos(1) = 0 Or (ASecPos(1) > 0 And DuctileMesh = "Low")) Then
                        Printer.Write("Additional bottom reo req'd in span (mm2/m)")
                    Else
                        Printer.Write("Addnl bottom reo req'd after deck contribtn (mm2/m)")
                    End If
                Else
                    Printer.Write("Additional bottom reinf req'd in span (mm2/m)")
                End If

                For n = 1 To NoofSpans
                    ' This row prints AstPosFire, while the rows above print SaveAstPosFire. The
                    ' check further down compares against AstPosFire.
                    PText = AstPosFire(n)
                    PText = Int(PText * 1 + 0.5) / 1
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()
            End If

            ' The flag is reused to mean that any span has fire reinforcement provided. When no
            ' span has any, both this row and the check are skipped.
            NormalPosOnly = 0
            For n = 1 To NoofSpans
                If FERArea(n) > 0 Then NormalPosOnly = 1
            Next n
            If NormalPosOnly = 1 Then
                If DesignStandard = "AS" Then
                    Printer.Write("Fire reo provided in span (mm2/m)")
                Else
                    Printer.Write("Fire reinf provided in span (mm2/m)")
                End If
                For n = 1 To NoofSpans
                    PText = FERArea(n)
                    PText = Int(PText * 1 + 0.5) / 1
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                Next n
                Printer.Print()

                CheckPageNewComposite()


                Printer.Write("Design OK?")
                For n = 1 To NoofSpans
                    PText = "OK"
                    ' A span fails when the fire reinforcement provided is less than the
                    ' requirement. Equal areas pass.
                    If FERArea(n) < AstPosFire(n) Then
                        PText = "NOT OK"
                        Printer.FontBold = True
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(PText) / 2
                    Printer.Write(PText)
                    ' Resets bold after every value, so only the failing entries print bold.
                    Printer.FontBold = False
                Next n
                Printer.Print()

                CheckPageNewComposite()

            End If

        End If

        Exit Sub

PrintError:
        ' Compares the error message text rather than the error number. A cancelled print leaves
        ' without any message or save.
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        Else
            ' Shows the error message and a request to seek advice, then saves the project so the
            ' data survives the failed print.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Contoso Decking for advice. The project data will now be saved.")
            SaveProject()
        End If


    End Sub

End Module
