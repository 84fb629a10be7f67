' Runs punching shear checks for point and wheel loads on a composite slab, works out the moment
' and shear at a section for one load case, and prints the shrinkage or transverse mesh table. All
' three procedures work through module-level state: arrays indexed by span n and load Ln, the load
' case TRY_Renamed, the section distance x1, and the shared counters n, Ln and msg.
' FindPunchShearMom leaves its results in PosMomPunchShear and PunchShear. PunchingShearDesign
' reads the Max...PunchShear arrays and writes SecReoPtLd and VuPunchShear. The print routine
' writes one centred column per span and calls CheckPageNewComposite after each row.
Option Strict Off
Option Explicit On

Partial Module CompositeCalculations


	''' <summary>
	''' Ln is not declared here, so the loop counter is the shared module-level Ln.
	''' </summary>
	Public Sub PunchingShearDesign()
		Dim JC As Single
        Dim TotLoads As Short
        Dim n As Short
        Dim nn As Short
        Dim v, FC, Hs, vc As Single
        Dim OnSpan As Boolean
        ' The loop count is the number of point loads plus one extra for each load flagged as a
        ' wheel, so load numbers past NoofPointloads are also processed.
        TotLoads = NoofPointloads

        For Ln = 1 To NoofPointloads
            If Wheel(Ln) Then
                TotLoads = TotLoads + 1
            End If
        Next Ln

        For Ln = 1 To TotLoads

            ' If the load sits on more than one span, the last matching span in span order
            ' supplies FC and Hs.
            For n = 1 To NoofSpans
                OnSpan = False
                For nn = 1 To NoofPtloadonSpan(n)
                    If PtLdNo(n, nn) = Ln Then
                        FC = ConcStrength(n)
                        Hs = SlabDepth(n)
                        OnSpan = True
                    End If
                Next nn

                If OnSpan Then
                    ' The secondary reinforcement figure is 2 × (Hs − 55), stored as text; for
                    ' example, Hs = 120 gives "130".
                    SecReoPtLd(Ln) = CStr(200 * (Hs - 55) / 100)
                    ' The text "Reqd" replaces the number when either limit is exceeded.
                    If PointLoadValue(Ln) > 7.5 Or ImposedLoad(n) > 5 Then
                        SecReoPtLd(Ln) = "Reqd"
                    End If
                End If
            Next n

            ' JC is the long-to-short side ratio of the loaded area, so it is always at least 1.
            ' For a line load, the width is compared with a 1000 length; for example, a width of
            ' 500 gives JC = 2.
            If LineLoad(Ln) Then
                JC = LineLoadWidth(Ln) / 1000
                If LineLoadWidth(Ln) < 1000 Then
                    JC = 1000 / LineLoadWidth(Ln)
                End If
            Else
                JC = LoadWidth(Ln) / LoadLength(Ln)
                If LoadWidth(Ln) < LoadLength(Ln) Then
                    JC = LoadLength(Ln) / LoadWidth(Ln)
                End If

            End If

            'Find vc
            vc = 0.17 * (1 + 2 / JC) * Math.Sqrt(FC)
            ' Below JC = 2 the formula exceeds the cap. For example, JC = 1 gives 0.51·√FC, which
            ' is cut to 0.34·√FC. At JC = 4 it gives 0.255·√FC, so with FC = 25 the result is
            ' 1.275.
            If vc > 0.34 * Math.Sqrt(FC) Then
                vc = 0.34 * Math.Sqrt(FC)
            End If

            'Find Vu
            v = MaxPerMomPunchShear(Ln) * MaxEffDepMomPunchShear(Ln) * vc / 1000
            ' The capacity v is reduced by 0.7 and divided by a moment-transfer term built from
            ' the matching Max... arrays for this load.
            VuPunchShear(Ln) = 0.7 * v / (1 + MaxPerPunchShear(Ln) * MaxCorrMomPunchShear(Ln) / (8 * MaxPunchShear(Ln) * MaxWidthPunchShear(Ln) * MaxEffDepPunchShear(Ln) / 1000))

        Next Ln
    End Sub

    ''' <summary>
    ''' Builds the moment and shear at distance x1 from the left support of span n under load case
    ''' TRY_Renamed. It starts from the left-end shear and negative moment, then subtracts self
    ''' weight and point loads lying left of x1.
    ''' </summary>
    Public Sub FindPunchShearMom()

        PosMomPunchShear = (ShearSlabLHS(TRY_Renamed, n) * x1 + NegMomSlabLHS(TRY_Renamed, n))
        PunchShear = ShearSlabLHS(TRY_Renamed, n)

        ' When MomRedist is 1, the redistributed end values replace the elastic ones computed
        ' above.
        If MomRedist = 1 Then
            PosMomPunchShear = (ShearSlabRedistLHS(TRY_Renamed, n) * x1 + NegMomSlabRedistLHS(TRY_Renamed, n))
            PunchShear = (ShearSlabRedistLHS(TRY_Renamed, n))
        End If

        'Deduct self weight
        If x1 <= ChangeDist1(n) / 1000 Then
            PosMomPunchShear = (PosMomPunchShear - W1C * x1 ^ 2 / 2)
            PunchShear = (PunchShear - W1C * x1)
        ElseIf x1 > ChangeDist1(n) / 1000 And x1 <= ChangeDist2(n) / 1000 Then
            PosMomPunchShear = (PosMomPunchShear - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (x1 - ChangeDist1(n) / 1000) ^ 2 / 2)
            PunchShear = (PunchShear - W1C * ChangeDist1(n) / 1000 - W2C * (x1 - ChangeDist1(n) / 1000))
        ElseIf x1 > ChangeDist2(n) / 1000 And x1 <= SpanLength(n) / 1000 Then
            PosMomPunchShear = (PosMomPunchShear - W1C * ChangeDist1(n) / 1000 * (x1 - ChangeDist1(n) / 1000 / 2) - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 * (x1 - ChangeDist1(n) / 1000 - (ChangeDist2(n) / 1000 - ChangeDist1(n) / 1000) / 2) - W3C * (x1 - ChangeDist2(n) / 1000) ^ 2 / 2)
            PunchShear = (PunchShear - W1C * ChangeDist1(n) / 1000 - W2C * (ChangeDist2(n) - ChangeDist1(n)) / 1000 - W3C * (x1 - ChangeDist2(n) / 1000))
        End If

        ' This reuses the shared Ln as its counter, so after the call Ln is left at
        ' NoofPtloadonSpan(n) + 1.
        For Ln = 1 To NoofPtloadonSpan(n)
            If PtLPosOnSpan(n, Ln) / 1000 < x1 Then
                ' Dead loads take DeadLoadFac only in load case 2·NoofSpans + 11 and
                ' DeadLoadFacMax in every other case. Live loads count only when SlabLoad marks
                ' the span as loaded in this case.
                If LoadClass(PtLdNo(n, Ln)) = "Dead" And (TRY_Renamed = 2 * NoofSpans + 11) Then
                    PosMomPunchShear = (PosMomPunchShear - DeadLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000))
                    PunchShear = (PunchShear - DeadLoadFac * PTLOnSpan(n, Ln))
                ElseIf LoadClass(PtLdNo(n, Ln)) = "Dead" Then
                    PosMomPunchShear = (PosMomPunchShear - DeadLoadFacMax * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000))
                    PunchShear = (PunchShear - DeadLoadFacMax * PTLOnSpan(n, Ln))
                ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then
                    If SlabLoad(TRY_Renamed, n) = 1 Then
                        PosMomPunchShear = (PosMomPunchShear - LiveLoadFac * PTLOnSpan(n, Ln) * (x1 - PtLPosOnSpan(n, Ln) / 1000))
                        PunchShear = (PunchShear - LiveLoadFac * PTLOnSpan(n, Ln))
                    End If
                End If
            End If
        Next Ln

    End Sub

    ''' <summary>
    ''' Prints the mesh table with one column per span. The rows are the heading, the thickness
    ''' assumption, the AS-only crack control rows, the required area, and for AS the mesh size with
    ''' an OK/NOT OK check.
    ''' </summary>
    Private Sub PrintingShrinkageMesh()
        Dim b As String
        Dim BestArea As Single
        ' SpanBestArea holds each span's rounded required area from the mesh-size row so the later
        ' check row can compare it.
        Dim SpanBestArea(NoofSpans) As Single

        b = ""

        'Print out shrinkage steel and crack control requirements
        Printer.FontBold = True
        If DesignStandard = "AS" Then
            Printer.Write("Shrinkage and temperature mesh requirement")
        Else
            Printer.Write("Transverse reinforcement requirement")
        End If
        Printer.Print()
        Printer.Print()
        Printer.FontBold = False

        CheckPageNewComposite()

        'print out

        If DesignStandard = "AS" Then
            Printer.Write("Thickness of concrete assumed to be that above decking ribs")
        Else
            Printer.Write("Thickness of concrete assumed to be total slab depth and percentage of steel 0.13%")
        End If
        Printer.Print()

        CheckPageNewComposite()

        If DesignStandard = "AS" Then

            ';Print Crack control
            Printer.Write("Degree of crack control req'd")
            For n = 1 To NoofSpans
                msg = CrackControl
                If CrackControl = "Moderate" Then msg = "Modrt"
                If CrackControl = "Strong" Then msg = "Strng"
                ' Each column is centred on 42.5 + 5·(n − 1); span 3, for example, is centred at
                ' 52.5.
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

            ';Print location of crack control reo
            Printer.Write("Position of crack control reo")
            For n = 1 To NoofSpans
                msg = CrackControlReoPos
                If CrackControlReoPos = "Bottom" Then msg = "On deck"
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewComposite()

        End If

        ';Area of mesh req'd
        Printer.Write("Area of mesh req'd (mm2/m)")
        For n = 1 To NoofSpans
            msg = CStr(AsecLt(n))
            ' The crack control level selects which area array is printed. AS with the Amended
            ' standard and the Unrestrained method always falls back to AsecLt.
            If CrackControl = "Moderate" Then msg = CStr(AsecMod(n))
            If CrackControl = "Strong" Then msg = CStr(AsecStr(n))
            If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                msg = CStr(AsecLt(n))
            End If
            ' Int(x + 1) always moves up past the value, so 250.2 prints 251 and an exact 250 also
            ' prints 251.
            msg = Int(CDbl(msg) + 1)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewComposite()

        ';Print mesh size
        If DesignStandard = "AS" Then
            Printer.Write("Mesh size")
            For n = 1 To NoofSpans
                msg = CStr(AsecLt(n))
                If CrackControl = "Moderate" Then msg = CStr(AsecMod(n))
                If CrackControl = "Strong" Then msg = CStr(AsecStr(n))
                ' Here BestArea is rounded to the nearest whole number, unlike the printed area
                ' above; for example, 300.4 becomes 300. If CrackControl matches none of the three
                ' levels, the previous span's value remains.
                If CrackControl = "Strong" Then
                    BestArea = Int(AsecStr(n) + 0.5)
                ElseIf CrackControl = "Moderate" Then
                    BestArea = Int(AsecMod(n) + 0.5)
                ElseIf CrackControl = "Minor" Then
                    BestArea = Int(AsecLt(n) + 0.5)
                End If
                ' Each threshold is the area of the next smaller mesh in the table below, so the
                ' named mesh is the first whose smaller neighbour is insufficient. For example,
                ' 300 in Low ductility exceeds 290 and gives SL102 (354).
                If DuctileMesh = "Low" Then
                    If BestArea > 1112 Then
                        b = "2RL1218"
                    ElseIf BestArea > 709 Then
                        b = "RL1218"
                    ElseIf BestArea > 454 Then
                        b = "RL1018"
                    ElseIf BestArea > 354 Then
                        b = "RL818"
                    ElseIf BestArea > 290 Then
                        b = "SL102"
                    ElseIf BestArea > 227 Then
                        b = "SL92"
                    ElseIf BestArea > 179 Then
                        b = "SL82"
                    ElseIf BestArea > 141 Then
                        b = "SL72"
                    Else
                        b = "SL62"
                    End If
                ElseIf DuctileMesh = "Normal" Then
                    If BestArea > 1640 Then
                        b = "3ARCN101"
                    ElseIf BestArea > 820 Then
                        b = "2ARCN101"
                    ElseIf BestArea > 545 Then
                        b = "ARCN101"
                    ElseIf BestArea > 410 Then
                        b = "ARCN101.5"
                    ElseIf BestArea <= 410 Then
                        b = "ARCN102"
                    Else
                        b = "4ARCN101"
                    End If
                End If
                ' When DuctileMesh is neither Low nor Normal, b keeps the previous span's text
                ' (initially "").
                SpanBestArea(n) = BestArea
                ' A project-wide ChosenMeshSize overrides every span. Otherwise a per-span
                ' SpanMeshSize overrides the computed name.
                If ChosenMeshSize <> "" Then b = ChosenMeshSize
                If ChosenMeshSize = "" And SpanMeshSize(n) <> "" Then b = SpanMeshSize(n)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(b) / 2
                Printer.Write(b)
            Next n
            Printer.Print()
            If ChosenMeshSize <> "" Then

                'Check OK?
                CheckPageNewComposite()
                ' Each span's required area is checked against the chosen mesh.
                For n = 1 To NoofSpans
                    If SpanBestArea(n) <= ChosenMeshAreaPrim Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()

            ElseIf ChosenMeshSize = "" And SpanMeshSize(1) <> "" Then
                CheckPageNewComposite()
                For n = 1 To NoofSpans
                    ' These lookups overwrite the shared ChosenMeshAreaPrim and ChosenMeshAreaSec
                    ' for each span. An unlisted name leaves the previous values in place, and
                    ' only the primary area is checked.
                    If SpanMeshSize(n) = "SL62" Then
                        ChosenMeshAreaPrim = 141
                        ChosenMeshAreaSec = 141
                    End If
                    If SpanMeshSize(n) = "SL72" Then
                        ChosenMeshAreaPrim = 179
                        ChosenMeshAreaSec = 179
                    End If
                    If SpanMeshSize(n) = "SL82" Then
                        ChosenMeshAreaPrim = 227
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "SL92" Then
                        ChosenMeshAreaPrim = 290
                        ChosenMeshAreaSec = 290
                    End If
                    If SpanMeshSize(n) = "SL102" Then
                        ChosenMeshAreaPrim = 354
                        ChosenMeshAreaSec = 354
                    End If
                    If SpanMeshSize(n) = "RL718" Then
                        ChosenMeshAreaPrim = 358
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "RL818" Then
                        ChosenMeshAreaPrim = 454
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "RL918" Then
                        ChosenMeshAreaPrim = 581
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "RL1018" Then
                        ChosenMeshAreaPrim = 709
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "RL1118" Then
                        ChosenMeshAreaPrim = 899
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "RL1218" Then
                        ChosenMeshAreaPrim = 1112
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(n) = "2 of RL1218" Then
                        ChosenMeshAreaPrim = 2224
                        ChosenMeshAreaSec = 454
                    End If
                    If SpanMeshSize(n) = "ARCN102" Then
                        ChosenMeshAreaPrim = 410
                        ChosenMeshAreaSec = 410
                    End If
                    If SpanMeshSize(n) = "ARCN101.5" Then
                        ChosenMeshAreaPrim = 545
                        ChosenMeshAreaSec = 545
                    End If
                    If SpanMeshSize(n) = "ARCN101" Then
                        ChosenMeshAreaPrim = 820
                        ChosenMeshAreaSec = 820
                    End If
                    If SpanMeshSize(n) = "2 of ARCN101" Then
                        ChosenMeshAreaPrim = 1640
                        ChosenMeshAreaSec = 1640
                    End If
                    If SpanMeshSize(n) = "3 of ARCN101" Then
                        ChosenMeshAreaPrim = 2460
                        ChosenMeshAreaSec = 2460
                    End If

                    'Check OK?
                    If SpanBestArea(n) <= ChosenMeshAreaPrim Then
                        msg = "OK"
                    Else
                        msg = "NOT OK"
                    End If
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next n
                Printer.Print()
            End If
        End If

        ' End of area of reo req'd
        Printer.Print()
        ' This final call follows the blank line that closes the table.
        CheckPageNewComposite()


    End Sub

End Module
