' Composite slab analysis (results, diagrams, tabs, zoom) and composite design results.
Public Class CompositeTests
    Private Shared ReadOnly Msgs As New List(Of String)
    Private Shared Closer As Timer
    Private Shared InputReply As String = ""

    ' Message boxes (and a save dialog after an error) are closed as they come up, their text kept;
    ' an input box (a plain form holding a text box) is answered with InputReply.
    Private Shared Sub CloseBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any() Then
                f.Controls.OfType(Of TextBox).First().Text = InputReply
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            ElseIf f.GetType().Assembly Is GetType(Form).Assembly Then
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Msgs.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    ' Module state the analysis keeps private.
    Private Shared Function Arr(name As String) As Array
        Return CType(GetType(CompositeCalculations).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Array)
    End Function

    ' A typed-in 3-span AS project: 3000, 3600, 3000 mm, 150 mm slab on 200 mm supports, composite
    ' input (1 kPa superimposed, 3 kPa imposed, 32 MPa), N12@200 top bars over the inner supports
    ' and a 10 kN live point load in span 2; decking of the first coating.
    Private Shared Sub NewProject(Optional pointLoad As Boolean = True)
        If Closer Is Nothing Then
            Closer = New Timer With {.Interval = 50}
            AddHandler Closer.Tick, AddressOf CloseBoxes
            Closer.Start()
        End If
        NoofSpans = 0
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Application.DoEvents()
        CompAnalOutputForm = Nothing : CompDesignForm = Nothing
        Msgs.Clear()
        NoofSpans = 3 : ProjectName = "Job10" : DesignStandard = "AS" : Standard = "Amended" : BMT = 1
        Formwork = 1 : RibAttach = 0 : HPPlusEnds = 0 : BandBeam = 0 : MomRedist = 0 : FireResPeriod = 0 : ZoomSpan = ""
        CrackControl = "Minor" : Exposure = "Interior" : CompDesMtd = "Unrestrained" : CrackControlReoPos = "Bottom"
        DuctileMesh = "Normal" : FlexCrackControl = 0 : ChosenMeshSize = "" : ThisLocation = 3 : Coating = 1
        For n = 1 To 4
            SupportWidth(n) = 200 : NegReoArea(n) = 0 : NegReoStrength(n) = 500 : NegReoDuctility(n) = "Normal"
            NegReoCentre(n) = 30 : NegReoEffLHS(n) = 1000 : NegReoEffRHS(n) = 1000
        Next
        NegReoArea(2) = 565 : NegReoArea(3) = 565
        For n = 0 To 3
            RHSDeckEnd(n) = 0 : LHSDeckOverhang(n) = 0 : RHSDeckOverhang(n) = 0
            SpanLength(n) = If(n = 2, 3600, 3000) : SlabDepth(n) = 150 : ConcDens(n) = 2400 : ReoAllow(n) = 0
            SuperDeadLoad(n) = 1 : ImposedLoad(n) = 3 : ConcStrength(n) = 32 : SlabDefCriterion(n) = "Total"
            SlabDefLimit(n) = 250 : ShortTermFac(n) = 0.7 : LongTermFac(n) = 0.4 : kcs(n) = 2 : CombFac(n) = 0.4
            PosReoArea(n) = 0 : TopDefReoArea(n) = 0 : FERArea(n) = 0 : SpanMeshSize(n) = "" : FERStrength(n) = 500
        Next
        NoofPointloads = If(pointLoad, 1, 0) : PointLoadExists = pointLoad
        PointLoadValue(1) = 10 : LoadClass(1) = "Live" : LoadWidth(1) = 200 : LoadLength(1) = 200 : xcoordinate(1) = 4800
        StaticLoad(1) = True : MovingLoad(1) = False : LineLoad(1) = False : Wheel(1) = False
        InitializeSpanInformation = False
        SpanInformationForm = New SpanInformation
        SpanInformationForm.Show()
    End Sub

    ' Calculate on the composite input screen, clicked; redistribution chosen there first if asked.
    Private Shared Sub Calculate(Optional redist As Boolean = False)
        InitializeCompositeInput = False
        Dim screen As New CompositeInput
        CompositeInputForm = screen
        screen.Show()
        If redist Then screen.cmbRedist.SelectedIndex = 0
        screen.CompositeCalc.PerformClick()
        Application.DoEvents()
    End Sub

    ' Each factored row of span n closes at its right support: the left end moment, shear, line
    ' load and the point loads where they stand give the right end moment.
    Private Shared Sub AssertRowsClose(n As Integer)
        Dim ml = Arr("NegMomSlabLHS"), mr = Arr("NegMomSlabRHS"), vl = Arr("ShearSlabLHS"), sl = Arr("SlabLoad")
        Dim l = SpanLength(n) / 1000
        For row = 1 To NoofSpans + 2
            Dim m = CDbl(ml(row, n)) + CDbl(vl(row, n)) * l - (1.25 * SlabDeadLoad2(n) + 1.5 * ImposedLoad(n) * CInt(sl(row, n))) * l ^ 2 / 2 + CDbl(mr(row, n))
            For j = 1 To NoofPtloadonSpan(n)
                m -= 1.5 * CInt(sl(row, n)) * PTLOnSpan(n, j) * (l - PtLPosOnSpan(n, j) / 1000)
            Next
            Assert.Equal(0, m, 3)
        Next
    End Sub

    Private Shared Function Ink(b As Drawing.Bitmap) As Integer
        For x = 0 To b.Width - 1 Step 3
            For y = 0 To b.Height - 1 Step 3
                If b.GetPixel(x, y).ToArgb() <> Drawing.Color.White.ToArgb() Then Ink += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub CalculateShowsMomentShearAndDeflectionDiagrams()
        NewProject()
        Calculate()
        Assert.Empty(Msgs)
        Dim pos = Arr("MaxSlabPosMom")
        For n = 1 To 3
            Assert.InRange(CDbl(pos(n)), 5.0, 20.0)
            Assert.InRange(MaxSlabDef(n), 0.5, 5.0)
        Next
        ' the loaded middle span carries the most, the end spans match (the load is central)
        Assert.True(pos(2) > pos(1) And Math.Abs(pos(1) - pos(3)) < 0.001)
        Assert.True(CDbl(Arr("MaxSlabNegMomRHS")(1)) > 10)
        With CompAnalOutputForm
            Assert.True(.Visible And .CompDesignButton.Visible And Not .TabResults.Visible)
            Assert.True(Ink(.picStageI.Image) > 500 And Ink(.picDeflection.Image) > 200)
        End With
        Assert.Null(ProgressformForm)

        ' The load made an 8 kN wheel pair (1000 mm apart, both ways) moving over span 3 in 10
        ' steps: both turns are stepped to the end point, every row closes, and the envelope
        ' follows the end point.
        MovingLoad(1) = True : StaticLoad(1) = False : Wheel(1) = True : PointLoadValue(1) = 8
        StartPoint(1) = 6700 : EndPoint(1) = 7700 : MovLdAnalPos(1) = 10 : WheelWidth(1) = 1000 : WheelLength(1) = 1000
        Calculate()
        Dim near = CDbl(Arr("MaxSlabPosMom")(3))
        EndPoint(1) = 9400
        Calculate()
        Assert.Empty(Msgs)
        Assert.Equal(9400 - 1000, PA(1), 3)
        Assert.Equal(2, NoofPtloadonSpan(3))
        For n = 1 To 3
            AssertRowsClose(n)
        Next
        Assert.True(CDbl(Arr("MaxSlabPosMom")(3)) > near + 0.5)
    End Sub

    <Fact>
    Public Sub DesignButtonAndTabShowCapacitiesAgainstActions()
        NewProject()
        FlexCrackControl = 1
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        Application.DoEvents()
        Assert.Equal("Design OK", CompAnalOutputForm.LblDesignResult.Text)
        Assert.True(CompAnalOutputForm.TabResults.Visible And CompAnalOutputForm.BacktoAnalysis.Visible)
        CompAnalOutputForm.TabResults.PerformClick()
        Application.DoEvents()
        With CompDesignForm
            Assert.True(.Visible)
            For n = 1 To 3
                Assert.True(CDbl(.Controls("_txtPosMom_" & n).Text) < CDbl(.Controls("_txtPosMomCap_" & n).Text))
                Assert.Equal("OK", .Controls("_txtPosMomOK_" & n).Text)
                Assert.Equal("OK", .Controls("_txtCompositeDefOK_" & n).Text)
                Assert.InRange(CDbl(.Controls("_txtShortTermMom_" & n).Text), 1.0, CDbl(.Controls("_txtPosMomCapDef_" & n).Text))
            Next
            ' partial shear: the sheets end on the end supports, so the end spans carry less
            Assert.True(CDbl(.Controls("_txtPosMomCap_1").Text) < CDbl(.Controls("_txtPosMomCap_2").Text) / 2)
            Assert.Matches("^\d+@\d+$", .Controls("_txtSlabFlexCrack_2").Text)
            For j = 1 To 4
                Assert.Equal("OK", .Controls("_txtShearOK_" & j).Text)
                Assert.True(.Controls("_txtShearOK_" & j).Visible And .Controls("_txtPosMom_" & Math.Min(j, 3)).Visible)
            Next
            Assert.Equal("OK", .Controls("_txtNegMomOK_2").Text)
            Assert.True(CDbl(.Controls("_txtNegMomCap_2").Text) > CDbl(.Controls("_txtNegMom_2").Text))
            ' the headings keep to one line
            Assert.True(.lblStageIIa.Height < 25 And .lblNegMomComposite.Height < 25 And .lblFireDesign.Height < 25)
            ' punching shear of the point load: its shear and capacity, the capacity the larger
            Assert.InRange(CDbl(.Controls("_txtPunchShear_1").Text), 1.0, CDbl(.Controls("_txtPunchShearCap_1").Text) - 1)
        End With
        Assert.Empty(Msgs)
        ' the moments at the stations close at the right support: minus the pattern's right end
        ' moment, 0 at the end support
        Dim stations = Arr("SaveMposSlab"), right = Arr("NegMomRHSPosMom")
        For n = 1 To 3
            Assert.Equal(-CDbl(right(n)), CDbl(stations(n, 6)), 2)
        Next
        Assert.Equal(0, CDbl(stations(3, 6)), 3)
        Dim shear = CDbl(CompDesignForm.Controls("_txtPunchShear_1").Text)
        ' a thinner slab: less capacity against deck slip, other crack control bars
        Dim cap = CompDesignForm.Controls("_txtPosMomCapDef_1").Text, bars = CompDesignForm.Controls("_txtSlabFlexCrack_2").Text
        For n = 0 To 3 : SlabDepth(n) = 110 : Next
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        Assert.True(CDbl(CompDesignForm.Controls("_txtPosMomCapDef_1").Text) < CDbl(cap) - 1)
        Assert.NotEqual(bars, CompDesignForm.Controls("_txtSlabFlexCrack_2").Text)

        ' A bigger load over the thinner slab fails in punching.
        PointLoadValue(1) = 150 : xcoordinate(1) = 3600
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        Application.DoEvents()
        TabulatedOutput()
        Assert.True(CDbl(CompDesignForm.Controls("_txtPunchShear_1").Text) > shear)
        Assert.True(CDbl(CompDesignForm.Controls("_txtPunchShear_1").Text) > CDbl(CompDesignForm.Controls("_txtPunchShearCap_1").Text))
        Assert.Equal("Design not OK", CompAnalOutputForm.LblDesignResult.Text)

        ' A load near the sheet end of span 1, between two stations: the section under it governs,
        ' with the analysis's moment there, and fails where the capacity is still low.
        For n = 0 To 3 : SlabDepth(n) = 150 : Next
        PointLoadValue(1) = 30 : xcoordinate(1) = 620
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        Assert.Equal(620, CDbl(Arr("CCSPosMom")(1)), 3)
        Assert.Equal(CDbl(Arr("MaxSlabPosMom")(1)), CDbl(Arr("PosMomCCS")(1)), 2)
        Assert.Equal("NOT OK", CompDesignForm.Controls("_txtPosMomOK_1").Text)
    End Sub

    <Fact>
    Public Sub ZoomOneSpanThenAllSpans()
        NewProject()
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        Dim whole = ScaleDrawLength
        InputReply = "2"
        CompAnalOutputForm.ZoomOne.PerformClick()
        Application.DoEvents()
        Assert.Equal("2", ZoomSpan)
        Assert.True(ScaleDrawLength > whole * 2)
        Assert.True(CompAnalOutputForm.ZoomAll.Visible And Not CompAnalOutputForm.ZoomOne.Visible)
        CompAnalOutputForm.ZoomAll.PerformClick()
        Assert.Equal("", ZoomSpan)
        Assert.Equal(whole, ScaleDrawLength, 3)
        Assert.True(CompAnalOutputForm.ZoomOne.Visible And CompAnalOutputForm.ZoomOne.Enabled)
        Assert.Empty(Msgs)
    End Sub

    ' Going back, changing a load and re-running changes the numbers; each pattern row stays in
    ' equilibrium with its factored loads.
    <Fact>
    Public Sub RerunWithMoreLoadAndRowsBalanceTheLoads()
        NewProject(False)
        Calculate()
        Dim before = CDbl(Arr("MaxSlabPosMom")(2))
        Dim first = {MaxSlabDef(1), MaxSlabDef(2), MaxSlabDef(3), CDbl(Arr("MaxSlabNegMomRHS")(1)), CDbl(Arr("MaxSlabNegMomRHS")(2))}
        ' after a design, the same input gives the same figures
        CompAnalOutputForm.CompDesignButton.PerformClick()
        Application.DoEvents()
        Calculate()
        Assert.Equal(first, {MaxSlabDef(1), MaxSlabDef(2), MaxSlabDef(3), CDbl(Arr("MaxSlabNegMomRHS")(1)), CDbl(Arr("MaxSlabNegMomRHS")(2))})
        ImposedLoad(2) = 6
        Calculate()
        Assert.True(CDbl(Arr("MaxSlabPosMom")(2)) > before + 1)
        Dim vl = Arr("ShearSlabLHS"), vr = Arr("ShearSlabRHS"), sl = Arr("SlabLoad")
        For row = 1 To 5
            For n = 1 To 3
                Dim w = 1.25 * SlabDeadLoad2(n) + If(CInt(sl(row, n)) = 1, 1.5 * ImposedLoad(n), 0)
                Assert.Equal(w * SpanLength(n) / 1000, CDbl(vl(row, n)) + CDbl(vr(row, n)), 3)
            Next
        Next
        ' patterns: all spans, odd spans, even spans, then adjacent pairs
        Assert.Equal("111101010110011", String.Join("", Enumerable.Range(1, 5).SelectMany(Function(r) Enumerable.Range(1, 3).Select(Function(c) CStr(sl(r, c))))))
    End Sub

    ' Two spans that both end on zero-width supports are two cantilevers off support 2: a unit
    ' load on either span gives support 2 that cantilever's moment, L²/2, and its whole load as shear.
    <Fact>
    Public Sub TwoCantileversTakeTheirLoadsToTheMiddleSupport()
        NewProject(False)
        NoofSpans = 2 : SupportWidth(1) = 0 : SupportWidth(3) = 0 : NegReoArea(3) = 0
        SpanLength(1) = 1200 : SpanLength(2) = 1500
        Calculate()
        Dim ml = Arr("NegativeMomentLiveLoadLHS"), mr = Arr("NegativeMomentLiveLoadRHS"), vl = Arr("ShearForceLiveLoadLHS")
        For k As Integer = 1 To 2
            Dim l = SpanLength(k) / 1000
            Assert.Equal(l ^ 2 / 2, CDbl(mr(k, 1)), 3)
            Assert.Equal(-l ^ 2 / 2, CDbl(ml(k, 2)), 3)
        Next
        Assert.Equal(1.5, CDbl(vl(2, 2)), 3)
    End Sub

    ' A single simply supported span takes wL²/8 under 1.25G + 1.5Q.
    <Fact>
    Public Sub SingleSpanTakesSimpleSpanMoment()
        NewProject(False)
        NoofSpans = 1 : NegReoArea(2) = 0
        Calculate()
        Dim w = 1.25 * SlabDeadLoad2(1) + 1.5 * 3
        Assert.Equal(w * 3.0 ^ 2 / 8, CDbl(Arr("MaxSlabPosMom")(1)), 2)
        Assert.Empty(Msgs)
    End Sub

    ' A 50 MPa slab takes the concrete modulus of its grade, about 34700 MPa at 2400 kg/m3 (the
    ' fixed 40 MPa grade takes 32800), not ten times that.
    <Fact>
    Public Sub HighStrengthConcreteTakesItsElasticModulus()
        NewProject(False)
        For n = 0 To 3 : ConcStrength(n) = 50 : Next
        Calculate()
        For n = 1 To 3
            Assert.InRange(ESlab(n), 33000.0, 36000.0)
        Next
    End Sub

    ' An overloaded slab fails its checks: the screen says so, the tables say where, and top bars
    ' that stop short of the critical section are reported.
    <Fact>
    Public Sub OverloadAndShortBarsAreReported()
        NewProject(False)
        For n = 1 To 3 : ImposedLoad(n) = 25 : Next
        NegReoEffRHS(3) = 50
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        Application.DoEvents()
        Assert.Equal("Design not OK", CompAnalOutputForm.LblDesignResult.Text)
        Assert.Contains("Negative reinforcement ineffective where needed. Increase length of reinforcement.", Msgs)
        TabulatedOutput()
        Assert.Equal("NOT OK", CompDesignForm.Controls("_txtNegMomOK_2").Text)
        Assert.Equal("0", CompDesignForm.Controls("_txtNegMomCap_3").Text)
        Assert.Equal("OK", CompDesignForm.Controls("_txtPosMomOK_2").Text)
        ' the end spans, where the sheets end, fail by partial shear
        Assert.Equal("NOT OK", CompDesignForm.Controls("_txtPosMomOK_1").Text)
    End Sub

    ' Redistribution chosen on the composite input screen: the design takes the pattern that gave the
    ' redistributed positive moment, its stations closing at that pattern's right end moment.
    <Fact>
    Public Sub RedistributionDesignsTheRedistributedPositiveMoment()
        NewProject()
        Calculate(True)
        Assert.Equal(1, MomRedist)
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        Dim redist = CDbl(Arr("MaxSlabPosMomRedist")(2))
        Assert.True(redist > CDbl(Arr("MaxSlabPosMom")(2)) + 1)
        Assert.Equal(Math.Round(redist, 2), CDbl(CompDesignForm.Controls("_txtPosMom_2").Text), 2)
        Assert.Equal(-CDbl(Arr("NegMomRHSPosMomRedist")(2)), CDbl(Arr("SaveMposSlab")(2, 6)), 2)
    End Sub

    ' Under a moving load the support moments are redistributed too, by at most 30 %, and the design
    ' checks the redistributed ones; the deflections stay those without redistribution.
    <Fact>
    Public Sub RedistributionUnderAMovingLoad()
        NewProject()
        MovingLoad(1) = True : StaticLoad(1) = False : Wheel(1) = True : PointLoadValue(1) = 8
        StartPoint(1) = 6700 : EndPoint(1) = 9400 : MovLdAnalPos(1) = 10 : WheelWidth(1) = 1000 : WheelLength(1) = 1000
        ' as in a new session: no drawing length from an earlier run
        GetType(CompositeCalculations).GetField("TotalLength", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, 0.0F)
        Calculate(True)
        Assert.Empty(Msgs)
        Dim deflections = {MaxSlabDef(1), MaxSlabDef(2), MaxSlabDef(3)}
        Calculate()
        Assert.Equal(deflections, {MaxSlabDef(1), MaxSlabDef(2), MaxSlabDef(3)})
        Calculate(True)
        Dim before = Arr("MaxSlabDesNegMomRHS"), after = Arr("MaxSlabDesNegMomRedistRHS")
        For j = 1 To 2
            Assert.InRange(CDbl(after(j)) / CDbl(before(j)), 0.7, 1.0)
        Next
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        Assert.Equal(Math.Max(-CDbl(Arr("MaxSlabDesNegMomRedistLHS")(3)), CDbl(after(2))), CDbl(CompDesignForm.Controls("_txtNegMom_3").Text), 2)
    End Sub

    ' Band beams: the band section at the supports has its own capacities, shown in brackets, and the
    ' verdict follows them; too few top bars fail on the band row.
    <Fact>
    Public Sub BandBeamSectionIsDesigned()
        NewProject()
        BandBeam = 1
        For n = 1 To 4 : BandBeamDepth(n) = 300 : SupportWidth(n) = 1200 : Next
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        Assert.Equal("Design OK", CompAnalOutputForm.LblDesignResult.Text)
        Dim cap = Text.RegularExpressions.Regex.Match(CompDesignForm.Controls("_txtNegMomCap_2").Text, "^[\d.]+ \(([\d.]+)\)$")
        Assert.True(cap.Success)
        Assert.InRange(CDbl(cap.Groups(1).Value) - CDbl(Arr("MNegBandBeamLHS")(2)), -0.05, 0.05)
        Assert.Matches("^[\d.]+ \([\d.]+\)$", CompDesignForm.Controls("_txtShearCap_3").Text)
        NegReoArea(2) = 190 : NegReoArea(3) = 190
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        Assert.Equal("Design not OK", CompAnalOutputForm.LblDesignResult.Text)
        Assert.True(CDbl(CompDesignForm.Controls("_txtNegMom_2").Text) <= CDbl(CompDesignForm.Controls("_txtNegMomCap_2").Text.Split(" "c)(0)))
        Assert.Equal("NOT OK", CompDesignForm.Controls("_txtNegMomOK_2").Text)
    End Sub

    ' A fire period shows every span's fire row, and none without one.
    <Fact>
    Public Sub FireRowsShowForEverySpan()
        NewProject(False)
        FireResPeriod = 240
        For n = 1 To 3 : SpanLength(n) = 6000 : Next
        Calculate()
        CompAnalOutputForm.CompDesignButton.PerformClick()
        TabulatedOutput()
        For n = 1 To 4
            Assert.Equal(n <= 3, CompDesignForm.Controls("_txtFERReqd_" & n).Visible And CompDesignForm.Controls("_txtFireDesOK_" & n).Visible)
        Next
        Assert.True(CInt(CompDesignForm.Controls("_txtFERReqd_3").Text) > 0)
        FireResPeriod = 0
        TabulatedOutput()
        Assert.False(CompDesignForm.Controls("_txtFERReqd_1").Visible Or CompDesignForm.Controls("_txtFireDesOK_2").Visible)
    End Sub

    ' A moving load keeps each position's support moments and shears for the audit: where it stands
    ' on a fixed load of the same value, they are the fixed load's, in both passes.
    <Fact>
    Public Sub MovingLoadKeepsEachPositionsFiguresForTheAudit()
        NewProject()
        NoofPointloads = 2
        PointLoadValue(2) = 10 : LoadClass(2) = "Live" : LoadWidth(2) = 200 : LoadLength(2) = 200
        StaticLoad(2) = False : MovingLoad(2) = True : LineLoad(2) = False : Wheel(2) = False
        StartPoint(2) = 4000 : EndPoint(2) = 5600 : MovLdAnalPos(2) = 4
        Calculate()
        Assert.Empty(Msgs)
        For Each name In {"SaveNegMomPtMovLHS", "SaveNegMomPtMovRHS", "SaveShearPtMovLHS", "SaveShearPtMovRHS"}
            Dim moving = Arr(name), fixedLoad = Arr(name.Replace("PtMov", "LivePt"))
            For pass = 1 To 2
                For n = 1 To 3
                    ' position 2 of 0 to 4 stands at 4800, on load 1
                    Assert.Equal(CSng(fixedLoad(1, n, pass)), CSng(moving(3, n, pass)))
                Next
                Assert.NotEqual(CSng(moving(1, 2, pass)), CSng(moving(3, 2, pass)))
            Next
        Next
    End Sub

    ' A later resize after the span count and the point load count have changed (3 spans and 1
    ' point load analysed, then 4 and 2): every array takes the new counts, with no error box.
    <Fact>
    Public Sub ResizeAfterMoreSpansAndPointLoads()
        NewProject()
        Calculate()
        NoofSpans = 4 : NoofPointloads = 2
        ReDimensioningArraysComposite()
        Assert.Empty(Msgs)
        Assert.Equal({4, 4, 4}, {Arr("C1MomDef").GetUpperBound(0), Arr("NegativeMomentPtLHS").GetUpperBound(0), Arr("MomWidth").GetUpperBound(0)})
    End Sub

    ' A project without point loads after one with a point load off midspan is designed as from a
    ' fresh start: span 2's positive design moment and its last station.
    <Fact>
    Public Sub NoPointLoadsAfterAProjectWithThem()
        Dim figures As New List(Of String)
        For Each pointLoad As Boolean In {False, True, False}
            If figures.Count = 0 Then Array.Clear(NoofPtloadonSpan, 0, NoofPtloadonSpan.Length) 'as in a new session
            NewProject(pointLoad)
            PointLoadValue(1) = 30 : xcoordinate(1) = 3500
            Calculate()
            CompAnalOutputForm.CompDesignButton.PerformClick()
            TabulatedOutput()
            figures.Add(CompDesignForm.Controls("_txtPosMom_2").Text & " " & Arr("SaveMposSlab")(2, 6))
        Next
        Assert.Equal(figures(0), figures(2))
        Assert.NotEqual(figures(0), figures(1))
    End Sub

    ' Saving the summary as page images over an earlier run's 45 pages of the same name: the old
    ' pages go and the new ones are written, rather than the delete loop going on for ever.
    <Fact>
    Public Sub SummaryToFileOverwritesMoreThanFortyOldPages()
        NewProject(False)
        Calculate()
        Dialogs.MessagesOf(Sub() CompAnalOutputForm.CompDesignButton.PerformClick())
        Dim f = CompAnalOutputForm
        Dim path = ProjectPath
        ' the box closer would close the save dialog too
        Closer.Stop()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "jl" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        For n = 1 To 45
            IO.File.WriteAllText(IO.Path.Combine(dir, "OldPg" & n & ".bmp"), "old")
        Next
        Dim ui = Threading.Thread.CurrentThread
        Dim hung As Boolean
        Dim dog As New Threading.Timer(Sub()
                                           hung = True
                                           ui.Abort()
                                       End Sub, Nothing, 30000, Threading.Timeout.Infinite)
        Dim seen As Date = Date.MaxValue
        Try
            Dialogs.MessagesOf(Sub() f.ToolSummaryNoInput.PerformClick(),
                               Sub(m)
                                   Dim o = TryCast(m, PrintOptions)
                                   If o IsNot Nothing Then
                                       o.rdbFile.Checked = True
                                       o.buttonOk.PerformClick()
                                       Return
                                   End If
                                   ' the save dialog, once settled: the name box takes the file
                                   If seen = Date.MaxValue Then seen = Date.Now
                                   If Date.Now < seen.AddSeconds(1) Then Return
                                   m.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.StartsWith("Results")).Text = IO.Path.Combine(dir, "Old.bmp")
                                   m.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                               End Sub, answer:=DialogResult.Yes)
        Catch ex As Threading.ThreadAbortException
            Threading.Thread.ResetAbort()
        End Try
        dog.Dispose()
        Closer.Start()
        ProjectPath = path
        Assert.False(hung)
        Assert.False(IO.File.Exists(IO.Path.Combine(dir, "OldPg45.bmp")))
        Assert.NotEqual("old", IO.File.ReadAllText(IO.Path.Combine(dir, "OldPg1.bmp")).Substring(0, 3))
    End Sub

    ' The BS fire design, on the designed project's figures, of spans with bottom bars: under the
    ' heavier load the neutral axis lies deeper than 0.4 of the depth and span 1 is flagged; under
    ' the lighter one nothing is.
    <Fact>
    Public Sub FireDesignBSFlagsADeepNeutralAxis()
        For Each q In {3, 10}
            NewProject(False)
            FireResPeriod = 60
            For n = 0 To 3 : SpanLength(n) = 6000 : ImposedLoad(n) = q : PosReoArea(n) = 200 : PosReoEffDepth(n) = 80 : PosReoEffLHS(n) = 0 : PosReoEffRHS(n) = 0 : PosReoStrength(n) = 500 : Next
            Calculate()
            CompAnalOutputForm.CompDesignButton.PerformClick()
            Msgs.Clear()
            GetType(CompositeCalculations).GetMethod("FireDesignBS", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
            Assert.Equal(q = 10, Msgs.Contains("Error in fire design calculations, ku>0.4"))
            Assert.Equal(q = 10, CSng(Arr("AstPosFire")(1)) = -1000)
        Next
    End Sub

End Class
