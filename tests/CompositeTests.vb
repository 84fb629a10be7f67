' Jobs 10 and 11: composite slab analysis (results, diagrams, tabs, zoom) and composite design results.
Public Class CompositeTests
    Private Shared ReadOnly Msgs As New List(Of String)
    Private Shared Closer As Timer

    ' Message boxes (and a save dialog after an error) are closed as they come up, their text kept.
    Private Shared Sub CloseBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Assembly Is GetType(Form).Assembly Then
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
    ' input (1 kPa superimposed, 3 kPa imposed, 32 MPa), N12 top bars over the inner supports and a
    ' 10 kN live point load in span 2.
    Private Shared Sub NewProject(Optional pointLoad As Boolean = True)
        If Closer Is Nothing Then
            Closer = New Timer With {.Interval = 50}
            AddHandler Closer.Tick, AddressOf CloseBoxes
            Closer.Start()
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        CompAnalOutputForm = Nothing : CompDesignForm = Nothing
        Msgs.Clear()
        NoofSpans = 3 : ProjectName = "Job10" : DesignStandard = "AS" : Standard = "Amended" : BMT = 1
        RibAttach = 0 : HPPlusEnds = 0 : BandBeam = 0 : MomRedist = 0 : FireResPeriod = 0 : ZoomSpan = ""
        CrackControl = "Minor" : Exposure = "Interior" : CompDesMtd = "Unrestrained" : CrackControlReoPos = "Bottom"
        DuctileMesh = "Normal" : FlexCrackControl = 0 : ChosenMeshSize = "" : ThisLocation = 3 : Brochure = 0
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
            PosReoArea(n) = 0 : TopDefReoArea(n) = 0 : FERArea(n) = 0 : SpanMeshSize(n) = ""
        Next
        NoofPointloads = If(pointLoad, 1, 0)
        PointLoadValue(1) = 10 : LoadClass(1) = "Live" : LoadWidth(1) = 200 : LoadLength(1) = 200 : xcoordinate(1) = 4800
        StaticLoad(1) = True : MovingLoad(1) = False : LineLoad(1) = False : Wheel(1) = False
        SpanInformationForm = New SpanInformation
    End Sub

    ' What Calculate on the composite input screen does once the input checks pass.
    Private Shared Sub Calculate()
        If CompAnalOutputForm Is Nothing Then
            InitializeCompAnalOutput = False
            CompAnalOutputForm = New CompAnalOutput
        End If
        ShowCompositeinput = 0
        CALCkcs()
        BendingDesign = False
        PreparePictureTypes()
        PrepareImages()
        AnalyseSlab()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub CalculateShowsAnalysisResults()
        NewProject()
        Calculate()
        Assert.Empty(Msgs)
        Dim pos = Arr("MaxSlabPosMom")
        Dim negR = Arr("MaxSlabNegMomRHS")
        For n = 1 To 3
            Assert.True(CDbl(pos(n)) > 1 And CDbl(pos(n)) < 30, "span " & n & " moment " & pos(n))
            Assert.True(MaxSlabDef(n) > 0, "span " & n & " deflection " & MaxSlabDef(n))
        Next
        Assert.True(CDbl(negR(1)) > 1, "support 2 moment " & negR(1))
        Assert.True(CompAnalOutputForm.Visible)
        Assert.True(CompAnalOutputForm.CompDesignButton.Visible)
    End Sub
End Class
