' Writes the input data of a composite slab design to the Printer object as a tabular report: each
' row has a label at the left followed by one centred value per span, support or load. Sections
' come in a fixed order: per-span loads and concrete strength, deflection settings that depend on
' the standard, one-line option statements, point/line/moving load data, then reinforcement
' tables. Module-level state chooses the branches, such as DesignStandard, Standard,
' FireResPeriod, NoofSpans and the per-span arrays, so all of it must be filled before the call.
' CheckPageNew is called after each completed row, and MsgStatus is set to a continued heading
' whenever a new section begins.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module PrintingFormsReqd
    ''' <summary>
    ''' Takes no arguments and returns nothing. Every value comes from shared arrays indexed from 1
    ''' for spans and loads, or from 2 for supports. The shared msg variable is overwritten
    ''' throughout, so callers cannot rely on its value afterwards.
    ''' </summary>
    Friend Sub CompInputDataPrint()
        ' s is the loop index for spans, supports and loads alike. It is reused in every column
        ' loop below.
        Dim s As Integer

        'Comp data
        Printer.Print()
        Printer.Print()
        ' CheckPageNew is called here, before the section title, and again after each completed
        ' row. No call falls inside a column loop, so a row's values are always written together.
        CheckPageNew()
        Printer.FontBold = True
        Printer.FontSize = 12
        Printer.CurrentX = 10
        Printer.Write("COMPOSITE SLAB DATA")
        ' MsgStatus is set only after the title itself has been written, so it carries the
        ' continued form of the heading for the rows that follow. Later sections overwrite it with
        ' their own text.
        MsgStatus = "COMPOSITE SLAB DATA (CONTINUED)"
        CheckPageNew()
        Printer.Print()
        Printer.FontSize = 10
        Printer.Print()
        Printer.CurrentX = 10
        Printer.Write("Span number")
        For s = 1 To NoofSpans
            msg = s
            ' Each value is centred on a column at 42.5 + 5*(s-1), so span 1 sits at 42.5 and span
            ' 3 at 52.5. Subtracting half the TextWidth moves the start left; for example, a value
            ' 2 units wide in span 3 starts at 51.5. Every per-span and per-load row below uses
            ' the same formula, which keeps values under these header numbers.
            Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next s
        ' Bold was switched on for the title and stays on through the header row. It is cleared
        ' only after that row, so the data rows print in normal weight.
        Printer.FontBold = False
        Printer.Print()
        CheckPageNew()
        Printer.Write("Superimposed dead load (kPa)")
        For s = 1 To NoofSpans
            msg = SuperDeadLoad(s)
            Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next s
        Printer.Print()
        CheckPageNew()
        Printer.Write("Imposed (live) load (kPa)")
        For s = 1 To NoofSpans
            msg = ImposedLoad(s)
            Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next s
        Printer.Print()
        CheckPageNew()
        Printer.Write("Concrete compressive strength (MPa)")
        For s = 1 To NoofSpans
            msg = ConcStrength(s)
            Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next s
        Printer.Print()
        CheckPageNew()
        ' Only the exact string "AS" takes this branch, which prints the deflection criterion and
        ' the load factors. Any other DesignStandard takes the Else branch, which prints the
        ' span/? deflection limits instead.
        If DesignStandard = "AS" Then
            Printer.Write("Slab deflection - Total/Incremental")
            For s = 1 To NoofSpans
                ' Any criterion other than the exact string "Total" prints as "Inc", and that
                ' includes an empty value.
                If SlabDefCriterion(s) = "Total" Then
                    msg = "Tot"
                Else
                    msg = "Inc"
                End If
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Slab deflection limit = Span/?")
            For s = 1 To NoofSpans
                msg = SlabDefLimit(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Short term live load factor")
            For s = 1 To NoofSpans
                msg = ShortTermFac(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Long term live load factor")
            For s = 1 To NoofSpans
                msg = LongTermFac(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Factor for creep and shrinkage kcs")
            For s = 1 To NoofSpans
                ' Int floors the value after scaling by 100, so kcs is cut to two decimals rather
                ' than rounded. For example, 1.876 becomes 187.6, then 187, then 1.87.
                msg = Int(kcs(s) * 100) / 100
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Combination load factor")
            For s = 1 To NoofSpans
                msg = CombFac(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s

        Else
            ' This branch runs for every standard other than "AS", not only for "BS".
            Printer.Write("Imposed load def limit = Span/?")
            For s = 1 To NoofSpans
                msg = ImpLoadDefLimit(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Maximum imposed load def (mm)")
            For s = 1 To NoofSpans
                msg = ImpLdDefLimit2(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.Write("Total load def limit = Span/?")
            For s = 1 To NoofSpans
                ' SlabDefLimit is the same array the AS branch prints as the slab deflection
                ' limit. Here it is labelled as the total load limit.
                msg = SlabDefLimit(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
        End If

        Printer.Print()
        Printer.Print()
        CheckPageNew()
        ' Only a value of exactly 1 counts as redistribution included. Any other value prints the
        ' "not considered" line.
        If MomRedist = 1 Then
            msg = "Moment redistribution from negative to positive moment sections included."
        Else
            msg = "Moment redistribution not considered."
        End If
        Printer.Write(msg)
        Printer.Print()
        CheckPageNew()

        msg = "Exposure conditions - " & Exposure & "."
        Printer.Write(msg)
        Printer.Print()
        CheckPageNew()
        ' The location line appears only for the AS standard with the "Amended" option. Both
        ' conditions must hold.
        If DesignStandard = "AS" And Standard = "Amended" Then
            msg = "Building location - "
            ' Only codes 1 to 3 add text. Any other value leaves the line ending at the dash.
            If ThisLocation = 1 Then msg = msg & "Sydney/Brisbane"
            If ThisLocation = 2 Then msg = msg & "Melbourne"
            If ThisLocation = 3 Then msg = msg & "Not specified"
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
        End If
        ' The crack control, mesh and Amended-only option lines are all limited to the AS
        ' standard.
        If DesignStandard = "AS" Then
            msg = "Degree of crack control required for shrinkage and temperature effects - " & CrackControl & "."
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
            msg = "Position of crack control reinforcement for shrinkage and temperature - "
            ' Only "Top" and "Bottom" complete the sentence. Any other value prints the prefix
            ' alone.
            If CrackControlReoPos = "Top" Then msg = msg & "on top of slab with negative reinforcement."
            If CrackControlReoPos = "Bottom" Then msg = msg & "placed on top of decking."
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
            msg = "Type of crack control mesh used for shrinkage and temperature effects - "
            ' A "Low" value prints the stored word itself, while "Normal" prints fixed text. Other
            ' values leave the prefix unfinished.
            If DuctileMesh = "Low" Then msg = msg & DuctileMesh & " ductility."
            If DuctileMesh = "Normal" Then msg = msg & "DuctileMesh 500 - Normal ductility."
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
            ' Two forms are accepted: either one mesh for the whole slab, or per-span sizes with
            ' span 1 filled. If both are filled, or both are empty, no mesh line is printed.
            If ChosenMeshSize <> "" And SpanMeshSize(1) = "" Then
                msg = "Size of crack control mesh provided - " & ChosenMeshSize
                ' The note about main bar direction is added only when the mesh name starts with
                ' "RL"; VB.Left compares the first two characters.
                If VB.Left(ChosenMeshSize, 2) = "RL" Then msg = msg & " - main  bars transverse to decking ribs"
                Printer.Write(msg)
                Printer.Print()
                CheckPageNew()
            ElseIf ChosenMeshSize = "" And SpanMeshSize(1) <> "" Then
                msg = "Size of crack control mesh provided"
                Printer.Write(msg)
                ' This row reuses the span column layout, so each span's mesh name is centred
                ' under its span number from the first section.
                For s = 1 To NoofSpans
                    msg = SpanMeshSize(s)
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
            End If
            If Standard = "Amended" Then
                ' The two shrinkage-mesh questions apply only to low ductility mesh. Each is
                ' further limited: the fire question by FireResPeriod > 0, the redistribution
                ' question by MomRedist = 1.
                If DuctileMesh = "Low" Then
                    If FireResPeriod > 0 Then
                        msg = "Include shrinkage mesh in fire reinforcment calculation - "
                        ' Codes 1 and 2 mean yes and no. Any other code prints the question with
                        ' no answer.
                        If ShrinkReoFire = 1 Then msg = msg & "Yes."
                        If ShrinkReoFire = 2 Then msg = msg & "No."
                        Printer.Write(msg)
                        Printer.Print()
                        CheckPageNew()
                    End If
                    If MomRedist = 1 Then
                        msg = "Include shrinkage mesh in neg reo for redistribution - "
                        If ShrinkReoRedist = 1 Then msg = msg & "Yes."
                        If ShrinkReoRedist = 2 Then msg = msg & "No."
                        Printer.Write(msg)
                        Printer.Print()
                        CheckPageNew()
                    End If
                End If
                ' For the AS "Amended" case, FlexCrackControl uses codes 1 and 2 as yes/no. The BS
                ' branch further down reads the same variable with codes 3 and 4.
                msg = "Design for flexural crack control - "
                If FlexCrackControl = 1 Then msg = msg & "Yes."
                If FlexCrackControl = 2 Then msg = msg & "No."
                Printer.Write(msg)
                Printer.Print()
                CheckPageNew()
            End If
        End If
        ' The decking statement is printed only for fire periods from 1 up to and including 120.
        ' The fire reinforcement table later requires only FireResPeriod > 0.
        If FireResPeriod > 0 And FireResPeriod <= 120 Then
            ' Only DeckIncluded = 1 claims the rib tops. Every other value prints the "ignored"
            ' wording.
            If DeckIncluded = 1 Then
                msg = "Tops of decking ribs included as fire emergency reinforcement."
            Else
                msg = "Contribution of decking to fire emergency reinforcement ignored."
            End If
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
        End If
        ' This block needs the exact string "BS". A standard that is neither "AS" nor "BS" prints
        ' the Else deflection rows above but nothing here.
        If DesignStandard = "BS" Then
            msg = "Building usage - " & Usage & "."
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
            msg = "Design method - "
            ' Only "Single" gives simple spans. Any other value, including empty, is reported as
            ' continuous.
            If CompDesMtd = "Single" Then
                msg = msg & "Series of simple spans."
            Else
                msg = msg & "Continuous spans."
            End If
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
            msg = "Method used for computing slab deflections - "
            ' Code 3 selects the averaged second moment of area and code 4 selects the curvature
            ' method. Other codes leave the sentence unfinished.
            If FlexCrackControl = 3 Then msg = msg & "Using an average I value based on gross and cracked cross sections."
            If FlexCrackControl = 4 Then msg = msg & "Finding curvatures based on method given in BS8110:Part 2."
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
        End If

        'AS point, line and moving load data


        If DesignStandard = "AS" And NoofPointloads > 0 Then
            ' The load table appears only for the AS standard with at least one load. Its columns
            ' are numbered by load, not by span, but use the same centring formula.
            Printer.Print()
            Printer.Print()
            Printer.FontBold = True
            Printer.FontSize = 12
            Printer.CurrentX = 10
            Printer.Write("POINT, LINE OR MOVING LOAD DATA")
            CheckPageNew()
            Printer.FontSize = 10
            Printer.Print()
            Printer.FontBold = False
            Printer.CurrentX = 10
            ' MsgStatus is set after the title and before any rows, matching the pattern of the
            ' first section.
            MsgStatus = "POINT, LINE OR MOVING LOAD DATA (CONTINUED)"

            ' Write is given two items, the label and the count, which print one after the other
            ' on the same line.
            Printer.Write("Number of loads = ", NoofPointloads)
            Printer.Print()
            Printer.CurrentX = 10
            Printer.FontBold = True
            Printer.Write("Point load number")
            For s = 1 To NoofPointloads
                msg = s
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.FontBold = False
            Printer.Print()
            CheckPageNew()
            Printer.CurrentX = 10
            Printer.Write("Load type - Point, line, moving, wheel load")
            For s = 1 To NoofPointloads
                msg = "Point"
                ' The checks run in order and later ones win. A load flagged both as line and as
                ' wheel prints "Wheel"; one with no flags stays "Point".
                If LineLoad(s) = True Then msg = "Line"
                If MovingLoad(s) = True Then msg = "Moving"
                If Wheel(s) = True Then msg = "Wheel"
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.CurrentX = 10
            Printer.Write("Load value (kN - point/moving/line, kN/m - line)")
            For s = 1 To NoofPointloads
                ' The unit depends on the load type printed above: kN for point, moving and wheel
                ' loads, kN/m for line loads.
                msg = PointLoadValue(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.CurrentX = 10
            Printer.Write("Static load coordinate (mm)")
            For s = 1 To NoofPointloads
                msg = xcoordinate(s)
                ' Moving and wheel loads have no fixed position. Their static coordinate is
                ' replaced by "-", and their range appears in the start/end rows below.
                If MovingLoad(s) = True Or Wheel(s) = True Then msg = "-"
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.CurrentX = 10
            Printer.Write("Load classification - dead/live")
            For s = 1 To NoofPointloads
                msg = LoadClass(s)
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.CurrentX = 10
            Printer.Write("Load width along span (mm)")
            For s = 1 To NoofPointloads
                ' Line loads read their width from LineLoadWidth. All other types use LoadWidth,
                ' so the two arrays are never printed for the same load.
                If LineLoad(s) = False Then
                    msg = LoadWidth(s)
                Else
                    msg = LineLoadWidth(s)
                End If
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            Printer.CurrentX = 10
            Printer.Write("Load length perpendicular to span (mm)")
            For s = 1 To NoofPointloads
                If LineLoad(s) = False Then
                    msg = LoadLength(s)
                Else
                    ' Line loads have no stored length here. They always show the fixed text
                    ' ">1000".
                    msg = ">1000"
                End If
                Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next s
            Printer.Print()
            CheckPageNew()
            ' msg still holds the last printed length, so it is reset to 0 before being reused as
            ' a flag. It becomes 1 if any load is moving or a wheel, and that decides whether the
            ' three range rows print.
            msg = 0
            For s = 1 To NoofPointloads
                If MovingLoad(s) = True Or Wheel(s) = True Then msg = 1
            Next s
            ' With Option Strict Off, msg is compared with 1 by late conversion. This works
            ' whether it holds the number 0 or 1 from the loop above.
            If msg = 1 Then
                Printer.CurrentX = 10
                Printer.Write("Moving/wheel load start coordinate (mm)")
                For s = 1 To NoofPointloads
                    If MovingLoad(s) = True Or Wheel(s) = True Then
                        ' Only moving and wheel loads have start, end and analysis-point values.
                        ' Other loads show "-" so their columns stay aligned.
                        msg = StartPoint(s)
                    Else : msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.CurrentX = 10
                Printer.Write("Moving/wheel load end coordinate (mm)")
                For s = 1 To NoofPointloads
                    If MovingLoad(s) = True Or Wheel(s) = True Then
                        msg = EndPoint(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.CurrentX = 10
                Printer.Write("No of points to analyse")
                For s = 1 To NoofPointloads
                    If MovingLoad(s) = True Or Wheel(s) = True Then
                        msg = MovLdAnalPos(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                ' msg still holds the last value printed in the analysis-point row. Without this
                ' reset, a leftover value of 1 would wrongly turn on the wheel spacing rows.
                msg = 0
                For s = 1 To NoofPointloads
                    If Wheel(s) = True Then msg = 1
                Next s
                If msg = 1 Then
                    Printer.CurrentX = 10
                    Printer.Write("Dist betwn wheel across vehicle in span dir (mm)")
                    For s = 1 To NoofPointloads
                        ' Wheel spacings apply only to wheel loads. A plain moving load prints "-"
                        ' in these two rows.
                        If Wheel(s) = True Then
                            msg = WheelWidth(s)
                        Else : msg = "-"
                        End If
                        Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.Print()
                    CheckPageNew()
                    Printer.CurrentX = 10
                    Printer.Write("Dist betwn wheel along vehicle perp to span (mm)")
                    For s = 1 To NoofPointloads
                        If Wheel(s) = True Then
                            msg = WheelLength(s)
                        Else
                            msg = "-"
                        End If

                        Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.Print()
                    CheckPageNew()
                End If

            End If
        End If

        '4.REINFORCEMENT

        Printer.Print()
        Printer.Print()
        ' Only span 1's positive and fire strengths and support 2's negative strength are tested.
        ' If all three are zero or less, the whole reinforcement section is skipped, headings
        ' included, whatever the other spans hold.
        If PosReoStrength(1) > 0 Or FERStrength(1) > 0 Or NegReoStrength(2) > 0 Then

            Printer.FontBold = True
            Printer.FontSize = 12
            Printer.CurrentX = 10
            Printer.Write("REINFORCEMENT DATA")
            CheckPageNew()
            Printer.Print()
            Printer.FontSize = 10
            Printer.Print()
            Printer.CurrentX = 10

            'Top RHS of first support
            If NoofSpans > 1 Then
                ' Negative reinforcement sits over internal supports, so this table needs at least
                ' two spans. Its columns run from support 2 to support NoofSpans.
                MsgStatus = "REINFORCEMENT DATA (CONTINUED)1"
                Printer.Write("Negative (Top) reinforcement details")
                Printer.Print()
                Printer.CurrentX = 10
                Printer.Write("Support number")
                For s = 2 To NoofSpans
                    msg = s
                    ' Support columns are centred at 40 + 5*(s-1), halfway between the spans on
                    ' either side. For example, support 2 sits at 45, between span 1 at 42.5 and
                    ' span 2 at 47.5.
                    Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.FontBold = False
                Printer.Print()
                CheckPageNew()
                ' AS output says "reo" and other standards say "reinfmnt". Only the label changes;
                ' the values printed are the same.
                If DesignStandard = "AS" Then
                    Printer.Write("Negative reo area (mm2/m)")
                Else
                    Printer.Write("Negative reinfmnt area (mm2/m)")
                End If
                For s = 2 To NoofSpans
                    ' A zero or negative area prints as "-", marking a support with no negative
                    ' reinforcement entered. The strength and centroid rows follow the same rule.
                    If NegReoArea(s) > 0 Then
                        msg = NegReoArea(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Negative reo strength (MPa)")
                Else
                    Printer.Write("Negative reinfmnt strength (MPa)")
                End If
                For s = 2 To NoofSpans
                    If NegReoStrength(s) > 0 Then
                        msg = NegReoStrength(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Negative reo ductility class (Normal/Low)")
                    For s = 2 To NoofSpans
                        ' Only the exact value "Low" prints "L". Everything else, including empty,
                        ' is shown as "N".
                        If NegReoDuctility(s) = "Low" Then
                            msg = "L"
                        Else
                            msg = "N"
                        End If
                        Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.Print()
                    CheckPageNew()
                End If
                If DesignStandard = "AS" Then
                    Printer.Write("Depth to centroid of negative reo (mm)")
                Else
                    Printer.Write("Depth to centroid of negative reinfmnt (mm)")
                End If
                For s = 2 To NoofSpans
                    If NegReoCentre(s) > 0 Then
                        msg = NegReoCentre(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Dist LHS of support where reo ineffective (mm)")
                Else
                    Printer.Write("Dist LHS of support where reinf ineffective (mm)")
                End If
                For s = 2 To NoofSpans
                    ' A distance of zero is still printed as 0 when the support has a centroid
                    ' depth, because zero is a real input there. It shows "-" only when the
                    ' support has no reinforcement, or when the distance is negative.
                    If NegReoEffLHS(s) > 0 Or (NegReoCentre(s) > 0 And NegReoEffLHS(s) = 0) Then
                        msg = NegReoEffLHS(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Dist RHS of support where reo ineffective (mm)")
                Else
                    Printer.Write("Dist RHS of support where reinf ineffective (mm)")
                End If
                For s = 2 To NoofSpans
                    If NegReoEffRHS(s) > 0 Or (NegReoCentre(s) > 0 And NegReoEffRHS(s) = 0) Then
                        msg = NegReoEffRHS(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
            End If

            'Positive mid-span sagging area
            msg = "0"
            ' msg is reused as a string flag set to "1" if any span has top midspan area. That
            ' flag decides whether the table is printed.
            For s = 1 To NoofSpans
                If TopDefReoArea(s) > 0 Then msg = "1"
            Next s
            ' The top deflection-control table is printed only for AS. Under any other standard
            ' the TopDefReo arrays are never shown, even when they hold values.
            If DesignStandard = "AS" Then
                If msg = "1" Then

                    MsgStatus = "REINFORCEMENT DATA (CONTINUED)"
                    Printer.FontBold = True
                    Printer.Print()
                    Printer.CurrentX = 10
                    Printer.Write("Reinforcement for deflection control - Top midspan reinforcement details")
                    Printer.Print()
                    CheckPageNew()
                    Printer.CurrentX = 10
                    Printer.Write("Span number")
                    For s = 1 To NoofSpans
                        msg = s
                        Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.FontBold = False
                    Printer.Print()
                    CheckPageNew()
                    Printer.Write("Top midspan reo area (mm2)")
                    For s = 1 To NoofSpans
                        If TopDefReoArea(s) > 0 Then
                            msg = TopDefReoArea(s)
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.Print()
                    CheckPageNew()
                    Printer.Write("Depth to centroid (mm)")
                    For s = 1 To NoofSpans
                        If TopDefReoCentre(s) > 0 Then
                            msg = TopDefReoCentre(s)
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.Print()
                    CheckPageNew()
                End If

            End If


            'Fire Emergency Reinforcement
            If FireResPeriod > 0 Then
                ' This table is printed for any positive fire period. The decking statement
                ' earlier needs the period to be 120 or less.
                MsgStatus = "REINFORCEMENT DATA (CONTINUED)"
                Printer.FontBold = True
                Printer.Print()
                Printer.CurrentX = 10
                Printer.Write("Fire emergency reinforcement details")
                Printer.Print()
                CheckPageNew()
                Printer.CurrentX = 10
                Printer.Write("Span number")
                For s = 1 To NoofSpans
                    msg = s
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.FontBold = False
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Fire reo area (mm2)")
                Else
                    ' Spans with no fire area or strength show "-", using the same positive-value
                    ' test as the other tables.
                    Printer.Write("Fire reinfmnt area (mm2)")
                End If
                For s = 1 To NoofSpans
                    If FERArea(s) > 0 Then
                        msg = FERArea(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Fire reo strength (MPa)")
                Else
                    Printer.Write("Fire reinfmnt strength (MPa)")
                End If
                For s = 1 To NoofSpans
                    If FERStrength(s) > 0 Then
                        msg = FERStrength(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                If DesignStandard = "AS" Then
                    Printer.Write("Fire reo ductility class")
                    For s = 1 To NoofSpans
                        ' The fire reinforcement ductility is always printed as "N". It does not
                        ' read any array.
                        msg = "N"
                        Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next s
                    Printer.Print()
                    CheckPageNew()
                End If

            End If

            'Positive bottom reinforcement
            msg = "0"
            ' The flag is reset to "0" and becomes "1" if any span has additional positive area.
            ' This table prints under every standard.
            For s = 1 To NoofSpans
                If PosReoArea(s) > 0 Then msg = "1"
            Next s
            If msg = "1" Then

                MsgStatus = "REINFORCEMENT DATA (CONTINUED)"
                Printer.Print()
                Printer.FontBold = True
                Printer.CurrentX = 10
                Printer.Write("Additional positive reinforcement details")
                Printer.Print()
                CheckPageNew()
                Printer.CurrentX = 10
                Printer.Write("Span number")
                For s = 1 To NoofSpans
                    msg = s
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.FontBold = False
                Printer.Print()
                CheckPageNew()
                Printer.Write("Positive reo area (mm2)")
                For s = 1 To NoofSpans
                    If PosReoArea(s) > 0 Then
                        msg = PosReoArea(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.Write("Positive reo strength (MPa)")
                For s = 1 To NoofSpans
                    If PosReoStrength(s) > 0 Then
                        msg = PosReoStrength(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.Write("Positive reo ductility class")
                For s = 1 To NoofSpans
                    ' An empty ductility string prints "-". Any other text prints as stored.
                    If PosReoDuctility(s) <> "" Then
                        msg = PosReoDuctility(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.Write("Effective depth of pos reo (mm)")
                For s = 1 To NoofSpans
                    If PosReoEffDepth(s) > 0 Then
                        msg = PosReoEffDepth(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.Write("Dist from LHS sup where reo effctv (mm)")
                For s = 1 To NoofSpans
                    ' The LHS and RHS distances are printed for any span that has positive area,
                    ' even when the distance is zero. That way a bar effective right from the
                    ' support shows 0 rather than "-".
                    If PosReoEffLHS(s) > 0 Or PosReoArea(s) > 0 Then
                        msg = PosReoEffLHS(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
                Printer.Write("Dist from RHS sup where reo effctv (mm)")
                For s = 1 To NoofSpans
                    If PosReoEffRHS(s) > 0 Or PosReoArea(s) > 0 Then
                        msg = PosReoEffRHS(s)
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 42.5 + (s - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next s
                Printer.Print()
                CheckPageNew()
            End If

        End If

    End Sub

End Module
